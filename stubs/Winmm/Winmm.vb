' Stand-in for winmm.dll's mciSendString, the Windows multimedia (MCI) call MciPlayer plays its
' sounds through. No Windows DLL or sound device can be had here: the stand-in takes every command
' as done (0, no error) and plays nothing; a command that asks for a status gets an empty answer.
Imports System.Text

Namespace Media
Friend Module Winmm
    Public Function mciSendString(command As String, returnString As StringBuilder, returnLength As Integer, callback As IntPtr) As Long
        If returnString IsNot Nothing Then returnString.Length = 0
        Return 0
    End Function
End Module
End Namespace

' Stand-in for winmm.dll's mciSendString, the Windows multimedia (MCI) call MciPlayer plays its
' sounds through. No Windows DLL can be loaded here, so the stand-in answers every command the way
' winmm does when it cannot load a driver: error 266 (MCIERR_CANNOT_LOAD_DRIVER), with nothing
' written to the return buffer.
Imports System.Text

Namespace Media
Friend Module Winmm
    Public Const MCIERR_CANNOT_LOAD_DRIVER As Long = 266

    Public Function mciSendString(command As String, returnString As StringBuilder, returnLength As Integer, callback As IntPtr) As Long
        Return MCIERR_CANNOT_LOAD_DRIVER
    End Function
End Module
End Namespace

' Plain stand-in for the window-text capture that frmPOS연동저장 reads a POS program's screen
' through. The original read other programs' windows through Win32, which this platform lacks:
' this one reads the process list through System.Diagnostics and the windows it can see, which are
' this program's own open forms, and writes both in the item layout the caller searches
' (<String ID='ItemNames' Content='KEY'>VALUE</String ID='ItemNames' Content='KEY'>).
Imports System.Text

Namespace LANVOLOR
Public Class clsWinCapture

    ''' <summary>
    ''' Set when POS capture is switched off; POS연동자료실시간가져오기XML then returns nothing.
    ''' </summary>
    Public Shared PB_POS_사용중지 As Boolean = False

    Private Shared Function Item(ByVal key As String, ByVal value As String) As String
        Return "<String ID='ItemNames' Content='" & key & "'>" & value & "</String ID='ItemNames' Content='" & key & "'>"
    End Function

    ''' <summary>
    ''' Every running process as Process0, Process1, ..., each holding its name as ProcessN_NAME.
    ''' </summary>
    Public Shared Function ReadWinAllProcessListXml() As String
        Dim sb As New StringBuilder
        Dim index As Integer = 0
        For Each p As Process In Process.GetProcesses()
            Dim name As String = ""
            Try
                name = p.ProcessName
            Catch ex As Exception
                Continue For
            End Try
            sb.Append(Item("Process" & index.ToString(), Item("Process" & index.ToString() & "_NAME", name)))
            index += 1
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' The texts of the visible windows, one row per window (<Row ID='n'>): the row's class key
    ''' 클래스Key{n} holds the window's name, and the cells 1, 2, ... hold the texts of its controls in
    ''' tab order. With a POS name given, only windows of a process of that name are read.
    ''' </summary>
    Public Shared Function ReadWinAllTextXmlAndArrange(ByVal sPosName As String) As String
        Dim sb As New StringBuilder
        If sPosName <> "" AndAlso Not String.Equals(sPosName, Process.GetCurrentProcess().ProcessName, StringComparison.OrdinalIgnoreCase) Then
            Return ""
        End If
        Dim row As Integer = 0
        For Each f As Form In Application.OpenForms
            If Not f.Visible Then Continue For
            row += 1
            Dim cells As New StringBuilder
            cells.Append(Item("클래스Key" & row.ToString(), f.Name))
            Dim cell As Integer = 0
            Dim c As Control = f.GetNextControl(f, True)
            While c IsNot Nothing
                If c.Text <> "" Then
                    cell += 1
                    cells.Append(Item(cell.ToString(), c.Text))
                End If
                c = f.GetNextControl(c, True)
            End While
            sb.Append(Item("<Row ID='" & row.ToString(), cells.ToString()))
        Next
        Return sb.ToString()
    End Function

End Class
End Namespace

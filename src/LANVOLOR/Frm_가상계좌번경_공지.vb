' Shows a notice that, on load, combines a fixed schedule-change message with the session's
' account number, hyphenated into 4-5-rest groups when it is longer than 10 characters. One button
' writes the value 1 to dont_copy.info in the application folder and then closes the form; the
' other button only closes it.
Imports Bootstrap

Namespace LANVOLOR
Public Class Frm_가상계좌번경_공지

    Private Sub lab_가상계좌_Click(sender As Object, e As EventArgs) Handles lab_가상계좌.Click

    End Sub

    Private Sub Frm_가상계좌번경_공지_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim msg = "점검시간 30분 지연으로 아래와 같이 일정이 변경되었으니 양해 부탁드립니다! "

        If Len(Monitoring.SessionState.AccountNumber) > 10 Then
            ' Worked example: a 12-character number splits into characters 1-4, 5-9 and 10-12.
            Dim 가상계좌 = Mid(Monitoring.SessionState.AccountNumber, 1, 4) & "-" & _
                                Mid(Monitoring.SessionState.AccountNumber, 5, 5) & "-" & _
                                Mid(Monitoring.SessionState.AccountNumber, 10, Len(Monitoring.SessionState.AccountNumber) - 9)

            lab_가상계좌.Text = msg & SecondText & "변경된 일정 :" & 가상계좌
        Else
            lab_가상계좌.Text = msg & SecondText & "변경된 일정 :" & Monitoring.SessionState.AccountNumber
        End If


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' File number 1 is hard-coded, and OpenMode.Output replaces any existing contents of the
        ' file.
        FileSystem.FileOpen(1, My.Application.Info.DirectoryPath & "\dont_copy.info", OpenMode.Output)

        Dim _dont_copy As Integer = 0

        _dont_copy = 1

        FileSystem.Write(1, _dont_copy)

        FileSystem.FileClose(1)

        Me.Close()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Me.Close()

    End Sub
End Class
End Namespace

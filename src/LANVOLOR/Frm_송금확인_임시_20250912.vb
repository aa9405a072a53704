Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
Public Class Frm_송금확인_임시_20250912

    Private Sub Frm_송금확인_임시_20250912_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        HolderTextBox.Text = ""
        MemoTextBox.Text = ""
        PhoneTextBox.Text = ""
        AmountInput.Text = ""

        '화면로딩시 기존에 안보낸거 있으면.. 내용을 보여줌 
        Dim sLogFName As String
        Dim sText As String

        sText = ""
        sLogFName = My.Application.Info.DirectoryPath & "\송금정보.txt"


        If System.IO.File.Exists(sLogFName) = True Then
            Try
                FileOpen(1, sLogFName, OpenMode.Input)
                Input(1, sText)
                FileClose(1)
            Catch ex As Exception
                sText = ""
            End Try
        Else

            sText = ""
        End If


        If sText = "" Then Exit Sub

        PhoneTextBox.Text = sText


    End Sub

    Private Sub SubmitButton_Click(sender As Object, e As EventArgs) Handles SubmitButton.Click

        If PhoneTextBox.Text.Trim = "" Then
            MsgBox("본인확인 문자없이는 진행할 수없습니다.", MsgBoxStyle.Critical)
        Else
            Dim insSql As String
            Dim sYYMMDD As String

            sYYMMDD = Format(Now(), "yyyy-MM-dd")

            insSql = ""
            insSql = insSql + " Insert Into SMS_TR "
            insSql = insSql + "	(msg_to, msg_from, msg_subject, msg_context,  "
            insSql = insSql + "	msg_state, user_info, service_flag)"
            insSql = insSql + " Values                          "
            insSql = insSql + "	('" & SessionState.Title & "',  "
            insSql = insSql + "	'" & Trim(SessionState.gloginID) & "',  "
            insSql = insSql & "	'" & AmountInput.TextNoComma & "',  "
            insSql = insSql & "	'" & Replace(HolderTextBox.Text, "'", "''") & "',  "
            insSql = insSql & "	'" & sYYMMDD & "',  "
            insSql = insSql & "	'" & Replace(MemoTextBox.Text, "'", "''") & "',  "
            insSql = insSql + "	 '')  "


            If SqlConnections.DbConnection1.ExecuteSQL(insSql) = -1 Then
                MsgBox("실패 " & vbCrLf, MsgBoxStyle.Critical)
            Else
                MsgBox("확인 완료", MsgBoxStyle.Critical)
            End If

            Dim sLogFName As String

            sLogFName = My.Application.Info.DirectoryPath & "\송금정보.txt"


            FileOpen(1, sLogFName, OpenMode.Output)
            Write(1, PhoneTextBox.Text)
            FileClose(1)

            Me.Close()

        End If


    End Sub
End Class
End Namespace

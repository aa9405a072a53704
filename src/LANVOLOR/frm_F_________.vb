Imports Monitoring
Namespace LANVOLOR
Public Class frm_F_전표추가입력수정

    Private Sub frm_F_전표추가입력수정_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OriginalNoteBox.Text = SessionState.OrgAddPlainNum
        OriginalDestinationLabel.Text = SessionState.OrgSelectedAddress
        OriginalPhoneBox.Text = SessionState.OrgPhonNumber

        ' Edits start from the originals.
        NoteBox.Text = SessionState.OrgAddPlainNum
        TelInput.Text = SessionState.OrgPhonNumber

        NoteBox.Focus()
    End Sub

    ''' <summary>
    ''' Clears both flags; the Org session values stay untouched.
    ''' </summary>
    Private Sub Btn_변경취소_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        SessionState.CheckPhonNumber = False
        SessionState.CheckAdd = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both flags are set even when nothing was edited; only the note is trimmed.
    ''' </summary>
    Private Sub Btn_변경하기_Click(sender As Object, e As EventArgs) Handles ConfirmButton.Click
        SessionState.CheckPhonNumber = True
        SessionState.CheckAdd = True
        SessionState.OrgPhonNumber = TelInput.Text
        SessionState.OrgAddPlainNum = NoteBox.Text.Trim
        Me.Close()
    End Sub


End Class
End Namespace

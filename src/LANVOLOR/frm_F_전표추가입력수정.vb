' Shows the slip's current note, delivery address and phone from SessionState beside editable
' copies of the note and phone; only Confirm writes the edits back and sets both flags.
Imports Monitoring
Namespace LANVOLOR
Public Class frm_F_전표추가입력수정

    Private Sub frm_F_전표추가입력수정_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OriginalNoteBox.Text = SessionState.OrderContent
        OriginalDestinationLabel.Text = SessionState.DeliveryAddress
        OriginalPhoneBox.Text = SessionState.PhoneNumber

        ' The edit boxes start as the session values, so confirming unchanged input rewrites the
        ' same phone and a trimmed note.
        NoteBox.Text = SessionState.OrderContent
        TelInput.Text = SessionState.PhoneNumber

        NoteBox.Focus()
    End Sub

    ''' <summary>
    ''' Clears both flags; the slip's session values stay untouched.
    ''' </summary>
    Private Sub Btn_변경취소_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        SessionState.SlipChanged = False
        SessionState.SlipSaved = False
        Me.Close()
    End Sub

    Private Sub Btn_변경하기_Click(sender As Object, e As EventArgs) Handles ConfirmButton.Click
        SessionState.SlipChanged = True
        SessionState.SlipSaved = True
        SessionState.PhoneNumber = TelInput.Text
        ' Only the note is trimmed; the phone is stored exactly as typed, and the address is never
        ' written.
        SessionState.OrderContent = NoteBox.Text.Trim
        Me.Close()
    End Sub


End Class
End Namespace

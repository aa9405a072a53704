' Takes a password in a dialog and stores it in the shared SessionState field before closing. The
' Enter key and the button both finish input through 암호입력완료. Setup runs only on the first
' activation, guarded by a flag.
Imports Monitoring

Namespace LANVOLOR
Public Class frm_사용자암호입력

    ''' <summary>
    ''' Set on the first Activated event so the label, clearing and focus setup don't repeat when
    ''' the form is reactivated.
    ''' </summary>
    Private mb_실행되었었니 As Boolean = False
    Private Sub txt암호_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt암호.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Call 암호입력완료()
        End If
    End Sub
    Public Sub 암호입력완료()
        SessionState.g_str입력사용자암호 = txt암호.Text
        txt암호.Text = ""
        txt암호.Focus()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        암호입력완료()
    End Sub

    Private Sub frm_사용자암호입력_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Show()
        If mb_실행되었었니 Then

        Else
            mb_실행되었었니 = True

            ' With 3 stores the label reads 복수(3)상점정산, a line break, then the prompt. With 1 or
            ' fewer the label is left unchanged.
            If SessionState.G_int처리상점갯수 > 1 Then
                lab처리상점갯수.Text = "복수(" & SessionState.G_int처리상점갯수 & ")상점정산" & Chr(13) & "암호를 입력하세요."
            Else

            End If

            txt암호.Text = ""
            txt암호.Focus()
            Do Until txt암호.Focused
                txt암호.Focus()
            Loop
        End If
    End Sub


End Class
End Namespace

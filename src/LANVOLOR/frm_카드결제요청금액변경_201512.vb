Imports Monitoring

Namespace LANVOLOR
''' <summary>
''' Changes the card payment request amount of the selected order. The caller puts the current
''' amount in SessionState.RequestAmount and clears AmountChanged; 확인 writes the new amount back
''' to RequestAmount and sets AmountChanged, and the caller then updates the database.
''' </summary>
Public Class frm_카드결제요청금액변경_201512

    Private Sub frm_카드결제요청금액변경_201512_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl현재금액.Text = "현재금액: " & Format(SessionState.RequestAmount, "#,##0") & "원"
        txt변경금액.Text = CStr(SessionState.RequestAmount)
        txt변경금액.SelectAll()
        txt변경금액.Focus()
    End Sub

    Private Sub txt변경금액_KeyDown(sender As Object, e As KeyEventArgs) Handles txt변경금액.KeyDown
        If e.KeyCode = Keys.Enter Then
            금액변경확인()
        End If
    End Sub

    Private Sub btn확인_Click(sender As Object, e As EventArgs) Handles btn확인.Click
        금액변경확인()
    End Sub

    Private Sub 금액변경확인()
        ' Thousands separators are removed first because Val stops at the first comma.
        Dim l변경금액 As Long = CLng(Val(txt변경금액.Text.Replace(",", "").Trim))
        If l변경금액 <= 0 Then
            MsgBox("변경할 금액을 입력하세요.", MsgBoxStyle.Critical)
            txt변경금액.Focus()
            Exit Sub
        End If
        SessionState.RequestAmount = l변경금액
        SessionState.AmountChanged = True
        Me.Close()
    End Sub

    Private Sub btn취소_Click(sender As Object, e As EventArgs) Handles btn취소.Click
        Me.Close()
    End Sub

End Class
End Namespace

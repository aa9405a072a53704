Imports Monitoring

Namespace LANVOLOR
''' <summary>
''' Changes the destination of an order, for the agency screen and the store screen alike. The
''' caller loads the original destination into SessionState (DestName, OrigBranchName,
''' OrigAddress1/2, OrigContact1/2, OrderAmount, 할증금액) and clears the confirmation flags.
''' 변경 hands the new destination back in NewPlaceName, NewBranchName, NewAddress1/2,
''' NewContact1/2, NewMemo, OrderAmount (주문금액 as text) and 할증금액, and sets ChangeConfirmed and
''' 사용자강제배차; the caller then writes the change. 취소 leaves the flags False.
''' </summary>
Public Class frm_대리점_상점_주문위치변경_202311통합

    Private Sub frm_대리점_상점_주문위치변경_202311통합_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl기존상호.Text = "상호: " & SessionState.DestName & "  " & SessionState.OrigBranchName
        lbl기존주소.Text = "주소: " & SessionState.OrigAddress1 & " " & SessionState.OrigAddress2
        lbl기존전화.Text = "전화: " & SessionState.OrigContact1 & " " & SessionState.OrigContact2
        lbl기존금액.Text = "금액: " & Format(SessionState.OrderAmount, "#,##0") & "원"

        txt장소명.Text = SessionState.DestName
        txt지점명.Text = SessionState.OrigBranchName
        txt주소1.Text = SessionState.OrigAddress1
        txt주소2.Text = SessionState.OrigAddress2
        txt전화1.Text = SessionState.OrigContact1
        txt전화2.Text = SessionState.OrigContact2
        txt금액.Text = CStr(SessionState.OrderAmount)
        txt할증.Text = CStr(SessionState.할증금액)
        txt메모.Text = ""
    End Sub

    Private Sub btn변경_Click(sender As Object, e As EventArgs) Handles btn변경.Click
        If txt주소1.Text.Trim = "" Then
            MsgBox("변경할 주소를 입력하세요.", MsgBoxStyle.Critical)
            txt주소1.Focus()
            Exit Sub
        End If

        SessionState.NewPlaceName = txt장소명.Text.Trim
        SessionState.NewBranchName = txt지점명.Text.Trim
        SessionState.NewAddress1 = txt주소1.Text.Trim
        SessionState.NewAddress2 = txt주소2.Text.Trim
        SessionState.NewContact1 = txt전화1.Text.Trim
        SessionState.NewContact2 = txt전화2.Text.Trim
        SessionState.NewMemo = txt메모.Text.Trim
        ' Thousands separators are removed first because Val stops at the first comma.
        SessionState.OrderAmount = CLng(Val(txt금액.Text.Replace(",", "").Trim))
        SessionState.주문금액 = CStr(SessionState.OrderAmount)
        SessionState.할증금액 = CLng(Val(txt할증.Text.Replace(",", "").Trim))

        SessionState.ChangeConfirmed = True
        SessionState.사용자강제배차 = True
        Me.Close()
    End Sub

    Private Sub btn취소_Click(sender As Object, e As EventArgs) Handles btn취소.Click
        Me.Close()
    End Sub

End Class
End Namespace

Imports Monitoring

Namespace LANVOLOR
''' <summary>
''' Arrival-time change for a dispatched slip (상점에서_도착시간변경하기). The caller puts the receipt
''' time in SessionState.g_ddate and the current arrival minutes in g_old_penalty. 확인 hands the
''' minutes to add back in g_add_ddate and sets g_add_penalty_cancel; 취소 leaves both as the caller
''' reset them, so nothing is written.
''' </summary>
Public Class frm_도착시간변경

    Private Sub frm_도착시간변경_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        num추가분.Value = 0
        lbl현재도착시간.Text = "현재 도착시간: " & Format(DateAdd(DateInterval.Minute, SessionState.g_old_penalty, SessionState.g_ddate), "HH:mm") & " (" & SessionState.g_old_penalty & "분)"
        변경도착시간표시()
    End Sub

    Private Sub num추가분_ValueChanged(sender As Object, e As EventArgs) Handles num추가분.ValueChanged
        변경도착시간표시()
    End Sub

    Private Sub 변경도착시간표시()
        Dim 새분 As Integer = SessionState.g_old_penalty + CInt(num추가분.Value)
        lbl변경도착시간.Text = "변경 도착시간: " & Format(DateAdd(DateInterval.Minute, 새분, SessionState.g_ddate), "HH:mm") & " (" & 새분 & "분)"
    End Sub

    Private Sub btn확인_Click(sender As Object, e As EventArgs) Handles btn확인.Click
        SessionState.g_add_ddate = CInt(num추가분.Value)
        SessionState.g_add_penalty_cancel = True
        Me.Close()
    End Sub

    Private Sub btn취소_Click(sender As Object, e As EventArgs) Handles btn취소.Click
        Me.Close()
    End Sub

End Class
End Namespace

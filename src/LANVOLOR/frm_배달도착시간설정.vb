Namespace LANVOLOR
''' <summary>
''' Sets the delivery arrival time given to orders: the minutes after the order
''' (SessionState.SelectedDelayMinutes, the delay Frm_배달예약시간_설정 starts from).
''' </summary>
Public Class frm_배달도착시간설정

    Private Sub frm_배달도착시간설정_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NUM_도착시간.Value = Math.Max(NUM_도착시간.Minimum, Math.Min(NUM_도착시간.Maximum, CDec(Val(Monitoring.SessionState.SelectedDelayMinutes))))
    End Sub

    Private Sub btn확인_Click(sender As Object, e As EventArgs) Handles btn확인.Click
        Monitoring.SessionState.SelectedDelayMinutes = CInt(NUM_도착시간.Value)
        Me.Close()
    End Sub

    Private Sub btn취소_Click(sender As Object, e As EventArgs) Handles btn취소.Click
        Me.Close()
    End Sub
End Class
End Namespace

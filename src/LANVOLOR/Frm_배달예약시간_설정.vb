' Lets the user choose a delivery arrival time as a number of minutes after the moment the form
' was loaded or reset, shown as HH:mm. The minute count starts from
' Monitoring.SessionState.SelectedDelayMinutes, and the buttons change it. After each change,
' 도착시간표시 recomputes the arrival label from the stored current-time string. Confirming writes the
' minutes back to the session and sets ChangeConfirmed to True, cancelling sets it to False, and
' both close the form.
Namespace LANVOLOR
Public Class Frm_배달예약시간_설정
    Dim 변수_현재시간 As String = ""            '현재 시간 
    Dim 변수_도착예약시간 As String = ""            '선택된 도착예약 시간 
    Dim 변수_증가시간 As Integer = 0
    Private Sub btn초기화_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn초기화.Click
        ' Resetting takes a fresh current time and reloads the session's saved minutes, which
        ' discards any unconfirmed button changes.
        Call 초기화시간표시하기()
    End Sub
    Public Sub 초기화시간표시하기()
        Call 현재시간표시_하기()
    End Sub

    ''' <summary>
    ''' Increases have no upper limit.
    ''' </summary>
    Private Sub btn5분연장_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5분연장.Click
        변수_증가시간 = 변수_증가시간 + 5

        도착시간표시()
    End Sub

    Private Sub btn1분연장_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1분연장.Click
        변수_증가시간 = 변수_증가시간 + 1

        도착시간표시()
    End Sub
    Private Sub btn1분감소_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1분감소.Click
        변수_증가시간 = 변수_증가시간 - 1
        ' Decreases stop at zero, so 3 minus 5 gives 0 rather than -2.
        If 변수_증가시간 < 1 Then
            변수_증가시간 = 0
        End If

        도착시간표시()
    End Sub

    Private Sub btn5뷴감소_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5뷴감소.Click
        변수_증가시간 = 변수_증가시간 - 5
        If 변수_증가시간 < 1 Then
            변수_증가시간 = 0
        End If
        도착시간표시()
    End Sub

    Private Sub lab도착시간변경취소_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lab도착시간변경취소.Click
        Monitoring.SessionState.ChangeConfirmed = False
        Me.Close()
    End Sub

    Private Sub Frm_배달예약시간_설정_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call 초기화시간표시하기()
    End Sub
    ''''''''''''''''''''''''''''''''
    ''현재 시간 표시하기 
    '''''''''''''''''''''''''''''''''''
    Public Sub 현재시간표시_하기()
        변수_현재시간 = Format(Now, "yyyy-MM-dd HH:mm:ss")

        변수_도착예약시간 = 변수_현재시간
        변수_증가시간 = Monitoring.SessionState.SelectedDelayMinutes

        도착시간표시()
        ' Position 12 is where the hour starts, after the 10-character date and a space, so Mid
        ' with length 5 gives HH:mm.
        lab_현재시간.Text = Mid(변수_현재시간, 12, 5)
    End Sub

    Public Sub 도착시간표시()
        변수_도착예약시간 = Format(DateAdd("n", 변수_증가시간, 변수_현재시간), "yyyy-MM-dd HH:mm:ss")
        lab도착시간.Text = Mid(변수_도착예약시간, 12, 5)
        Lab_주문후.Text = "도착시간 변경" + CStr(변수_증가시간) + "분 후"
    End Sub

    Private Sub btn_도착시간변경설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_도착시간변경설정.Click
        Monitoring.SessionState.ChangeConfirmed = True
        Monitoring.SessionState.SelectedDelayMinutes = 변수_증가시간
        Me.Close()
    End Sub
End Class
End Namespace

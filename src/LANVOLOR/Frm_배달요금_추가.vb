' Lets the user raise a base delivery fee in steps of 100, 500 or 1000, never below the base.
' Opening the form resets the added amount and the shared total. Each button changes the amount
' and recomputes the total into SessionState.g_Jaro_Basic_Cost3. Confirm copies the formatted
' total onto a label of another form, and cancel sets the total back to the base fee.
Imports Monitoring

Namespace LANVOLOR
Public Class Frm_배달요금_추가

    ''' <summary>
    ''' Amount added on top of SessionState.g_Jaro_Basic_Cost; the button handler keeps it at zero
    ''' or more.
    ''' </summary>
    Private 추가배달요금 As Long = 0

    Public Sub 배달요금_변경하기_start()
        Me.Show()
        항목초기화()
        SessionState.g_Jaro_Basic_Cost3 = 0
        추가배달요금 = 0
        금액표시하기()

    End Sub
    Public Sub 항목초기화()

        ExistingFeeLabel.Text = ""
        AddedAmountLabel.Text = ""
        ChangedFeeLabel.Text = ""
    End Sub

    Private Sub KeypadPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles KeypadPanel.Paint

    End Sub

    Private Sub p숫자버턴클릭(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinusFiveHundredButton.Click, MinusThousandButton.Click, MinusHundredButton.Click, PlusHundredButton.Click, PlusThousandButton.Click, PlusFiveHundredButton.Click
        ' The button's caption picks the step, so a changed caption must match one of the cases
        ' below or the click does nothing.
        Dim v버턴 As String = sender.Text

        Select Case v버턴
            Case "-100"
                추가배달요금 = 추가배달요금 - 100
            Case "-500"
                추가배달요금 = 추가배달요금 - 500
            Case "-1000"
                추가배달요금 = 추가배달요금 - 1000
            Case "+100"
                추가배달요금 = 추가배달요금 + 100
            Case "+500"
                추가배달요금 = 추가배달요금 + 500
            Case "+1000"
                추가배달요금 = 추가배달요금 + 1000
        End Select

        ' Clamping keeps the fee from going under the base: 300 followed by "-500" gives 0, not
        ' -200.
        If 추가배달요금 < 0 Then
            추가배달요금 = 0
            AddedAmountLabel.Text = 추가배달요금

        End If

        금액표시하기()

    End Sub
    Public Sub 금액표시하기()

        ExistingFeeLabel.Text = Format(SessionState.g_Jaro_Basic_Cost, "#,##0원")
        AddedAmountLabel.Text = Format(추가배달요금, "#,##0원")
        ' The shared total is recomputed on every display, so it always matches the labels.
        SessionState.g_Jaro_Basic_Cost3 = SessionState.g_Jaro_Basic_Cost + 추가배달요금
        ChangedFeeLabel.Text = Format(SessionState.g_Jaro_Basic_Cost3, "#,##0원")

    End Sub

    Private Sub btn_배달요금추가완료_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfirmButton.Click
        Frm_E상점주문지도포함_POS.tc속성로켓4_복사_복사_복사_2.Text = Format(SessionState.g_Jaro_Basic_Cost3, "#,##0원")
        Me.Close()
    End Sub

    Private Sub btn_배달요금추가_취소_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Cancel drops any added amount.
        SessionState.g_Jaro_Basic_Cost3 = SessionState.g_Jaro_Basic_Cost
        Me.Close()
    End Sub

    Private Sub Frm_배달요금_추가_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        배달요금_변경하기_start()
    End Sub
End Class
End Namespace

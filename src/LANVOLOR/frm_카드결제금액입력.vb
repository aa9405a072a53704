' Takes a card-payment amount from an on-screen keypad and, on the same form, lets the user pick
' an order or delivery delay from radio buttons, passing results back through the shared
' SessionState. Load reads the delay state from SessionState and enables the delay radios
' according to order counts. It also preselects the radio for the current delay, sizes and
' positions the form, and clears the amount. Digit buttons append to AmountInput and the backspace
' button trims it; confirm stores the amount and sets CardPayConfirmed, while cancel resets both.
' Each delay click writes the chosen minutes to both delay fields and then notifies
' frm_E상점주문지도포함_POS.
Imports Monitoring

Namespace LANVOLOR
Public Class frm_카드결제금액입력

    ''' <summary>
    ''' Mirrors SessionState.CanChangeDelay; 지연시간표시하기 reads it to decide whether ImmediateRadio
    ''' stays enabled, and each delay click writes it back.
    ''' </summary>
    Dim el_지연시간_변경할_수_있는지여부 As Boolean = True
    ''' <summary>
    ''' Loaded from SessionState.OrderDelayApplied, set True by any delay click and copied back to
    ''' that same field.
    ''' </summary>
    Dim db_주문지연_처리함_안함 As Boolean = False
    ''' <summary>
    ''' Holds the starting delay at load; each delay click replaces it with the chosen bucket value.
    ''' </summary>
    Dim p지연시간_초기시간저장 As Integer = 0
    ''' <summary>
    ''' Bucket value of the selected delay radio: 1, 5, 10, 15, 20, 25, 30, 40, 50 or 99.
    ''' </summary>
    Dim 중간체크표시번호 As Integer

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Clearing the box here does not lose a confirmed amount, because confirm copies it into
    ''' SessionState.CardPayAmount before closing.
    ''' </summary>
    Private Sub frm_카드결제금액입력_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Focus()
        KeypadPanel.Visible = False

        AmountInput.Text = ""
    End Sub

    Private Sub BTN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Digit3Button.Click, Digit6Button.Click, Digit9Button.Click, Digit0Button.Click, Digit000Button.Click, Digit2Button.Click, Digit1Button.Click, Digit5Button.Click, Digit4Button.Click, Digit8Button.Click, _
        Digit7Button.Click
        ' Appends the pressed button's caption to the comma-free text, so Digit000Button adds
        ' three zeros: "12" then 000 gives "12000". Assigning Text raises TextChanged, which
        ' re-evaluates ConfirmButton in mode 1.
        AmountInput.Text = AmountInput.TextNoComma.Trim() & sender.Text
    End Sub

    Private Sub btn숫자호출취소_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Cancel clears both outputs so the caller sees no confirmation and a zero amount.
        SessionState.CardPayConfirmed = False
        SessionState.CardPayAmount = 0

        Me.Hide()
        Me.Close()
    End Sub


    Private Sub txt결제금액_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AmountInput.TextChanged

        ' Outside mode 1 this handler leaves ConfirmButton as Load or Activated set it.
        If SessionState.CardPayMode = 1 Then
            ' This handler enables the button above 100 and disables it otherwise. Amounts of
            ' 100 or less never enable it in mode 1.
            If Val(AmountInput.TextNoComma) > 100 Then
                ConfirmButton.Enabled = True
            Else
                ConfirmButton.Enabled = False
            End If
        End If
    End Sub


    Private Sub chk_하루동안접속하기_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DontShowTodayCheckBox.CheckedChanged


        ' SkipForToday simply follows the checkbox state.
        If DontShowTodayCheckBox.Checked = True Then
            SessionState.SkipForToday = True
        Else
            SessionState.SkipForToday = False
        End If
    End Sub

    Private Sub Button3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Height = Me.Height + 10
    End Sub

    ''' <summary>
    ''' Maps SessionState.OrderDelayMinutes to the radio whose bucket covers it: 7 falls in 6–10,
    ''' checking Delay10Radio and setting 중간체크표시번호 to 10. 99 selects DelayReceiptRadio; 0,
    ''' negatives, 60–98 and values above 99 match no case and leave the radios as they were.
    ''' Setting Checked in code does not raise Click, so R지연_Click does not run from here.
    ''' </summary>
    Public Sub 초기지연시간_표시하기_20160616()

        Select Case SessionState.OrderDelayMinutes
            Case 1
                ImmediateRadio.Checked = True
                중간체크표시번호 = 1
            Case 2, 3, 4, 5
                Delay5Radio.Checked = True
                중간체크표시번호 = 5
            Case 6, 7, 8, 9, 10
                Delay10Radio.Checked = True
                중간체크표시번호 = 10
            Case 11, 12, 13, 14, 15
                Delay15Radio.Checked = True
                중간체크표시번호 = 15
            Case 16, 17, 18, 19, 20
                Delay20Radio.Checked = True
                중간체크표시번호 = 20
            Case 21, 22, 23, 24, 25
                Delay25Radio.Checked = True
                중간체크표시번호 = 25
            Case 26, 27, 28, 29, 30
                Delay30Radio.Checked = True
                중간체크표시번호 = 30
            Case 31, 32, 33, 34, 35, 36, 37, 38, 39, 40
                Delay40Radio.Checked = True
                중간체크표시번호 = 40
            Case 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59
                Delay50Radio.Checked = True
                중간체크표시번호 = 50
            Case 99
                DelayReceiptRadio.Checked = True
                중간체크표시번호 = 99
        End Select

        ' Lets pending window messages run so the new selection is painted before Load continues.
        Application.DoEvents()

    End Sub

    Private Sub frm_카드결제금액입력_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must be read before 지연시간표시하기, which consults this field.
        el_지연시간_변경할_수_있는지여부 = SessionState.CanChangeDelay

        지연시간표시하기()
        ' Mode 1 starts from the order delay and mode 3 from the delivery delay; other modes skip
        ' the preselection.
        Select Case SessionState.ScreenMode
            Case 1
                db_주문지연_처리함_안함 = SessionState.OrderDelayApplied
                SessionState.InitialDelayMinutes = SessionState.OrderDelayMinutes
                ' After the preselection, 중간체크표시번호 is overwritten with this raw minute value
                ' rather than its bucket, so 7 stays 7 instead of 10.
                p지연시간_초기시간저장 = SessionState.InitialDelayMinutes
                el_지연시간_변경할_수_있는지여부 = SessionState.CanChangeDelay

                초기지연시간_표시하기_20160616()

                중간체크표시번호 = p지연시간_초기시간저장
            Case 2
            Case 3
                db_주문지연_처리함_안함 = SessionState.OrderDelayApplied
                ' Mode 3 preselects through 초기배달시간선택, which has no case for 99.
                SessionState.InitialDelayMinutes = SessionState.DeliveryDelayMinutes
                p지연시간_초기시간저장 = SessionState.InitialDelayMinutes
                el_지연시간_변경할_수_있는지여부 = SessionState.CanChangeDelay

                초기배달시간선택(SessionState.DeliveryDelayMinutes)

                중간체크표시번호 = p지연시간_초기시간저장

            Case 4
        End Select


        ' Runs for every ScreenMode, so these fields match SessionState in modes 2 and 4 as well.
        db_주문지연_처리함_안함 = SessionState.OrderDelayApplied
        p지연시간_초기시간저장 = SessionState.InitialDelayMinutes
        el_지연시간_변경할_수_있는지여부 = SessionState.CanChangeDelay
        ' In mode 1 confirm starts disabled until TextChanged sees an amount above 100.
        If SessionState.CardPayMode = 1 Then
            ConfirmButton.Enabled = False
        Else
            ConfirmButton.Enabled = True
        End If


        Select Case SessionState.ScreenMode
            Case 1  '주문
                ' Only mode 1 positions the form relative to frm_E상점주문지도포함_POS, 400 pixels right
                ' and 70 down.
                Me.Left = frm_E상점주문지도포함_POS.Left + 400
                Me.Top = frm_E상점주문지도포함_POS.Top + 70
            Case 2
            Case 3  '차별화 , 2015.04.03
            Case 4  '차별화   2015.04.03
        End Select
        ' Height is 620 when ScreenHeightOption exceeds 100, otherwise 497.
        If SessionState.ScreenHeightOption > 100 Then
            Me.Height = 620
        Else
            Me.Height = 497
        End If

        KeypadPanel.Visible = True

        Me.Focus()

        AmountInput.Text = ""
        AmountInput.Focus()


        ' Reset so no earlier confirmation is reported unless confirm is pressed again.
        SessionState.CardPayConfirmed = False
    End Sub

    ''' <summary>
    ''' Activated runs each time the form gains focus, so it re-seeds AmountInput from
    ''' SessionState.CardPayAmount. A nonzero amount is shown and TextChanged re-evaluates the
    ''' button; zero clears the box and applies the mode 1 rule directly.
    ''' </summary>
    Private Sub frm_카드결제금액입력_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        AmountInput.Focus()
        If SessionState.AlternateTitle Then
            Me.Text = ""
        Else
            Me.Text = ""
        End If

        If SessionState.CardPayAmount <> 0 Then
            AmountInput.Text = CStr(SessionState.CardPayAmount)
            BackspaceButton.Text = ""
        Else
            AmountInput.Text = ""
            BackspaceButton.Text = ""
            If SessionState.CardPayMode = 1 Then
                ConfirmButton.Enabled = False
            Else
                ConfirmButton.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Val reads leading digits and stops at the first non-numeric character, so "12000" gives
    ''' 12000 and an empty box gives 0. Hide runs before Close.
    ''' </summary>
    Private Sub btn숫자호출하기_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfirmButton.Click
        SessionState.CardPayConfirmed = True

        SessionState.CardPayAmount = Val(AmountInput.TextNoComma)

        Me.Hide()
        Me.Close()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The backspace caption works as a flag. While it is not the marker caption, as after
    ''' Activated blanks it, a press clears the whole amount, sets the marker and zeroes
    ''' CardPayAmount. Later presses drop one trailing character, so "1250" becomes "125", and a
    ''' single character becomes empty.
    ''' </summary>
    Private Sub btnBk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackspaceButton.Click
        If BackspaceButton.Text = "입  력 중" Then

        Else
            AmountInput.Text = ""

            BackspaceButton.Text = "입  력 중"
            SessionState.CardPayAmount = 0
        End If

        If Len(AmountInput.TextNoComma) > 0 Then
            If Len(AmountInput.TextNoComma) = 1 Then
                AmountInput.Text = ""
            Else
                AmountInput.Text = Mid(AmountInput.TextNoComma.Trim(), 1, Len(AmountInput.TextNoComma) - 1)
            End If

        End If
    End Sub

    ''' <summary>
    ''' When orders are waiting or the delay may not change, the sum of waiting and accepted orders
    ''' sets how many short delays are disabled. For example, 12 orders disables Immediate, 5 and
    ''' 10, leaving 15 and up. A sum of 1–5 only toggles ImmediateRadio by el_지연시간_변경할_수_있는지여부; 0 or
    ''' 60 and above matches no case and leaves everything enabled. Delay50Radio and
    ''' DelayReceiptRadio are never changed here.
    ''' </summary>
    Public Sub 지연시간표시하기()

        If SessionState.WaitingOrderCount > 0 Or el_지연시간_변경할_수_있는지여부 = False Then
            ImmediateRadio.Enabled = True
            Delay5Radio.Enabled = True
            Delay10Radio.Enabled = True
            Delay15Radio.Enabled = True
            Delay20Radio.Enabled = True
            Delay25Radio.Enabled = True
            Delay30Radio.Enabled = True
            Delay40Radio.Enabled = True

            Select Case SessionState.WaitingOrderCount + SessionState.AcceptedOrderCount

                Case 1, 2, 3, 4, 5
                    If el_지연시간_변경할_수_있는지여부 = True Then
                        ImmediateRadio.Enabled = True

                    Else
                        ImmediateRadio.Enabled = False
                    End If
                    Exit Sub
                Case 6, 7, 8, 9, 10
                    ImmediateRadio.Enabled = False
                    Delay5Radio.Enabled = False
                    Delay10Radio.Enabled = True
                    Exit Sub
                Case 11, 12, 13, 14, 15
                    ImmediateRadio.Enabled = False
                    Delay10Radio.Enabled = False
                    Delay5Radio.Enabled = False
                    Exit Sub
                Case 16, 17, 18, 19, 20
                    ImmediateRadio.Enabled = False
                    Delay10Radio.Enabled = False
                    Delay15Radio.Enabled = False
                    Delay5Radio.Enabled = False
                    Exit Sub
                Case 21, 22, 23, 24, 25
                    ImmediateRadio.Enabled = False
                    Delay10Radio.Enabled = False
                    Delay15Radio.Enabled = False
                    Delay20Radio.Enabled = False
                    Delay5Radio.Enabled = False
                    Exit Sub
                Case 26, 27, 28, 29, 30
                    ImmediateRadio.Enabled = False
                    Delay10Radio.Enabled = False
                    Delay15Radio.Enabled = False
                    Delay20Radio.Enabled = False
                    Delay25Radio.Enabled = False
                    Delay5Radio.Enabled = False
                    Exit Sub
                Case 31, 32, 33, 34, 35, 36, 37, 38, 39, 40
                    ImmediateRadio.Enabled = False
                    Delay10Radio.Enabled = False
                    Delay15Radio.Enabled = False
                    Delay20Radio.Enabled = False
                    Delay25Radio.Enabled = False
                    Delay30Radio.Enabled = False
                    Delay5Radio.Enabled = False
                    Exit Sub
                Case 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59
                    ImmediateRadio.Enabled = False
                    Delay10Radio.Enabled = False
                    Delay15Radio.Enabled = False
                    Delay20Radio.Enabled = False
                    Delay25Radio.Enabled = False
                    Delay30Radio.Enabled = False
                    Delay40Radio.Enabled = False
                    Delay5Radio.Enabled = False
                    Exit Sub
            End Select
        Else
            ImmediateRadio.Enabled = True
            Delay10Radio.Enabled = True
            Delay15Radio.Enabled = True
            Delay20Radio.Enabled = True
            Delay25Radio.Enabled = True
            Delay30Radio.Enabled = True
            Delay40Radio.Enabled = True
            Delay5Radio.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same buckets as 초기지연시간_표시하기_20160616, but for the given value, with no 99 case and
    ''' no DoEvents.
    ''' </summary>
    Public Sub 초기배달시간선택(ByVal I제한시간 As Integer)

        Select Case I제한시간

            Case 1
                ImmediateRadio.Checked = True
                중간체크표시번호 = 1
            Case 2, 3, 4, 5
                Delay5Radio.Checked = True
                중간체크표시번호 = 5
            Case 6, 7, 8, 9, 10
                Delay10Radio.Checked = True
                중간체크표시번호 = 10
            Case 11, 12, 13, 14, 15
                Delay15Radio.Checked = True
                중간체크표시번호 = 15
            Case 16, 17, 18, 19, 20
                Delay20Radio.Checked = True
                중간체크표시번호 = 20
            Case 21, 22, 23, 24, 25
                Delay25Radio.Checked = True
                중간체크표시번호 = 25
            Case 26, 27, 28, 29, 30
                Delay30Radio.Checked = True
                중간체크표시번호 = 30
            Case 31, 32, 33, 34, 35, 36, 37, 38, 39, 40
                Delay40Radio.Checked = True
                중간체크표시번호 = 40
            Case 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59
                Delay50Radio.Checked = True
                중간체크표시번호 = 50
        End Select

    End Sub

    ''' <summary>
    ''' Dispatches on the sender control's Name, so the case strings must match the radios' designer
    ''' names. Each branch records the bucket, recomputes enabled states, then writes the minutes.
    ''' An unmatched name still runs the common tail with the previous bucket value.
    ''' </summary>
    Private Sub R지연_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImmediateRadio.Click, Delay10Radio.Click, Delay15Radio.Click, Delay20Radio.Click, Delay25Radio.Click, Delay30Radio.Click, Delay5Radio.Click, Delay40Radio.Click, Delay50Radio.Click, _
        DelayReceiptRadio.Click

        Dim st_선택한영역 As String = sender.Name
        ' Cleared first so that only the receipt choice leaves it True.
        SessionState.IsReceiptOnlySelected = False
        Select Case st_선택한영역
            Case "R지연즉시"
                중간체크표시번호 = 1
                지연시간표시하기()

                중간체크표시번호 = 1

                ' Order and delivery delays are both written, whatever the ScreenMode.
                SessionState.OrderDelayMinutes = 1
                SessionState.DeliveryDelayMinutes = 1
            Case "R지연5"
                중간체크표시번호 = 5
                지연시간표시하기()

                중간체크표시번호 = 5

                SessionState.OrderDelayMinutes = 5
                SessionState.DeliveryDelayMinutes = 5
            Case "R지연10"

                중간체크표시번호 = 10
                지연시간표시하기()

                중간체크표시번호 = 10

                SessionState.OrderDelayMinutes = 10
                SessionState.DeliveryDelayMinutes = 10
            Case "R지연15"
                중간체크표시번호 = 15
                지연시간표시하기()

                중간체크표시번호 = 15

                SessionState.OrderDelayMinutes = 15
                SessionState.DeliveryDelayMinutes = 15
            Case "R지연20"
                중간체크표시번호 = 20
                지연시간표시하기()

                중간체크표시번호 = 20

                SessionState.OrderDelayMinutes = 20
                SessionState.DeliveryDelayMinutes = 20
            Case "R지연25"
                중간체크표시번호 = 25
                지연시간표시하기()

                중간체크표시번호 = 25

                SessionState.OrderDelayMinutes = 25
                SessionState.DeliveryDelayMinutes = 25
            Case "R지연30"
                중간체크표시번호 = 30
                지연시간표시하기()

                중간체크표시번호 = 30

                SessionState.OrderDelayMinutes = 30
                SessionState.DeliveryDelayMinutes = 30
            Case "R지연40"
                중간체크표시번호 = 40
                지연시간표시하기()

                중간체크표시번호 = 40

                SessionState.OrderDelayMinutes = 40
                SessionState.DeliveryDelayMinutes = 40
            Case "R지연50"

                중간체크표시번호 = 50
                지연시간표시하기()

                중간체크표시번호 = 50

                SessionState.OrderDelayMinutes = 50
                SessionState.DeliveryDelayMinutes = 50

            Case "R지연접수"
                중간체크표시번호 = 99
                지연시간표시하기()

                중간체크표시번호 = 99

                SessionState.OrderDelayMinutes = 99
                SessionState.DeliveryDelayMinutes = 99
                SessionState.IsReceiptOnlySelected = True
        End Select

        ' After any click the delay counts as applied, and the chosen bucket becomes the stored
        ' initial value.
        db_주문지연_처리함_안함 = True
        p지연시간_초기시간저장 = 중간체크표시번호

        SessionState.IsDelayChanged = True
        SessionState.OrderDelayApplied = db_주문지연_처리함_안함
        SessionState.CanChangeDelay = el_지연시간_변경할_수_있는지여부

        ' Called last, once SessionState already holds the new delay and flags.
        frm_E상점주문지도포함_POS.외부에서_지연시간선택()

    End Sub

    Private Sub R지연15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delay15Radio.CheckedChanged

    End Sub

    Private Sub R지연10_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Delay10Radio.CheckedChanged

    End Sub


End Class
End Namespace

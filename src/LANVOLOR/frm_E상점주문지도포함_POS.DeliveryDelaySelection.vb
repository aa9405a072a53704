' Coordinates a row of nine delay-choice radio buttons with SessionState's delay-display settings,
' and runs an auto-accept pass over the order grid. The delay menu click either opens a modal
' reservation-time dialog or re-derives which radios are visible. 외부에서_지연시간선택 and 초기배달시간선택 check
' the radio matching a stored value or a minute limit. 지연시간표시하기_20161014 hides the radios below a
' computed threshold and writes _delaySeconds back to SessionState, so _delaySeconds must be set
' before it runs. The grid routine redraws each row and may auto-accept the first row it flags
' that has a positive delay.
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Management
Imports System.Data.SqlClient
Imports Monitoring


Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Set from the session's display flag, then set True again later in 외부에서_지연시간선택, so it is
    ''' always True once that method returns.
    ''' </summary>
    Private _couponPaid As Boolean
    Private _deliveryMinutes As Integer
    Private Const FieldCount As Integer = 20
    Private _gridRowCount As Integer
    Private _autoSelectPending As Boolean
    Private _currentRowIndex As Integer
    Private _layoutOffset As Integer
    ''' <summary>
    ''' Holds the selected delay bucket (1, 5, 10 … 50), not a seconds count; 지연시간표시하기_20161014
    ''' copies it into SessionState.배달시간표시옵션값.
    ''' </summary>
    Private _delaySeconds As Integer
    ''' <summary>
    ''' Reentry guard: while True, the grid routine skips its auto-accept branch.
    ''' </summary>
    Private _isAutoAccepting As Boolean

    ''' <summary>
    ''' ChangeConfirmed is forced True before the dialog opens, so only the dialog itself can leave
    ''' it False. That is the cancel path, which restores the previous radio selection.
    ''' </summary>
    Private Sub HandleDelayMenuClick(sender As Object, e As EventArgs) Handles ReportRadio.Click


        If SessionState.프로그램운영형태 = 1 Then
            If SessionState.ChangeConfirmed = False Then
                SessionState.ChangeConfirmed = True
            End If

            OptionFiveRadio.Checked = False
            GetThirdRadioButton().Checked = False
            OptionFourRadio.Checked = False
            OptionTwoRadio.Checked = False
            GetCardRadio2().Checked = False
            OptionThreeRadio.Checked = False
            OptionOneRadio.Checked = False
            GetCreditRadio().Checked = False
            GetCashRadio3().Checked = False

            ' Modal, so the confirmation checks below see whatever the dialog left in
            ' SessionState.
            My.Forms.Frm_배달예약시간_설정.ShowDialog()

            If SessionState.ChangeConfirmed Then
                SessionState.배달시간수정중일경우 = True
            Else
                ' Cancel path: hides the panel and re-checks the radio for the stored option
                ' value, then exits without the label update.
                GetRightPanel().Visible = False

                GetReportRadio().Checked = False
                외부에서_지연시간선택()

                SessionState.배달시간수정중일경우 = False
                Exit Sub
            End If

            If SessionState.ChangeConfirmed Then
                GetRightPanel().Visible = True
                ' With SelectedDelayMinutes = 35, the label reads "(35분 주문)".
                DateLabel.Text = "(" & SessionState.SelectedDelayMinutes & "분 주문)"
            End If



        Else

            ' In other operating modes no dialog is shown. Only radio visibility is recomputed,
            ' and editing is flagged.
            GetRightPanel().Visible = False
            지연시간표시하기_20161014()
            SessionState.배달시간수정중일경우 = True

        End If


    End Sub


    ''' <summary>
    ''' Restores the radio selection from SessionState.배달시간표시옵션값.
    ''' </summary>
    Public Sub 외부에서_지연시간선택()

        GetReportRadio().Checked = False

        _delaySeconds = SessionState.배달시간표시옵션값

        _couponPaid = True


        ' Overwrites the True just above, then is set True again after the Select.
        _couponPaid = SessionState.배달시간표시옵션표시여부

        지연시간표시하기_20161014()

        ' Only exact bucket values match. Both 0 and 1 select the first radio; 99 or any unlisted
        ' value leaves every radio unchecked.
        Select Case SessionState.배달시간표시옵션값

            Case 0
                OptionFiveRadio.Checked = True
            Case 1
                OptionFiveRadio.Checked = True
            Case 5
                GetThirdRadioButton().Checked = True
            Case 10
                OptionFourRadio.Checked = True
            Case 15
                OptionTwoRadio.Checked = True
            Case 20
                GetCardRadio2().Checked = True
            Case 25
                OptionThreeRadio.Checked = True
            Case 30
                OptionOneRadio.Checked = True
            Case 40
                GetCreditRadio().Checked = True
            Case 50
                GetCashRadio3().Checked = True
            Case 99

        End Select

        _delaySeconds = SessionState.배달시간표시옵션값

        _couponPaid = True

        _deliveryMinutes = SessionState.배달시간표시옵션값

        ' 지연시간표시하기_20161014 set this True just before, so it ends False here.
        SessionState.배달시간설정옵션_수정중 = False
        Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Rounds a minute limit up to the next bucket; for example, 12 falls in 11 To 15, checking
    ''' OptionTwoRadio and setting 15. Values of 0 or below, or 60 and above, check nothing and keep
    ''' _delaySeconds unchanged. SessionState is not written.
    ''' </summary>
    Public Sub 초기배달시간선택(I제한시간 As Integer)

        GetReportRadio().Checked = False

        Select Case I제한시간
            Case 1
                OptionFiveRadio.Checked = True
                _delaySeconds = 1
            Case 2 To 5
                GetThirdRadioButton().Checked = True
                _delaySeconds = 5
            Case 6 To 10
                OptionFourRadio.Checked = True
                _delaySeconds = 10
            Case 11 To 15
                OptionTwoRadio.Checked = True
                _delaySeconds = 15

            Case 16 To 20
                GetCardRadio2().Checked = True
                _delaySeconds = 20

            Case 21 To 25
                OptionThreeRadio.Checked = True
                _delaySeconds = 25
            Case 26 To 30
                OptionOneRadio.Checked = True
                _delaySeconds = 30
            Case 31 To 40
                GetCreditRadio().Checked = True
                _delaySeconds = 40
            Case 41 To 59
                GetCashRadio3().Checked = True
                _delaySeconds = 50

        End Select


    End Sub

    Public Sub 지연시간표시하기_20161014()

        ' The threshold hiding runs when the trackbar value is positive or no delay is pending.
        ' Otherwise the radios are simply made visible again.
        If SessionState.배달시간표시옵션트롤바 > 0 Or _hasPendingDelay = False Then

            OptionFiveRadio.Visible = True
            GetThirdRadioButton().Visible = True
            OptionFourRadio.Visible = True
            OptionTwoRadio.Visible = True
            GetCardRadio2().Visible = True

            OptionThreeRadio.Visible = True
            OptionOneRadio.Visible = True
            GetCreditRadio().Visible = True
            GetCashRadio3().Visible = True

            ' Threshold = trackbar value + default-change value. Every radio whose bucket lies
            ' below it is hidden, so a sum of 18 hides the 1, 5, 10 and 15 choices and leaves 20
            ' and up. A sum of 0 or less hides nothing.
            Dim 표시주문수_50분제외 = SessionState.배달시간표시옵션트롤바 + SessionState.배달시간기본값변경값

            Select Case 표시주문수_50분제외

                ' At 1–5 only the first radio can be hidden, and only when no delay is pending.
                Case 1 To 5
                    If _hasPendingDelay Then
                        OptionFiveRadio.Visible = True
                    Else
                        OptionFiveRadio.Visible = False
                    End If

                Case 6 To 10
                    OptionFiveRadio.Visible = False
                    GetThirdRadioButton().Visible = False
                Case 11 To 15
                    OptionFiveRadio.Visible = False
                    GetThirdRadioButton().Visible = False
                    OptionFourRadio.Visible = False
                Case 16 To 20
                    OptionFiveRadio.Visible = False
                    GetThirdRadioButton().Visible = False
                    OptionFourRadio.Visible = False
                    OptionTwoRadio.Visible = False
                Case 21 To 25
                    OptionFiveRadio.Visible = False
                    GetThirdRadioButton().Visible = False
                    OptionFourRadio.Visible = False
                    OptionTwoRadio.Visible = False
                    GetCardRadio2().Visible = False
                Case 26 To 30
                    OptionFiveRadio.Visible = False
                    GetThirdRadioButton().Visible = False
                    OptionFourRadio.Visible = False
                    OptionTwoRadio.Visible = False
                    GetCardRadio2().Visible = False
                    OptionThreeRadio.Visible = False
                Case 31 To 40
                    OptionFiveRadio.Visible = False
                    GetThirdRadioButton().Visible = False
                    OptionFourRadio.Visible = False
                    OptionTwoRadio.Visible = False
                    GetCardRadio2().Visible = False
                    OptionThreeRadio.Visible = False
                    OptionOneRadio.Visible = False
                Case 41 To 50
                    OptionFiveRadio.Visible = False
                    GetThirdRadioButton().Visible = False
                    OptionFourRadio.Visible = False
                    OptionTwoRadio.Visible = False
                    GetCardRadio2().Visible = False
                    OptionThreeRadio.Visible = False
                    OptionOneRadio.Visible = False
                    GetCreditRadio().Visible = False
                ' Above 50 all nine radios are hidden.
                Case Is > 50
                    OptionFiveRadio.Visible = False
                    GetThirdRadioButton().Visible = False
                    OptionFourRadio.Visible = False
                    OptionTwoRadio.Visible = False
                    GetCardRadio2().Visible = False
                    OptionThreeRadio.Visible = False
                    OptionOneRadio.Visible = False
                    GetCreditRadio().Visible = False
                    GetCashRadio3().Visible = False
            End Select

        Else

            OptionFiveRadio.Visible = True
            GetThirdRadioButton().Visible = True
            OptionFourRadio.Visible = True
            OptionTwoRadio.Visible = True
            GetCardRadio2().Visible = True

            OptionThreeRadio.Visible = True
            OptionOneRadio.Visible = True
            GetCreditRadio().Visible = True
            Application.DoEvents()

        End If

        ' Publishes the current bucket and marks the option as being edited. Callers that need the
        ' flag cleared must reset it afterward.
        SessionState.배달시간표시옵션값 = _delaySeconds
        SessionState.배달시간설정옵션_수정중 = True

    End Sub

    ''' <summary>
    ''' Redraws each grid row and, in operating mode 1, may auto-accept one flagged row. The form is
    ''' disabled while that acceptance runs.
    ''' </summary>
    Public Sub 전표_주문_3_접수내역_경과시간_주문수정_배달대행접수하기_전표_시간보기_처리형태별_배경색_변경하기_20170706()


        Dim 시간X As String = ""
        ' Captured once, so every row's elapsed time is measured from the same instant.
        Dim 현재시간 = Now

        Dim 현재행 As Integer

        Dim 지연시간 As Long

        GetOrderListGrid().Columns("자동접수").Visible = True

        GetOrderListGrid().SuspendLayout()

        현재행 = -1

        _autoSelectPending = False

        지연시간 = 0



        ' _autoSelectPending is cleared before the loop, so the accept branch is reachable only if
        ' something run inside the loop raises it.
        For i As Integer = 0 To _gridRowCount - 1

            _currentRowIndex = -1


            ' Draws row i against the shared timestamp. It runs before the accept check so that
            ' row's state is current.
            Call 전표_주문_2_접수내역_경과시간_주문수정_배달대행접수하기_현재라인_표시하기_공통_20230512(현재시간, i)

            If Me.Enabled Then

                If SessionState.프로그램운영형태 = 1 And _isAutoAccepting = False Then


                    ' The form must be enabled, and no auto-accept may already be in progress.
                    If _autoSelectPending And _layoutOffset > 190 Then

                        현재행 = i

                        ' An empty 지연 cell counts as 0, which skips acceptance but still ends the
                        ' loop.
                        If GetOrderListGrid().Rows(i).Cells("지연").Value Is Nothing Then

                            지연시간 = 0

                        Else

                            지연시간 = GetOrderListGrid().Rows(i).Cells("지연").Value

                        End If

                        If 지연시간 > 0 Then

                            Me.Enabled = False

                            제일처음_기본화면설정하기20150515()

                            If GetAnimationTimer().Enabled Then

                                ' Stays True only for the duration of 예약콜_바로접수하기, which acts on
                                ' the grid's current cell set on the next line.
                                _isAutoAccepting = True

                                GetOrderListGrid().CurrentCell = GetOrderListGrid().Rows(i).Cells(0)

                                예약콜_바로접수하기()

                                _isAutoAccepting = False

                            End If

                            Me.Enabled = True

                            _autoSelectPending = False

                        End If

                        ' Stops at the first flagged row whether or not it was accepted. Later
                        ' rows are not redrawn on this pass.
                        Exit For

                    End If

                End If

            End If

        Next

        GetOrderListGrid().ResumeLayout()

        ' Renders as day plus 24-hour time, for example "07일 14:05".
        GetOrderListGrid().Columns("시간").DefaultCellStyle.Format = "dd일 HH:mm"

        _autoSelectPending = False

        _isAutoAccepting = False

    End Sub

End Class
End Namespace

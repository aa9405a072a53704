' Runs the order screen's setup each time the form is activated, choosing between doing nothing,
' starting a shared data read, or a one-time layout and data load. The heavy block runs only while
' _addressPending is not True and sets that flag at its end, so later activations skip it while
' the flag stays True. Most steps read or write SessionState fields, and progress markers are
' appended to SessionState.진행로그 along the way. Map preparation comes before route refreshes, and
' settings are loaded before the delivery-zone and distance tables are read.
Imports CefSharp
Imports CefSharp.WinForms
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Net.Dns

Imports System.Management
Imports System.Net.Mail
Imports MqttLib
Imports AxSPSNIFFERLib
Imports Monitoring
Imports DeliveryConfig
Imports DataAccess
Imports DataAccess.Connections
Imports Accounting
Imports I3Ybpot7VIul2TievfE

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Private Sub OnFormActivated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Appended before any guard, so every activation leaves a timestamped marker even when the
        ' handler exits early.
        SessionState.진행로그 &= "틱다됨" & Format(Now, "")

        ' From here any runtime error sends execution to the next statement, so a failing step
        ' does not stop the rest of the setup, and the failure is not reported.
        On Error Resume Next
        ' The secondary map flag is cleared before the early-exit checks, so it is cleared even
        ' when the handler stops right after.
        If SessionState.실행중 = 1 Then
            _hasSecondaryMap = False
        End If
        ' While an order is being taken, activation changes nothing else on the form.
        If SessionState.주문접수중 Then
            Exit Sub
        End If
        ' In this mode only the shared read runs, and only when 자료읽기중 is 0, which keeps a second
        ' read from starting while one is active; the rest of the setup never runs.
        If SessionState.WV32LIVE = True Then
            If SessionState.자료읽기중 = 0 Then
                POS_자료읽어오기_공통_20170621()
            End If
            Exit Sub
        End If
        SessionState.주문화면 = Me
        ' 화면읽었나 is set True whether or not the map was prepared, so a zero RetryCount at the first
        ' activation also skips map preparation on later activations while the flag stays True.
        If Not 화면읽었나 Then
            If ConnectionConfig.RetryCount = 0 Then
            Else
                초기지도그리기준비()
                ' The route display is refreshed only after map preparation, and only if
                ' RetryCount is positive at that point.
                If ConnectionConfig.RetryCount > 0 Then
                    RefreshRouteDisplay()
                End If
            End If
            화면읽었나 = True
        End If

        ' Main setup block; the flag is set True near its end so that it does not repeat.
        If Not _addressPending = True Then
            SessionState.진행로그 &= "매출처확인_테이블만" & Format(Now, "")
            ' Paired with ResumeLayout and the cursor reset near the end; because errors resume at
            ' the next statement, those lines still run after a failing step.
            Me.SuspendLayout()
            Me.Cursor = Cursors.WaitCursor
            계좌정보최종위치_표시하기_20160529()
            SubTabs.SelectedIndex = 0
            ' Maps 프로그램종류 to one of two title prefixes; a value not listed leaves _closingNote as
            ' it was.
            Select Case SessionState.프로그램종류
                Case "후불"
                    _closingNote = "배달전문 bellemex"
                Case "선불"
                    _closingNote = "ValroLin"
                Case "카드"
                    _closingNote = "배달전문 bellemex"
                Case "후불2"
                    _closingNote = "배달전문 bellemex"
                Case "후불3"
                    _closingNote = "배달전문 bellemex"
                Case "후불4"
                    _closingNote = "배달전문 bellemex"
                Case "후불5"
                    _closingNote = "배달전문 bellemex"
                Case "BC"
                    _closingNote = "ValroLin"
                Case "BC2"
                    _closingNote = "ValroLin"
                Case "BC3"
                    _closingNote = "ValroLin"
                Case "BC4"
                    _closingNote = "ValroLin"
                Case "BC5"
                    _closingNote = "ValroLin"
                Case "BC6"
                    _closingNote = "ValroLin"
                Case "BC7"
                    _closingNote = "ValroLin"
            End Select
            ' For example, prefix "A", Title "T" and 지사명 "B" give the caption "A - T - B".
            Me.Text = "" & _closingNote & " - " & SessionState.Title & " - " & SessionState.지사명
            GetHeaderPanel4().Left = 227
            GetHeaderPanel4().Top = 102
            MapPanel.BringToFront()

            GridSize읽어오기()
            Grid접수내용Size읽어오기()
            Grid공지size읽어오기()
            Grid정산내역size읽어오기()
            Grid카드결제내역size읽어오기()
            현재시간읽어오기()
            ' Shows the first 10 characters of the current time text; if the text is shorter,
            ' Substring throws and the label keeps its old text.
            GetStatusLabel7().Text = _currentTimeText.Substring(0, 10)
            GetSubtotalLabel3().Text = SessionState.대리점ID

            ' Clears entries 1 to 16 of both tables; index 0 is not touched.
            ConsonantTable(1) = ""
            ConsonantTable(2) = ""
            ConsonantTable(3) = ""
            ConsonantTable(4) = ""
            ConsonantTable(5) = ""
            ConsonantTable(6) = ""
            ConsonantTable(7) = ""
            ConsonantTable(8) = ""
            ConsonantTable(9) = ""
            ConsonantTable(10) = ""
            ConsonantTable(11) = ""
            ConsonantTable(12) = ""
            ConsonantTable(13) = ""
            ConsonantTable(14) = ""
            ConsonantTable(15) = ""
            ConsonantTable(16) = ""
            SpecialInitials(1) = ""
            SpecialInitials(2) = ""
            SpecialInitials(3) = ""
            SpecialInitials(4) = ""
            SpecialInitials(5) = ""
            SpecialInitials(6) = ""
            SpecialInitials(7) = ""
            SpecialInitials(8) = ""
            SpecialInitials(9) = ""
            SpecialInitials(10) = ""
            SpecialInitials(11) = ""
            SpecialInitials(12) = ""
            SpecialInitials(13) = ""
            SpecialInitials(14) = ""
            SpecialInitials(15) = ""
            SpecialInitials(16) = ""
            ' Resets the selection tracking so that the first selection on the grid is not
            ' compared with one from an earlier session.
            PayCalculator.처리건수 = 0
            Me.이전선택행 = 0
            Me.이전선택열 = 0
            _hadPreviousSelection = True
            Me._lastSelectedValue = 0
            ApplicationHelpers.cls_광고.광고초기화()
            GetRefreshTimer5().Start()
            ' Reset before the status read, so the last-call label below changes only if that call
            ' sets the value to 1.
            SessionState.최종접수표시 = 0
            P업체현재상태및할증상태읽어오기()
            Dim 전표_D As String

            If SessionState.최종접수표시 = 1 Then
                전표_D = GetStatusLabel7().Text
                ' Number of days from the date in the status label to 오늘.
                Dim _전표와대리점오늘과의날수비교_2 As Integer = DateDiff("D", 전표_D, SessionState.오늘, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                ' Colour by age: more than 10 days is white, 6 to 10 is light yellow, and 5 or
                ' fewer is RGB 255,92,192; for example, 7 days gives light yellow.
                If _전표와대리점오늘과의날수비교_2 > 10 Then
                    lbl최종접수일자.BackColor = Color.FromArgb(255, 255, 255)
                    lbl최종접수일자.Text = SessionState.오늘 & "  < " & _전표와대리점오늘과의날수비교_2 & "전 마지막 콜 >"
                Else
                    If _전표와대리점오늘과의날수비교_2 > 5 Then
                        lbl최종접수일자.BackColor = Color.LightYellow
                        lbl최종접수일자.Text = SessionState.오늘 & "  < " & _전표와대리점오늘과의날수비교_2 & "전 마지막 콜 >"
                    Else
                        lbl최종접수일자.BackColor = Color.FromArgb(255, 92, 192)
                        lbl최종접수일자.Text = SessionState.오늘 & "  < " & _전표와대리점오늘과의날수비교_2 & "전 마지막 콜 >"
                    End If
                End If

            Else
            End If
            ' Card branch: ASD values 1 to 3 each set their own source label and show 전표_돈 in
            ' Label4, while any other value sets the source without updating Label4.
            If UsesTotalAmount = True Then

                GetDateLabel().Text = "카드매출"
                If SessionState.ASD = 1 Then
                    SessionState.전표_입력원본 = "네이버페이"
                    GetLabel4().Text = Format(SessionState.전표_돈, "")
                Else
                    If SessionState.ASD = 2 Then
                        SessionState.전표_입력원본 = "아이디 예약"
                        GetLabel4().Text = Format(SessionState.전표_돈, "")
                    Else
                        If SessionState.ASD = 3 Then
                            SessionState.전표_입력원본 = "아이디 배달"
                            GetLabel4().Text = Format(SessionState.전표_돈, "")
                        Else
                            SessionState.전표_입력원본 = "아이디 매장"

                        End If
                    End If

                End If
                SessionState.진행로그 &= "" & Format(Now, "")
            Else
                SessionState.진행로그 &= "" & Format(Now, "")
                GetDateLabel().Text = "현금매출"
                ' Cash branch: ASD 1 shows the order date instead of the amount, ASD 2 clears the
                ' source and shows the amount, and other values only clear the source.
                If SessionState.ASD = 1 Then
                    SessionState.전표_입력원본 = "현금주문"
                    GetOrderDateLabel().Text = SessionState.주문일자
                Else
                    If SessionState.ASD = 2 Then
                        SessionState.전표_입력원본 = ""
                        GetLabel4().Text = Format(SessionState.전표_돈, "")
                    Else
                        SessionState.전표_입력원본 = ""
                    End If
                End If
                SessionState.진행로그 &= "" & Format(Now, "")
            End If
            SessionState.진행로그 &= "" & Format(Now, "")

            ' Shows whichever source the branches above chose.
            GetLabel2().Text = SessionState.전표_입력원본
            대리점ID읽어오기()
            영업시간확인()
            대리점상태읽기_2021()
            상점잔액보기(_storeBalance, _storeBalance)
            ' One server time string fills all six input boxes, so they start from the same value.
            Dim 텍스트확인용시간 As String = SqlConnections.Database.GetSqlDateTime()

            GetCodeMaskBox().Text = 텍스트확인용시간
            GetDateMaskBox().Text = 텍스트확인용시간
            GetAmountMaskBox().Text = 텍스트확인용시간
            GetPhoneMaskBox().Text = 텍스트확인용시간
            GetPhoneTextBox().Text = 텍스트확인용시간
            GetAmountTextBox2().Text = 텍스트확인용시간
            IdleTimer.Start()

            전표_접수내역다시보기_20170720()
            전표_비교할접수내역읽어오기_20170720(0)

            공개갯수확인하기()
            공지읽어오기()
            SessionState.진행로그 &= "" & Format(Now, "")
            ' The checkbox mirrors whether 상품출력 equals 1.
            If SessionState.상품출력 = 1 Then
                GetTaxCheckBox4().Checked = True
            Else
                GetTaxCheckBox4().Checked = False
            End If
            가나다_주소즐겨찾기_읽어오기(16)

            ' The footer is enabled in both branches; only when P부터 is 0 are the nine payment
            ' option buttons hidden, and otherwise their visibility is left as it is.
            If SessionState.P부터 = 0 Then
                GetFooterPanel4().Enabled = True

                OptionFiveRadio.Visible = False
                GetThirdRadioButton().Visible = False
                OptionFourRadio.Visible = False
                OptionTwoRadio.Visible = False
                GetCardRadio2().Visible = False
                OptionThreeRadio.Visible = False
                OptionOneRadio.Visible = False
                GetCreditRadio().Visible = False
                GetCashRadio3().Visible = False
            Else
                GetFooterPanel4().Enabled = True


            End If
            지연시간값 = SessionState.자체주문건수
            지연시간표시하기_20161014()
            초기배달시간선택(SessionState.P부터 + SessionState.자체주문건수)
            ' The same sum is given to 초기배달시간선택 and stored as the preparation time; for example,
            ' P부터 10 plus 자체주문건수 3 gives 13.
            _delaySeconds = SessionState.P부터 + SessionState.자체주문건수
            SessionState.콜센터배달준비시간 = _delaySeconds
            ' Reset before the settings load, so the distance-band check below sees 1 only if a
            ' call in between sets it.
            SessionState.우선배차실행중 = 0
            SessionState.콜센터dainput1 = ""
            SettingsLoader.LoadSettingsRow(SessionState.대리점ID)
            ' The region is replaced only if the local variable is non-empty after the table read,
            ' so an empty result keeps the loaded value.
            If SessionState.우선배차지역 <> "" Then
                Dim 우선배차지역_ As String = ""

                배달가능동할증테이블_20220323_읽어오기(우선배차지역_)
                If 우선배차지역_ <> "" Then
                    SessionState.우선배차지역 = 우선배차지역_
                End If

                Call 배달불가동_읽어오기_20241001()
                배달가능지역넣기_거리요금제_2023()
                Call 동설정불러오기_거리요금제()
            End If
            ' Both conditions are evaluated, and the distance-band amounts are read only when both
            ' hold.
            If ConnectionConfig.RetryCount > 0 And SessionState.우선배차실행중 = 1 Then
                Call 거리요금구간설정금액읽기()
            End If
            grd접수목록.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True
            ' Index 1 selects the zone-priority loader; any other value runs the distance loader,
            ' which may then run a second time in the same activation.
            If SessionState.Index = 1 Then
                Call 동설정불러오기_설정화면초기화_대리점구역_우선요금제()
            Else
                Call 동설정불러오기_거리요금제()
            End If
            If ConnectionConfig.RetryCount = 0 Then
            Else
                ' Refreshes the route display again, now that the zone settings are loaded.
                Call RefreshRouteDisplay()
            End If
            grd접수목록.Visible = True
            _addressPending = True
            InfoLabel6.Visible = True
            Call 고객관리_걸려온전화_갯수확인()
            SubTabs.Visible = True
            SubTabs.BringToFront()
            Call 고객관리_수신전화_내역읽기()
            SessionState.진행로그 &= "" & Format(Now, "")

            ' Defaults to enabled; only the Asctg range 1 to 100 turns it off.
            _internetPhoneEnabled = True
            ' The flag is cleared right after this block, so the terminal exchange happens once
            ' per time the flag is set; ranges 1 to 100, 200 to 299 and 300 to 399 each prepare
            ' different data, send it, and set _internetPhoneDisabled on success or show an error
            ' box on failure.
            If 비트라이저서버 Then
                Select Case SessionState.Asctg
                    Case 1 To 100

                        _internetPhoneEnabled = False
                        GetSummaryPanel2().Enabled = True
                        GetCardRadioButton2().Checked = True
                        GetTransferRadioButton().Checked = False
                        SessionState.매장명 = CardTerminal.텍스트암호화("")
                        SessionState.매장전화번호 = CardTerminal.텍스트암호화("")

                        GetHintTextBox().Text = SessionState.매장명
                        GetSearchTextBox().Text = SessionState.매장전화번호
                        GetSearchTextBox2().Text = CardTerminal.텍스트암호화("")
                        ' If either the store name or the phone is empty, nothing is sent, and the
                        ' form switches to the transfer option with the summary panel disabled.
                        If SessionState.매장명 = "" Or SessionState.매장전화번호 = "" Then
                            GetSummaryPanel2().Enabled = False
                            GetCardRadioButton2().Checked = False
                            GetTransferRadioButton().Checked = True
                            _internetPhoneDisabled = False

                        Else
                            CardTerminal.포스바코드인쇄내용삭제()
                            CardTerminal.IssueBarcodeData()
                            If CardTerminal.sendData(SessionState.매장연결번호, SessionState.서비스번호) Then
                                _internetPhoneDisabled = True
                            Else
                                MsgBox("전송에러", MsgBoxStyle.Critical)
                            End If

                        End If
                    Case 200 To 299
                        CardTerminal.발신번호수정()
                        CardTerminal.IssueBarcodeData()

                        If CardTerminal.sendData(SessionState.매장연결번호, SessionState.서비스번호) Then
                            _internetPhoneDisabled = True
                        Else
                            MsgBox("전송에러", MsgBoxStyle.Critical)

                        End If


                    Case 300 To 399
                        CardTerminal.배달완료()
                        CardTerminal.IssueBarcodeData()

                        If CardTerminal.sendData(SessionState.매장연결번호, SessionState.서비스번호) Then
                            _internetPhoneDisabled = True
                        Else
                            MsgBox("전송에러", MsgBoxStyle.Critical)

                        End If
                    Case Else
                End Select
            End If

            비트라이저서버 = False
            GetBrowser().Visible = True
            Me.Cursor = Cursors.Default
            Me.ResumeLayout()
            InfoLabel6.BringToFront()
            ' Runs after the layout is resumed, with the cursor already reset.
            Call SettingsLoader.GetNotAllocatedCustomer()
            SessionState.진행로그 &= "" & Format(Now, "")

            If SessionState.카카오내역표시 Then

                ' Moves the panel into HeaderPanel3 at -2,0 and makes it 30 pixels shorter than
                ' its parent; for example, a 400-pixel parent gives 370.
                GetMousePanel().Parent = GetHeaderPanel3()
                GetMousePanel().Height = GetHeaderPanel3().Height - 30
                GetMousePanel().Top = 0
                GetMousePanel().Left = -2
                GetMousePanel().BringToFront()
                GetHeaderPanel3().BringToFront()
            Else
            End If

        Else
        End If
        ' The final marker is appended on every path that reaches the end; the early exits above
        ' skip it.
        SessionState.진행로그 &= "" & Format(Now, "")

    End Sub

End Class
End Namespace

Imports Monitoring
Imports DataAccess
Imports DataAccess.Connections

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Private m_C_상점화면설정예외처리1 As Boolean
    Private _isSoundOn As Boolean
    Private m_C_상점화면설정예외처리2 As Boolean
    Private m_n_배경화면선택 As Integer
    Private _loginFailCount As Integer
    Private _isCardSelected As Boolean
    Private _savedOptionValue As Integer

    Private Sub SaveSettingsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click

        Dim query As String
        Dim logText As String

        If GetQuantityTextBox().Text <> "" And GetCodeTextBox().Text <> "" Then
            환경설정_아이디_비번_확인하기()

            If Not _isLoggedIn Then
                MsgBox("" & CStr(_loginFailCount + 1) & "", MsgBoxStyle.Critical, SessionState.Title & "" & SessionState.Edition & "")
                GetQuantityTextBox().Text = ""
                GetCodeTextBox().Text = ""
                _loginFailCount = _loginFailCount + 1

                If _loginFailCount > 2 Then
                    SettingsLoader.SaveEntry(SessionState.Title, SessionState.Edition, 5)
                    ApplicationExit.ValueConverter.DmsHangUp()
                End If

                P설정_소리_판넬_초기화_2017(0)
                환경설정_추가_환경설정_상태보기_20160714()
                Exit Sub
            End If
        ElseIf GetQuantityTextBox().Text = "" Or GetCodeTextBox().Text = "" Then
            SessionState.UserId = ""
            SessionState.UserPassword = ""
            SessionState.UserName = ""
            SessionState.UserLevel = ""
        End If

        If AutoSearchCheckBox().Checked Then
            SessionState.AutoSearchOption = 1
        Else
            SessionState.AutoSearchOption = 0
        End If

        '여기서 설정값이 바뀌었는지 아닌지를 확인을 하고 바뀌었으면 이력을 남겨준다
        If SessionState.AutoSearchOption <> _savedOptionValue Then
            query = ""
            query = ""
            query &= ""
            query = query & "" & CStr(SessionState.AutoSearchOption) & ""
            query = query & "" & CStr(SessionState.CompanyNo) & ""

            If SqlConnections.DbConnection1.ExecuteSQL(query) = -1 Then
                MsgBox("", MsgBoxStyle.Critical)
            End If

            logText = ""
            SettingsLoader.WriteErrorLogWithDetail("", CStr(_savedOptionValue), CStr(SessionState.AutoSearchOption), SessionState.Edition, SessionState.CompanyNo, logText, SessionState.Title & SessionState.Edition)
        End If

        환경설정_내용저장하기_20240803()

        전표_접수내역다시보기_20170720()

        상태창표시()

    End Sub

    Private Sub OpenHelpLink(ByVal sender As Object, ByVal e As System.EventArgs)

        Process.Start("http://www.shop-support.example/")

    End Sub

    Private Sub OnMainTabChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainTabs.SelectedIndexChanged

        GetTimeLabel().Text = Format(Now, "시작일시 HH:mm:ss")
        ZipCodeBox.Text = Format(Now, "배달완료일시 HH:mm:ss")

        SearchMode = 0

        P설정_소리_판넬_초기화_2017(0)

        IsAddressFixed = False

        Dim vt_start As String
        Dim vs_start_date As String
        Dim vs_end_date As String

        If _isCardSelected Then
            _isCardSelected = False
        Else
            GetBorderPanel().Visible = False
            Mode = 0
            quantityInput.Text = ""

            Select Case MainTabs.SelectedIndex

                Case 0
                    GetResetButton().Enabled = True

                    접수창_열고_닫기_확인()

                    _orderFare = 0

                    If Not GetBorderPanel().Visible Then
                        GetBorderPanel().BackColor = Color.Transparent
                    End If

                    If _isPhoneOrderMode Then
                        _hasPendingCall = False
                    Else
                        GetBorderPanel().Visible = False
                        GetPaymentPanel2().Visible = True

                        초기화면버턴누른효과(0, 1)

                        전표_호출후_변수초기화()
                        MapHostPanel.Visible = False
                        MapHostPanel.Visible = False
                        GetListPanel().Visible = False
                        GetItemPanel().Visible = False
                        GetButtonPanel5().Visible = False

                        초기배달시간선택(SessionState.DefaultHours + SessionState.DefaultMinutes)

                        _delaySeconds = SessionState.DefaultHours + SessionState.DefaultMinutes
                        SessionState.DeliveryTime = _delaySeconds
                        _deliveryMinutes = SessionState.DeliveryTime
                        SessionState.InsertDeliveryTime = SessionState.DeliveryTime

                        지연시간표시하기_20161014()

                        _isGridVisible = True

                        SubTabs.SelectedIndex = 0

                        초기화시_도착지_금액_목적지_변수정리(0)
                        If _hasPendingCall Then
                            _hasPendingCall = False
                        Else
                            제일처음_기본화면설정하기20150515()
                        End If

                    End If

                    vt_start = SqlConnections.DbConnection1.GetSqlDateTime2()

                    GetCodeMaskBox().Text = vt_start
                    GetDateMaskBox().Text = vt_start

                    GetStatusLabel7().Enabled = True

                    GetTaxLabel2().Visible = True
                    GetDiscountLabel().Visible = True
                    GetSubtotalLabel().Visible = True
                    GetSummaryLabel().Visible = True
                    GetDateLabel3().Visible = True
                    GetTotalLabel7().Visible = True
                    GetCustomerLabel2().Visible = True

                    전표_접수내역다시보기_20170720()

                    P업체현재상태및할증상태읽어오기()

                    상점잔액보기(_storeBalance, _storeBalance)

                    GetRefreshTimer5().Enabled = True
                    GetClockTimer2().Enabled = True

                Case 1 '콜리스트
                    POS_당일전화_DB_읽어두기_20230512_()

                    _isPhoneOrderMode = False
                    _hasPendingCall = False
                    FooterPanel.Visible = False

                    GetScanInput().Text = ""
                    _lastRowIndex = -1
                    HasValidAddress = True

                    Me.SuspendLayout()
                    MapHostPanel.Top = 81
                    MapHostPanel.Left = 265

                    GetTaxLabel2().Visible = False
                    GetDiscountLabel().Visible = False
                    GetSubtotalLabel().Visible = False
                    GetSummaryLabel().Visible = False
                    GetDateLabel3().Visible = False
                    GetTotalLabel7().Visible = False
                    GetCustomerLabel2().Visible = False

                    GetHeaderPanel().Width = OrderGrid.Width

                    MapHostPanel.Visible = False
                    MapHostPanel.Visible = False
                    GetListPanel().Visible = False
                    GetCustomerLabel2().Visible = False

                    고객관리_초기화_자료읽기()

                    Me.ResumeLayout()

                    GetScanInput().Focus()

                    TAB변경후_화면미리_초기화()

                    _isGridVisible = True
                    GetMainTabControl().SelectedIndex = 0
                    GetProductPanel().Visible = False

                Case 2 '공지사항
                    _isPhoneOrderMode = False
                    _hasPendingCall = False
                    FooterPanel.Visible = False
                    HasValidAddress = True
                    GetItemGrid3().Visible = False
                    GetStatusLabel7().Enabled = False
                    GetRefreshTimer5().Enabled = False
                    GetClockTimer2().Enabled = False

                    GetTaxLabel2().Visible = False
                    GetDiscountLabel().Visible = False
                    GetSubtotalLabel().Visible = False
                    GetSummaryLabel().Visible = False
                    GetDateLabel3().Visible = False
                    GetTotalLabel7().Visible = False
                    GetMapPanel().Visible = False
                    GetCustomerLabel2().Visible = False

                    GetProductPanel().Visible = False

                    공지사항일괄읽기()
                    TAB변경후_화면미리_초기화()

                    _isGridVisible = True
                    GetMainTabControl().SelectedIndex = 0

                Case 3
                    _isPhoneOrderMode = False
                    _hasPendingCall = False

                    GetTaxLabel2().Visible = False
                    GetDiscountLabel().Visible = False
                    GetSubtotalLabel().Visible = False
                    GetSummaryLabel().Visible = False
                    GetDateLabel3().Visible = False
                    GetTotalLabel7().Visible = False
                    GetCustomerLabel2().Visible = False

                    GetProductPanel().Visible = False

                    _isGridVisible = False
                    t일별월별_정산내역보기()
                    TAB변경후_화면미리_초기화()

                Case 4  '전표 조회 탭
                    _isPhoneOrderMode = False
                    _hasPendingCall = False
                    FooterPanel.Visible = False
                    actionButton3.Text = "<현금(카드)결제 내역 조회>"
                    actionButton2.Visible = True
                    GetItemGrid3().Visible = False

                    GetRefreshTimer5().Enabled = False
                    GetClockTimer2().Enabled = False
                    GetStatusLabel7().Enabled = False

                    '20240815 현금카드결제내역조회 시작일 종료일 정보갱신
                    vs_start_date = SqlConnections.DbConnection1.GetSqlDateTime()
                    GetAmountMaskBox().Text = vs_start_date
                    GetPhoneMaskBox().Text = vs_start_date

                    GetTaxLabel2().Visible = False
                    GetDiscountLabel().Visible = False
                    GetSubtotalLabel().Visible = False
                    GetSummaryLabel().Visible = False
                    GetDateLabel3().Visible = False
                    GetTotalLabel7().Visible = False
                    GetMapPanel().Visible = False
                    GetCustomerLabel2().Visible = False

                    GetProductPanel().Visible = False

                    Grid카드결제내역size읽어오기()
                    dbg카드결제내역size조정()
                    현금카드_결재내역조회하기()
                    TAB변경후_화면미리_초기화()
                    _isGridVisible = True
                    GetMainTabControl().SelectedIndex = 0

                Case 5  '20160802 추가
                    _isPhoneOrderMode = False
                    _hasPendingCall = False
                    FooterPanel.Visible = False
                    GetItemGrid3().Visible = False

                    GetRefreshTimer5().Enabled = False
                    GetClockTimer2().Enabled = False
                    GetStatusLabel7().Enabled = False

                    '20240815 현금카드결제내역조회 시작일 종료일 정보갱신
                    vs_end_date = SqlConnections.DbConnection1.GetSqlDateTime()
                    GetAmountMaskBox().Text = vs_end_date
                    GetPhoneMaskBox().Text = vs_end_date

                    GetTaxLabel2().Visible = False
                    GetDiscountLabel().Visible = False
                    GetSubtotalLabel().Visible = False
                    GetSummaryLabel().Visible = False
                    GetDateLabel3().Visible = False
                    GetTotalLabel7().Visible = False
                    GetMapPanel().Visible = False
                    GetCustomerLabel2().Visible = False

                    GetProductPanel().Visible = False

                    Grid카드결제내역size읽어오기()
                    dbg카드결제내역size조정()
                    현금카드_결재내역조회하기()
                    TAB변경후_화면미리_초기화()
                    _isGridVisible = True
                    GetMainTabControl().SelectedIndex = 0

            End Select
        End If

    End Sub

    Private Sub RefreshCustomerInfo(ByVal sender As Object, ByVal e As System.EventArgs)

        CustomerLabel().Text = ""
        DateLabel2().Text = ""

        If SessionState.StatusText <> "" Then
            StatusLabel().Text = SessionState.StatusText
            TotalLabel().Text = SessionState.TotalText
        End If

        P설정_소리_판넬_초기화_2017(4)

    End Sub

    Private Sub ChangePasswordClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitButton.Click

        Dim query As String
        Dim newPassword As String

        If AddressTextBox().Text.Trim() = "" Or AddressTextBox().Text.Trim().Length < 6 Then
            MsgBox("", MsgBoxStyle.Critical, SessionState.Title & "" & SessionState.Edition & "")
        Else
            SettingsLoader.ConfigureDatabase()

            query = ""
            query = ""
            query = query & "" & SessionState.DatabaseName & ""
            query = query & "" & SessionState.DbUserName & "" & SessionState.DbHost & ""

            If SqlConnections.DbConnection7.ExecuteSQL(query) = -1 Then
                MessageBox.Show("" & CStr(Bootstrap.Initializer.LongValue))
            End If

            newPassword = AddressTextBox().Text.Trim().Replace("\", "\\").Replace("'", "\'").Replace("""", "\""")

            query = ""
            query = ""
            query &= ""
            query &= ""
            query &= ""
            query = query & "" & newPassword & ""
            query = query & "" & SessionState.DbUserName & ""
            query = query & "" & SessionState.DbHost & ""
            query &= ""

            If SqlConnections.DbConnection7.ExecuteSQL(query) = -1 Then
                Exit Sub
            End If

            MsgBox("", MsgBoxStyle.OkOnly)
        End If

    End Sub

    Public Sub P설정_소리_판넬_초기화_2017(ByVal I_설정종류 As Integer)

        ConsonantSearchPanel.Visible = False
        GetPhoneInput2().Visible = False

        SearchByPhoneRequested = False

        Dim vi_ct As Integer

        vi_ct = 0
        Do While vi_ct <= 30
            _columnWidths(vi_ct) = GetMainGrid().Columns(vi_ct).Width
            vi_ct += 1
        Loop

        _rowHeight = GetMainGrid().RowTemplate.Height

        '기존 사용하고 있던 설정_소리옵션값을 불러온다
        SettingsLoader.ReadSettingsFile()
        환경설정_추가_환경설정_상태보기_20160714()

        If SessionState.Title = "" And SessionState.Edition = "" Then
            If SessionState.ConnectionManager.CheckStatus().IndexOf("") < 0 Then
                SessionState.ConnectionManager.InitSerialOnly(True)
            Else
                _isSerialReady = True
            End If

        End If

        포스연동_설정불러오기()

        Select Case I_설정종류

            Case 0
                GetCanvasPanel().Visible = False
                GetButtonPanel7().Visible = False
                GetSummaryPanel4().Visible = False
                GetMapPanel4().BackgroundImage = GetStatusPanel().BackgroundImage
                GetContentPanel5().BackgroundImage = GetSidePanel3().BackgroundImage

                m_C_상점화면설정예외처리1 = False
                _isSoundOn = False
                m_C_상점화면설정예외처리2 = False

                m_n_배경화면선택 = 0

            Case 1
                Pos_예외설정보기()

                _savedOptionValue = SessionState.AutoSearchOption

                If SessionState.AutoSearchOption = 1 Then
                    AutoSearchCheckBox().Checked = True
                Else
                    AutoSearchCheckBox().Checked = False
                End If

                GetCanvasPanel().Visible = True
                GetButtonPanel7().Visible = False
                GetSummaryPanel4().Visible = False
                GetContentPanel5().BackgroundImage = GetSidePanel3().BackgroundImage

                m_C_상점화면설정예외처리1 = True
                _isSoundOn = False
                m_C_상점화면설정예외처리2 = False

                m_n_배경화면선택 = 1

            Case 2
                GetCanvasPanel().Visible = False
                GetMapPanel4().BackgroundImage = GetStatusPanel().BackgroundImage
                GetButtonPanel7().Visible = False
                GetSummaryPanel4().Visible = False

                m_C_상점화면설정예외처리1 = False
                _isSoundOn = False
                m_C_상점화면설정예외처리2 = True

                m_n_배경화면선택 = 2

            Case 3
                GetCanvasPanel().Visible = False
                GetButtonPanel7().Visible = True
                GetSummaryPanel4().Visible = False
                GetMapPanel4().BackgroundImage = GetStatusPanel().BackgroundImage
                GetContentPanel5().BackgroundImage = GetFooterPanel2().BackgroundImage

                m_C_상점화면설정예외처리1 = False
                _isSoundOn = True
                m_C_상점화면설정예외처리2 = False

                m_n_배경화면선택 = 3

            Case 4
                GetCanvasPanel().Visible = False
                GetButtonPanel7().Visible = False
                GetSummaryPanel4().BringToFront()

                GetSummaryPanel4().Visible = True
                Application.DoEvents()

                GetMapPanel4().BackgroundImage = GetStatusPanel().BackgroundImage
                GetContentPanel5().BackgroundImage = GetSidePanel3().BackgroundImage

                m_C_상점화면설정예외처리1 = False
                _isSoundOn = False
                m_C_상점화면설정예외처리2 = False

                m_n_배경화면선택 = 4

            Case 5
                GetCanvasPanel().Visible = False
                GetButtonPanel7().Visible = False
                GetSummaryPanel4().Visible = False
                GetMapPanel4().BackgroundImage = GetStatusPanel().BackgroundImage
                GetContentPanel5().BackgroundImage = GetSidePanel3().BackgroundImage

                Application.DoEvents()

                GetMapPanel4().BackgroundImage = GetStatusPanel().BackgroundImage
                GetContentPanel5().BackgroundImage = GetSidePanel3().BackgroundImage

                m_C_상점화면설정예외처리1 = False
                _isSoundOn = False
                m_C_상점화면설정예외처리2 = False

                m_n_배경화면선택 = 5

            Case Else
                GetCanvasPanel().Visible = False
                GetButtonPanel7().Visible = False
                GetSummaryPanel4().Visible = False
                GetMapPanel4().BackgroundImage = GetStatusPanel().BackgroundImage
                GetContentPanel5().BackgroundImage = GetSidePanel3().BackgroundImage

                m_C_상점화면설정예외처리1 = False
                _isSoundOn = False
                m_C_상점화면설정예외처리2 = False

                m_n_배경화면선택 = 0

        End Select

    End Sub

End Class
End Namespace

' Drives the received-call side of an order-taking POS form and the screen resets around it.
' Right-clicking the call grid stores a call id that the delete routine builds its SQL from.
' Clicking a row, or stepping with next/previous, copies that row's phone number, customer id and
' time into form and session state before the customer lookup runs. Saving the login settings
' clears two flags so the next AutoSaveTimer2 tick acts once on the login result. The remaining
' routines toggle panels, reparent the map browser and route district-grid double clicks by map
' settings.
Imports System.Data.SqlClient
Imports System.Text
Imports System.Security.Cryptography
Imports CefSharp.WinForms
Imports CefSharp

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Dim _isPhoneOrderMode As Boolean
    ''' <summary>
    ''' Cleared when login settings are saved; the timer tick acts only while it is False and then
    ''' sets it True, so each save gets one result check.
    ''' </summary>
    Dim _internetPhoneEnabled As Boolean
    Dim m_KT인터넷전화_설정완료 As Boolean
    ''' <summary>
    ''' Filled by the itemGrid mouse-down handler and read by 걸려온전화_삭제유무, so the delete targets
    ''' whichever row was last pressed.
    ''' </summary>
    Dim _rightClickedCallId As Long
    ''' <summary>
    ''' Set after every save, even when no login was attempted; result 1 on the timer tick shows its
    ''' message only while this is set, then clears it.
    ''' </summary>
    Dim _ktLoginSaved As Boolean
    ''' <summary>
    ''' Row index into ItemsGrid shared by the click, next and previous handlers and the
    ''' row-processing routine, which indexes with it without a range check.
    ''' </summary>
    Dim _selectedRow As Integer
    Dim _parsedRowNumber As Integer
    Dim _isDirectPhoneSearch As Boolean
    Dim _internetPhoneDisabled As Boolean
    Dim _itemSelected As Boolean
    Dim _hasPendingCall As Boolean
    Dim _pendingPhoneNumber As String

    ''' <summary>
    ''' The statement is assembled in the shared Monitoring.SessionState.queryText from four
    ''' string-table fragments, with the call id inserted between the third and fourth; for id 42
    ''' the text "42" sits between fragments 370956 and 370990.
    ''' </summary>
    Public Sub 걸려온전화_삭제유무()
        Monitoring.SessionState.queryText = StringTable.StringTable.GetString(370868)
        Monitoring.SessionState.queryText &= StringTable.StringTable.GetString(370928)
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(370956) & CStr(_rightClickedCallId) & StringTable.StringTable.GetString(370990)
        ' A return of -1 is treated as failure and shown as a critical message; the received-call
        ' list is reloaded afterwards whether or not the delete worked.
        If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(Monitoring.SessionState.queryText) = -1 Then
            MsgBox(StringTable.StringTable.GetString(370998), MsgBoxStyle.Critical)
        End If
        고객관리_수신전화_내역읽기()
    End Sub

    ''' <summary>
    ''' This and OnOrderGridCellClick both handle itemGrid; for one click, mouse down is raised
    ''' before mouse click, so this runs first, for any mouse button.
    ''' </summary>
    Private Sub OnCustomerGridCellClick2(sender As Object, e As DataGridViewCellMouseEventArgs) Handles itemGrid.CellMouseDown
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            ' The current cell must be moved first so that CurrentRow is the pressed row;
            ' otherwise the id would come from the previously selected row.
            ItemGrid.CurrentCell = ItemGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
            _rightClickedCallId = CLng(ItemGrid.CurrentRow.Cells(StringTable.StringTable.GetString(371038)).Value)
            Tools.GridHelper.ShowCellContextMenu(sender, e, ItemGrid, RowMenu)
        End If
    End Sub

    Private Sub HandleUnusedEvent(sender As Object, e As EventArgs)
    End Sub

    Private Sub OnSearchKeyPress(sender As Object, e As KeyPressEventArgs) Handles scanInput.KeyPress
        ' The key is compared as a one-character string with a string-table entry; blank or
        ' whitespace-only input is ignored and nothing is read.
        If CStr(e.KeyChar) = StringTable.StringTable.GetString(371062) Then
            If ScanInput.Text.Trim() = "" Then
                Return
            End If
            고객관리_기본자료읽기()
        End If
    End Sub

    Private Sub OnBlankEvent3(sender As Object, e As EventArgs)
    End Sub


    Private Sub OnResetClick(sender As Object, e As EventArgs)
        ' The trimmed caption is copied into FaxPhoneBox before the save call, so the save sees it
        ' when phone-order mode is on or BorderPanel is showing; only then are the order variables
        ' reset and the default screen rebuilt.
        If _isPhoneOrderMode Or BorderPanel.Visible Then FaxPhoneBox.Text = CaptionLabel.Text.Trim()
        수동_입력된전화번호_저장하기_호출없이저장하기()
        전표_호출후_변수초기화()
        If BorderPanel.Visible Then BorderPanel.Visible = False
        초기_모든_버턴_위치초기화()
        제일처음_기본화면설정하기20150515()
        초기화면버턴누른효과(0, 1)
    End Sub

    ''' <summary>
    ''' Lays out the distance-fare first screen: side panels are hidden, the preview browser is
    ''' moved under a parent chosen by IsDefaultScreen, and the map and store marker are loaded for
    ''' the current customer token and store code.
    ''' </summary>
    Public Sub 거리요금제_읽은_가나다지역_없는_기본_거리요금제_첫화면_표시하기XXX()
        FooterPanel.Visible = False
        DistrictSearchBox.HintDetails.HintText = StringTable.StringTable.GetString(371068)
        ConsonantSearchPanel.Visible = False
        FixedFarePanel.Visible = False
        If IsDefaultScreen Then
            PaymentPanel2.BringToFront()
            ' Changing Parent moves the browser control into the other container; the BringToFront
            ' below then raises it above the new parent's other children.
            PreviewBrowser.Parent = BorderPanel
        Else
            PreviewBrowser.Parent = ThirdTabPage
        End If
        PreviewBrowser.BringToFront()
        wwwmap지도위치정하기(1)
        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)
        ItemPanel.Visible = False
        ButtonPanel5.Visible = False
        SummaryPanel6.Visible = False
        MapPanel.Visible = False
        cmb_동선택_text를_동선택_으로표시하기()
        해당상점예외지역_전체그리기()
        MapHelper.OrderSubmitter.LoadMap(PreviewBrowser, CustomerToken, _storeCode)
        MapHelper.OrderSubmitter.ShowStoreMarker(PreviewBrowser, CustomerToken, _storeCode, 0)
        HeaderPanel3.Visible = True
        ' The screen starts with no confirmed address.
        HasValidAddress = False
    End Sub

    ''' <summary>
    ''' Shows the fixed-fare panel in front, empties SearchBox2 and swaps the district and customer
    ''' selectors for the search box and print button.
    ''' </summary>
    Public Sub 초기화면_고정요금제_전용방식_화면선택()
        If Not PaymentPanel2.Visible Then
            PaymentPanel2.Visible = True
        End If
        DistrictSearchBox.HintDetails.HintText = StringTable.StringTable.GetString(371098)
        ConsonantSearchPanel.Visible = False
        FixedFarePanel.Visible = True
        FixedFarePanel.BringToFront()
        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)
        SearchBox2.Text = ""
        CustomerComboBox.Visible = False
        DistrictSearchBox.Visible = False
        PrintButton3.Visible = True
        SearchBox2.Visible = True
    End Sub

    ''' <summary>
    ''' Both charge-detail buttons share one routine and pass the selector as a string, "2" here and
    ''' "1" for the other button.
    ''' </summary>
    Private Sub OnChargeDetailTwoClick(sender As Object, e As EventArgs) Handles ChargeDetailTwoButton.Click
        상점충전_세부내역_보기(CStr(2))
    End Sub

    Private Sub OnChargeDetailOneClick(sender As Object, e As EventArgs) Handles ChargeDetailOneButton.Click
        상점충전_세부내역_보기(CStr(1))
    End Sub

    Private Sub OnSaveLoginClick(sender As Object, e As EventArgs)
        KT_login_변경내용저장하기()
    End Sub

    Public Sub KT_login_변경내용저장하기()
        ' Both string-table substrings must appear in the login id; And evaluates both checks, and
        ' if either is missing nothing is saved.
        If Not (HintTextBox.Text.IndexOf(StringTable.StringTable.GetString(371128)) >= 0 And HintTextBox.Text.IndexOf(StringTable.StringTable.GetString(371134)) >= 0) Then
            MsgBox(StringTable.StringTable.GetString(371140), MsgBoxStyle.OkOnly)
            Return
        End If
        ' Clearing both flags lets the next AutoSaveTimer2 tick evaluate
        ' Monitoring.SessionState.KtLoginResult again.
        _internetPhoneEnabled = False
        m_KT인터넷전화_설정완료 = False
        Telephony.CardTerminal.SaveSetting(StringTable.StringTable.GetString(371224), HintTextBox.Text.Trim())
        Telephony.CardTerminal.SaveSetting(StringTable.StringTable.GetString(371236), SearchTextBox.Text.Trim())
        Telephony.CardTerminal.SaveSetting(StringTable.StringTable.GetString(371248), SearchTextBox2.Text.Trim())
        Monitoring.SessionState.KtLoginId = HintTextBox.Text.Trim()
        Monitoring.SessionState.KtLoginPassword = SearchTextBox.Text.Trim()
        ' Not (a Or b) means reconnection happens only when neither id nor password is empty.
        If Not (Monitoring.SessionState.KtLoginId = "" Or Monitoring.SessionState.KtLoginPassword = "") Then
            Telephony.CardTerminal.ResetSession()
            Telephony.CardTerminal.Disconnect()
            If CardRadioButton2.Checked Then
                상점KT_인터넷전화_설정_저장하기(100)
                ' Login uses the account id and key held in session state, not the id and password
                ' just typed.
                Telephony.CardTerminal.Login(Monitoring.SessionState.KtAccountId, Monitoring.SessionState.KtAccountKey)
            End If
        End If
        _ktLoginSaved = True
    End Sub

    ''' <summary>
    ''' Bound to StatusLabel7's Click; the date round-trips through AmountTextBox because the picker
    ''' edits a text box. The label turns WhiteSmoke when it no longer matches the first ten
    ''' characters of _currentTimeText.
    ''' </summary>
    Private Sub OnDateFieldValidated(sender As Object, e As EventArgs) Handles StatusLabel7.Click
        AmountTextBox.Text = StatusLabel7.Text
        CalendarInput.CalendarInputHelper.ShowDatePicker(AmountTextBox, StringTable.StringTable.GetString(371268))
        StatusLabel7.Text = AmountTextBox.Text
        If StatusLabel7.Text <> Mid(_currentTimeText, 1, 10) Then
            StatusLabel7.BackColor = Color.WhiteSmoke
        Else
            StatusLabel7.BackColor = Color.White
        End If
        ' Hour returns 0 to 23, so the first test always holds and the message appears for hours 0
        ' through 7.
        If Hour(Now) >= 0 And Hour(Now) <= 7 Then MsgBox(StringTable.StringTable.GetString(371280), MsgBoxStyle.OkOnly)
        전표_접수내역다시보기_20170720()
    End Sub

    ''' <summary>
    ''' Left or right click on an order row loads it as the pending call: column 5 is the customer
    ''' id, column 3 the phone number and column 1 the time, then business mode 0 and the first tabs
    ''' are selected before the lookup.
    ''' </summary>
    Private Sub OnOrderGridCellClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles itemGrid.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            ItemGrid.CurrentCell = ItemGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim selectedId As Long = CLng(ItemGrid.CurrentRow.Cells(5).Value)
            _pendingPhoneNumber = ItemGrid.CurrentRow.Cells(3).Value.ToString()
            SelectedCustomerId = CLng(ItemGrid.CurrentRow.Cells(5).Value)
            Dim receivedTime As String = CStr(ItemGrid.CurrentRow.Cells(1).Value)
            ' Only the first five characters of the time are kept, e.g. "13:45:20" becomes
            ' "13:45".
            CurrentTimestamp = Mid(receivedTime, 1, 5)
            _hasPendingCall = True
            StatusLabel3.Image = TimeLabel2.Image
            _isDirectPhoneSearch = True
            IsAddressPending = True
            HasValidAddress = True
            BorderPanel.BackColor = Color.Transparent
            _businessMode = 0
            해당선택업무방식에따른버턴변경_2017(_businessMode)
            MainTabs.SelectedIndex = 0
            SubTabs.SelectedIndex = 0
            Monitoring.SessionState.PhoneNumber = _pendingPhoneNumber
            고객관리_해당전표_처리결과_완료표시하기()
            _phoneInputMode = 3
            Ars전화_고객조회하기_PUSH_전화들어온경우_0923()
        End If
    End Sub

    Private Sub OnShowAccountLocationClick(sender As Object, e As EventArgs)
        계좌정보최종위치_표시하기_20160529()
    End Sub

    ''' <summary>
    ''' At or past the last row the index is clamped and nothing is processed; with five rows and
    ''' _selectedRow 2 it becomes 3 and that row is processed.
    ''' </summary>
    Private Sub OnNextRowClick(sender As Object, e As EventArgs) Handles nextButton.Click
        If _selectedRow >= ItemsGrid.RowCount - 1 Then
            _selectedRow = ItemsGrid.RowCount - 1
        Else
            If ItemsGrid.RowCount < 1 Then
                Return
            End If
            _selectedRow = _selectedRow + 1
            Mode = 0
            수신된_전화번호에서_선택된라인을_처리하기20151001()
        End If
    End Sub

    ''' <summary>
    ''' Row 0 is a stop, so nothing happens there; a negative index is reset to 0, otherwise it
    ''' steps back, e.g. 3 becomes 2, and the phone number is taken from column 3 before processing.
    ''' </summary>
    Private Sub OnPreviousRowClick(sender As Object, e As EventArgs) Handles previousButton.Click
        If _selectedRow <> 0 Then
            If ItemsGrid.RowCount < 1 Then
                Return
            End If
            If _selectedRow < 0 Then
                _selectedRow = 0
            Else
                _selectedRow = _selectedRow - 1
            End If
            Monitoring.SessionState.PhoneNumber = ItemsGrid.Rows(_selectedRow).Cells(3).Value.ToString()
            Mode = 0
            수신된_전화번호에서_선택된라인을_처리하기20151001()
        End If
    End Sub

    Private Sub OnIncomingGridCellClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles ItemsGrid.CellMouseClick
        Dim selectedId As Long
        ' The handler does nothing only when RetryCount is 0 and Index is not 1; header clicks
        ' with negative indexes are also ignored.
        If Not (DeliveryConfig.ConnectionConfig.RetryCount = 0 And Monitoring.SessionState.Index <> 1) Then
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
                Return
            End If
            _isDirectPhoneSearch = True
            ItemsGrid.CurrentCell = ItemsGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
            selectedId = CLng(ItemsGrid.CurrentRow.Cells(5).Value)
            _selectedRow = e.RowIndex
            SubTabs.SelectedIndex = 0
            EighthButton.Focus()
            수신된_전화번호에서_선택된라인을_처리하기20151001()
        End If
    End Sub

    Public Sub 수신된_전화번호에서_선택된라인을_처리하기20151001()
        Dim receivedTime As String
        ' When column 6 holds 0 the row's phone number and customer id become the pending call,
        ' HasValidAddress is cleared and the slip is marked done with input mode 3.
        If ItemsGrid.Rows(_selectedRow).Cells(6).Value = 0 Then
            _pendingPhoneNumber = ItemsGrid.Rows(_selectedRow).Cells(3).Value.ToString()
            SelectedCustomerId = CLng(ItemsGrid.Rows(_selectedRow).Cells(5).Value)
            HasValidAddress = False
            Monitoring.SessionState.PhoneNumber = _pendingPhoneNumber
            고객관리_해당전표_처리결과_완료표시하기()
            _phoneInputMode = 3
        End If
        If Monitoring.SessionState.PhoneNumber = "" Then Monitoring.SessionState.PhoneNumber = ItemsGrid.Rows(_selectedRow).Cells(3).Value.ToString()
        Monitoring.SessionState.PhoneNumber = ItemsGrid.Rows(_selectedRow).Cells(3).Value.ToString()
        receivedTime = ItemsGrid.Rows(_selectedRow).Cells(1).Value.ToString()
        ' CInt on column 0 raises an exception if that cell is not numeric.
        _parsedRowNumber = CInt(ItemsGrid.Rows(_selectedRow).Cells(0).Value.ToString())
        CurrentTimestamp = Mid(receivedTime, 1, 5)
        ' Tells 고객전화_접속_신규처리 to keep this row's timestamp instead of stamping the current time.
        _isCallOpen = True
        Ars전화_고객조회하기_PUSH_전화들어온경우_0923()
    End Sub

    ''' <summary>
    ''' Starts a new customer-call screen; the timestamp comes from the selected row when
    ''' _isCallOpen is set, otherwise from Now, and the flag is cleared so a row's time is used only
    ''' once.
    ''' </summary>
    Public Sub 고객전화_접속_신규처리()
        CustomerPhoneMode = True
        BorderPanel.BackColor = Color.FromArgb(252, 213, 181)
        If Not _isCallOpen Then
            CurrentTimestamp = Format(Now, StringTable.StringTable.GetString(371430))
        End If
        _isCallOpen = False
        DetailCaption.Text = StringTable.StringTable.GetString(371444) & CurrentTimestamp & StringTable.StringTable.GetString(371452)
        DateLabel2.BackColor = Color.FromArgb(255, 102, 0)
        StatusLabel3.Image = TitleLabel.Image
        제일처음_기본화면설정하기_고객전화_20150515(CustomerPhoneMode)
    End Sub

    Private Sub OnOptionTimerTick(sender As Object, e As EventArgs) Handles AutoSaveTimer2.Tick
        ' Stopping first makes each timer start produce a single run of this handler.
        AutoSaveTimer2.Stop()
        If Not _internetPhoneEnabled Then
            m_KT인터넷전화_설정완료 = True
            Select Case Monitoring.SessionState.KtLoginResult
                Case 1
                    If _ktLoginSaved Then
                        MsgBox(StringTable.StringTable.GetString(371460), MsgBoxStyle.OkOnly)
                        _internetPhoneDisabled = True
                        _ktLoginSaved = False
                    End If
                Case 2
                    ' Result 2 clears the stored password, switches to the transfer option,
                    ' disables SummaryPanel2, saves setting 0 and disconnects; other results
                    ' change only the two flags.
                    SearchTextBox.Text = ""
                    Telephony.CardTerminal.SaveSetting(StringTable.StringTable.GetString(371482), SearchTextBox.Text.Trim())
                    TransferRadioButton.Checked = True
                    CardRadioButton2.Checked = False
                    SummaryPanel2.Enabled = False
                    _internetPhoneDisabled = False
                    상점KT_인터넷전화_설정_저장하기(0)
                    Telephony.CardTerminal.Disconnect()
            End Select
            _internetPhoneEnabled = True
        End If
    End Sub

    Private Sub OnGridCellNoOp(sender As Object, e As DataGridViewCellEventArgs)
    End Sub

    Private Sub OnDistrictGridDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles ItemGrid3.CellMouseDoubleClick
        Dim rowIndex As Integer
        If Not (e.RowIndex < 0 Or e.ColumnIndex < 0) Then
            Try
                ' And binds tighter than Or, so the handler proceeds when the map is enabled with
                ' display mode 0, or when display mode is 2.
                If Not (Monitoring.SessionState.MapEnabled And Monitoring.SessionState.MapDisplayMode = 0 Or Monitoring.SessionState.MapDisplayMode = 2) Then
                    IsMapMode = False
                    Return
                End If
                IsMapMode = True
                If SearchMode = 1 Then PrintButton7.Visible = True
                ' With a pending double click, an empty search box uses the plain selection
                ' routine; otherwise the row index is passed and the pending flag is cleared.
                If Monitoring.SessionState.DistrictDoubleClickPending Then
                    If DistrictSearchBox.Text = "" Then
                        DbG동선택후_지명_더블클릭선택()
                    Else
                        rowIndex = e.RowIndex
                        Monitoring.SessionState.DistrictDoubleClickPending = False
                        POS_DbG동선택후_지명_더블클릭선택_20170920(rowIndex)
                    End If
                Else
                    동선택후_지명_POS용_위치조정()
                    DbG동선택후_지명_클릭_POS용_201805()
                End If
                IsMapMode = False
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub OnGridCellSelected(sender As Object, e As DataGridViewCellMouseEventArgs) Handles ItemGrid3.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            ' When _itemSelected is set, one click is consumed by clearing it and the current cell
            ' is left unchanged.
            If _itemSelected Then
                _itemSelected = False
            Else
                ItemGrid3.CurrentCell = ItemGrid3.Rows(e.RowIndex).Cells(e.ColumnIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the order screen to its start: no confirmed address, district box hidden, cancel
    ''' button shown.
    ''' </summary>
    Public Sub 상점주문초기설정으로돌아가기()
        HasValidAddress = False
        DistrictSearchBox.Visible = False
        CancelButton5.Visible = True
    End Sub

    Private Sub OnEmptyClick(sender As Object, e As EventArgs)
    End Sub

    Public Sub 초기화면_거리요금제_전용설정_화면선택(i_고객관리끄기 As Integer, i_지도끄기 As Integer)
        cmb_동선택_text를_동선택_으로표시하기()
        DistrictSearchBox.Enabled = True
        DistrictSearchBox.Width = 187
        HasValidAddress = False
        Monitoring.SessionState.PhoneNumber = ""
        AmountLabel.Text = ""
        MapLabel.Text = ""
        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)
        FixedFarePanel.Visible = False
        DistrictSearchBox.HintDetails.HintText = StringTable.StringTable.GetString(371494)
        ConsonantSearchPanel.Visible = False
        FooterPanel.Visible = False
        SummaryPanel6.Visible = False
        MapPanel.Visible = False
        ItemGrid3.Visible = False
        ItemPanel.Visible = False
        ButtonPanel5.Visible = False
        DistrictSearchBox.Text = ""
        FaxPhoneBox.Text = ""
        InputTextBox.Text = ""
        LinesGrid.Visible = False
        ' Index 1 forces the map argument to 2, so in that mode the header panel always replaces
        ' the browser instead of everything being hidden.
        If Monitoring.SessionState.Index = 1 Then i_지도끄기 = 2
        ' With FixedLayoutMode 1 the field resets above still run but the map and panel layout is
        ' left as it is.
        If Monitoring.SessionState.FixedLayoutMode <> 1 Then
            If i_지도끄기 = 0 Then
                PreviewBrowser.Visible = False
                ProductPanel.Visible = False
                HeaderPanel3.Visible = False
            Else
                ' HeaderPanel3 takes the browser's exact bounds so it covers the same area while
                ' the browser is hidden.
                HeaderPanel3.Top = PreviewBrowser.Top
                HeaderPanel3.Left = PreviewBrowser.Left
                HeaderPanel3.Width = PreviewBrowser.Width
                HeaderPanel3.Height = PreviewBrowser.Height
                HeaderPanel3.Visible = True
                ProductPanel.Visible = False
                PreviewBrowser.Visible = False
            End If
            RefreshRouteDisplay()
            MapBrowser.Visible = False
            ListPanel.Visible = False
        End If
    End Sub
End Class
End Namespace

' Partial form code for the order screen that ties incoming VoIP/ARS calls and customer lookups to
' the address, fare and surcharge state kept in Monitoring.SessionState, Accounting.PayCalculator
' and the form's own fields. A poll timer reads the received-call list and, when a customer id is
' pending, loads the caller's phone number into session state and runs the ARS customer lookup.
' Typed or pasted phone numbers reach the same lookup through the direct-input search, after the
' number is validated and formatted. Grid clicks and double-clicks copy the chosen row's phone,
' code, lot row id and address columns into the same shared fields. Those fields are read back by
' the address display and fare methods.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    '/////////////////////////////////////////////////////////////////////////////////
    '///////////////////고객관리 - VOIP 전화기능/////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////
    Private _isIncomingCallLookup As Boolean
    ''' <summary>
    ''' Customer code taken from column 1 of the last clicked grid row, reset to 0 before each click
    ''' is read.
    ''' </summary>
    Private _lastSelectedCustomerId As Long
    ''' <summary>
    ''' Set to True once a grid row has been clicked; nothing in this code sets it back to False.
    ''' </summary>
    Private _isCustomerSelected As Boolean
    ''' <summary>
    ''' Text that was left in the second phone box when direct input was cancelled.
    ''' </summary>
    Private _savedPhoneInput As String


#Region " CBoard 2017년 버전 "

    ''' <summary>
    ''' Swaps the two strings through their ByRef parameters, so both of the caller's variables
    ''' change. For example, "a","b" becomes "b","a".
    ''' </summary>
    Public Sub 환경설정_변수교체하기(ByRef S_원본1 As String, ByRef s_원본2 As String)
        Dim S_임시 As String
        S_임시 = ""
        S_임시 = S_원본1
        S_원본1 = s_원본2
        s_원본2 = S_임시
    End Sub
#End Region

    Private Sub OnSoundPanelIdle(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Resets the sound settings panel with argument 0.
    ''' </summary>
    Private Sub OnSoundPanelReset2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        P설정_소리_판넬_초기화_2017(0)
    End Sub

    ''' <summary>
    ''' Same reset as the handler above, and also ticks the map option check box afterwards.
    ''' </summary>
    Private Sub OnSoundPanelResetChecked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        P설정_소리_판넬_초기화_2017(0)

        GetMapOptionCheck().Checked = True

    End Sub

    Private Sub OnUnusedEventOne2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OnUnusedEventTwo(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    ''' <summary>
    ''' A right mouse press on the address box raises IsHintPending; any other button clears it, so
    ''' the flag reflects only the latest press.
    ''' </summary>
    Private Sub OnRightButtonStateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AddressTextBox.MouseDown


        If e.Button = MouseButtons.Right Then
            IsHintPending = True
        Else
            IsHintPending = False
        End If
    End Sub
    '//////////////////////////////////////////////////////////////////
    '////ARS POS 기능관련/////////////////////
    '//////////////////////////////////////////////////////////////////
    Private Sub OnArsPosOptionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StoreOptionCheck.CheckedChanged

        ' The option is stored as 1 or 0 rather than a Boolean and is written to the settings
        ' files right away, so it lasts past this session.
        If GetStoreOptionCheck().Checked = True Then
            Monitoring.SessionState.UseArsPos = 1
        Else
            Monitoring.SessionState.UseArsPos = 0
        End If

        DataAccess.SettingsLoader.WriteSettingsFiles()

    End Sub
    ''' <summary>
    ''' Rebuilds the working search address from the saved "Original" copies, so edits made during
    ''' an earlier search are thrown away. It then shows the lot number (locked) and city, computes
    ''' detail strings, and finishes with the ARS distance and fare display.
    ''' </summary>
    Public Sub 고객관리_선택주소1번_표시하기()
        Dim I_매칭_체크 As Integer
        Dim S_상세주소 As String
        DetailAddress2 = ""
        AddressDetail = ""
        Monitoring.SessionState.SearchCity = Monitoring.SessionState.SearchCityOriginal
        Monitoring.SessionState.SearchDong = Monitoring.SessionState.SearchDongOriginal
        Monitoring.SessionState.SearchLotNumber = Monitoring.SessionState.SearchLotNumberOriginal
        Monitoring.SessionState.SearchBuilding = Monitoring.SessionState.SearchBuildingOriginal
        Monitoring.SessionState.SearchDong2 = Monitoring.SessionState.SearchDong2Original
        Monitoring.SessionState.SearchLotNumber2 = Monitoring.SessionState.SearchLotNumber2Original
        Monitoring.SessionState.SearchBuildingName = Monitoring.SessionState.SearchBuildingNameOriginal

        GetFaxPhoneBox().Text = Monitoring.SessionState.PhoneNumber
        ' When city, lot and dong are all blank, only the building text can supply an address, so
        ' it is split into dong and lot number.
        If Monitoring.SessionState.SearchCity = "" And Monitoring.SessionState.SearchLotNumber = "" And Monitoring.SessionState.SearchDong = "" Then
            If Monitoring.SessionState.SearchBuildingOriginal <> "" Then
                Call 동이름_주소_번지구분하기(Monitoring.SessionState.SearchBuilding, Monitoring.SessionState.SearchDong, Monitoring.SessionState.SearchLotNumber)
            End If

        End If
        ' The dong and lot number are joined with a separator string from the string table to form
        ' the default search address.
        Monitoring.SessionState.DefaultSearchAddress = Monitoring.SessionState.SearchDong + StringTable.GetString(373324) + Monitoring.SessionState.SearchLotNumber
        HasPendingInput = True
        I_매칭_체크 = -1
        '----12.17 매칭여부 체킹하기
        I_매칭_체크 = 선택동_배달동여부_확인_별표_붙은경우여부(Monitoring.SessionState.SearchDong)

        GetRegionInput().Text = Monitoring.SessionState.SearchLotNumber
        GetRegionInput().Enabled = False


        InputTextBox.Text = Monitoring.SessionState.SearchDong2
        S_상세주소 = ""
        ' A saved city wins. Otherwise the building text is parsed, and its result is shown only
        ' if parsing succeeds.
        If Monitoring.SessionState.SearchCityOriginal <> "" Then
            InfoLabel5.Text = Monitoring.SessionState.SearchCityOriginal
        Else
            If AddressService.AddressBuilder.TryParseAddress(Monitoring.SessionState.SearchBuilding, AddressService.AddressBuilder.ParseMode.Default, AddressResult, S_상세주소) Then
                InfoLabel5.Text = AddressResult
            Else
                InfoLabel5.Text = ""
            End If
        End If
        ' On the saved-city path S_상세주소 stays "", so AddressDetail becomes empty. AddressResult is
        ' read below on either path.
        AddressDetail = S_상세주소.Trim.Replace(StringTable.GetString(373330), "")
        DetailAddress2 = AddressResult.Trim.Replace(StringTable.GetString(373336), "")
        ' Runs last, because the distance and fare display reads the address fields set above.
        Call ARS_고객검색후_거리_요금표시하기()

    End Sub


#Region "○○○○▷▶기타 메소드"
#Region "영업시간 관련"
    ''' <summary>
    ''' Recomputes the surcharge state in Accounting.PayCalculator from the reservation settings and
    ''' the current time. It sets PB_동읽기 to True only when the active flag or amount changed. It
    ''' never sets it to False, so the caller must initialise it.
    ''' </summary>
    Public Sub 할증상태점검하기상점방식_2021(ByVal S_현재시간 As String, ByVal I_금액계산 As Integer, ByRef PB_동읽기 As Boolean)
        Dim I_임시_할증상태 As Integer
        Dim I_임시_할증상태2 As Integer
        Dim I_임시_할증상태3 As Integer = 0
        Dim L_임시_할증금액 As Long = 0

        I_임시_할증상태 = 0
        I_임시_할증상태2 = 0
        '///////////////////////////////////////////////////
        I_임시_할증상태 = Accounting.PayCalculator.SurchargeActive
        I_임시_할증상태2 = Accounting.PayCalculator.SurchargeState2
        I_임시_할증상태3 = Accounting.PayCalculator.SurchargeState3
        L_임시_할증금액 = Accounting.PayCalculator.SurchargeAmount
        '///////////////////////////////////////////////////
        '초기화
        '///////////////////////////////////////////////////
        Accounting.PayCalculator.SurchargeActive = 0
        Accounting.PayCalculator.RateState = 0
        Accounting.PayCalculator.SurchargeAmount = 0

        Dim PL_임시_할증요금 As Long = Accounting.PayCalculator.SurchargeAmount
        Accounting.PayCalculator.SurchargeAmount = 0

        '***********************************/************************************************
        '///////////////////////////////////////////////////토요일시작
        '***********************************/************************************************
        If _reservationState.UseSaturday = 1 Then
            '///////////////////////////////////////////////////토요일시작
            Accounting.PayCalculator.SurchargeActive = 1
            ' The weekend surcharge runs from Saturday 07:00 until Monday 07:00.
            Dim WeekDay_int As Integer = DateTime.Now.DayOfWeek
            If WeekDay_int = DayOfWeek.Saturday Then '토요일
                If DateTime.Now.Hour >= 7 Then '7시부터..
                    Accounting.PayCalculator.SurchargeAmount = _reservationState.SaturdaySurcharge
                Else

                End If
            ElseIf WeekDay_int = DayOfWeek.Sunday Then ' 일요일
                Accounting.PayCalculator.SurchargeAmount = _reservationState.SaturdaySurcharge
            ElseIf WeekDay_int = DayOfWeek.Monday Then
                If DateTime.Now.Hour < 7 Then
                    Accounting.PayCalculator.SurchargeAmount = _reservationState.SaturdaySurcharge
                Else

                End If
            End If
            '///////////////////////////////////////////////////토요일끝
        Else

        End If

        '***********************************/************************************************
        ''전체 할증금액확인
        '***********************************/************************************************
        If _reservationState.UseFlatSurcharge = 1 Then
            Accounting.PayCalculator.SurchargeActive = 1
            Accounting.PayCalculator.SurchargeAmount = Accounting.PayCalculator.SurchargeAmount + _reservationState.FlatSurcharge
        End If
        '***********************************/************************************************
        If _reservationState.UseTimeSurcharge = 1 Then
            ' An end earlier than the start means the window wraps past midnight, so either side
            ' of it matches. These are string comparisons, so they order correctly only if every
            ' time has the same fixed-width format, e.g. "23:30" > "22:00".
            If _reservationState.EndTime < _reservationState.StartTime Then
                If S_현재시간 > _reservationState.StartTime Or S_현재시간 < _reservationState.EndTime Then
                    Accounting.PayCalculator.RateState = 1
                    Accounting.PayCalculator.SurchargeActive = 1
                    Accounting.PayCalculator.SurchargeAmount = Accounting.PayCalculator.SurchargeAmount + _reservationState.TimeSurchargePerHour

                End If
            Else

                ' A window that doesn't wrap matches from the start, inclusive, up to the end,
                ' exclusive.
                If S_현재시간 >= _reservationState.StartTime And S_현재시간 < _reservationState.EndTime Then
                    Accounting.PayCalculator.RateState = 1
                    Accounting.PayCalculator.SurchargeActive = 1
                    Accounting.PayCalculator.SurchargeAmount = Accounting.PayCalculator.SurchargeAmount + _reservationState.TimeSurchargePerHour
                Else

                End If
            End If
        End If
        '***********************************/************************************************
        If Accounting.PayCalculator.SurchargeActive <> I_임시_할증상태 Or I_임시_할증상태 <> Accounting.PayCalculator.SurchargeActive Or L_임시_할증금액 <> Accounting.PayCalculator.SurchargeAmount Then
            PB_동읽기 = True
        End If

    End Sub
#End Region
#End Region

    ''' <summary>
    ''' The double-click action depends on column 1. A marker value there selects the combo entry
    ''' whose text, with a marker substring removed, equals column 0. Otherwise, when Index is 1 the
    ''' row's code, lot row id and address columns are loaded and shown on the map. For any other
    ''' Index the phone is taken for a search, and only if UsesTotalAmount.
    ''' </summary>
    Private Sub OnCustomerRowSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinesGrid.CellDoubleClick
        Dim lv_index As Integer

        If GetPrintButton7().Visible = True Then GetPrintButton7().Visible = False

        If GetLinesGrid().CurrentRow.Cells(1).Value.ToString = StringTable.GetString(373342) Then
            HasPendingInput = False
            GetItemGrid3().ClearSelection()
            For lv_index = 0 To GetCustomerComboBox().Items.Count - 1
                ' The loop stops at the first match, so duplicate entries resolve to the earliest
                ' one.
                If GetCustomerComboBox().Items(lv_index).ToString.Replace(StringTable.GetString(373354), "") = GetLinesGrid().CurrentRow.Cells(0).Value.ToString Then
                    GetCustomerComboBox().Text = GetCustomerComboBox().Items(lv_index).ToString
                    Exit For
                End If
            Next
            _itemSelected = True
        Else
            ' For modes other than 1, a False UsesTotalAmount ends the handler before any field
            ' changes.
            If Monitoring.SessionState.Index <> 1 Then
                If UsesTotalAmount Then
                Else
                    Exit Sub
                End If
                GetSearchBox2().Text = GetLinesGrid().CurrentRow.Cells(0).Value.ToString
                Monitoring.SessionState.SelectedPhone = GetSearchBox2().Text
                Monitoring.SessionState.PhoneInputState = 0
                OptionCheck2.Checked = False
                OptionCheck2.Checked = False
                InputTextBox.Text = ""
                화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, True)
                GetSearchAddressBox().Visible = False
                GetRegionInput().HintDetails.HintText = StringTable.GetString(373360)
                ConsonantSearchPanel.Visible = False
            Else
                If GetPaymentPanel2().Visible Then

                Else
                    GetPaymentPanel2().Visible = True
                End If
                HasValidAddress = True
                p_요금제_추가입력_전화번호입력창_초기화_20180525()
                FooterPanel.BringToFront()
                GetSearchAddressBox().Visible = False
                GetRegionInput().HintDetails.HintText = StringTable.GetString(373390)
                ConsonantSearchPanel.Visible = False
                GetLinesGrid().Visible = False
                GetCancelButton5().Visible = True
                지역선택버턴자동조절(40)
                GetRegionInput().Visible = True
                GetRegionInput().Text = ""
                ChoiceRadio6.Checked = True
                _skipApartmentCheck = False
                ' Column 1 fills the fare, SavedFee and CustomerCode (via CInt). Column 2 fills
                ' the lot row id and priority. Columns 3 and 4 fill both the pending address
                ' fields and MapX/MapY.
                Monitoring.SessionState.SelectedLotRowId = CLng(GetLinesGrid().CurrentRow.Cells(2).Value)
                _orderFare = CLng(GetLinesGrid().CurrentRow.Cells(1).Value)
                SavedFee = CLng(GetLinesGrid().CurrentRow.Cells(1).Value)
                SavedPriority = CLng(GetLinesGrid().CurrentRow.Cells(2).Value)
                PendingAddressName = GetLinesGrid().CurrentRow.Cells(3).Value.ToString
                PendingAddressDetail = GetLinesGrid().CurrentRow.Cells(4).Value.ToString
                MapX = GetLinesGrid().CurrentRow.Cells(3).Value.ToString
                MapY = GetLinesGrid().CurrentRow.Cells(4).Value.ToString
                Monitoring.SessionState.CustomerCode = CInt(SavedFee)

                ' A lot row id of 0 or less only shows a warning; the map display below still
                ' runs.
                If Monitoring.SessionState.SelectedLotRowId <= 0 Then
                    MsgBox(StringTable.GetString(373420), MsgBoxStyle.Critical)
                End If
                InfoLabel5.Text = ""
                PreviewBrowser.Visible = True
                GetHeaderPanel3().Visible = False
                GetMapPanel().Visible = False
                GetRegionInput().Text = GetLinesGrid().CurrentRow.Cells(0).Value.ToString
                GetRegionInput().Enabled = False
                DeliveryConfig.ConnectionConfig.HostName = GetRegionInput().Text
                Call 목적지위도경도_GPS_좌표를_가지고_위치표시하기()
                GetHeaderPanel3().Visible = False
                GetEighthButton().Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Stops the timer before doing any work, so no further tick runs during the lookup; nothing in
    ''' this handler restarts it. When _internetPhoneDisabled is False, the handler does nothing
    ''' else.
    ''' </summary>
    Private Sub OnIncomingCallPollTick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollTimer.Tick
        GetPollTimer().Stop()
        If Not _internetPhoneDisabled Then

        Else
            CurrentTimestamp = Format(Now, StringTable.GetString(373500))
            ' On tab 1 the call list and the call count are both refreshed. No customer lookup
            ' starts from that tab.
            If MainTabs.SelectedIndex = 1 Then
                고객관리_수신전화_내역읽기()
                고객관리_걸려온전화_갯수확인()
            Else
                ' While an address, grid or border panel is in use, only the call count is
                ' refreshed, so an incoming call doesn't replace the order being entered.
                If HasValidAddress Or GetLinesGrid().Visible Or GetItemGrid3().Visible Or GetBorderPanel().Visible Then
                    고객관리_걸려온전화_갯수확인()
                    Exit Sub
                End If
                고객관리_수신전화_내역읽기()
                ' A nonzero SelectedCustomerId after the list read means a call is waiting. Its
                ' number is copied into session state and the ARS lookup runs.
                If Not (SelectedCustomerId = 0) Then
                    HasValidAddress = True
                    Monitoring.SessionState.PhoneNumber = _pendingPhoneNumber
                    Call 고객관리_해당전표_처리결과_완료표시하기()
                    ' The flag is True only for the duration of the lookup call, so any code
                    ' reading it during that call sees a poll-driven lookup.
                    _isIncomingCallLookup = True
                    Call Ars전화_고객조회하기_PUSH_전화들어온경우_0923()
                    _isIncomingCallLookup = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the border panel and shows the payment panel before the button positions and default
    ''' screen are reset.
    ''' </summary>
    Public Sub TAB변경후_화면미리_초기화()
        GetBorderPanel().Visible = False
        GetPaymentPanel2().Visible = True
        초기_모든_버턴_위치초기화()
        제일처음_기본화면설정하기20150515()
    End Sub

    ''' <summary>
    ''' Assigning Today and TimeOfDay sets the machine's date and time to the database server's
    ''' value. On Error Resume Next means a failed query, conversion or clock change is skipped and
    ''' the business-hours check still runs.
    ''' </summary>
    Private Sub OnSyncClockLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim s_서버시간 As String = DataAccess.Connections.SqlConnections.Database.GetSqlDateTime()
        Today = CDate(s_서버시간)
        TimeOfDay = CDate(s_서버시간)

        Call 영업시간확인()

    End Sub

    Private Sub OnCustomerRowClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles LinesGrid.CellMouseClick

        ' A RowIndex or ColumnIndex below 0 is a header.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
            Exit Sub
        End If

        ' Rows whose column 1 holds the marker value are ignored by single clicks; double-clicks
        ' handle them.
        If GetLinesGrid().Rows(e.RowIndex).Cells(1).Value.ToString = StringTable.GetString(373514) Then
            Exit Sub
        End If
        Dim lv_index As Integer = e.RowIndex

        ' Moving CurrentCell to the clicked cell lets later code that reads CurrentRow work on
        ' this row.
        GetLinesGrid().CurrentCell = GetLinesGrid().Rows(e.RowIndex).Cells(e.ColumnIndex)

        Monitoring.SessionState.AutoMatchDistance = 0L
        ' Errors from here on are skipped. If a CLng fails, its target keeps the value reset just
        ' below, so _orderFare stays 0.
        On Error Resume Next
        MapX = ""
        MapY = ""
        PendingAddressName = ""
        PendingAddressDetail = ""
        _orderFare = 0
        _lastSelectedCustomerId = 0   '마지막 고객코드

        ' Column 0, the phone, fills both the search box and the locked region input, and is also
        ' kept as _selectedPhoneKey.
        BookmarkMatched = 1
        GetSearchBox2().Text = GetLinesGrid().Rows(lv_index).Cells(0).Value.ToString
        GetRegionInput().Text = GetLinesGrid().Rows(lv_index).Cells(0).Value.ToString
        GetRegionInput().Enabled = False
        _orderFare = CLng(GetLinesGrid().Rows(lv_index).Cells(1).Value) '고객코드
        Monitoring.SessionState.SelectedLotRowId = CLng(GetLinesGrid().Rows(lv_index).Cells(2).Value) '번지행번호
        _lastSelectedCustomerId = _orderFare   '마지막 고객코드
        _isCustomerSelected = True
        _selectedPhoneKey = GetLinesGrid().Rows(lv_index).Cells(0).Value.ToString

        ' Only in mode 1 are the fee, priority and address columns loaded. In other modes MapX,
        ' MapY and the pending address fields stay blank from the reset above.
        If Monitoring.SessionState.Index = 1 Then
            SavedFee = CLng(GetLinesGrid().Rows(lv_index).Cells(1).Value) '고객코드
            SavedPriority = CLng(GetLinesGrid().Rows(lv_index).Cells(2).Value) '번지행
            PendingAddressName = GetLinesGrid().Rows(lv_index).Cells(3).Value.ToString
            PendingAddressDetail = GetLinesGrid().Rows(lv_index).Cells(4).Value.ToString
            MapX = PendingAddressName
            MapY = PendingAddressDetail
        End If
        AddressDetail = GetSearchBox2().Text
        DetailAddress2 = GetSearchBox2().Text

        ' HasPendingInput is True only while the combo is filled and its item selected, then it is
        ' cleared.
        HasPendingInput = True
        ' An empty combo gets one entry first, so reading Items(0) below can't fail.
        If GetCustomerComboBox().Items.Count = 0 Then
            GetCustomerComboBox().Items.Add(StringTable.GetString(373526))
        End If
        If GetCustomerComboBox().Items(0) = StringTable.GetString(373538) Then

        Else
            GetCustomerComboBox().Items.Remove(StringTable.GetString(373550))
            GetCustomerComboBox().Items.Add(StringTable.GetString(373562))
        End If
        GetCustomerComboBox().SelectedItem = StringTable.GetString(373574)
        HasPendingInput = False

    End Sub

#Region "○○○○▷▶○○○POS○○○주소찾기에서…주문받기…~!!"

    ''' <summary>
    ''' Validates the second phone box before searching. The first invalid number shows an error and
    ''' moves focus. A second consecutive invalid number silently clears the box and resets the
    ''' counter to 0. For example, bad→count 1 with message; bad again→count 2, so the box is
    ''' cleared.
    ''' </summary>
    Public Sub 주소검색에서_전화번호입력_검색하기()
        If GetPhoneInput2().Text <> "" Then
            If Not 전화번호_글자수_오류확인(GetPhoneInput2().Text) Then
                _invalidPhoneAttempts = _invalidPhoneAttempts + 1
                If _invalidPhoneAttempts > 1 Then
                    _invalidPhoneAttempts = 0
                    GetPhoneInput2().Text = ""
                    Exit Sub
                End If
                MsgBox(StringTable.GetString(373586), MsgBoxStyle.Critical)
                GetPhoneInput().Focus()
                Exit Sub
            End If
            Call 고객전화번호_직접입력_검색하기()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Switches back from phone entry to region entry and keeps whatever phone text was typed.
    ''' </summary>
    Private Sub OnDirectInputCancelled(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GetPhoneInput2().Visible = False
        SearchByPhoneRequested = False
        GetRegionInput().Text = ""
        GetRegionInput().Visible = True
        IsAddressFixed = True
        _savedPhoneInput = GetPhoneInput2().Text
    End Sub

    ''' <summary>
    ''' Takes the number from the second box when a phone search was requested, otherwise from the
    ''' first. It formats the number and puts it in session state, clears both boxes, runs the same
    ''' ARS lookup used for incoming calls, then returns to the first sub-tab.
    ''' </summary>
    Public Sub 고객전화번호_직접입력_검색하기()

        Dim s_수신_문자열 As String = GetPhoneInput().Text

        If SearchByPhoneRequested = True Then
            s_수신_문자열 = GetPhoneInput2().Text
        Else
            s_수신_문자열 = GetPhoneInput().Text
        End If
        ' FormatPhoneNumber works on s_수신_문자열, and the result is written back to GetPhoneInput.
        DataAccess.SettingsLoader.FormatPhoneNumber(s_수신_문자열)
        GetPhoneInput().Text = s_수신_문자열
        ' Both branches read the first box, which now holds the formatted number whichever box it
        ' came from.
        If SearchByPhoneRequested = True Then
            s_수신_문자열 = GetPhoneInput().Text
        Else
            s_수신_문자열 = GetPhoneInput().Text
        End If
        '//준비완료
        IsAddressPending = True
        _isDirectPhoneSearch = True
        GetPhoneInput().Text = ""
        GetPhoneInput2().Text = ""

        Monitoring.SessionState.PhoneNumber = s_수신_문자열
        Call Ars전화_고객조회하기_PUSH_전화들어온경우_0923()

        _isHandled = True
        SubTabs.SelectedIndex = 0

    End Sub

#End Region

    '//***********************************************************************
    '//▶VOIP프로그램에서 데이타 전송하는 경우...처리 완료....!!
    '//***********************************************************************
    Private Sub OnPhoneKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PhoneInput2.KeyDown

        If e.KeyCode = Keys.ProcessKey Then
        End If

        If GetRegionInput().Visible = True Then Exit Sub

        If GetPhoneInput2().Text = "" Then
            SearchByPhoneRequested = False
            _searchText = ""
            GetRegionInput().Text = ""
            GetRegionInput().Visible = True
            GetPhoneInput2().Visible = False

            GetRegionInput().Focus()
        End If
        _isKeyHandlingBusy = False
    End Sub
End Class
End Namespace

' Handles destination selection from a grid double-click, delay-alert menu choices, loading stored
' settings into the settings controls, and a polling timer for the connection. The double-click
' routine reads one row of the third item grid, puts a place name into the customer combo box, and
' ends by either showing the destination on the map or showing a not-deliverable notice. The
' settings loader copies values from SessionState into checkboxes, radios, grids and labels, and
' into the _volumeLevel and _defaultFontSize fields. The timer tick stops itself, checks the
' connection manager, and restarts unless standalone mode is on.
Imports DeliveryConfig
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Read by the settings loader to set both the scroll bar position and the quantity input text,
    ''' so the two always show the same number.
    ''' </summary>
    Private _volumeLevel As Integer
    ''' <summary>
    ''' Taken from SessionState.DefaultFontSize in the settings loader, with the same value also
    ''' shown in TitleLabel.
    ''' </summary>
    Private _defaultFontSize As Integer
    ''' <summary>
    ''' Set to True by the status timer once the connection status text reports a serial connection;
    ''' nothing shown here sets it back to False.
    ''' </summary>
    Private _isSerialReady As Boolean

    ''' <summary>
    ''' I_line is the row index in the third item grid. Cells 4, 5, 9, 10, 13 and 16 are read from
    ''' that row, while cells 12 and 16 are also read from the grid's current row at two points.
    ''' YES_CANCEL ends as True when the destination is accepted, which leads to the map display,
    ''' and as False when it is rejected, which leads to the not-deliverable notice.
    ''' </summary>
    Public Sub POS_DbG동선택후_지명_더블클릭선택_20170920(ByVal I_line As Integer)

        InputTextBox.Text = ""
        Dim YES_CANCEL As Boolean

        Dim list_last As Boolean

        Dim Temp_tel, s_temp As String

        Dim temp_dong1, temp_dong2 As String

        Dim str_gubun As String

        ' A place name is resolved here only when the combo still shows the placeholder "목적지1" and
        ' cell 13 of the row holds a value.
        If (GetCustomerComboBox().Text = "목적지1") And (GetItemGrid3().Rows(I_line).Cells(13).Value.ToString().Trim() <> "") Then

            '20180124 목적지동 명 바로 입력후 전화번호 처리하는 루틴

            Temp_tel = GetItemGrid3().Rows(I_line).Cells(4).Value.ToString().Trim()
            s_temp = ""

            temp_dong1 = ""
            temp_dong2 = ""
            ' This lookup treats the text in cell 4 as a name that starts with a dong name. If
            ' DongName comes back empty, the second lookup below tries the case where the dong
            ' part is left out.
            POS_등록된목적지검색_앞부분동이름인경우_20180212(Temp_tel)

            If DongName = "" Then

                str_gubun = ""
                POS_등록된_동이름존재여부_동이생략된경우_확인(Temp_tel, str_gubun)

            End If

            ' Any text already in the phone box marks the input as pending before the combo is
            ' switched to the resolved dong name.
            If Txt_Tel_2_1.Text <> "" Then

                HasPendingInput = True

            End If

            GetCustomerComboBox().Text = DongName

        End If


        ' A "지명검색" row is a place-name search result, not a phone-based entry.
        If GetItemGrid3().CurrentRow.Cells(12).Value.ToString() = "지명검색" Then

            HasPendingInput = False

            For i = 0 To GetCustomerComboBox().Items.Count - 1
                ' Combo items may carry a "】" marker, so each item is compared with that marker
                ' stripped. The matched item keeps its marker when it is written back to the combo
                ' text, and the loop stops at the first match.
                If GetCustomerComboBox().Items(i).ToString().Replace("】", "") = GetItemGrid3().Rows(I_line).Cells(16).Value.ToString() Then
                    GetCustomerComboBox().Text = GetCustomerComboBox().Items(i).ToString()
                    Exit For
                End If
            Next

            _itemSelected = True
        Else


            GetPrintButton7().Visible = False


            InfoLabel5.Text = ""

            '전화번호 찾기
            화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(4, False)


            '전번 찾은후 목적지 연동

            If Panel_목적지1_전화검색.Visible = True Then
                Txt_Tel_2_1.HintDetails.HintText = "↑↑↑ 전화번호 입력후 선택"
            Else
                Txt_Tel_2_1.HintDetails.HintText = "전화번호를 수정 또는 입력하세요.→종료"

            End If

            ' In phone input mode 1, and again on the default screen, the fax/phone box is
            ' refilled from the session's customer phone number.
            If _phoneInputMode = 1 Then
                GetFaxPhoneBox().Text = SessionState.CustomerPhone
            End If


            If IsDefaultScreen = True Then
                GetFaxPhoneBox().Text = SessionState.CustomerPhone
                고객관리_선택시_전화번호자동으로_보이기_메세지()
                GetFaxPhoneBox().Visible = False
                GetNoteLabel().Visible = False


            Else
                ContentPanel2.Visible = False
                GetFaxPhoneBox().Visible = True
                GetNoteLabel().Visible = True


            End If


            ' The phone box is locked here. Its text is then passed through
            ' ConnectionConfig.HostName into both AddressDetail and DetailAddress2.
            Txt_Tel_2_1.Enabled = False

            ConnectionConfig.HostName = Txt_Tel_2_1.Text


            ' The map coordinates come as strings from cells 9 and 10. They are used later by the
            ' GPS location display when the destination is accepted.
            MapX = GetItemGrid3().Rows(I_line).Cells(9).Value.ToString()
            MapY = GetItemGrid3().Rows(I_line).Cells(10).Value.ToString()


            AddressDetail = ConnectionConfig.HostName


            DetailAddress2 = ConnectionConfig.HostName


            Dim Temp_Str_Next_Dest As String = ""
            Temp_Str_Next_Dest = GetItemGrid3().Rows(I_line).Cells(5).Value.ToString()


            YES_CANCEL = False

            list_last = False

            ' A "■" or "★" in cell 5 marks the row as the end of a list. Such rows are accepted
            ' only if they also name "FLC배차" or "FSC배차". Otherwise YES_CANCEL stays False and the
            ' not-deliverable notice is shown.
            If Temp_Str_Next_Dest.IndexOf("■") >= 0 Then
                list_last = True
            Else
                If Temp_Str_Next_Dest.IndexOf("★") >= 0 Then
                    list_last = True
                End If
            End If

            If list_last = True Then
                ' FLC and FSC rows differ only in the placeholder text written to the combo; both
                ' clear the grid selection and accept the row.
                If Temp_Str_Next_Dest.IndexOf("FLC배차") >= 0 Then
                    HasPendingInput = True
                    GetItemGrid3().ClearSelection()
                    GetCustomerComboBox().Text = "목적지선택"
                    YES_CANCEL = True
                Else
                    If Temp_Str_Next_Dest.IndexOf("FSC배차") >= 0 Then
                        HasPendingInput = True
                        GetItemGrid3().ClearSelection()
                        GetCustomerComboBox().Text = "MIRINIA 목적지선택"

                        YES_CANCEL = True
                    End If


                End If
            Else

                Dim Gijun_str_1 As String = ""
                Dim Gijun_str_2 As String = ""

                ' Registered-dong checks run only for _favoriteAddressCount 0 with _searchStage 1. In every
                ' other mode the destination is accepted without a check.
                If (_favoriteAddressCount = 0) And (_searchStage = 1) Then '편집에서 가야하는것 가져오기

                    Dim S_temp_ju_dong As String = GetItemGrid3().CurrentRow.Cells(16).Value.ToString()
                    Dim Temp_Str_2 As String = ""
                    POS_등록된_동이름존재여부_동이생략된경우_확인(S_temp_ju_dong, Temp_Str_2)

                    ' A non-empty result from the omitted-dong lookup is accepted at once, and the
                    ' fuller 2019 check is skipped. That check runs only when the first lookup
                    ' found nothing, and it may set YES_CANCEL itself.
                    If Temp_Str_2 <> "" Then
                        Gijun_str_2 = Temp_Str_2
                        YES_CANCEL = True
                    End If

                    If YES_CANCEL = False Then
                        동명_기존_등록된_동명존재여부_확인_2019(S_temp_ju_dong, Gijun_str_1, Gijun_str_2, YES_CANCEL)
                    End If


                    ' On acceptance the combo shows the matched registered dong name
                    ' (Gijun_str_2), not the raw cell text.
                    If YES_CANCEL = True Then
                        HasPendingInput = True
                        GetItemGrid3().ClearSelection()
                        GetCustomerComboBox().Text = Gijun_str_2
                    End If
                Else
                    YES_CANCEL = True
                End If
            End If

            If YES_CANCEL = False Then


                배달가능동이아닙니다표시_20180525()

            Else
                목적지위도경도_GPS_좌표를_가지고_위치표시하기()
                ' Clears the unregistered-phone-call flag only when the destination was accepted
                ' and drawn on the map.
                SessionState.gs전화번호미등록전화건경우 = False

            End If


        End If

    End Sub

    Private Sub OnPlaceholderEventA(sender As Object, e As EventArgs)


    End Sub

    Private Sub OnPlaceholderEventB(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' All nine delay menu items share this handler, and the clicked item's text picks the value.
    ''' For example, "2분 00초 알림" sets _delaySeconds to 15. The same value is assigned before and
    ''' after the display call, so whatever that routine leaves in the field, it ends with the
    ''' chosen value.
    ''' </summary>
    Private Sub OnDelayMenuItemClick(sender As Object, e As EventArgs) Handles DelayMenuItem1.Click, DelayMenuItem2.Click, DelayMenuItem3.Click, DelayMenuItem4.Click, DelayMenuItem5.Click, DelayMenuItem6.Click, DelayMenuItem7.Click, DelayMenuItem8.Click, DelayMenuItem9.Click


        SessionState.ChangeConfirmed = False
        GetRightPanel().Visible = False

        ' sender is typed Object, so .Text is read through late binding. A text that matches no
        ' case leaves _delaySeconds unchanged, but the flags below are still set.
        Dim temp As String = CStr(sender.Text)

        SessionState.DelayAlertActive = False
        GetReportRadio().Checked = False

        Select Case temp
            Case "30초 알림"
                _delaySeconds = 0
                지연시간표시하기_20161014()
                _delaySeconds = 0
            Case "1분 00초 알림"
                _delaySeconds = 5
                지연시간표시하기_20161014()
                _delaySeconds = 5
            Case "1분 30초 알림"
                _delaySeconds = 10
                지연시간표시하기_20161014()
                _delaySeconds = 10
            Case "2분 00초 알림"
                _delaySeconds = 15
                지연시간표시하기_20161014()
                _delaySeconds = 15
            Case "2분 30초 알림"
                _delaySeconds = 20
                지연시간표시하기_20161014()
                _delaySeconds = 20
            Case "3분 00초 알림"
                _delaySeconds = 25
                지연시간표시하기_20161014()
                _delaySeconds = 25
            Case "3분 30초 알림"
                _delaySeconds = 30
                지연시간표시하기_20161014()
                _delaySeconds = 30
            Case "4분 00초 알림"
                _delaySeconds = 40
                지연시간표시하기_20161014()
                _delaySeconds = 40
            Case "4분 30초 알림"
                _delaySeconds = 50
                지연시간표시하기_20161014()
                _delaySeconds = 50
        End Select

        _couponPaid = True
        ' The chosen delay value is copied into _deliveryMinutes, so both fields hold the same
        ' number after any click.
        _deliveryMinutes = _delaySeconds

    End Sub

    ''' <summary>
    ''' Copies stored settings into the form's controls. Most flags follow the same rule: a value of
    ''' 1 checks or selects the control, and any other value clears it or selects its paired option.
    ''' </summary>
    Public Sub 환경설정_추가_환경설정_상태보기_20160714()

        Dim regionBase As Long
        Dim regionName As String

        If SessionState.n_설정1 = 1 Then
            GetShowStockCheck().Checked = True
        Else
            GetShowStockCheck().Checked = False
        End If

        If SessionState.n_설정3 = 1 Then
            GetShowTaxCheck().Checked = True
        Else
            GetShowTaxCheck().Checked = False
        End If

        If SessionState.ExtraPrintOption = 1 Then
            ExtraPrintCheck.Checked = True
        Else
            ExtraPrintCheck.Checked = False
        End If

        If SessionState.n_설정6 = 1 Then
            GetIncludeMapCheck().Checked = True
        Else
            GetIncludeMapCheck().Checked = False
        End If

        If SessionState.ShowMemoOption = 1 Then
            ShowMemoCheck.Checked = True
        Else
            ShowMemoCheck.Checked = False
        End If

        If SessionState.n_설정8 = 1 Then
            GetShowDiscountCheck().Checked = True
        Else
            GetShowDiscountCheck().Checked = False
        End If

        If SessionState.n_설정9 = 1 Then
            GetShowNotesCheck().Checked = True
        Else
            GetShowNotesCheck().Checked = False
        End If

        If SessionState.n_설정10 = 1 Then
            GetCashRadio4().Checked = False
            GetCardRadio().Checked = True
        Else
            GetCashRadio4().Checked = True
            GetCardRadio().Checked = False
        End If

        If SessionState.ColorStatus = 1 Then
            GetCheckBoxOne().Checked = True
        Else
            GetCheckBoxOne().Checked = False
        End If

        If SessionState.ColorMode = 1 Then
            GetTaxCheckBox2().Checked = True
        Else
            GetTaxCheckBox2().Checked = False
        End If

        If SessionState.n_설정19 = 1 Then
            PrintOrderCheckBox.Checked = True
        Else
            PrintOrderCheckBox.Checked = False
        End If

        If SessionState.AnimationEnabled = 1 Then
            ShowAllCheckBox.Checked = True
        Else
            ShowAllCheckBox.Checked = False
        End If

        ' Standalone mode hides the save button and order-type combo and clears _comPortBusy. The
        ' other mode shows them, restores the saved order type, sets _comPortBusy, and sets the
        ' option box from ScreenZoom (0 checks it). Both modes size both grids to the sub-tab
        ' height minus 80 and show only the items grid.
        If SessionState.StandaloneMode = 1 Then
            GetCardRadioButton().Checked = False
            GetCashRadioButton().Checked = True
            GetItemsGrid().Height = SubTabs.Height - 80
            GetOrderGrid2().Height = SubTabs.Height - 80
            GetOrderGrid2().Visible = False
            GetItemsGrid().Visible = True
            _comPortBusy = False
            OrderPanel.Visible = True
            GetSaveButton5().Visible = False
            GetOrderTypeCombo().Visible = False
        Else
            GetCardRadioButton().Checked = True
            If SessionState.ScreenZoom = 0 Then
                GetOptionCheckBox().Checked = True
            Else
                GetOptionCheckBox().Checked = False
            End If
            GetCashRadioButton().Checked = False
            _comPortBusy = True
            GetOrderGrid2().Height = SubTabs.Height - 80
            GetItemsGrid().Height = SubTabs.Height - 80
            GetOrderGrid2().Visible = False
            GetItemsGrid().Visible = True
            OrderPanel.Visible = True
            GetSaveButton5().Visible = True
            GetOrderTypeCombo().Visible = True
            GetOrderTypeCombo().Text = SessionState.OrderTypeText
        End If

        If SessionState.PaymentType = 2 Then
            GetCardRadio3().Checked = False
            GetCashRadio2().Checked = True
        Else
            GetCardRadio3().Checked = True
            GetCashRadio2().Checked = False
        End If

        ' The update panel appears only when an update server and program name are both set and
        ' the current version differs from the latest one; in every other case it is hidden.
        If (SessionState.UpdateServer <> "") And (SessionState.UpdateProgramName <> "") Then
            If SessionState.CurrentVersion <> SessionState.LatestVersion Then
                GetMapOptionCheck().Text = SessionState.Title & "" & SessionState.CurrentVersion & ""
                GetDiscountCheckBox().Text = SessionState.UpdateProgramName & "" & SessionState.LatestVersion & ""
                GetQuantityTextBox().Text = SessionState.LatestVersion
                GetCodeTextBox().Text = SessionState.UpdateCode
                GetContentPanel5().Visible = True
            Else
                GetContentPanel5().Visible = False
            End If
        Else
            GetContentPanel5().Visible = False
        End If

        If SessionState.AutoLemondFormPrint = 1 Then
            GetCheckBox1().Checked = True
        Else
            GetCheckBox1().Checked = False
        End If

        If SessionState.MapIncludeUse = 1 Then
            MapIncludeCheckBox.Checked = True
        Else
            MapIncludeCheckBox.Checked = False
        End If

        If SessionState.gPosBaeFlag = 1 Then
            GetLabel7().Visible = True
            GetCheckBox2().Checked = True
        Else
            GetCheckBox2().Checked = False
            GetLabel7().Visible = False
        End If

        _isInitialized = True
        GetNumberInput().Text = CStr(SessionState.PickupMinutes)

        ' A stored delay of 0 is replaced with 10 and written back to SessionState before it is
        ' shown, so a first run shows 10.
        If SessionState.SelectedDelayMinutes = 0 Then
            SessionState.SelectedDelayMinutes = 10
        End If
        QuantityInput2.Text = CStr(SessionState.SelectedDelayMinutes)

        If SessionState.AutoMsgPrint = 1 Then
            AutoRefreshCheckBox.Checked = True
        Else
            AutoRefreshCheckBox.Checked = False
        End If

        ' This check runs after the earlier AnimationEnabled check, so it decides the final state
        ' of ShowAllCheckBox. It also starts or stops AnimationTimer to match.
        If SessionState.AnimationEnabled Then
            ShowAllCheckBox.Checked = True
            AnimationTimer.Start()
        Else
            ShowAllCheckBox.Checked = False
            AnimationTimer.Stop()
        End If

        If SessionState.MsgPrintUse = 1 Then
            GetAmountRadio().Checked = True
        Else
            GetPercentRadio().Checked = True
        End If

        GetScrollBar().Value = _volumeLevel
        GetQuantityInput().Text = CStr(_volumeLevel)

        If SessionState.n_설정22 = 1 Then
            OptionCheckBox.Checked = True
        Else
            OptionCheckBox.Checked = False
        End If

        If SessionState.DineInUse = 1 Then
            GetDineInRadio().Checked = True
        Else
            GetDeliveryRadio().Checked = True
        End If

        If SessionState.n_설정24 = 1 Then
            GetCardRadio4().Checked = True
        Else
            GetCashRadio().Checked = True
        End If

        _defaultFontSize = SessionState.DefaultFontSize
        TitleLabel.Text = CStr(SessionState.DefaultFontSize)
        DateLabel.Text = SessionState.BusinessDate

        ' regionBase starts at 1000000 and is changed only when a case below matches the stored
        ' region name.
        regionBase = 1000000
        regionName = SessionState.RegionName

        Select Case regionName
            Case ""
                regionBase = 105000000
            Case ""
                regionBase = 102000000
            Case ""
                regionBase = 103000000
            Case ""
                regionBase = 104000000
            Case ""
                regionBase = 105000000
            Case ""
                regionBase = 106000000
            Case ""
                regionBase = 107000000
            Case ""
                regionBase = 108000000
            Case ""
                regionBase = 109000000
            Case ""
                regionBase = 110000000
        End Select

        ' Str puts a leading space before a non-negative number, which Trim removes. Mid then
        ' takes up to eight characters starting at the second digit. For example, a base of
        ' 1000000 with store number 25 gives "1000025", which becomes "000025".
        GetSubmitLabel().Text = Mid(Str(regionBase + SessionState.StoreNumber).Trim(), 2, 8)

    End Sub

    ''' <summary>
    ''' The timer is stopped on entry so that a slow status check cannot overlap the next tick. It
    ''' is restarted only in the non-standalone path, so in standalone mode polling stops after one
    ''' tick.
    ''' </summary>
    Private Sub OnStatusTimerTick(sender As Object, e As EventArgs) Handles RefreshTimer.Tick

        RefreshTimer.Stop()

        Dim s_autodis = ""

        If SessionState.StandaloneMode = 1 Then

            Return


        Else
            s_autodis = SessionState.ConnectionManager.CheckStatus()
            ' The serial check runs only when the title is "일반" and the connection status is "정상".
            ' If the status text has no serial-connected message, a serial-only init is requested;
            ' otherwise the serial link is marked ready.
            If SessionState.Title = "일반" And SessionState.ConnectionStatus = "정상" Then

                If SessionState.ConnectionManager.CheckStatus().IndexOf("시리얼 연결했습니다") < 0 Then
                    SessionState.ConnectionManager.InitSerialOnly(True)

                Else
                    _isSerialReady = True
                End If
            End If

            RefreshTimer.Start()

        End If

    End Sub

    ''' <summary>
    ''' CheckBox2 is the box that the settings loader ticks from gPosBaeFlag. A click hands off to
    ''' the direct-integration setup routine.
    ''' </summary>
    Private Sub OnBaeminSetupClick(sender As Object, e As EventArgs) Handles CheckBox2.Click
        배민직접연동_설정()

    End Sub


End Class
End Namespace

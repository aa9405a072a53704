' Looks up an agency record for a search keyword, copies its address, dong name and coordinates
' into Monitoring.SessionState, then matches that dong against the customer combo box and rebuilds
' the order screen, distance and maps from those session fields. 대리점_대표지역찾기_20220812 writes the
' session fields and MapX/MapY, and 직접검색_명칭검색_결과표시하기_20221015 reads them, so the lookup has to
' succeed first. The display step relies on 선택동_배달동여부_확인_별표_붙은경우여부, which also selects the
' matching combo item. The remaining members switch the map panel between full width and a layout
' with the side tabs, and print its sizes to a status label.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' When True, the display step ends by calling POS_연동_주소_추가입력사항_분리하기_20170823 after the address
    ''' fields are filled.
    ''' </summary>
    Private NeedsAddressSplit As Boolean
    ''' <summary>
    ''' These five strings are cleared to empty and ResultIndex to zero each time a search result is
    ''' displayed.
    ''' </summary>
    Private ResultKeyword As String
    Private ResultName As String
    Private ResultFilter As String
    Private ResultRegion As String
    Private ResultTag As String
    Private ResultIndex As Integer

    ''' <summary>
    ''' Sets the ByRef flag to True when the trimmed Address equals a combo item, or equals one once
    ''' a string-table suffix is appended. The scan starts at index 1.
    ''' </summary>
    Sub 현재동이_등록된동인지_검사한다(ByRef B_동이름검사 As Boolean)

        Dim I_번호_동갯수 As Integer
        Dim S_동이름 As String

        ' Cleared first, so an empty combo box or no match leaves False.
        B_동이름검사 = False

        If GetCustomerComboBox().Items.Count > 0 Then

            For I_번호_동갯수 = 1 To GetCustomerComboBox().Items.Count - 1

                S_동이름 = GetCustomerComboBox().Items(I_번호_동갯수).ToString.Trim

                If Address.Trim = S_동이름 Then
                    B_동이름검사 = True
                    Exit For
                ElseIf (Address.Trim & StringTable.StringTable.GetString(456062)).Equals(S_동이름) Then
                    B_동이름검사 = True
                    Address = S_동이름
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Tries each comma-separated code in SessionState.Category against the keyword. The first
    ''' response whose store-list token contains that code fills the session fields and sets B_검색결과
    ''' True. If no code matches, the flag stays False and S_대리점대표지역 is not assigned.
    ''' </summary>
    Sub 대리점_대표지역찾기_20220812(ByVal sSearchKeyword As String, ByRef S_대리점대표지역 As String, ByRef B_검색결과 As Boolean)


        Dim S_담당대리점목록 As String = Trim(Monitoring.SessionState.Category)
        Dim arrKey As String() = S_담당대리점목록.Split(",")
        Dim KeyCnt As Integer = arrKey.Length
        B_검색결과 = False

        Dim I_번호_수, I_번호_대리점 As Integer
        Dim S_핸드폰번호 As String
        Dim S_담당대리점코드, S_담당대리점명, S_담당대리점코드_배열 As String
        Dim s_마트점포목록, S_담당대리점명_배열, s_선택대리점 As String

        ' Fewer than two entries ends the search unsuccessfully. "A" splits to 1 element and
        ' exits, while "A,B" gives 2. An empty Category also splits to one element and exits.
        If KeyCnt < 2 Then Exit Sub

        ' The loop is 1-based, so the array is read at I-1.
        For I_번호_대리점 = 1 To KeyCnt
            S_담당대리점코드 = arrKey(I_번호_대리점 - 1)
            ' The query key is the code, a string-table separator, then the keyword.
            S_담당대리점코드_배열 = S_담당대리점코드 & StringTable.StringTable.GetString(456068) & sSearchKeyword

            S_담당대리점명 = AddressService.AddressBuilder.QueryAgencyInfo(S_담당대리점코드_배열, "", "", "", "", "", "")

            ' An empty response means no record for this code, so the next code is tried.
            If S_담당대리점명 <> "" Then

                S_핸드폰번호 = DataAccess.SettingsLoader.ExtractTokenValue(S_담당대리점명, StringTable.StringTable.GetString(456074), "") '전화번호
                s_마트점포목록 = DataAccess.SettingsLoader.ExtractTokenValue(S_담당대리점명, StringTable.StringTable.GetString(456084), "")
                ' IndexOf is a substring test, so code "12" is accepted when the list contains
                ' "123".
                If s_마트점포목록.IndexOf(S_담당대리점코드) >= 0 Then
                    Monitoring.SessionState.AgencyCode = S_담당대리점코드
                    S_대리점대표지역 = S_담당대리점코드
                    Monitoring.SessionState.AgencyAddress = DataAccess.SettingsLoader.ExtractTokenValue(S_담당대리점명, StringTable.StringTable.GetString(456096), "") '주소

                    Monitoring.SessionState.AgencyAddressDetail = DataAccess.SettingsLoader.ExtractTokenValue(S_담당대리점명, StringTable.StringTable.GetString(456108), "") ' 주소 세부 정보
                    s_선택대리점 = DataAccess.SettingsLoader.ExtractTokenValue(S_담당대리점명, StringTable.StringTable.GetString(456122), "")
                    ' Any extra text found is stored on its own and removed from both non-empty
                    ' address fields, which are then re-trimmed.
                    If s_선택대리점 <> "" Then
                        Monitoring.SessionState.AgencyExtraText = s_선택대리점.Trim

                        If Monitoring.SessionState.AgencyAddress.Trim <> "" Then
                            Monitoring.SessionState.AgencyAddress = Monitoring.SessionState.AgencyAddress.Replace(s_선택대리점, "").Trim
                        End If

                        If Monitoring.SessionState.AgencyAddressDetail.Trim <> "" Then
                            Monitoring.SessionState.AgencyAddressDetail = Monitoring.SessionState.AgencyAddressDetail.Replace(s_선택대리점, "").Trim
                        End If

                    End If
                    ' This dong name may be replaced below by the region dong token when that
                    ' token matches a grid row.
                    Monitoring.SessionState.DongName = DataAccess.SettingsLoader.ExtractTokenValue(S_담당대리점명, StringTable.StringTable.GetString(456140), "") '동이름
                    Monitoring.SessionState.StoreList = s_마트점포목록


                    S_담당대리점명_배열 = DataAccess.SettingsLoader.ExtractTokenValue(S_담당대리점명, StringTable.StringTable.GetString(456152), "") '담당지역 동이름
                    Dim B_같은이름 As Boolean = False
                    If S_담당대리점명_배열.Trim <> "" Then

                        For I_번호_수 = 0 To dbg_동이름비교BF_2020.RowCount - 1
                            ' The first cell of each grid row is compared after a string-table
                            ' marker is removed; the first equal row wins.
                            Dim s_동이름 As String = dbg_동이름비교BF_2020.Rows(I_번호_수).Cells(0).Value.ToString.Trim
                            s_동이름 = s_동이름.Replace(StringTable.StringTable.GetString(456160), "").Trim
                            If s_동이름.Trim = S_담당대리점명_배열.Trim Then
                                B_같은이름 = True
                                Monitoring.SessionState.DongName = S_담당대리점명_배열
                                Exit For
                            End If
                        Next
                    End If

                    Dim S_위도 As String
                    S_위도 = DataAccess.SettingsLoader.ExtractTokenValue(S_담당대리점명, StringTable.StringTable.GetString(456166), "")
                    Dim S_경도 As String
                    S_경도 = DataAccess.SettingsLoader.ExtractTokenValue(S_담당대리점명, StringTable.StringTable.GetString(456200), "")

                    ' The raw coordinate tokens pass through MAPCoordinate520 once for the session
                    ' and again for MapX/MapY, so both pairs hold the converted values.
                    Monitoring.SessionState.Latitude = MAPCoordinate520(S_위도) 'Latitude
                    Monitoring.SessionState.Longitude = MAPCoordinate520(S_경도) 'Longitude
                    MapX = MAPCoordinate520(S_위도) 'Latitude
                    MapY = MAPCoordinate520(S_경도) 'Longitude
                    ' Exit Sub stops at the first accepted code, so later codes are never queried.
                    B_검색결과 = True
                    Exit Sub
                End If

            End If
        Next

    End Sub
    ''' <summary>
    ''' Validates the session dong, copies the agency address into the form, strips the dong from
    ''' the search text, recalculates distance, redraws the maps, then either runs the restart
    ''' effect or finishes phone and focus handling.
    ''' </summary>
    Sub 직접검색_명칭검색_결과표시하기_20221015(ByVal I_종류 As Integer)

        Dim I_번호_상호찾기수, I_번호_주소찾기수 As Integer
        Dim S_상점코드2 As String
        Dim B_찾았다 As Boolean = False

        If GetLinesGrid().Visible = True Then GetLinesGrid().Visible = False
        ' The reset routine is picked by IsDefaultScreen; the customer-phone variant receives
        ' CustomerPhoneMode.
        If Monitoring.SessionState.ResetScreenOnSearch = True Then
            If IsDefaultScreen = True Then
                제일처음_기본화면설정하기_고객전화_20150515(CustomerPhoneMode)
            Else
                제일처음_기본화면설정하기20150515()
            End If
        End If
        I_번호_주소찾기수 = -1

        ' A non-negative index means a matching combo item was found and already shown in the
        ' combo box.
        I_번호_주소찾기수 = 선택동_배달동여부_확인_별표_붙은경우여부(Monitoring.SessionState.DongName)
        If I_번호_주소찾기수 >= 0 Then B_찾았다 = True


        ' If no item matches, the screen is reset, an error box is shown, and nothing below runs.
        If B_찾았다 = False Then
            제일처음_기본화면설정하기20150515()
            MsgBox(StringTable.StringTable.GetString(456234), vbCritical)
            Exit Sub
        End If

        S_상점코드2 = Monitoring.SessionState.DongName
        ' AddressMode 0 checks OptionCheck1, which later decides the direction of the HostName
        ' copy.
        If Monitoring.SessionState.AddressMode = 0 Then
            OptionCheck1.Checked = True
        Else
            OptionCheck1.Checked = False
        End If

        _lastAddress = Monitoring.SessionState.AgencyAddress
        _lastAddress = Monitoring.SessionState.AgencyAddressDetail
        AddressDetail = Monitoring.SessionState.AgencyAddress
        DetailAddress2 = Monitoring.SessionState.AgencyAddressDetail

        ' SearchAddress starts as the agency address with every occurrence of DongName removed.
        ' For example, "City Gu Dong 12" with DongName "Dong" gives "City Gu  12", because Trim
        ' only touches the ends.
        Monitoring.SessionState.SearchAddress = Monitoring.SessionState.AgencyAddress

        MapX = Monitoring.SessionState.Latitude
        MapY = Monitoring.SessionState.Longitude

        If Monitoring.SessionState.SearchAddress.Trim <> "" Then
            If Monitoring.SessionState.DongName.Trim <> "" Then
                Monitoring.SessionState.SearchAddress = Monitoring.SessionState.SearchAddress.Replace(Monitoring.SessionState.DongName, "").Trim
            End If

        End If
        ' Falls back to the agency address when the detail field was empty.
        If _lastAddress = "" Then _lastAddress = Monitoring.SessionState.AgencyAddress
        GetMapPanel().Visible = False
        If GetKeywordPanel().Visible = True Then
            GetKeywordPanel().Visible = False
            GetAddressTextBox().HintDetails.HintText = StringTable.StringTable.GetString(456292)
            ConsonantSearchPanel.Visible = False
        End If
        GetAddressTextBox().Text = Monitoring.SessionState.SearchAddress
        ConsonantSearchPanel.Visible = False
        GetPaymentPanel2().Visible = True
        p_요금제_추가입력_전화번호입력창_초기화_20180525()
        보이기_p_요금제_추가입력_전화번호입력창_20190117(0)
        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(4, False)


        If Monitoring.SessionState.AgencyExtraText <> "" Then
            InputTextBox.Text = Monitoring.SessionState.AgencyExtraText
        End If

        FooterPanel.BringToFront()
        GetItemGrid3().Visible = False
        GetSummaryPanel6().Visible = False

        AddressParsed = False
        ' Distance and fare are zeroed before recalculation. Val then reads the leading number of
        ' DistanceText, so "3.2km" gives 3.2 and non-numeric text gives 0.
        Monitoring.SessionState.Distance = 0
        Monitoring.SessionState.Fare = 0

        TryCalculateDistance(AddressParsed)
        Monitoring.SessionState.Distance = Val(DistanceText)

        wwwmap지도위치정하기(0)

        PreviewBrowser.Visible = True

        AddressResult = ""
        AddressResult = Monitoring.SessionState.AgencyAddressDetail

        InfoLabel5.Text = AddressResult

        ' When checked, the detail address is pushed into HostName; otherwise _lastAddress takes
        ' HostName's current value.
        If OptionCheck1.Checked = True Then
            DeliveryConfig.ConnectionConfig.HostName = AddressResult
        Else
            _lastAddress = DeliveryConfig.ConnectionConfig.HostName
        End If

        ResultKeyword = ""

        ResultName = ""
        ResultFilter = ""
        ResultRegion = ""
        ResultTag = ""

        ResultIndex = 0

        해당상점예외지역_전체그리기()
        지도검색결과_동번지내_요금_표시하기20170413(Monitoring.SessionState.DongName)


        ' MapX/MapY here are the session latitude and longitude copied above, not values
        ' recomputed in this method.
        MapHelper.OrderSubmitter.DrawStoreMap(PreviewBrowser, CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare)

        ' The second browser gets the same drawing only when _hasSecondaryMap is set.
        If _hasSecondaryMap = True Then
            MapHelper.OrderSubmitter.DrawStoreMap(GetPreviewBrowser(), CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare)
        End If
        ' A pending restart is consumed once and skips the phone, focus and split steps.
        If IsRestartPending Then
            IsRestartPending = False
            초기화면버턴누른효과(0, 1)
        Else
            ' The pending phone number is moved into the fax box only once, then cleared, and the
            ' mode returns to 0.
            If _phoneInputMode = 1 Then
                GetFaxPhoneBox().Text = Monitoring.SessionState.PendingPhoneNumber
                Monitoring.SessionState.PendingPhoneNumber = ""
                _phoneInputMode = 0
            End If
            GetAddressTextBox().Enabled = False
            If Monitoring.SessionState.ExtraInputMode = 1 Then
                추가내용_입력창_열리기()
                InputTextBox.Focus()
            End If
            HasPendingInput = False
            If NeedsAddressSplit = True Then
                POS_연동_주소_추가입력사항_분리하기_20170823()
            End If
            GetSearchButton3().Focus()

            ' A visible total label is hidden and the cursor restored; DoEvents lets the UI
            ' repaint before returning.
            If GetTotalLabel3().Visible = True Then
                GetTotalLabel3().Visible = False
                Me.Cursor = Cursors.Default
                Application.DoEvents()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Toggles on SubTabs visibility. With HeaderLabel width 1200, the collapsed state gives
    ''' MapPanel width 1204 and browser width 1200. The expanded state gives Left 390, panel width
    ''' 811 and browser width 810.
    ''' </summary>
    Private Sub TogglePanelClick(sender As System.Object, e As System.EventArgs)
        If SubTabs.Visible = True Then
            ConfirmButton.Text = StringTable.StringTable.GetString(456324)
            SubTabs.Visible = False
            MapPanel.Left = 1

            MapPanel.Width = HeaderLabel.Width + 4
            GetMapBrowser().Width = HeaderLabel.Width
            ' DoEvents lets pending layout run before the new sizes are written into the label.
            Application.DoEvents()

            GetLabelThree().Text = StringTable.StringTable.GetString(456338) &
                       GetMapBrowser().Width & StringTable.StringTable.GetString(456364) & GetMapBrowser().Height & StringTable.StringTable.GetString(456378) & MapPanel.Width & StringTable.StringTable.GetString(456402) & MapPanel.Height & StringTable.StringTable.GetString(456416) & HeaderLabel.Width
        Else
            ConfirmButton.Text = StringTable.StringTable.GetString(456432)
            MapPanel.Left = 390
            MapPanel.Width = HeaderLabel.Width - 389
            GetMapBrowser().Width = HeaderLabel.Width - 390
            SubTabs.Visible = True
            Application.DoEvents()
        End If

    End Sub
    ''' <summary>
    ''' Reapplies the layout from ConfirmButton.Text instead of SubTabs visibility. The collapsed
    ''' branch leaves SubTabs visibility as it is.
    ''' </summary>
    Sub 접수창_열고_닫기_확인()
        If ConfirmButton.Text = StringTable.StringTable.GetString(456446) Then
            MapPanel.Left = 1

            MapPanel.Width = HeaderLabel.Width + 4
            GetMapBrowser().Width = HeaderLabel.Width
        Else
            MapPanel.Left = 390

            MapPanel.Width = HeaderLabel.Width - 389
            GetMapBrowser().Width = HeaderLabel.Width - 390
            SubTabs.Visible = True
        End If
    End Sub
    Sub 상태창표시()

        ' Pending messages are processed first so the label shows current sizes.
        Application.DoEvents()
        GetLabelThree().Text = StringTable.StringTable.GetString(456460) &
            GetMapBrowser().Width & StringTable.StringTable.GetString(456486) & GetMapBrowser().Height & StringTable.StringTable.GetString(456500) & MapPanel.Width & StringTable.StringTable.GetString(456524) & MapPanel.Height & StringTable.StringTable.GetString(456538) & HeaderLabel.Width

    End Sub
    ''' <summary>
    ''' Reopens the receipt history, then refreshes the size status because that view can change the
    ''' layout.
    ''' </summary>
    Private Sub OnReceiptHistoryClick(sender As System.Object, e As System.EventArgs) Handles 주문정보리스트ToolStripMenuItem.Click
        전표_접수내역다시보기_20170720()
        상태창표시()
    End Sub
    ''' <summary>
    ''' Returns the matching combo index or -1. The first pass needs the argument to equal an item
    ''' with its marker removed, and then needs the session dong to start with that item or the
    ''' agency address to contain it. The second pass uses only the session dong.
    ''' </summary>
    Function 선택동_배달동여부_확인_별표_붙은경우여부(ByVal s_동이름 As String) As Integer

        Dim I_번호_검사, I_번호_검사2 As Integer
        Dim S_상호_검색1, S_상호_검색2 As String

        선택동_배달동여부_확인_별표_붙은경우여부 = -1
        S_상호_검색2 = ""
        S_상호_검색1 = ""
        S_상호_검색2 = Replace(Trim(Monitoring.SessionState.DongName), StringTable.StringTable.GetString(456554), "")

        For I_번호_검사 = 0 To GetCustomerComboBox().Items.Count - 1

            S_상호_검색1 = Replace(GetCustomerComboBox().Items(I_번호_검사), StringTable.StringTable.GetString(456560), "")
            If s_동이름.Trim = S_상호_검색1.Trim Then

                If Len(S_상호_검색1) > 0 Then

                    If Mid(S_상호_검색2, 1, Len(S_상호_검색1)) = S_상호_검색1 Then

                        선택동_배달동여부_확인_별표_붙은경우여부 = I_번호_검사
                        ' HasPendingInput is True only while the combo Text is assigned, so any
                        ' handler running during that change sees True.
                        HasPendingInput = True
                        GetCustomerComboBox().Text = GetCustomerComboBox().Items(I_번호_검사)
                        HasPendingInput = False
                        Exit Function
                    ElseIf Monitoring.SessionState.AgencyAddress.IndexOf(S_상호_검색1) >= 0 Then
                        선택동_배달동여부_확인_별표_붙은경우여부 = I_번호_검사
                        HasPendingInput = True
                        GetCustomerComboBox().Text = GetCustomerComboBox().Items(I_번호_검사)
                        HasPendingInput = False
                        Exit Function
                    End If

                End If

            End If
        Next

        ' Five string-table substitutions and an appended suffix normalise the session dong before
        ' the prefix-based second pass.
        S_상호_검색2 = Replace(S_상호_검색2, StringTable.StringTable.GetString(456566), StringTable.StringTable.GetString(456574))
        S_상호_검색2 = Replace(S_상호_검색2, StringTable.StringTable.GetString(456580), StringTable.StringTable.GetString(456588))
        S_상호_검색2 = Replace(S_상호_검색2, StringTable.StringTable.GetString(456594), StringTable.StringTable.GetString(456602))
        S_상호_검색2 = Replace(S_상호_검색2, StringTable.StringTable.GetString(456608), StringTable.StringTable.GetString(456616))
        S_상호_검색2 = Replace(S_상호_검색2, StringTable.StringTable.GetString(456622), StringTable.StringTable.GetString(456630))
        S_상호_검색2 = (S_상호_검색2 & StringTable.StringTable.GetString(456642)).Trim
        For I_번호_검사2 = 0 To GetCustomerComboBox().Items.Count - 1
            S_상호_검색1 = Replace(GetCustomerComboBox().Items(I_번호_검사2), StringTable.StringTable.GetString(456636), "")
            If Len(S_상호_검색1) > 0 Then
                ' The shorter string must be a prefix of the longer one. A normalised dong
                ' "AB"+suffix (length 3) matches item "AB" (length 2). Equal lengths fall to the
                ' else branch, which then requires exact equality.
                If S_상호_검색2.Length > S_상호_검색1.Length Then

                    If Mid(S_상호_검색2, 1, Len(S_상호_검색1)) = S_상호_검색1 Then

                        선택동_배달동여부_확인_별표_붙은경우여부 = I_번호_검사2
                        HasPendingInput = True
                        GetCustomerComboBox().Text = GetCustomerComboBox().Items(I_번호_검사2)
                        HasPendingInput = False
                        ' Exit For keeps the index already assigned as the return value.
                        Exit For

                    End If
                Else
                    If Mid(S_상호_검색1, 1, Len(S_상호_검색2)) = S_상호_검색2 Then

                        선택동_배달동여부_확인_별표_붙은경우여부 = I_번호_검사2
                        HasPendingInput = True
                        GetCustomerComboBox().Text = GetCustomerComboBox().Items(I_번호_검사2)
                        HasPendingInput = False
                        Exit For

                    End If
                End If
            End If
        Next


    End Function

End Class
End Namespace

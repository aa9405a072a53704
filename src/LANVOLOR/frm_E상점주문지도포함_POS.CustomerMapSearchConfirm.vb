' Drives the address and map-search part of a POS order screen. An initial setup routine picks one
' of three layouts. Two routines take the address read from customer management, cut out the text
' from a separator marker onward, convert its coordinates and store them. A dispatcher picks the
' fixed-fee or the distance-fee call path, and a place-name routine trims a trailing suffix before
' searching. State is shared through Monitoring.SessionState and the form's _customerFieldValues
' array. When _phoneInputMode is 3, 고객관리에서_주소읽어왔을경우 hands the work to 고객관리_지도검색_확인하기.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Chooses between the card and general distance-fee call routines when the dispatcher takes
    ''' the distance-fee path.
    ''' </summary>
    Private _isCardCall As Boolean
    ''' <summary>
    ''' Set to True only when 읽은주소 is non-empty, each time an address comes in from customer
    ''' management.
    ''' </summary>
    Private _hasAddress As Boolean
    Private _addressSearched As Boolean
    Private _lastPlaceName As String
    ''' <summary>
    ''' Length of _lastPlaceName to search on, after any suffix trimming; falls back to the full
    ''' name length.
    ''' </summary>
    Private _placeNameSearchLength As Integer
    ''' <summary>
    ''' Text the dispatcher settles on as the destination: the address box first, then the search
    ''' box.
    ''' </summary>
    Private _destinationText As String

    ''' <summary>
    ''' Resets the screen to its starting state and then chooses the layout. SessionState.Index = 1
    ''' gives ViewMode 3. Otherwise a RetryCount above zero gives ViewMode 2. Any other case gives
    ''' ViewMode 0, with the search box and payment panel shown and the address box hidden.
    ''' </summary>
    Public Sub 제일처음_기본화면설정하기_고객전화_20150515(ByVal B_신규인경우_인가 As Boolean)

        IsDefaultScreen = True
        고객관리_선택시_전화번호자동으로_보이기_메세지()
        GetNoteLabel().Visible = False : GetFaxPhoneBox().Visible = False
        GetCaptionLabel().Text = Monitoring.SessionState.다국어_기본언어
        GetFaxPhoneBox().Text = Monitoring.SessionState.다국어_기본언어

        ' Clears the phone state and marks the address as valid before any layout branch runs, so
        ' all three layouts start from the same values.
        PhoneState = 0
        HasValidAddress = True
        GetListPanel().Visible = False '선택한 지역명 표시 리스트 숨긴다
        MapHostPanel.Visible = False
        GetAddressInputBox().Text = ""

        GetItemGrid3().Visible = False
        GetSearchBox2().Text = ""

        '전화번호입력창
        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)

        ' Both non-zero ViewMode branches end with the same first-screen routine for regions
        ' already read under distance fees; ViewMode 0 does not call it.
        If Monitoring.SessionState.Index = 1 Then

            ViewMode = 3
            SubTabs.TabPages(0).Text = StringTable.StringTable.GetString(371524)
            GetLinesGrid().Visible = False
            GetPrintButton3().Visible = False
            구역지정우선_거리요금제_읽은_가나다지역_있을경우_첫화면표시()

        Else

            If DeliveryConfig.ConnectionConfig.RetryCount > 0 Then

                GetLinesGrid().Visible = False
                cmb_동선택_text를_동선택_으로표시하기()

                ViewMode = 2

                구역지정우선_거리요금제_읽은_가나다지역_있을경우_첫화면표시()

            Else
                ViewMode = 0
                GetCustomerComboBox().Visible = False
                GetPrintButton3().Visible = True
                GetSearchBox2().Visible = True
                GetAddressInputBox().Visible = False
                GetSearchButton3().Visible = False
                GetPaymentPanel2().Visible = True

                GetAddressInputBox().HintDetails.HintText = StringTable.StringTable.GetString(371548) 'hint설정
                ConsonantSearchPanel.Visible = False
                GetInfoLabel().Visible = True
                GetInfoLabel().BringToFront()

                ' Whichever branch of this test runs, the lines grid ends up visible.
                If GetLinesGrid().Visible = True Then
                Else
                    GetLinesGrid().Visible = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Confirms a map search for an address read from customer management. If a marked area is
    ''' found, the address is split and stored locally. If not, the user may ask for a lookup
    ''' through AddressService and store the returned tokens.
    ''' </summary>
    Public Sub 고객관리_지도검색_확인하기()
        Dim 중코드번호 As Integer
        Dim 별표동있음 As Boolean
        Dim 임시문자열 As String
        Dim 선택동번호 As Integer
        Dim 수정요청_차량타입_전화번호 As String
        Dim 흐름1 As String
        Dim 흐름2 As String
        Dim X좌표값 As String
        Dim Y좌표값 As String
        Dim 도로명주소 As String
        Dim 건물명 As String
        Dim xpo_픽스_노드_번호 As String
        Dim xpo_링크_인덱스 As String
        Dim 매칭주소 As String

        중코드번호 = 0
        별표동있음 = False : 선택동번호 = -1
        '숫자나별표인 동이 있으면 찾아낸다
        선택동번호 = 선택동_배달동여부_확인_별표_붙은경우여부(Monitoring.SessionState.주소데이타구분별표)
        ' The helper returns -1 when no marked area is found, so any value of 0 or above counts as
        ' found.
        If 선택동번호 >= 0 Then 별표동있음 = True
        If 별표동있음 = True Then
            Dim 별표위치 As Integer
            별표위치 = InStr(Monitoring.SessionState.읽은주소, Monitoring.SessionState.주소데이타구분별표) '구분 별표가표시된 번호를 찾아준다
            임시문자열 = ""
            ' Takes everything from the first marker to the end, removes every copy of the marker
            ' and trims. Example with marker "#" and 읽은주소 "AB#CD": InStr gives 3, Mid takes 3
            ' characters "#CD", Replace leaves "CD".
            Monitoring.SessionState.매칭된주소 = Trim(Replace(Mid(Monitoring.SessionState.읽은주소, 별표위치, Len(Monitoring.SessionState.읽은주소) - 별표위치 + 1), Monitoring.SessionState.주소데이타구분별표, "", 1, -1, CompareMethod.Binary))
            GetAddressInputBox().Text = Monitoring.SessionState.매칭된주소
            GetAddressInputBox().Enabled = False
            Dim X좌표문자열 As String = ""
            Dim Y좌표문자열 As String = ""
            ' X and Y are parsed out of the same read-address string and start empty. Each is then
            ' run through MAPCoordinate520 and stored in the session as text.
            DataAccess.SettingsLoader.ParseLookupResult(X좌표문자열, Y좌표문자열, Monitoring.SessionState.읽은주소, 0)
            Monitoring.SessionState.X좌표 = CStr(MAPCoordinate520(X좌표문자열))
            Monitoring.SessionState.Y좌표 = CStr(MAPCoordinate520(Y좌표문자열))

            ' _mapSearchType 1 writes slots 3, 8, 10, 12, 14 and 15 and the title label. Any other
            ' value writes slots 6, 9, 11, 13, 16 and 17 and the map caption instead.
            If _mapSearchType = 1 Then
                _customerFieldValues(3) = Monitoring.SessionState.주소데이타구분별표 + StringTable.StringTable.GetString(371578) + Monitoring.SessionState.매칭된주소
                _customerFieldValues(8) = Monitoring.SessionState.주소데이타구분별표
                _customerFieldValues(10) = Monitoring.SessionState.매칭된주소
                _customerFieldValues(12) = Monitoring.SessionState.업종
                _customerFieldValues(14) = Monitoring.SessionState.X좌표
                _customerFieldValues(15) = Monitoring.SessionState.Y좌표
                GetTitleLabel5().Text = _customerFieldValues(3)
            Else
                _customerFieldValues(6) = Monitoring.SessionState.주소데이타구분별표 + StringTable.StringTable.GetString(371584) + Monitoring.SessionState.매칭된주소
                _customerFieldValues(9) = Monitoring.SessionState.주소데이타구분별표
                _customerFieldValues(11) = Monitoring.SessionState.매칭된주소
                _customerFieldValues(13) = Monitoring.SessionState.업종
                _customerFieldValues(16) = Monitoring.SessionState.X좌표
                _customerFieldValues(17) = Monitoring.SessionState.Y좌표
                MapCaptionLabel.Text = _customerFieldValues(6)

            End If
            ' Lets the label changes paint before the method returns.
            Application.DoEvents()
        Else
            ' Only a Yes answer runs the lookup; No leaves every field as it was.
            If MsgBox(StringTable.StringTable.GetString(371590), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                수정요청_차량타입_전화번호 = AddressService.AddressBuilder.SearchAddress( _
                                            Monitoring.SessionState.읽은주소, _
                                            "", _
                                            "", _
                                            "", _
                                            "", _
                                            "", _
                                            "")

                흐름1 = DataAccess.SettingsLoader.ExtractTokenValue(수정요청_차량타입_전화번호, StringTable.StringTable.GetString(371674), "")
                흐름2 = DataAccess.SettingsLoader.ExtractTokenValue(수정요청_차량타입_전화번호, StringTable.StringTable.GetString(371708), "")

                ' The first extracted token becomes the Y value and the second the X value, and
                ' they go into slots 14 and 15 in that order.
                Y좌표값 = CStr(MAPCoordinate520(흐름1))
                X좌표값 = CStr(MAPCoordinate520(흐름2))
                도로명주소 = DataAccess.SettingsLoader.ExtractTokenValue(수정요청_차량타입_전화번호, StringTable.StringTable.GetString(371742), "")
                xpo_픽스_노드_번호 = DataAccess.SettingsLoader.ExtractTokenValue(수정요청_차량타입_전화번호, StringTable.StringTable.GetString(371754), "")
                xpo_링크_인덱스 = DataAccess.SettingsLoader.ExtractTokenValue(수정요청_차량타입_전화번호, StringTable.StringTable.GetString(371766), "")
                매칭주소 = DataAccess.SettingsLoader.ExtractTokenValue(수정요청_차량타입_전화번호, StringTable.StringTable.GetString(371778), "")
                건물명 = DataAccess.SettingsLoader.ExtractTokenValue(수정요청_차량타입_전화번호, StringTable.StringTable.GetString(371790), "")

                ' This path fills only the first slot set, whatever _mapSearchType is. Slot 8
                ' holds the link index here, where the marker branch puts the marker there.
                _customerFieldValues(3) = 매칭주소
                _customerFieldValues(8) = xpo_링크_인덱스
                _customerFieldValues(10) = 도로명주소
                _customerFieldValues(12) = 건물명

                _customerFieldValues(14) = Y좌표값
                _customerFieldValues(15) = X좌표값

                GetTitleLabel5().Text = _customerFieldValues(3)
            Else
            End If

        End If
    End Sub

    ''' <summary>
    ''' Handles an address just read from customer management. Both region panels are hidden first.
    ''' Mode 3 goes to the map-search confirmation. Other modes extract the marked address as that
    ''' routine does, set IsMapSearchActive, and show the distance fee.
    ''' </summary>
    Public Sub 고객관리에서_주소읽어왔을경우()
        GetListPanel().Visible = False '선택한 지역명 표시 리스트 숨긴다
        MapHostPanel.Visible = False
        If Monitoring.SessionState.읽은주소 <> "" Then
        Else
            If Monitoring.SessionState.지도확인여부 = True Then
            End If
        End If
        If _phoneInputMode = 3 Then
            고객관리_지도검색_확인하기()
        Else
            _hasAddress = False
            If Monitoring.SessionState.읽은주소 <> "" Then _hasAddress = True '지명이 읽혔을 경우
            If _phoneInputMode = 1 Then
                If Monitoring.SessionState.지도확인여부 = False Then
                End If
            Else
                If Monitoring.SessionState.지도확인여부 = False Then
                End If
            End If
            Dim 중코드번호 As Integer
            Dim 별표동있음 As Boolean
            Dim 선택순번 As Integer
            중코드번호 = 0
            별표동있음 = False : 선택순번 = 0
            ' Cleared on every pass through this branch, before the marker check.
            _addressSearched = False
            Dim 선택동번호 As Integer
            Dim 임시문자열 As String
            Dim 별표위치 As Integer
            선택동번호 = -1
            '숫자나별표인 동이 있으면 찾아낸다
            선택동번호 = 선택동_배달동여부_확인_별표_붙은경우여부(Monitoring.SessionState.주소데이타구분별표)
            If 선택동번호 >= 0 Then 별표동있음 = True
            If 별표동있음 = True Then
                별표위치 = InStr(Monitoring.SessionState.읽은주소, Monitoring.SessionState.주소데이타구분별표) '구분 별표가표시된 번호를 찾아준다
                임시문자열 = ""
                ' Same extraction as in 고객관리_지도검색_확인하기: the text after the marker with every
                ' marker removed and trimmed.
                Monitoring.SessionState.매칭된주소 = Trim(Replace(Mid(Monitoring.SessionState.읽은주소, 별표위치, Len(Monitoring.SessionState.읽은주소) - 별표위치 + 1), Monitoring.SessionState.주소데이타구분별표, "", 1, -1, CompareMethod.Binary))
                GetAddressInputBox().Text = Monitoring.SessionState.매칭된주소
                GetAddressInputBox().Enabled = False
                IsMapSearchActive = True
                Dim X좌표문자열 As String = ""
                Dim Y좌표문자열 As String = ""
                DataAccess.SettingsLoader.ParseLookupResult(X좌표문자열, Y좌표문자열, Monitoring.SessionState.읽은주소, 0)
                Monitoring.SessionState.X좌표 = CStr(MAPCoordinate520(X좌표문자열))
                Monitoring.SessionState.Y좌표 = CStr(MAPCoordinate520(Y좌표문자열))
                ' In mode 2 the current address fields are copied into the 배달건_ session fields
                ' before 검색된내용을2번으로_변경저장한다 saves them; the copy has to come first.
                If _phoneInputMode = 2 Then
                    Monitoring.SessionState.배달건_업종 = Monitoring.SessionState.업종
                    Monitoring.SessionState.배달건_읽은주소 = Monitoring.SessionState.읽은주소
                    Monitoring.SessionState.배달건_도로명주소 = Monitoring.SessionState.도로명주소

                    Monitoring.SessionState.배달건_구분별표 = Monitoring.SessionState.주소데이타구분별표
                    Monitoring.SessionState.배달건_매칭주소 = Monitoring.SessionState.매칭된주소
                    Monitoring.SessionState.배달건_건물명 = Monitoring.SessionState.건물명
                    Monitoring.SessionState.배달건_X좌표 = Monitoring.SessionState.X좌표
                    Monitoring.SessionState.배달건_Y좌표 = Monitoring.SessionState.Y좌표

                    검색된내용을2번으로_변경저장한다()
                End If
                ' Shown for every marked address, in any mode other than 3.
                ARS_고객검색후_거리_요금표시하기()

            Else
            End If
        End If

    End Sub

    ''' <summary>
    ''' Picks the call path. BookmarkMatched = 1 means the fixed-fee combined call. BookmarkMatched
    ''' = 0 means the distance-fee call, and that needs a visible footer with both map coordinates
    ''' set.
    ''' </summary>
    Public Sub 호출_종류에_다른_구분_일반호출_카드호출()

        If GetInfoLabel().Visible = True Then BookmarkMatched = 1
        If FooterPanel.Visible = True Then
            ' If either coordinate is empty, the distance fee cannot be computed, so the call
            ' falls back to fixed fee.
            If MapY = "" Or MapX = "" Then
                BookmarkMatched = 1
            Else
                BookmarkMatched = 0
            End If
        Else
            BookmarkMatched = 1
        End If
        ' In Index 1 mode, a particular combo-box text forces the fixed-fee path even when
        ' coordinates exist.
        If Monitoring.SessionState.Index = 1 And GetCustomerComboBox().Text.Trim = StringTable.StringTable.GetString(371804) Then BookmarkMatched = 1
        _destinationText = ""
        _destinationText = GetAddressInputBox().Text.Trim
        If _destinationText = "" Then _destinationText = GetSearchBox2().Text.Trim
        If BookmarkMatched = 1 Then
            ' On the fixed-fee path the destination is replaced by the search box text. Nothing is
            ' called when both boxes are empty.
            _destinationText = GetSearchBox2().Text.Trim
            If GetAddressInputBox().Text.Trim = "" And GetSearchBox2().Text.Trim = "" Then Exit Sub
            호출_고정요금제_통합호출_정리_PB_클릭선택_카드인가_를가지고들어가야된다_20171128()
        Else
            ' The distance-fee path needs no destination text check; _isCardCall alone decides
            ' card versus general.
            If _isCardCall = True Then
                호출_거리요금제_카드선택()
            Else
                호출_거리요금제_일반선택()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Takes the place name chosen in the customer combo, strips a trailing marker and suffix,
    ''' records it, and runs the region search and the apartment check. It then lays out either the
    ''' map panel or the region list grid.
    ''' </summary>
    Public Sub 배달가능지역선택표시하기()
        GetItemPanel().Visible = False : GetButtonPanel5().Visible = False : Dim 지명길이 As Integer '배달가능지역선택
        Dim 지명 As String = ""
        Dim 자를길이 As Integer = 0
        ' From here on, any runtime error is skipped and execution continues with the next
        ' statement.
        On Error Resume Next
        InputTextBox.Text = "" : GetFaxPhoneBox().Text = "" : 화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)
        Monitoring.SessionState.정확지명선택 = False : Dim 지명있음 As Boolean = False
        ' An empty combo or the placeholder text leaves 지명있음 False, so only the grid selection is
        ' cleared and focus moves to the address box.
        If GetCustomerComboBox().Text <> "" And GetCustomerComboBox().Text <> StringTable.StringTable.GetString(371816) Then
            지명있음 = True
            지명 = Trim(GetCustomerComboBox().Text)
            지명길이 = Len(Trim(GetCustomerComboBox().Text))
        End If
        If 지명있음 = True Then
            ' One-character names skip all trimming, and their full length is used.
            If 지명길이 > 1 Then
                If 지명길이 > 0 Then
                    ' A matching last character marks an exact selection and loads its setting.
                    ' Only the length shrinks here, so the suffix check below looks at the
                    ' character before it.
                    If Mid(지명, 지명길이, 1) = StringTable.StringTable.GetString(371828) Then
                        Monitoring.SessionState.정확지명선택 = True
                        DataAccess.SettingsLoader.LoadNumericSetting(지명, Monitoring.SessionState.지명설정값)
                        지명길이 = 지명길이 - 1
                    End If
                End If
                ' If the character at the current length is one of nine suffixes, the name is cut
                ' to length minus one. Example: "ABCx" where "x" is the exact marker gives length
                ' 3. If "C" is a suffix, 자를길이 is 2 and 지명 becomes "AB".
                Select Case Mid(지명, 지명길이, 1)
                    Case StringTable.StringTable.GetString(371834), StringTable.StringTable.GetString(371840), StringTable.StringTable.GetString(371846), _
                         StringTable.StringTable.GetString(371852), StringTable.StringTable.GetString(371858), StringTable.StringTable.GetString(371864), _
                         StringTable.StringTable.GetString(371870), StringTable.StringTable.GetString(371876), StringTable.StringTable.GetString(371882)
                        자를길이 = 지명길이 - 1 : 지명 = Mid(지명, 1, 자를길이)
                End Select
            Else
                자를길이 = 지명길이
            End If
            화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)

            _lastPlaceName = 지명
            ' When no suffix matched, 자를길이 is still 0 and takes the full length of 지명 as it now
            ' stands. Example: "ABC" gives 3.
            If 자를길이 = 0 And Len(지명) <> 0 Then 자를길이 = Len(지명)
            _placeNameSearchLength = 자를길이
            동선택후지명을_검색된_해당동의_지명에넣기_2016(지명, 자를길이, 0)
            If _skipApartmentCheck = False Then
                IsSearchActive = False
                아파트카테고리있는지없는지검사(지명, 자를길이)
            End If
            Dim 높이 As Integer
            Dim 너비 As Integer
            너비 = 0 : 높이 = 0
            높이 = PreviewBrowser.Height : 너비 = PreviewBrowser.Width
            GetItemGrid3().Left = GetPaymentPanel2().Left + 1
            GetSummaryPanel6().Visible = True
            ' An active search shows the map panel and hides the browser, product and header
            ' panels. Otherwise the region list is positioned and the map panel hidden.
            If IsSearchActive = True Then
                GetMapPanel().Visible = True : PreviewBrowser.Visible = False : GetProductPanel().Visible = False : GetHeaderPanel3().Visible = False
            Else
                동선택후_지명_TOP_LEFT_20170627(0)
                GetMapPanel().Visible = False
            End If
            ' The first named column is stretched to the grid's full width, and the two columns
            ' after it are hidden so that only it shows.
            GetItemGrid3().Visible = True : GetItemGrid3().Columns(StringTable.StringTable.GetString(371888)).Width = GetItemGrid3().Width
            GetItemGrid3().Columns(StringTable.StringTable.GetString(371896)).Visible = False
            GetItemGrid3().Columns(StringTable.StringTable.GetString(371908)).Visible = False
            GetItemGrid3().ClearSelection() : GetAddressInputBox().Focus()
        Else
            GetItemGrid3().ClearSelection() : GetAddressInputBox().Focus()
        End If

    End Sub

End Class
End Namespace

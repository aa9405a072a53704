' Handles three jobs on the order screen: picking a place row from the grid, scrolling a 24-slot
' window over the payment combo's items, and a periodic timer that refreshes counts and a status
' panel. Picking a row reads its cells, fills the address fields and the coordinates in MapX and
' MapY, then tries to match the place to an entry in the customer combo before showing the
' location or a not-deliverable notice. The wheel handler and the button handler both move the
' shared _firstIndex/_lastIndex window and then hand it to 해당갯수만큼_동표시하기_20241021 to redraw. The
' timer runs every tick and uses counters and flags to space out the heavier refreshes.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Text that may already contain the picked district; only read when IsDefaultScreen is true,
    ''' and the remainder after the district is moved into InputTextBox.
    ''' </summary>
    Private _pendingAddressText As String
    ''' <summary>
    ''' Removed from both address strings when it is not empty, before the building name is removed.
    ''' </summary>
    Private _addressPrefix As String
    ''' <summary>
    ''' Running sum of wheel steps in one direction; cleared on a change of direction and after each
    ''' scroll.
    ''' </summary>
    Private _wheelAccumulator As Integer
    ''' <summary>
    ''' Counts timer ticks so that 콜수_보기 runs only once every 21 ticks.
    ''' </summary>
    Private _refreshTickCounter As Integer

    Public Sub DbG동선택후_지명_더블클릭선택()
        ' Rows whose 출발구분 is "00" only select a combo entry: tabs are removed from each item
        ' before it is compared with the row's 전화번호, and the first match wins. _itemSelected is
        ' set even when nothing matches, and no address field is touched.
        If GetItemGrid3().CurrentRow.Cells("출발구분").Value.ToString = "00" Then
            HasPendingInput = False
            For n_Index As Integer = 0 To GetCustomerComboBox().Items.Count - 1
                If GetCustomerComboBox().Items.Item(n_Index).ToString.Replace(Constants.vbTab, "") = GetItemGrid3().CurrentRow.Cells("전화번호").Value.ToString Then
                    GetCustomerComboBox().Text = GetCustomerComboBox().Items.Item(n_Index).ToString
                    Exit For
                End If
            Next

            _itemSelected = True

            Return
        End If

        ' All other rows first reset the input state and panels before the row's address is
        ' loaded.
        GetPrintButton7().Visible = False
        IsDefaultScreen = False
        Mode = 0
        IsDefaultScreen = False
        ContactPhone = ""

        QuantityInput.Text = ""
        ContentPanel2.Visible = False
        InfoLabel5.Text = ""


        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(4, False)

        ' DoEvents lets pending window messages run after the panels change, before the hint text
        ' is chosen from the hint panel's visibility.
        Application.DoEvents()
        If GetHintPanel().Visible Then
            GetDistrictInputBox().HintDetails.HintText = StringTable.StringTable.GetString(535380)
        Else
            GetDistrictInputBox().HintDetails.HintText = StringTable.StringTable.GetString(535412)
        End If
        If _phoneInputMode = 1 Then
            GetFaxPhoneBox().Text = Monitoring.SessionState.strTEL
        End If


        If IsDefaultScreen = True Then
            GetFaxPhoneBox().Text = Monitoring.SessionState.strTEL
            고객관리_선택시_전화번호자동으로_보이기_메세지()

            GetFaxPhoneBox().Visible = False
            Me.GetNoteLabel().Visible = False
        Else
            ContentPanel2.Visible = False
            GetFaxPhoneBox().Visible = True
            GetNoteLabel().Visible = True
        End If


        ' The row's district text seeds ExtraProductName, HostName, AddressDetail and
        ' DetailAddress2. The last two are replaced below only when both coordinates are present.
        ' The box is then disabled so the loaded value stays fixed.
        GetDistrictInputBox().Text = GetItemGrid3().CurrentRow.Cells("도로명주소읍면동").Value.ToString

        ExtraProductName = GetDistrictInputBox().Text
        GetDistrictInputBox().Enabled = False

        DeliveryConfig.ConnectionConfig.HostName = GetDistrictInputBox().Text

        MapX = GetItemGrid3().CurrentRow.Cells("출발지_위도").Value.ToString
        MapY = GetItemGrid3().CurrentRow.Cells("출발지_경도").Value.ToString
        AddressDetail = DeliveryConfig.ConnectionConfig.HostName
        DetailAddress2 = DeliveryConfig.ConnectionConfig.HostName
        Dim str_출발지위치 As String

        str_출발지위치 = GetItemGrid3().CurrentRow.Cells("출발지_도로명_번호_만").Value.ToString

        Dim b_해당동여부_찾음 As Boolean = False

        ' Makes the string empty so that the Trim, IndexOf and Replace calls below cannot run on
        ' Nothing.
        If _pendingAddressText Is Nothing Then
            _pendingAddressText = ""
        End If
        If IsDefaultScreen Then
            ' Two forms of the district are tried: the full text, and the text with one table
            ' string removed and then trimmed. A hit on either moves the leftover address into
            ' InputTextBox.
            If _pendingAddressText.Trim.IndexOf(GetDistrictInputBox().Text) >= 0 Or _pendingAddressText.Trim.IndexOf(GetDistrictInputBox().Text.Replace(StringTable.StringTable.GetString(535484), "").Trim) >= 0 Then
                Dim str_남은주소 As String = ""
                str_남은주소 = _pendingAddressText.Replace(GetDistrictInputBox().Text, "").Trim
                str_남은주소 = _pendingAddressText.Replace(GetDistrictInputBox().Text.Replace(StringTable.StringTable.GetString(535490), "").Trim, "").Trim
                InputTextBox.Text = str_남은주소
            End If
        End If

        ' With both coordinates and a street number present, the district counts as found
        ' directly: the combo shows the street number and no combo items are scanned.
        If MapX <> "" And MapY <> "" And str_출발지위치 <> "" Then
            해당동_찾기_한자인경우포함_20180717(str_출발지위치)
            HasPendingInput = True
            GetItemGrid3().ClearSelection()
            GetCustomerComboBox().Text = str_출발지위치
            b_해당동여부_찾음 = True
        Else
            ' The name scan runs only when _favoriteAddressCount is 0 and _searchStage is 1. In every other
            ' state the district is treated as found.
            If _favoriteAddressCount = 0 And _searchStage = 1 Then
                Dim str_출발지위치원본 As String
                str_출발지위치원본 = GetItemGrid3().CurrentRow.Cells("도로명주소읍면동").Value.ToString
                Dim n_기호위치 As Integer = 0
                Dim n_문자열길이 As Integer = 0
                ' Each Replace removes every occurrence of its table string, so the name that is
                ' compared below is the district text with all 19 strings removed.
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535504), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535512), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535520), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535528), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535536), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535544), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535552), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535560), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535568), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535576), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535584), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535592), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535600), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535608), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535616), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535624), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535632), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535640), "")
                str_출발지위치원본 = str_출발지위치원본.Replace(StringTable.StringTable.GetString(535648), "")
                ' The length is taken after the replacements, so the trailing character is read at the
                ' end of what is left.
                n_문자열길이 = Len(Trim(str_출발지위치원본))
                ' When the last character is one of the nine listed strings, it is cut off and
                ' n_기호위치 becomes length − 1. For example, a name of two characters ending in such
                ' a string leaves one character, with n_기호위치 = 1, which turns on the check on the
                ' floor form below.
                If n_문자열길이 > 0 AndAlso (Mid(str_출발지위치원본, n_문자열길이, 1) = StringTable.StringTable.GetString(535654) Or Mid(str_출발지위치원본, n_문자열길이, 1) = StringTable.StringTable.GetString(535660) Or Mid(str_출발지위치원본, n_문자열길이, 1) = StringTable.StringTable.GetString(535666) Or Mid(str_출발지위치원본, n_문자열길이, 1) = StringTable.StringTable.GetString(535672) Or Mid(str_출발지위치원본, n_문자열길이, 1) = StringTable.StringTable.GetString(535678) Or Mid(str_출발지위치원본, n_문자열길이, 1) = StringTable.StringTable.GetString(535684) Or Mid(str_출발지위치원본, n_문자열길이, 1) = StringTable.StringTable.GetString(535690) Or Mid(str_출발지위치원본, n_문자열길이, 1) = StringTable.StringTable.GetString(535696) Or Mid(str_출발지위치원본, n_문자열길이, 1) = StringTable.StringTable.GetString(535702)) Then
                    n_기호위치 = n_문자열길이 - 1
                    str_출발지위치원본 = Mid(str_출발지위치원본, 1, n_기호위치)
                End If

                Dim b_출발지리스트에서같은위치발견 As Boolean
                ' The first combo item that contains the name and passes the check is accepted.
                ' When the name is empty, IndexOf returns 0 for every item, and because n_기호위치 is
                ' then 0, the first item is accepted.
                For i As Integer = 0 To GetCustomerComboBox().Items.Count - 1
                    If GetCustomerComboBox().Items.Item(i).ToString.IndexOf(str_출발지위치원본) >= 0 Then
                        '콜로 보내는 주소에 해당숫자나 층숫자가 있으면 취소후 나가자.. 
                        '층만 있으면 패스입니다....
                        b_출발지리스트에서같은위치발견 = False
                        ' When only one character of the name is left, an item is accepted only
                        ' if, after one table string is removed from it, it has one character, or
                        ' two characters whose second one is 1–9 or one of nine listed strings.
                        ' Any other length rejects the item and the scan moves on.
                        If n_기호위치 = 1 Then
                            Dim s_층확인문자 As String
                            s_층확인문자 = GetCustomerComboBox().Items.Item(i).ToString.Replace(StringTable.StringTable.GetString(535708), "")
                            If s_층확인문자.Length = 2 Then
                                Select Case Mid(s_층확인문자, 2, 1)
                                    Case "1", "2", "3", "4", "5", "6", "7", "8", "9"
                                    Case StringTable.StringTable.GetString(535768), StringTable.StringTable.GetString(535774), StringTable.StringTable.GetString(535780), StringTable.StringTable.GetString(535786), StringTable.StringTable.GetString(535792), StringTable.StringTable.GetString(535798), StringTable.StringTable.GetString(535804), StringTable.StringTable.GetString(535810), StringTable.StringTable.GetString(535816)
                                    Case Else
                                        b_출발지리스트에서같은위치발견 = True
                                End Select
                            ElseIf s_층확인문자.Length = 1 Then
                            Else
                                b_출발지리스트에서같은위치발견 = True
                            End If
                        End If

                        If b_출발지리스트에서같은위치발견 = False Then
                            HasPendingInput = True
                            GetItemGrid3().ClearSelection()
                            GetCustomerComboBox().Text = GetCustomerComboBox().Items.Item(i).ToString

                            b_해당동여부_찾음 = True

                            Exit For
                        End If

                    End If
                Next
            Else
                b_해당동여부_찾음 = True
            End If
        End If

        ' If no rule accepted the district, the not-deliverable display runs and the location is
        ' not shown.
        If b_해당동여부_찾음 = False Then
            배달가능동이아닙니다표시_20180525()
        Else
            Application.DoEvents()

            Dim str_출발지_건물명 As String
            Dim str_출발지_주소항목 As String


            Dim str_출발지_도로명주소전체 As String

            ' The name-scan path can arrive here with empty coordinates. In that case
            ' AddressDetail and DetailAddress2 keep the district text and InfoLabel5 stays "".
            If MapX.Trim = "" Or MapY = "" Then


            Else
                ' MapY is passed before MapX. The result is a single string of key=value tokens,
                ' and ExtractTokenValue reads each field from it, returning "" when a key is
                ' absent.
                str_출발지_도로명주소전체 = AddressService.AddressBuilder.병합_출발지_도로명주소_지번주소_출발지_건물명("", "", "", "", MapY, MapX, "")


                str_출발지_주소항목 = DataAccess.SettingsLoader.ExtractTokenValue(str_출발지_도로명주소전체, StringTable.StringTable.GetString(535822), "")
                str_출발지_건물명 = DataAccess.SettingsLoader.ExtractTokenValue(str_출발지_도로명주소전체, StringTable.StringTable.GetString(535836), "")
                DetailAddress2 = DataAccess.SettingsLoader.ExtractTokenValue(str_출발지_도로명주소전체, "출발지_지번주소=", "")

                AddressDetail = DataAccess.SettingsLoader.ExtractTokenValue(str_출발지_도로명주소전체, "출발지_도로명=", "")

                ' Each strip runs only on a non-empty address: the prefix is removed first, then
                ' the building name, and the result is trimmed after each step.
                If AddressDetail <> "" Then
                    If _addressPrefix <> "" Then
                        AddressDetail = AddressDetail.Replace(_addressPrefix, "").Trim

                    End If
                    If str_출발지_건물명 <> "" Then
                        AddressDetail = AddressDetail.Replace(str_출발지_건물명, "").Trim
                    End If
                End If
                If DetailAddress2 <> "" Then
                    If _addressPrefix <> "" Then
                        DetailAddress2 = DetailAddress2.Replace(_addressPrefix, "").Trim
                    End If
                    If str_출발지_건물명 <> "" Then
                        DetailAddress2 = DetailAddress2.Replace(str_출발지_건물명, "").Trim
                    End If
                End If

                InfoLabel5.Text = DetailAddress2
            End If


            목적지위도경도_GPS_좌표를_가지고_위치표시하기()

            GetTotalLabel3().Visible = False
            Me.Cursor = Cursors.Default

        End If


    End Sub

    ''' <summary>
    ''' Turns wheel steps into scrolls of three items. It needs more than three steps in the same
    ''' direction before the window moves, and then it redraws through 해당갯수만큼_동표시하기_20241021.
    ''' </summary>
    Public Sub 해당갯수만큼_이동하기_마우스이동(ByVal i_이동갯수1 As Integer)

        Dim n_전체사이즈 As Integer
        Dim n_이동갯수 As Integer
        Dim n_방향 As Integer

        ' A step in the opposite direction drops the earlier sum. For example, after +2, a step of
        ' −1 starts again from 0 and gives −1.
        If i_이동갯수1 > 0 And _wheelAccumulator < 0 Then
            _wheelAccumulator = 0
        End If

        If i_이동갯수1 < 0 And _wheelAccumulator > 0 Then
            _wheelAccumulator = 0
        End If

        _wheelAccumulator = _wheelAccumulator + i_이동갯수1

        n_방향 = 0
        ' Only a sum below −3 or above 3 scrolls, and the sum is cleared when it does. For
        ' example, +1 four times gives 4, which sets direction 1. Any sum from −3 to 3 returns
        ' without redrawing.
        Select Case _wheelAccumulator
            Case Is < -3
                n_방향 = -1
                _wheelAccumulator = 0
            Case Is > 3
                n_방향 = 1
                _wheelAccumulator = 0
            Case Else
                Return
        End Select

        n_전체사이즈 = GetPaymentCombo().Items.Count

        n_이동갯수 = n_방향 * 3
        ' The move is refused when the new start plus six would go past the item count. This check
        ' applies in both directions.
        If _firstIndex + n_이동갯수 + 3 + 3 > n_전체사이즈 Then
            Exit Sub
        End If


        _firstIndex = _firstIndex + n_이동갯수

        Dim n_동갯수For3 As Double
        ' Caps the start at the count rounded down to a multiple of 3, minus 20. For example, 50
        ' items give 48 − 20 = 28, so a start of 27 plus 3 becomes 28. When this cap is 0 or less,
        ' the start becomes 0.
        n_동갯수For3 = Int(GetPaymentCombo().Items.Count / 3.0#) * 3.0#

        If _firstIndex > n_동갯수For3 - 20.0# Then
            If n_동갯수For3 - 20.0# > 0 Then
                _firstIndex = CInt(n_동갯수For3 - 20.0#)
            Else
                _firstIndex = 0

            End If
        End If

        If _firstIndex < 0 Then
            _firstIndex = 0
        End If

        If _firstIndex > n_전체사이즈 Then
            _firstIndex = _firstIndex - n_이동갯수
        End If
        ' The window always spans 24 slots from _firstIndex. The end index is not clamped to the
        ' item count here.
        _lastIndex = _firstIndex + 23

        해당갯수만큼_동표시하기_20241021()


    End Sub

    ''' <summary>
    ''' The handler tells the buttons apart by the Name of the sender. Both branches step toward
    ''' index 0, and neither branch does anything when the window already starts at 0.
    ''' </summary>
    Private Sub OnScrollButtonClick(sender As Object, e As EventArgs) Handles ItemButton.Click
        Dim n_전체사이즈 As Integer
        Dim n_이동갯수 As Integer

        Dim n_방향 As Integer
        n_방향 = 0
        n_이동갯수 = 0
        n_전체사이즈 = GetPaymentCombo().Items.Count

        Dim str_방향버튼클릭 As String
        str_방향버튼클릭 = sender.Name()

        ' Lists of fewer than 12 items do not scroll.
        If n_전체사이즈 < 12 Then Exit Sub

        If str_방향버튼클릭 = "Next_btn마우스클릭" Then

            If _firstIndex = 0 Then
                Exit Sub
            End If

            ' A start below 24 goes back to 0–23. Otherwise the start drops by 12 twice. For
            ' example, a start of 30 becomes 18 and then 6, the end becomes 29, and the end is
            ' capped at the last item index.
            If _firstIndex - 24 < 0 Then
                _firstIndex = 0
                _lastIndex = 23
            Else
                _firstIndex = _firstIndex - 12
                If _lastIndex - 12 < 0 Then
                    _firstIndex = 0
                    _lastIndex = 23
                Else
                    _firstIndex = _firstIndex - 12
                    _lastIndex = _firstIndex + 23
                    If _lastIndex > GetPaymentCombo().Items.Count - 1 Then
                        _lastIndex = GetPaymentCombo().Items.Count - 1
                    End If
                End If
            End If
        Else
            If _firstIndex = 0 Then
                Exit Sub
            End If

            ' The other button steps back by 3 and sets the end to start + 35, capped at the last
            ' item. For example, a start of 5 becomes 2, with the end at 37 when at least 38 items
            ' exist.
            If _firstIndex - 3 < 0 Then
                _firstIndex = 0
                _lastIndex = 23
            Else
                _firstIndex = _firstIndex - 3
                If _firstIndex < 0 Then
                    _firstIndex = 0
                    _lastIndex = 23
                Else
                    _lastIndex = _firstIndex + 35
                    If _lastIndex > GetPaymentCombo().Items.Count - 1 Then
                        _lastIndex = GetPaymentCombo().Items.Count - 1
                    End If

                End If


            End If

        End If


        ' The redraw is skipped if the start is negative.
        If _firstIndex < 0 Then
            Exit Sub
        End If
        해당갯수만큼_동표시하기_20241021()


    End Sub

    ''' <summary>
    ''' Runs on each RefreshTimer5 tick. It advances the counters, rebuilds the status text and
    ''' shows or hides the status panel, and always ends with 현재기사도착상태알림.
    ''' </summary>
    Private Sub OnUiTimerTick(ByVal 내용 As Object, ByVal 응답 As System.EventArgs) Handles RefreshTimer5.Tick

        ' _layoutOffset stops growing once it reaches 200.
        If _layoutOffset < 200 Then
            _layoutOffset = _layoutOffset + 1
        End If
        _refreshTickCounter = _refreshTickCounter + 1
        '--------------------------------------------------콜리스트 새로 갱신 합시다.
        If _refreshTickCounter > 20 Then
            _refreshTickCounter = 0
            콜수_보기()

        End If

        Dim str_작업상태 As String = ""

        ' Both flags at 1 show searching. StoreNightStartDay 1 alone shows done. StoreNightSurchargeNo 1 alone
        ' shows printing. Otherwise the text stays "".
        If StoreNightStartDay = 1 Then
            If StoreNightSurchargeNo = 1 Then
                str_작업상태 = "지역검색중..."
            Else
                str_작업상태 = "지역검색완료"
            End If
        Else
            If StoreNightSurchargeNo = 1 Then
                str_작업상태 = "지역목록 출력중"
            End If
        End If

        If Accounting.PayCalculator.로그인시고급기능적용 = 1 And Accounting.PayCalculator.고급기능할증시간세부설정_활성화_창열기 > 0 Then
            ' When both PayCalculator settings are active, the panel is updated only when it is
            ' hidden or its label differs from the status text, where an empty status counts as
            ' "할증해제". This keeps the voice call with 200 from repeating on every tick while
            ' nothing changes.
            If GetLeftPanel().Visible = False Or If(str_작업상태 = "", "할증해제", str_작업상태) <> GetLabel8().Text.Trim Then
                If str_작업상태 = "" Then
                    str_작업상태 = "할증해제"
                End If
                할증내용_음성출력하기_20220512(200)
                GetLabel8().Text = str_작업상태
                GetLeftPanel().Visible = True


            End If
        Else
            ' When the settings are not active, a visible panel is hidden once, after the voice
            ' call with 300.
            If GetLeftPanel().Visible = True Then
                할증내용_음성출력하기_20220512(300)

                GetLeftPanel().Visible = False

            End If
        End If
        ' The flag is cleared before the refresh, so one change in the call count causes one call
        ' to 콜제한여부확인및콜수표시하기.
        If Monitoring.SessionState.CallCountChanged = True Then
            Monitoring.SessionState.CallCountChanged = False
            콜제한여부확인및콜수표시하기()


        End If

        현재기사도착상태알림()

    End Sub
End Class
End Namespace

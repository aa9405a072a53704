' Plays surcharge voice prompts and reruns the map search for an order's delivery address. The
' search walks the comma-separated entries of SessionState.Category as city candidates and builds
' a query from the customer combo box and the lot text box. Coordinates come either from the
' exception-address routine or from ParseLookupResult, and the loop stops at the first candidate
' that yields both coordinates. A hit converts the address, computes the distance, redraws map,
' fare and route, and locks the lot box; a miss shows a message and clears it. Form fields such as
' MapX, MapY, AddressResult, DetailAddress2, AddressDetail and ConnectionConfig.HostName carry
' state between these steps.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Voice toggle shared across calls: 0 lets kind 200 play, 1 lets kind 300 play; starts at 0,
    ''' so a 300 before any 200 is silent.
    ''' </summary>
    Dim VoiceState As Integer

    Public Sub 할증내용_음성출력하기_20220512(ByVal i_종류 As Integer)
        Select Case i_종류
            ' Plays once and flips the state, so repeated 200 calls stay silent until a 300 has
            ' played; with the voice setting off the state does not change.
            Case 200
                If (Monitoring.SessionState.G할증음성출력 = 1) Then
                    If VoiceState = 0 Then
                        Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.Get(453330), StringTable.StringTable.Get(453450))
                        VoiceState = 1
                    Else
                        '출력안함
                    End If
                End If
            Case 300
                If (Monitoring.SessionState.G할증음성출력 = 1) Then
                    If VoiceState = 1 Then
                        Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.Get(453502), StringTable.StringTable.Get(453628))
                        VoiceState = 0
                    Else
                        '출력안함
                    End If
                End If
            Case Else
                '출력안함
        End Select
    End Sub

    Public Sub 지역설정_지도검색하기_다시하기_20220708(ByVal S_검색주소 As String)
        Dim b주소찾기 As Boolean
        Dim listLength As Integer
        Dim nCallLocation As Integer
        Dim s현주소_지번 As String
        Dim sCity As String
        Dim s현주소_도로명 As String
        Dim s입력주소 As String
        Dim s_rtn As String

        s_rtn = ""

        ' Any runtime error below skips to the next statement, so a failed lookup or conversion
        ' leaves variables at the empty values set before it.
        On Error Resume Next

        s현주소_도로명 = GetCustomerComboBox().Text
        s현주소_지번 = ""

        DetailAddress2 = ""
        AddressDetail = ""

        Dim strs() As String
        Dim comparer As String

        '-----------------------검색주소 다시분리하기------------------------------------------
        comparer = Trim(Monitoring.SessionState.Category)
        b주소찾기 = False

        Dim sGPSx As String
        Dim sGPSy As String
        Dim s동리명 As String
        Dim b예외찾기 As Boolean
        Dim n주소찾기 As Integer
        Dim s이전검색주소 As String
        Dim s원래찾은주소 As String
        Dim s입력인출력주소 As String
        Dim rtn_S_MAP_동리 As String
        Dim rtn_S_MAP_Address As String
        Dim s입력비교 As String
        Dim s지번비교 As String
        Dim s도로명비교 As String
        Dim n위치 As Integer
        Dim n화면 As Integer

        ' Split always returns at least one element, so the loop runs at least once even when
        ' Category is blank.
        strs = comparer.Split(","c)

        listLength = strs.Length
        '----------------------------------------------------------------
        If (Monitoring.SessionState.자동설정창 = 0) Then
            ' This checkbox later decides whether the exception path rewrites HostName.
            OptionCheck1.Checked = True
        Else
            OptionCheck1.Checked = False
        End If
        '-----------------------------------------------------------------------
        nCallLocation = 0
        sCity = ""

        ' Kept for the exception check: it is stored in _searchAddress before that routine is
        ' called.
        s입력주소 = GetCustomerComboBox().Text & StringTable.StringTable.Get(453686) & tb_RECP_PLOT.Text.Trim

        For nCallLocation = 0 To listLength - 1
            sCity = strs(nCallLocation)
            '-----------------------------------------------------------------
            If (Monitoring.SessionState.상점주소도로명 = True) And (s현주소_도로명 <> "") Then

                ' String comparison of the lot text's first character against two table strings,
                ' inclusive at both ends, picks how HostName is prefixed.
                If Mid(tb_RECP_PLOT.Text.Trim, 1, 1) >= StringTable.StringTable.Get(453692) And Mid(tb_RECP_PLOT.Text.Trim, 1, 1) <= StringTable.StringTable.Get(453698) Then
                    DeliveryConfig.ConnectionConfig.HostName = s현주소_도로명 & StringTable.StringTable.Get(453704) & tb_RECP_PLOT.Text.Trim
                Else
                    If Mid(tb_RECP_PLOT.Text.Trim, 1, 1) = StringTable.StringTable.Get(453710) Then
                        DeliveryConfig.ConnectionConfig.HostName = GetCustomerComboBox().Text & StringTable.StringTable.Get(453716) & tb_RECP_PLOT.Text.Trim
                    Else
                        DeliveryConfig.ConnectionConfig.HostName = tb_RECP_PLOT.Text.Trim
                    End If
                End If

                rtn_S_MAP_동리 = ""
                rtn_S_MAP_Address = ""

                ' A non-empty result from the road-name grid replaces the city candidate from
                ' Category.
                GeoService.TextHelpers.FindRowValue(GetDataGridView3(), s현주소_도로명, rtn_S_MAP_Address)

                If rtn_S_MAP_Address = "" Then
                    '못찾은거임으로.. 건너뜀..
                Else
                    sCity = rtn_S_MAP_Address
                End If

                ' One title and road-name pair builds the query from a fixed prefix instead of
                ' sCity.
                If (Monitoring.SessionState.Title = StringTable.StringTable.Get(453722)) And (s현주소_도로명 = StringTable.StringTable.Get(453742)) Then
                    s_rtn = Replace(StringTable.StringTable.Get(453752) & DeliveryConfig.ConnectionConfig.HostName, StringTable.StringTable.Get(453766), "")
                Else
                    s_rtn = sCity & StringTable.StringTable.Get(453772) & Replace(DeliveryConfig.ConnectionConfig.HostName, StringTable.StringTable.Get(453778), "")
                End If

            Else
                s_rtn = S_검색주소
            End If

            ' Fallback HostName, restored below when address conversion comes back empty.
            _lastAddress = DeliveryConfig.ConnectionConfig.HostName

            sGPSx = ""
            sGPSy = ""
            s동리명 = ""

            s입력인출력주소 = tb_RECP_PLOT.Text.Trim
            s원래찾은주소 = ""

            n주소찾기 = 0
            b예외찾기 = False

            s이전검색주소 = _searchAddress
            _searchAddress = s입력주소

            '-------------------------------------------
            Call POS_해당주소_문자열_검색_예외처리_20190809(b예외찾기)

            ' Exception hit: cached road, building and coordinate values are used as is, and n주소찾기
            ' = 1 skips both the lookup and the MAPCoordinate520 conversion.
            If b예외찾기 = True Then
                DetailAddress2 = RoadAddress
                AddressDetail = BuildingAddress
                MapX = MapXCache
                MapY = EndCoordinate
                n주소찾기 = 1
                sGPSx = MapX
                sGPSy = MapY
            End If
            '----------------------------------------------

            If n주소찾기 = 0 Then
                Call DataAccess.SettingsLoader.ParseLookupResult(sGPSx, sGPSy, s_rtn, 0)
            Else
            End If
            '------------------------------------------------------

            If (sGPSx <> "") And (sGPSy <> "") Then
                If n주소찾기 = 0 Then
                    MapX = CStr(MAPCoordinate520(sGPSx))
                    MapY = CStr(MAPCoordinate520(sGPSy))
                End If

                ' Distances are zeroed first so a failed calculation cannot leave the previous
                ' search's values.
                AddressParsed = False
                Monitoring.SessionState.SearchDistance = 0
                Monitoring.SessionState.ExtraDistance = 0

                Call TryCalculateDistance(AddressParsed)

                ' Val reads the leading number and CLng rounds half to even: "3.5" becomes 4,
                ' "2.5" becomes 2, and non-numeric text becomes 0.
                Monitoring.SessionState.SearchDistance = CLng(Val(DistanceText))

                If n주소찾기 = 1 Then
                    AddressResult = DetailAddress2
                    InfoLabel5.Text = DetailAddress2
                    If OptionCheck1.Checked Then
                        If AddressResult = "" Then
                            DeliveryConfig.ConnectionConfig.HostName = _lastAddress
                        Else
                            DeliveryConfig.ConnectionConfig.HostName = s현주소_도로명 & StringTable.StringTable.Get(453784) & AddressResult
                        End If
                    End If
                Else
                    ' Outside the exception path HostName is rewritten whether or not the checkbox
                    ' is ticked; one table string as the result is treated as no result.
                    If AddressService.AddressBuilder.TryConvertAddress(s_rtn, AddressService.AddressBuilder.AddressKind.Road, AddressResult, s현주소_지번) Then
                        If AddressResult = StringTable.StringTable.Get(453790) Then
                            AddressResult = ""
                        End If
                        InfoLabel5.Text = AddressResult
                        If AddressResult = "" Then
                            DeliveryConfig.ConnectionConfig.HostName = _lastAddress
                        Else
                            DeliveryConfig.ConnectionConfig.HostName = s현주소_도로명 & StringTable.StringTable.Get(453802) & AddressResult
                        End If
                    Else
                        InfoLabel5.Text = ""
                    End If

                    s도로명비교 = s현주소_도로명.Replace(StringTable.StringTable.Get(453808), "")
                    s입력비교 = s도로명비교 & tb_RECP_PLOT.Text.Trim.Replace(StringTable.StringTable.Get(453814), "")
                    s지번비교 = s현주소_지번.Trim.Replace(StringTable.StringTable.Get(453820), "")

                    ' IndexOf not below 0 means the lot-form text contains the road-name-plus-lot
                    ' text; an empty s입력비교 matches at index 0.
                    If Not (s지번비교.IndexOf(s입력비교) < 0) Then
                        n위치 = s현주소_지번.IndexOf(s도로명비교)
                        If n위치 >= 0 And s현주소_지번.Length > s도로명비교.Length Then
                            ' Mid is 1-based, so adding 1 to the 0-based index plus the road-name
                            ' length starts right after it: index 2 and length 3 give Mid from 6.
                            s현주소_지번 = Mid(s현주소_지번 & StringTable.StringTable.Get(453826), n위치 + s도로명비교.Length + 1).Trim
                        End If
                    End If

                    AddressDetail = s현주소_지번.Trim.Replace(StringTable.StringTable.Get(453860), "")
                    DetailAddress2 = AddressResult.Trim.Replace(StringTable.StringTable.Get(453866), "")
                End If

                ' These calls read MapX, MapY, DistanceText and CurrentArea, so they must follow
                ' the coordinate and distance steps above.
                Call wwwmap지도위치정하기(0)
                Call 해당상점예외지역_전체그리기()
                Call 지도검색결과_동번지내_요금_표시하기20170413(Monitoring.SessionState.CurrentArea)

                MapHelper.OrderSubmitter.ShowRoute(PreviewBrowser, CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare)

                ' A restart requested during the redraw resets the screen and leaves at once,
                ' skipping the phone fill and the found/not-found handling.
                If IsRestartPending Then
                    IsRestartPending = False
                    Call 초기화면버턴누른효과(0, 1)
                    Exit Sub
                End If

                b주소찾기 = True
                Exit For
            End If
            '------------------------------------------------------
        Next

        '--------------------------------------------------------
        If _phoneInputMode = 1 Then
            ' In phone input mode 1 the phone box is refilled from the session.
            GetFaxPhoneBox().Text = Monitoring.SessionState.PhoneNumber
        End If

        ' A customer id above 50000 takes the not-found branch below only when no coordinates
        ' were found: the message shows and the lot box is cleared.
        If _orderFare > 50000 And (sGPSx = "" Or sGPSy = "") Then
            b주소찾기 = False
        End If

        If b주소찾기 Then
            ' Order copy keeps the found address, area and coordinates in the session for reuse.
            If Monitoring.SessionState.OrderCopyEnabled = 1 Then
                If _phoneInputMode = 1 Then
                    Monitoring.SessionState.SavedAddress = AddressResult
                    Monitoring.SessionState.SavedArea = Monitoring.SessionState.CurrentArea & StringTable.StringTable.Get(453872) & Monitoring.SessionState.CurrentAreaDetail
                    Monitoring.SessionState.SavedMapX = MapX
                    Monitoring.SessionState.SavedMapY = MapY
                End If
            End If

            ' The lot box is locked once the address is accepted.
            tb_RECP_PLOT.Enabled = False

            n화면 = 5
            Call 화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(5, False)

            ' Above 50000 the item panel is hidden and a yes/no prompt shows; nothing in this
            ' method runs after it whichever answer is given.
            If _orderFare > 50000 Then
                GetItemPanel().Visible = False
                If MsgBox(StringTable.StringTable.Get(453878), vbYesNo) = vbYes Then
                    Exit Sub
                End If
            End If
        Else
            ' No candidate gave coordinates: parsing is marked failed and the lot and result label
            ' are cleared for a new entry.
            MessageBox.Show(StringTable.StringTable.Get(454088))
            AddressParsed = False
            tb_RECP_PLOT.Text = ""
            InfoLabel5.Text = ""
        End If
    End Sub

End Class
End Namespace

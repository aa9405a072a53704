' Turns an address typed into the map address box, together with the customer combo text, into a
' geocoding query for each comma-separated region in the session Category. It then fills
' coordinates and address labels, checks delivery serviceability, and finishes with a map update
' and the next input stage. For each region, the query is stored in
' DeliveryConfig.ConnectionConfig.HostName and _lastAddress. A pre-resolved exception address is
' tried first; otherwise tokens are parsed from the PubilValueAddress result. The first region
' that yields both latitude and longitude runs distance, map and fare steps and ends the loop. A
' pass flag and _orderFare then decide between locking the address box and opening the next input
' panel, or showing a message and clearing the fields.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One-shot flag: when it is True at the moment a region matches, it is reset, the
    ''' initial-screen routine runs with (0, 1), and the method returns before the post-match steps.
    ''' </summary>
    Private IsRestartPending As Boolean
    Private _lastAddress As String
    ''' <summary>
    ''' Copied into SessionState.OfficeAddress only on the finance-card path with phone input mode
    ''' 1.
    ''' </summary>
    Private AddressResult As String
    ''' <summary>
    ''' Each loop iteration first saves the previous value into vPrevSearch, then stores the current
    ''' combined query text.
    ''' </summary>
    Private _lastSearchText As String
    ''' <summary>
    ''' One-shot suppression: when no region matched and this is set, it is cleared and the method
    ''' returns without the failure message or the clearing of fields.
    ''' </summary>
    Private SkipNextSearch As Boolean
    ''' <summary>
    ''' The area name that passed, or was last tried, in the serviceability chain; it is passed to
    ''' the blocked-area check at the end.
    ''' </summary>
    Private _deliveryArea As String
    ''' <summary>
    ''' Category and CurrentArea form a two-step history: each serviceability fallback shifts
    ''' CurrentArea into Category before CurrentArea takes the new candidate.
    ''' </summary>
    Private Category As String
    Private CurrentArea As String

    Public Sub 지역설정_지도검색하기_20220601()

        Dim vcheck_scrap, Flag_Pass As Boolean
        Dim vNum, j As Integer
        Dim viptp1, tAddress, vinput_text, vtAddress As String
        Dim vtAddress_0712 As String = ""

        ' Any failing statement, such as a bad conversion or a missing token, is skipped and
        ' execution continues with the next line, so variables can keep values from earlier steps
        ' or earlier iterations.
        On Error Resume Next

        vinput_text = ""
        viptp1 = ""
        vcheck_scrap = False
        DetailAddress2 = ""
        AddressDetail = ""

        Dim varraddress() As String
        Dim vLatitude, vLongitude, vmapdata, vj_address As String
        Dim 예외번호조사체크 As Boolean
        Dim MapCheckIngValue As Integer '지도검색단어 체크 0-DB, 1-지도정보
        Dim vPrevSearch, vExtraPart, vbdong, vb_map_address_read, vb_map_address, VALUE1, s_sido_0717, VALUE1_0717, tAddress_0717 As String
        Dim flag_value As Boolean
        Dim vPart1, vPart2, vbtmp_0630 As String
        Dim flag_delivery As Boolean
        Dim vSubArea As String
        Dim vScreenMode As Integer

        Flag_Pass = False
        ' Elements are not trimmed, so "A, B" gives "A" and " B", and vNum is 2; an empty Category
        ' still yields one empty element, so the loop runs once.
        varraddress = Trim(Monitoring.SessionState.Category).Split(","c) ' 주소의 배열 변수로 묶기
        vNum = varraddress.Length ' 배열 변수의 배열 숫자
        ' A MapSearchKind of 0 checks the option; any other value unchecks it.
        If Monitoring.SessionState.MapSearchKind = 0 Then
            OptionCheck1.Checked = True
        Else
            OptionCheck1.Checked = False
        End If

        vj_address = GetCustomerComboBox().Text

        ' When the combo shows this particular table string, it counts as no customer text, which
        ' later disables the CID/GPS branch.
        If vj_address = StringTable.StringTable.GetString(549426) Then vj_address = ""

        vinput_text = vj_address

        ' Returns before any lookup, but only after DetailAddress2 and AddressDetail have already
        ' been cleared.
        If GetMapAddressBox().Text = "" Then Exit Sub

        j = 0

        tAddress = ""

        ' Built once from the combo text and box text, so every iteration records the same value
        ' in _lastSearchText.
        vtAddress = (vj_address + StringTable.StringTable.GetString(549438) + GetMapAddressBox().Text).Trim

        For j = 0 To vNum - 1

            ' The region is the default prefix, but a title match, a grid lookup or the CID/GPS
            ' branch can replace it before the query is built.
            tAddress = varraddress(j) ' 문장 한 줄 씩 읽기 ( ex> 경상남도 창원시 용호동 )

            If Monitoring.SessionState.Title = StringTable.StringTable.GetString(549444) Then

                If Not GetMapAddressBox().Text.IndexOf(StringTable.StringTable.GetString(549466)) < 0 Then
                    tAddress = StringTable.StringTable.GetString(549476)
                End If

            End If

            ' The CID/GPS branch needs nonempty input text; the first character of the trimmed box
            ' text decides whether the combo text is prefixed.
            If Monitoring.SessionState.UseCidGps And Not vinput_text = "" Then

                If Mid(GetMapAddressBox().Text.Trim, 1, 1) >= StringTable.StringTable.GetString(549484) And Mid(GetMapAddressBox().Text.Trim, 1, 1) <= StringTable.StringTable.GetString(549490) Then
                    DeliveryConfig.ConnectionConfig.HostName = vinput_text + StringTable.StringTable.GetString(549496) + GetMapAddressBox().Text.Trim
                Else
                    If Mid(GetMapAddressBox().Text.Trim, 1, 1) = StringTable.StringTable.GetString(549502) Then
                        DeliveryConfig.ConnectionConfig.HostName = GetCustomerComboBox().Text + StringTable.StringTable.GetString(549508) + GetMapAddressBox().Text.Trim
                    Else
                        DeliveryConfig.ConnectionConfig.HostName = GetMapAddressBox().Text.Trim
                    End If
                End If

                s_sido_0717 = ""
                VALUE1 = ""
                ' A non-empty value left in VALUE1 by the grid lookup replaces the region as the
                ' query prefix.
                GeoService.TextHelpers.FindRowValue(GetDataGridView3(), vinput_text, VALUE1)

                If VALUE1 = "" Then
                Else
                    tAddress = VALUE1
                End If
                If Monitoring.SessionState.Title = StringTable.StringTable.GetString(549514) And vinput_text = StringTable.StringTable.GetString(549534) Then
                    vtAddress_0712 = Replace(StringTable.StringTable.GetString(549544) + DeliveryConfig.ConnectionConfig.HostName, StringTable.StringTable.GetString(549558), "")

                Else
                    vtAddress_0712 = tAddress + StringTable.StringTable.GetString(549564) + Replace(DeliveryConfig.ConnectionConfig.HostName, StringTable.StringTable.GetString(549570), "")

                End If

            Else

                tAddress_0717 = ""
                VALUE1_0717 = ""

                GeoService.TextHelpers.FindRowValue(GetDataGridView3(), vinput_text, VALUE1_0717)

                If VALUE1_0717 = "" Then
                Else
                    tAddress = VALUE1_0717
                End If
                If Monitoring.SessionState.Title = StringTable.StringTable.GetString(549576) Then
                    If Not GetMapAddressBox().Text.IndexOf(StringTable.StringTable.GetString(549598)) < 0 Then
                        tAddress = StringTable.StringTable.GetString(549608)
                    End If
                End If
                DeliveryConfig.ConnectionConfig.HostName = tAddress + StringTable.StringTable.GetString(549616) + GetMapAddressBox().Text.Trim
                vtAddress_0712 = Replace(DeliveryConfig.ConnectionConfig.HostName, StringTable.StringTable.GetString(549622), "")

            End If

            ' Keeps the last query built, even when no iteration succeeds.
            _lastAddress = DeliveryConfig.ConnectionConfig.HostName

            vLatitude = ""
            vLongitude = ""
            vmapdata = ""
            vb_map_address = GetMapAddressBox().Text.Trim
            vbdong = ""
            MapCheckIngValue = 0
            예외번호조사체크 = False
            vPrevSearch = _lastSearchText
            _lastSearchText = vtAddress

            ' The routine sets the flag by reference; when True, the stored road and building
            ' addresses and coordinates are used instead of the geocoding result, and
            ' MapCheckIngValue becomes 1.
            POS_해당주소_문자열_검색_예외처리_20190809(예외번호조사체크)

            If 예외번호조사체크 = True Then
                DetailAddress2 = RoadAddress
                AddressDetail = BuildingAddress
                MapX = MapXCache
                MapY = EndCoordinate

                MapCheckIngValue = 1

                vLatitude = MapX
                vLongitude = MapY

                flag_value = False
                ' The result flag is discarded in this branch; only the routine's side effects on
                ' the form matter here.
                cmb배달가능지역_지정요금제_동확인하기(DongName, flag_value)

                ' The road address is parsed to find two tokens, which are then stripped from both
                ' stored addresses along with the dong name, leaving only the remaining detail.
                vbtmp_0630 = AddressService.AddressBuilder.PubilValueAddress(DetailAddress2, "", "", "", "", "", "")
                vPart1 = DataAccess.SettingsLoader.ExtractTokenValue(vbtmp_0630, StringTable.StringTable.GetString(549628), "")
                vPart2 = DataAccess.SettingsLoader.ExtractTokenValue(vbtmp_0630, StringTable.StringTable.GetString(549640), "")

                RoadAddress += StringTable.StringTable.GetString(549650)
                BuildingAddress += StringTable.StringTable.GetString(549658)

                If vPart2.Trim <> "" Then
                    RoadAddress = RoadAddress.Replace(vPart2.Trim, "")
                    BuildingAddress = BuildingAddress.Replace(vPart2.Trim, "")
                End If
                If vPart1.Trim <> "" Then
                    RoadAddress = RoadAddress.Replace(vPart1.Trim, "").Trim
                    BuildingAddress = BuildingAddress.Replace(vPart1.Trim, "").Trim
                End If
                If DongName.Trim <> "" Then
                    BuildingAddress = BuildingAddress.Replace(DongName.Trim, "").Trim
                End If

                DetailAddress2 = RoadAddress
                AddressDetail = BuildingAddress

                If Not AddressDetail = "" And AddressDetail.IndexOf(StringTable.StringTable.GetString(549666)) >= 0 Then
                    AddressDetail = AddressDetail.Replace(StringTable.StringTable.GetString(549676), "").Trim
                End If

            End If

            vb_map_address_read = ""
            vExtraPart = ""

            If MapCheckIngValue = 0 Then

                ' Geocoding path: each field is read from the parsed result by a table key, and
                ' ExtractTokenValue gets "" as its default, so a missing field yields an empty
                ' string.
                vb_map_address_read = AddressService.AddressBuilder.PubilValueAddress(vtAddress_0712, "", "", "", "", "", "")
                vLatitude = DataAccess.SettingsLoader.ExtractTokenValue(vb_map_address_read, StringTable.StringTable.GetString(549686), "")
                vLongitude = DataAccess.SettingsLoader.ExtractTokenValue(vb_map_address_read, StringTable.StringTable.GetString(549720), "")
                DetailAddress2 = DataAccess.SettingsLoader.ExtractTokenValue(vb_map_address_read, StringTable.StringTable.GetString(549754), "")
                AddressDetail = DataAccess.SettingsLoader.ExtractTokenValue(vb_map_address_read, StringTable.StringTable.GetString(549768), "")

                Select Case AddressDetail
                    Case StringTable.StringTable.GetString(549780)
                        AddressDetail = StringTable.StringTable.GetString(549800)
                    Case Else
                End Select

                DongName = DataAccess.SettingsLoader.ExtractTokenValue(vb_map_address_read, StringTable.StringTable.GetString(549820), "")
                vSubArea = DataAccess.SettingsLoader.ExtractTokenValue(vb_map_address_read, StringTable.StringTable.GetString(549832), "")
                vExtraPart = DataAccess.SettingsLoader.ExtractTokenValue(vb_map_address_read, StringTable.StringTable.GetString(549840), "")

                ' Latitude and longitude are converted through MAPCoordinate520 and kept as
                ' strings for UpdateMap and the car coordinates.
                MapX = CStr(MAPCoordinate520(vLatitude))
                MapY = CStr(MAPCoordinate520(vLongitude))

                ' Strips the dong, sub-area and extra part so that only the detail remains;
                ' Replace leaves inner gaps, e.g. "Gu Dong 12" minus "Dong" becomes "Gu  12". The
                ' dong stays in the road address when that address contains the checked table
                ' string.
                If DetailAddress2 <> "" Then
                    If DongName <> "" Then
                        If Not DetailAddress2.IndexOf(StringTable.StringTable.GetString(549858)) < 0 Then
                        Else
                            DetailAddress2 = DetailAddress2.Replace(DongName, "")
                        End If
                    End If
                    If vSubArea <> "" Then
                        DetailAddress2 = DetailAddress2.Replace(vSubArea, "")
                    End If
                    If vExtraPart <> "" Then
                        DetailAddress2 = DetailAddress2.Replace(vExtraPart, "")
                    End If
                End If

                If AddressDetail <> "" Then
                    If DongName <> "" Then
                        AddressDetail = AddressDetail.Replace(DongName, "")
                    End If
                    If vSubArea <> "" Then
                        AddressDetail = AddressDetail.Replace(vSubArea, "")
                    End If
                    If vExtraPart <> "" Then
                        AddressDetail = AddressDetail.Replace(vExtraPart, "")
                    End If
                End If

                AddressDetail = AddressDetail.Trim
                DetailAddress2 = DetailAddress2.Trim

                flag_delivery = False

                ' Serviceability is tried in a fixed order: the dong, then the sub-area, then dong
                ' plus separator plus sub-area. Each fallback moves the previous CurrentArea into
                ' Category. If the dong alone passes, _deliveryArea becomes the dong.
                If vSubArea <> "" Then
                    cmb배달가능지역_지정요금제_동확인하기(DongName, flag_delivery)
                    If flag_delivery Then
                        _deliveryArea = DongName
                    End If
                    If Not flag_delivery Then
                        _deliveryArea = vSubArea
                        Category = CurrentArea
                        CurrentArea = _deliveryArea
                        cmb배달가능지역_지정요금제_동확인하기(_deliveryArea, flag_delivery)
                        If Not flag_delivery Then
                            _deliveryArea = DongName + StringTable.StringTable.GetString(549870) + vSubArea
                            Category = CurrentArea
                            CurrentArea = _deliveryArea
                            cmb배달가능지역_지정요금제_동확인하기(_deliveryArea, flag_delivery)
                        End If
                    End If
                Else
                    ' Without a sub-area, _deliveryArea is the dong whether or not it passes.
                    cmb배달가능지역_지정요금제_동확인하기(DongName, flag_delivery)
                    _deliveryArea = DongName
                End If

                ' Later iterations use this area, not the combo text, for the grid lookup and the
                ' CID/GPS condition.
                vinput_text = _deliveryArea

            Else

            End If

            ' Success needs both coordinates to be non-empty; in the exception path they come from
            ' MapX and MapY.
            If Not vLatitude = "" And Not vLongitude = "" Then

                ' Search ids are reset before the distance calculation, then SearchIdValue takes
                ' Val(DistanceText) as a Long; for example, "3.7km" gives Val 3.7, and CLng rounds
                ' it to 4. A non-numeric text gives 0.
                Monitoring.SessionState.SearchIdValue = 0
                Monitoring.SessionState.SearchIdFlag = 0

                AddressParsed = False
                TryCalculateDistance(AddressParsed)

                Monitoring.SessionState.SearchIdValue = CLng(Val(DistanceText))

                If MapCheckIngValue = 1 Then

                    InfoLabel5.Text = DetailAddress2
                    GetMapAddressBox().Text = AddressDetail

                Else

                    InfoLabel5.Text = DetailAddress2

                    Select Case AddressDetail

                        Case ""

                            GetMapAddressBox().Text = AddressDetail

                        Case Else

                            GetMapAddressBox().Text = AddressDetail

                    End Select

                End If

                ' Map positioning, exception-area drawing and fare display run before UpdateMap,
                ' which receives whatever MapX, MapY, DistanceText and _orderFare hold at that
                ' point.
                wwwmap지도위치정하기(0)
                해당상점예외지역_전체그리기()

                지도검색결과_동번지내_요금_표시하기20170413(Monitoring.SessionState.BaseLatitude)

                MapHelper.OrderSubmitter.UpdateMap(PreviewBrowser, CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare)

                If IsRestartPending = True Then

                    IsRestartPending = False
                    Call 초기화면버턴누른효과(0, 1)

                    Exit Sub

                End If

                ' The first matching region wins; later regions are never queried.
                Flag_Pass = True
                Exit For
            End If

        Next

        ' Runs whether or not a region matched.
        If _phoneInputMode = 1 Then
            GetFaxPhoneBox().Text = Monitoring.SessionState.TelNumber

        End If

        If Not Flag_Pass And SkipNextSearch Then

            SkipNextSearch = False

            Exit Sub
        End If

        ' A fare above 99000 turns a match into the failure branch; for example, 120000 shows the
        ' message and clears the fields, while 99000 itself still passes.
        If _orderFare > 99000 Then
            Flag_Pass = False
        End If

        If Flag_Pass = True Then

            If Monitoring.SessionState.FinanceCardInput = 1 Then
                If _phoneInputMode = 1 Then

                    Monitoring.SessionState.OfficeAddress = AddressResult

                    ' Base coordinates are stored as one string, latitude plus separator plus
                    ' longitude, while the car coordinates take the matched MapX and MapY.
                    Monitoring.SessionState.SavedCoordinates = Monitoring.SessionState.BaseLatitude + StringTable.StringTable.GetString(549876) + Monitoring.SessionState.BaseLongitude
                    Monitoring.SessionState.CarLatitude = MapX
                    Monitoring.SessionState.CarLongitude = MapY

                End If
            End If

            ' Locks the address box so the matched address cannot be edited before the next input
            ' stage opens.
            GetMapAddressBox().Enabled = False

            vScreenMode = 5
            화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(5, False)

            ' Above 50000, the item panel is hidden and a yes/no prompt is shown; both answers
            ' continue to the blocked-area check.
            If _orderFare > 50000 Then
                GetItemPanel().Visible = False
                If MsgBox(StringTable.StringTable.GetString(549882), MsgBoxStyle.YesNo, Monitoring.SessionState.Title + StringTable.StringTable.GetString(550092) + Monitoring.SessionState.CustomerPhone + StringTable.StringTable.GetString(550098)) = MsgBoxResult.Yes Then
                Else
                End If
            End If
            배달불가지역설정_검사(_deliveryArea)

            If IsDeliveryBlocked = True Then Exit Sub

        Else

            ' On the failure branch, the parsed flag is reset and both the address box and the
            ' label are cleared, so the next search starts empty.
            MessageBox.Show(StringTable.StringTable.GetString(550104))

            AddressParsed = False

            GetMapAddressBox().Text = ""
            InfoLabel5.Text = ""

        End If

    End Sub

    Private Sub OnActionClick(sender As Object, e As EventArgs)
        ClientHost.CloseHandler.Execute()
    End Sub

    ''' <summary>
    ''' MouseClick fires for any mouse button on TitleLabel3, so any button starts the card charge
    ''' routine.
    ''' </summary>
    Private Sub OnCardChargeMouseClick(sender As Object, e As MouseEventArgs) Handles TitleLabel3.MouseClick
        카드충전_202501()
    End Sub

    Private Sub OnPaintPanel2(sender As Object, e As PaintEventArgs)

    End Sub

End Class
End Namespace

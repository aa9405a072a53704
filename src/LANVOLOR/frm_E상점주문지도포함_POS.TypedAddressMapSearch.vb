' Turns an address typed on the order form into map coordinates, computes distance and fee, and
' draws the delivery route in the preview browser and, when one exists, a second browser. 지도검색하기
' builds a search string from the session category, the region combo box and the typed address,
' geocodes it, and fills MapX, MapY, DistanceText, the dong label and the detail fields. The
' second method skips geocoding and starts from MapX and MapY already set, then tidies the
' extra-address input. Both methods share form state: AddressParsed, DistanceText, the session
' distance and fee, and DeliveryConfig.ConnectionConfig.HostName, which holds the composed
' address.
Option Explicit On

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' A category with no comma gives a single lookup; a comma-separated category is tried region
    ''' by region until one geocodes.
    ''' </summary>
    Public Sub 지도검색하기()
        Dim found As Boolean
        Dim regionCount As Integer
        Dim detailText As String, regionPrefix As String
        Dim searchAddress As String = ""
        ' A failing statement is skipped and the next one runs, except that a failed coordinate
        ' conversion ends the search.
        On Error Resume Next
        regionPrefix = ""
        detailText = ""
        DetailAddress2 = ""
        AddressDetail = ""
        Dim regions() As String
        Dim categoryText As String = Trim(Monitoring.SessionState.Category)
        found = False
        Dim categoryList As String = categoryText
        Dim coordX, coordY, comboText, swapTemp As String
        Dim index As Integer
        ' Split always returns at least one element, so regionCount is never zero. For example,
        ' "A,B" gives two regions and the loop branch, while "A" or an empty category takes the
        ' single-lookup branch.
        regions = categoryList.Split(","c)
        regionCount = regions.Length
        ' OptionCheck1 later decides whether HostName is rewritten with the dong returned by the
        ' address lookup.
        If Monitoring.SessionState.AddressMode = 0 Then
            OptionCheck1.Checked = True
        Else
            OptionCheck1.Checked = False
        End If
        comboText = GetCustomerComboBox().Text
        regionPrefix = comboText
        ' An empty address ends the search after the checkbox state is set but before any lookup
        ' or field change beyond the cleared detail fields.
        If GetAddressTextBox().Text = "" Then
            Exit Sub
        End If
        If regionCount = 1 Then
            If Monitoring.SessionState.UseRegionPrefix And Not (GetCustomerComboBox().Text = "") Then
                ' The region prefix is prepended only when the first character of the trimmed
                ' address sorts between two string-table entries. Otherwise the address is used as
                ' typed.
                If Mid(GetAddressTextBox().Text.Trim(), 1, 1) >= StringTable.StringTable.GetString(396780) And Mid(GetAddressTextBox().Text.Trim(), 1, 1) <= StringTable.StringTable.GetString(396786) Then
                    DeliveryConfig.ConnectionConfig.HostName = GetCustomerComboBox().Text & StringTable.StringTable.GetString(396792) & GetAddressTextBox().Text.Trim()
                Else
                    DeliveryConfig.ConnectionConfig.HostName = GetAddressTextBox().Text.Trim()
                End If
                ' The search string is the category, a separator and the composed address, with
                ' one string-table substring removed.
                searchAddress = Replace(Monitoring.SessionState.Category & StringTable.StringTable.GetString(396798) & DeliveryConfig.ConnectionConfig.HostName, StringTable.StringTable.GetString(396804), "")
            Else
                DeliveryConfig.ConnectionConfig.HostName = GetAddressTextBox().Text.Trim()
                searchAddress = Replace(Monitoring.SessionState.Category & StringTable.StringTable.GetString(396810) & DeliveryConfig.ConnectionConfig.HostName, StringTable.StringTable.GetString(396816), "")
            End If
            ' _lastAddress keeps the composed address so HostName can be restored if the dong
            ' lookup returns an empty result.
            _lastAddress = DeliveryConfig.ConnectionConfig.HostName
            coordX = ""
            coordY = ""
            coordX = ""
            coordY = ""
            ' Both coordinates are reset before the lookup, so the next test passes only if the
            ' lookup produced both values.
            DataAccess.SettingsLoader.ParseLookupResult(coordX, coordY, searchAddress, 0)
            If Not (coordX = "") And Not (coordY = "") Then
                ' Clearing Err makes the following check reflect only failures in coordinate
                ' conversion and the ordering check.
                Err.Clear()
                MapX = CStr(MAPCoordinate520(coordX))
                MapY = CStr(MAPCoordinate520(coordY))
                ' When MapX does not start with the expected three characters from the string
                ' table, X and Y are swapped so the pair is in the order the route display uses.
                If MapX.Substring(0, 3) <> StringTable.StringTable.GetString(396822) Then
                    swapTemp = MapY
                    MapY = MapX
                    MapX = swapTemp
                End If
                If Err.Number <> 0 Then
                    MessageBox.Show(StringTable.StringTable.GetString(396850))
                    AddressParsed = False
                    GetAddressTextBox().Text = ""
                    Exit Sub
                End If
                AddressParsed = False
                ' Distance and fee are zeroed before TryCalculateDistance so stale values never
                ' survive a failed calculation. Val keeps a leading number, so "1234m" gives 1234
                ' and non-numeric text gives 0.
                Monitoring.SessionState.DistanceMeters = 0
                Monitoring.SessionState.DeliveryFee = 0
                TryCalculateDistance(AddressParsed)
                Monitoring.SessionState.DistanceMeters = CLng(Val(DistanceText))
                ' A successful search hides the item grid and summary and shows the payment panel.
                GetItemGrid3().Visible = False
                GetPaymentPanel2().Visible = True
                GetSummaryPanel6().Visible = False
                ' When the lookup succeeds and OptionCheck1 is checked, HostName becomes prefix,
                ' separator and dong. An empty dong falls back to the typed address.
                If AddressService.AddressBuilder.TryGetDong(searchAddress, AddressService.AddressBuilder.LookupMode.Detailed, AddressResult, detailText) Then
                    InfoLabel5.Text = AddressResult
                    If OptionCheck1.Checked Then
                        If AddressResult = "" Then
                            DeliveryConfig.ConnectionConfig.HostName = _lastAddress
                        Else
                            DeliveryConfig.ConnectionConfig.HostName = regionPrefix & StringTable.StringTable.GetString(396832) & AddressResult
                        End If
                    End If
                Else
                    InfoLabel5.Text = ""
                End If
                ' Both stored address parts have one string-table substring stripped after
                ' trimming.
                AddressDetail = detailText.Trim().Replace(StringTable.StringTable.GetString(396838), "")
                DetailAddress2 = AddressResult.Trim().Replace(StringTable.StringTable.GetString(396844), "")
                해당상점예외지역_전체그리기()
                지도검색결과_요금_표시하기_20170413()
                ' The route is drawn with the fare _orderFare + ExtraFee, and repeated on the
                ' second browser when _hasSecondaryMap is set.
                MapHelper.OrderSubmitter.ShowRoute(PreviewBrowser, CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare + ExtraFee)
                If _hasSecondaryMap Then
                    MapHelper.OrderSubmitter.ShowRoute(GetPreviewBrowser(), CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare + ExtraFee)
                End If
            Else
                ' No coordinates means the address is rejected: a message is shown and the typed
                ' text is cleared.
                MessageBox.Show(StringTable.StringTable.GetString(396850))
                AddressParsed = False
                GetAddressTextBox().Text = ""
            End If
        Else
            ' The first region to yield both coordinates wins and ends the loop. With "A,B,C"
            ' where only B resolves, index 0 fails, index 1 succeeds and C is never tried.
            index = 0
            Do
                ' The prefix test uses the combo text captured before the loop, so every region is
                ' combined with the same prefix.
                If Monitoring.SessionState.UseRegionPrefix And Not (regionPrefix = "") Then
                    If Mid(GetAddressTextBox().Text.Trim(), 1, 1) >= StringTable.StringTable.GetString(396906) And Mid(GetAddressTextBox().Text.Trim(), 1, 1) <= StringTable.StringTable.GetString(396912) Then
                        DeliveryConfig.ConnectionConfig.HostName = regionPrefix & StringTable.StringTable.GetString(396918) & GetAddressTextBox().Text.Trim()
                    Else
                        DeliveryConfig.ConnectionConfig.HostName = GetAddressTextBox().Text.Trim()
                    End If
                    searchAddress = Replace(regions(index) & StringTable.StringTable.GetString(396924) & DeliveryConfig.ConnectionConfig.HostName, StringTable.StringTable.GetString(396930), "")
                Else
                    DeliveryConfig.ConnectionConfig.HostName = GetAddressTextBox().Text.Trim()
                    searchAddress = Replace(regions(index) & StringTable.StringTable.GetString(396936) & DeliveryConfig.ConnectionConfig.HostName, StringTable.StringTable.GetString(396942), "")
                End If
                _lastAddress = DeliveryConfig.ConnectionConfig.HostName
                coordX = ""
                coordY = ""
                DataAccess.SettingsLoader.ParseLookupResult(coordX, coordY, searchAddress, 0)
                If Not (coordX = "") And Not (coordY = "") Then
                    Err.Clear()
                    MapX = CStr(MAPCoordinate520(coordX))
                    MapY = CStr(MAPCoordinate520(coordY))
                    ' Unlike the single-region path, a conversion failure here also clears the
                    ' dong label and re-enables the address box.
                    If Err.Number <> 0 Then
                        MessageBox.Show(StringTable.StringTable.GetString(397058))
                        AddressParsed = False
                        GetAddressTextBox().Text = ""
                        InfoLabel5.Text = ""
                        GetAddressTextBox().Enabled = True
                        Exit Sub
                    End If
                    AddressParsed = False
                    Monitoring.SessionState.DistanceMeters = 0
                    Monitoring.SessionState.DeliveryFee = 0
                    TryCalculateDistance(AddressParsed)
                    Monitoring.SessionState.DistanceMeters = CLng(Val(DistanceText))
                    GetItemGrid3().Visible = False
                    GetSummaryPanel6().Visible = False
                    GetMapPanel().Visible = False
                    GetPaymentPanel2().Visible = True
                    If AddressService.AddressBuilder.TryGetDong(searchAddress, AddressService.AddressBuilder.LookupMode.Detailed, AddressResult, detailText) Then
                        InfoLabel5.Text = AddressResult
                        If OptionCheck1.Checked Then
                            If AddressResult = "" Then
                                DeliveryConfig.ConnectionConfig.HostName = _lastAddress
                            Else
                                DeliveryConfig.ConnectionConfig.HostName = regionPrefix & StringTable.StringTable.GetString(396948) & AddressResult
                            End If
                        End If
                    Else
                        InfoLabel5.Text = ""
                    End If
                    AddressDetail = detailText.Trim().Replace(StringTable.StringTable.GetString(396954), "")
                    DetailAddress2 = AddressResult.Trim().Replace(StringTable.StringTable.GetString(396960), "")
                    해당상점예외지역_전체그리기()
                    지도검색결과_요금_표시하기_20170413()
                    MapHelper.OrderSubmitter.ShowRoute(PreviewBrowser, CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare + ExtraFee)
                    If _hasSecondaryMap Then
                        MapHelper.OrderSubmitter.ShowRoute(GetPreviewBrowser(), CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare + ExtraFee)
                    End If
                    found = True
                    Exit Do
                End If
                index = index + 1
            Loop Until index = regionCount
            If found Then
                ' A found address farther than 190000 is rejected after the route is already
                ' shown: 200000 is cleared, while exactly 190000 is kept.
                If Monitoring.SessionState.DistanceMeters > 190000 Then
                    MessageBox.Show(StringTable.StringTable.GetString(396966))
                    AddressParsed = False
                    GetAddressTextBox().Text = ""
                    InfoLabel5.Text = ""
                    GetAddressTextBox().Enabled = True
                End If
            Else
                ' Reached only when every region failed to produce coordinates.
                MessageBox.Show(StringTable.StringTable.GetString(397058))
                AddressParsed = False
                GetAddressTextBox().Text = ""
                InfoLabel5.Text = ""
                GetAddressTextBox().Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a destination from the MapX and MapY set by the caller, without geocoding, then
    ''' recomputes distance the same way as the typed search.
    ''' </summary>
    Public Sub POS_목적지위도경도_GPS_좌표를_가지고_위치표시하기()
        AddressParsed = False
        Monitoring.SessionState.DistanceMeters = 0
        Monitoring.SessionState.DeliveryFee = 0
        TryCalculateDistance(AddressParsed)
        Monitoring.SessionState.DistanceMeters = CLng(Val(DistanceText))
        ' Destination mode is set before the buttons are reset, and the map position is set before
        ' the browser is shown.
        IsDestinationMode = True
        목적지표시_일경우_필요한_버턴초기화()
        wwwmap지도위치정하기(0)
        PreviewBrowser.Visible = True
        GetHeaderPanel3().Visible = False
        Dim currentAddress As String, enteredAddress As String
        Dim regionName As String, addressWithoutMark As String
        ' Index 1 draws the store's exception areas and saves MapY and MapX into the pending
        ' address fields before the fee display runs.
        If Monitoring.SessionState.Index = 1 Then 해당상점예외지역_전체그리기()
        If Monitoring.SessionState.Index = 1 Then
            PendingAddressDetail = MapY
            PendingAddressName = MapX
        End If
        지도검색결과_요금_표시하기_20170413()
        MapHelper.OrderSubmitter.ShowRoute(PreviewBrowser, CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare + ExtraFee)
        If _hasSecondaryMap Then MapHelper.OrderSubmitter.ShowRoute(GetPreviewBrowser(), CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare + ExtraFee)
        ' A zero fee with auto-return enabled goes straight back to the start screen and skips all
        ' extra-input handling.
        If Monitoring.SessionState.DeliveryFee = 0 And Monitoring.SessionState.AutoReturnToStart Then
            초기화면버턴누른효과(0, 1)
        Else
            If Monitoring.SessionState.OpenExtraInput = 1 Then
                추가내용_입력창_열리기()
                InputTextBox.Focus()
            End If
            ' While editing, the extra-input box is refilled from Address2, and any part repeating
            ' the main address is removed so only the extra text remains.
            If IsAddressEditing Then
                InputTextBox.Text = Address2.Trim()
                currentAddress = "" & GetAddressTextBox().Text.Trim()
                enteredAddress = "" & InputTextBox.Text.Trim()
                If Not (enteredAddress = currentAddress) Then
                    Try
                        ' Only entered text longer than the main address is stripped. It loses the
                        ' full address, then the address without a string-table mark, then any
                        ' leading match. For example, a main address "X St 5" with entered text "X
                        ' St 5 Apt 3" leaves " Apt 3". An exception keeps whatever was stripped so
                        ' far.
                        If enteredAddress.Length > currentAddress.Length Then
                            enteredAddress = enteredAddress.Replace(currentAddress.Trim(), "")
                            addressWithoutMark = currentAddress.Replace(StringTable.StringTable.GetString(397114), "")
                            enteredAddress = enteredAddress.Replace(addressWithoutMark.Trim(), "")
                            enteredAddress = CStr(앞부분일치제거_20170703(currentAddress, enteredAddress))
                        End If
                    Catch ex As Exception
                    End Try
                    Address2 = enteredAddress.Trim()
                    InputTextBox.Text = enteredAddress.Trim()
                    ' The region name is the combo text with a string-table entry removed. If
                    ' Address2 starts with it, that prefix is cut, so region "R" turns "R Apt 3"
                    ' into "Apt 3".
                    regionName = GetCustomerComboBox().Text.Replace(StringTable.StringTable.GetString(397120), "").Trim()
                    If Address2.IndexOf(regionName) = 0 Then Address2 = Address2.Substring(regionName.Length).Trim()
                    InputTextBox.Text = Address2.Trim()
                    ' DoEvents lets the input box repaint with the cleaned text before control
                    ' returns.
                    Application.DoEvents()
                End If
            End If
        End If
    End Sub

End Class
End Namespace

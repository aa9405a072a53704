' Resolves a point-of-sale address into a map position and matched address parts, and resets the
' order screen. The search method builds a query from the form's dong, remainder and note fields
' plus each comma-separated session category, asks the settings loader for coordinates, and splits
' the hit into road and lot-number addresses. It then trims PosAddress, ExtraNote, DetailAddress
' and RemainderAddress to match and sets MatchStatus. The search reads and writes the shared
' HostName setting, and the selection reset clears it again. The screen reset runs the selection
' reset first, then hides panels and restores buttons.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Raw address text from the POS. It is the fallback lookup query for mode 1 and the base for
    ''' detail extraction, and the search method shortens it in place once a dong is found in it.
    ''' </summary>
    Private PosAddress As String
    ''' <summary>
    ''' Only cleared here, by the selection reset.
    ''' </summary>
    Private _isSearchLocked As Boolean
    ''' <summary>
    ''' Slots 0 to 3 of this and the next three arrays act as parallel records, and the selection
    ''' reset clears them together.
    ''' </summary>
    Private _slotTexts() As String
    Private _slotValues() As String
    Private _slotNotes() As String
    Private _slotCodes() As String
    ''' <summary>
    ''' Index of the chosen slot; set back to 0 on reset.
    ''' </summary>
    Private _selectedSlot As Integer

    ''' <summary>
    ''' A mode of 1 builds the query from DongName and RemainderAddress; any other value builds it
    ''' from ExtraNote. Mode 2 can be switched to 1 during matching. The loop tries one category
    ''' token per pass and leaves at the first token whose query returns coordinates.
    ''' </summary>
    Public Sub POS_연동_구주소1_신주소2_검색_바로검색하기_20170823_1117(I_구0_신1_주소구분검색 As Integer)
        Dim nCount, nTokens As Integer
        Dim sOldAddr, sTrimmedHost, sToken, sRoadAddr, sDong, sRemainder, sSearchAddr As String
        Dim aTokens() As String
        Dim sCategory As String
        Dim sCoordX As String = ""
        Dim sCoordY As String = ""
        sSearchAddr = ""
        sToken = ""
        ' With On Error Resume Next, any runtime error in this method is skipped and execution
        ' goes on at the next statement, so failures show up only as empty or stale field values.
        On Error Resume Next
        sDong = ""
        sOldAddr = ""
        RoadAddress = ""
        BuildingAddress = ""
        sCategory = Trim(Monitoring.SessionState.Category)
        Dim sTemp As String
        Dim nIndex As Integer
        Dim sRowValue, sRowValue2, sExceptionArea As String
        Dim nPos As Integer
        Dim sDetail, sFoundDong, sFoundCode, sRawAddr, sSwap As String
        Dim nJibunPos As Integer
        Dim sJibun, sPrefix, sRoad, sRawCompact, sRoadCompact As String
        Dim nDongPos As Integer
        Dim sMatchKey, sDetailPart As String
        Dim nRoadPos As Integer
        Dim sRoadTrimmed As String
        ' Each comma-separated entry of the session category gives one candidate prefix. An empty
        ' category still yields one empty token, so the loop runs at least once.
        aTokens = sCategory.Split(","c)
        nTokens = aTokens.Length
        ' Nothing to resolve without a note, so the method leaves with all outputs only cleared.
        If ExtraNote = "" Then
            Exit Sub
        End If
        sTrimmedHost = DeliveryConfig.ConnectionConfig.HostName.Replace(StringTable.StringTable.GetString(421436), "").Trim()
        sRemainder = ""
        sRoadAddr = ""
        nCount = 0
        sDong = DongName.Replace(StringTable.StringTable.GetString(421442), "")
        sRemainder = RemainderAddress
        sRoadAddr = ExtraNote.Replace(UnmatchedAddress, "")
        sRoadAddr = sRemainder.Replace(StringTable.StringTable.GetString(421448), "")
        nCount = 0
        For nIndex = 1 To nTokens
            sToken = aTokens(nIndex - 1)
            sRowValue2 = ""
            sRowValue = ""
            ' When the grid gives a value for DongName, it replaces the category token as the
            ' query prefix.
            GeoService.TextHelpers.FindRowValue(GetDataGridView3(), DongName, sRowValue)
            If sRowValue = "" Then
            Else
                sToken = sRowValue
            End If
            If I_구0_신1_주소구분검색 = 1 Then
                ' Two specific dong names take an exception area from 천안_예외지역검사 in place of
                ' DongName in the host-name text.
                If DongName = StringTable.StringTable.GetString(421456) Or DongName = StringTable.StringTable.GetString(421474) Then
                    sExceptionArea = ""
                    천안_예외지역검사(sExceptionArea)
                    DeliveryConfig.ConnectionConfig.HostName = sExceptionArea & StringTable.StringTable.GetString(421492) & RemainderAddress
                Else
                    DeliveryConfig.ConnectionConfig.HostName = DongName & StringTable.StringTable.GetString(421498) & RemainderAddress
                End If
                sSearchAddr = sToken & StringTable.StringTable.GetString(421504) & Replace(DeliveryConfig.ConnectionConfig.HostName, StringTable.StringTable.GetString(421510), "").Trim()
            Else
                If UnmatchedAddress <> "" Then
                    If UnmatchedAddress = StringTable.StringTable.GetString(421516) Then
                        DeliveryConfig.ConnectionConfig.HostName = ExtraNote
                    Else
                        DeliveryConfig.ConnectionConfig.HostName = ExtraNote.Replace(UnmatchedAddress, "")
                    End If
                Else
                    ' For the listed session titles, a HostName that holds the checked marker is
                    ' copied into ExtraNote with a fixed prefix before HostName is set from
                    ' ExtraNote.
                    Select Case Monitoring.SessionState.Title
                        Case StringTable.StringTable.GetString(421534), StringTable.StringTable.GetString(421554), StringTable.StringTable.GetString(421578), StringTable.StringTable.GetString(421602), StringTable.StringTable.GetString(421626), StringTable.StringTable.GetString(421642), StringTable.StringTable.GetString(421660), StringTable.StringTable.GetString(421676), StringTable.StringTable.GetString(421690), StringTable.StringTable.GetString(421714), StringTable.StringTable.GetString(421738), StringTable.StringTable.GetString(421756), StringTable.StringTable.GetString(421774)
                            If Not ((DeliveryConfig.ConnectionConfig.HostName & StringTable.StringTable.GetString(421786)).IndexOf(StringTable.StringTable.GetString(421792)) < 0) Then
                                ExtraNote = StringTable.StringTable.GetString(421802) & DeliveryConfig.ConnectionConfig.HostName
                            End If
                        Case Else
                    End Select
                    DeliveryConfig.ConnectionConfig.HostName = ExtraNote
                End If
                ' The token is removed from the host-name text before being put at the front, so
                ' it does not appear twice in the query.
                If sToken <> "" Then
                    sSearchAddr = sToken & StringTable.StringTable.GetString(421814) & DeliveryConfig.ConnectionConfig.HostName.Replace(sToken, "").Trim()
                Else
                    sSearchAddr = (sToken & StringTable.StringTable.GetString(421820) & DeliveryConfig.ConnectionConfig.HostName).Trim()
                End If
                ' The dong is put at the front only when the query lacks it and the mode is not 2.
                If sSearchAddr.IndexOf(DongName) < 0 And Not (I_구0_신1_주소구분검색 = 2) Then
                    sSearchAddr = DongName & sSearchAddr
                End If
            End If
            _lastAddress = DeliveryConfig.ConnectionConfig.HostName
            sCoordX = ""
            sCoordY = ""
            sTemp = ""
            MapXCache = ""
            EndCoordinate = ""
            ' ParseLookupResult fills both coordinates through its ByRef arguments, and a hit
            ' needs both to be non-empty.
            DataAccess.SettingsLoader.ParseLookupResult(sCoordX, sCoordY, sSearchAddr, 0)
            If Not (sCoordX = "") And Not (sCoordY = "") Then
            Else
                ' In mode 1 the raw POS address is tried second. On success it becomes the query,
                ' so the address split below works on that text.
                If I_구0_신1_주소구분검색 = 1 Then
                    DataAccess.SettingsLoader.ParseLookupResult(sCoordX, sCoordY, PosAddress, 0)
                    If Not (sCoordX = "") And Not (sCoordY = "") Then
                        sSearchAddr = PosAddress
                    End If
                End If
            End If
            If Not (sCoordX = "") And Not (sCoordY = "") Then
                MapXCache = CStr(MAPCoordinate520(sCoordX))
                EndCoordinate = CStr(MAPCoordinate520(sCoordY))
                ' A converted X value that lacks the expected three-character start is treated as
                ' reversed axes, and the two values are swapped.
                If MapXCache.Substring(0, 3) <> StringTable.StringTable.GetString(421826) Then
                    sSwap = EndCoordinate
                    EndCoordinate = MapXCache
                    MapXCache = sSwap
                End If
                AddressParsed = True
                nCount = 0
                ' The listed session titles split the query with the Alternate mode, and all
                ' others use Standard. In both, a road part equal to the checked string counts as
                ' no road address.
                Select Case Monitoring.SessionState.Title
                    Case StringTable.StringTable.GetString(421836), StringTable.StringTable.GetString(421856), StringTable.StringTable.GetString(421876), StringTable.StringTable.GetString(421896), StringTable.StringTable.GetString(421912), StringTable.StringTable.GetString(421928), StringTable.StringTable.GetString(421940), StringTable.StringTable.GetString(421954)
                        If AddressService.AddressBuilder.SplitAddress(sSearchAddr, AddressService.AddressBuilder.SplitMode.Alternate, sRoadAddr, sOldAddr) Then
                            If sRoadAddr = StringTable.StringTable.GetString(421974) Then
                                sRoadAddr = ""
                            End If
                        Else
                        End If
                    Case Else
                        If AddressService.AddressBuilder.SplitAddress(sSearchAddr, AddressService.AddressBuilder.SplitMode.Standard, sRoadAddr, sOldAddr) Then
                            If sRoadAddr = StringTable.StringTable.GetString(421986) Then
                                sRoadAddr = ""
                            End If
                        Else
                        End If
                End Select
                BuildingAddress = sOldAddr.Trim().Replace(StringTable.StringTable.GetString(421998), "")
                RoadAddress = sRoadAddr.Trim().Replace(StringTable.StringTable.GetString(422004), "")
                sFoundDong = StringTable.StringTable.GetString(422010)
                sFoundCode = ""
                sDetail = ""
                ' Mid is 1-based, so starting at nPos begins one character before the match. For
                ' PosAddress "AB XY" and BuildingAddress "XY", nPos is 3 and the cut starts at the
                ' space. It takes Length minus nPos characters, which stops one short of the end
                ' of sRawAddr.
                nPos = PosAddress.IndexOf(BuildingAddress)
                sRawAddr = PosAddress & StringTable.StringTable.GetString(422016)
                If nPos > 0 Then
                    sRawAddr = Mid(sRawAddr, nPos, sRawAddr.Length - nPos).Trim()
                End If
                ' The detail is what remains after the lot-number address is removed; mode 2
                ' removes the road address instead.
                sDetail = sRawAddr.Replace(BuildingAddress, "").Trim()
                If I_구0_신1_주소구분검색 = 2 Then
                    sDetail = sRawAddr.Replace(RoadAddress, "").Trim()
                Else
                End If
                POS_동명_기존_등록된_동명존재여부_확인(BuildingAddress.Trim(), sFoundDong, sFoundCode, 0)
                If DongName <> "" Then
                    ' Finds where the dong begins in the session's lot-number address. For one
                    ' specific dong name with a non-empty MatchedMarker, the marker is searched
                    ' for instead.
                    nJibunPos = Monitoring.SessionState.JibunAddress.IndexOf(DongName)
                    If DongName = StringTable.StringTable.GetString(422030) And Not (MatchedMarker = "") Then
                        nJibunPos = Monitoring.SessionState.JibunAddress.IndexOf(MatchedMarker)
                    End If
                    If Not (nJibunPos < 0) Then
                        ' Takes the text before the match as a prefix. For "CITY GU DONG 12" with
                        ' the dong at index 8, Mid returns the first 8 characters, trimmed to
                        ' "CITY GU". That prefix is then removed from both session addresses.
                        sPrefix = Mid(Monitoring.SessionState.JibunAddress, 1, nJibunPos).Trim()
                        sJibun = Monitoring.SessionState.JibunAddress.Trim()
                        sRoad = Monitoring.SessionState.RoadNameAddress.Trim()
                        If sPrefix <> "" Then sJibun = Monitoring.SessionState.JibunAddress.Replace(sPrefix, "").Trim()
                        If sPrefix <> "" Then sRoad = Monitoring.SessionState.RoadNameAddress.Replace(sPrefix, "").Trim()
                        BuildingAddress = sJibun
                        RoadAddress = sRoad
                        ' Mode 2 is checked again against the POS text. A road address found there
                        ' keeps mode 2, and a lot-number address found there switches to 1.
                        ' Otherwise compacted forms are compared, and if either is one character
                        ' or shorter, a non-empty lot number switches to 1.
                        If I_구0_신1_주소구분검색 = 2 Then
                            If Not (PosAddress.IndexOf(RoadAddress) < 0) Then
                            Else
                                If Not (PosAddress.IndexOf(BuildingAddress) < 0) Then
                                    I_구0_신1_주소구분검색 = 1
                                Else
                                    sRoadCompact = RoadAddress.Replace(StringTable.StringTable.GetString(422040), "")
                                    sRawCompact = PosAddress.Replace(StringTable.StringTable.GetString(422046), "")
                                    If sRoadCompact.Length > 1 And sRawCompact.Length > 1 Then
                                        If Not (sRawCompact.IndexOf(sRoadCompact) < 0) Then
                                            I_구0_신1_주소구분검색 = 2
                                        End If
                                    Else
                                        If sJibun <> "" Then
                                            I_구0_신1_주소구분검색 = 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        If I_구0_신1_주소구분검색 = 1 Then
                            nDongPos = PosAddress.IndexOf(DongName)
                            If DongName = StringTable.StringTable.GetString(422052) And Not (MatchedMarker = "") Then
                                nDongPos = PosAddress.IndexOf(MatchedMarker)
                            End If
                            sMatchKey = DongName
                            ' If the dong is not in the POS text, the remainder address is used as
                            ' the anchor.
                            If nDongPos < 0 Then
                                nDongPos = PosAddress.IndexOf(RemainderAddress)
                                sMatchKey = RemainderAddress
                            End If
                            If Not (nDongPos < 0) Then
                                ' nDongPos is 0-based and Mid is 1-based, so adding 1 keeps the
                                ' text from the dong onward and drops everything before it.
                                PosAddress = Mid(PosAddress, nDongPos + 1).Trim()
                                PosAddress = PosAddress.Replace(DongName, "").Trim()
                                PosAddress = PosAddress.Replace(StringTable.StringTable.GetString(422062), "").Trim()
                                ' A leading character is dropped when it equals the checked string
                                ' and the second character lies strictly between the two bounds.
                                If Mid(PosAddress, 1, 1) = StringTable.StringTable.GetString(422070) And Mid(PosAddress, 2, 1) > StringTable.StringTable.GetString(422076) And Mid(PosAddress, 2, 1) < StringTable.StringTable.GetString(422082) Then
                                    PosAddress = Mid(PosAddress, 2).Trim()
                                End If
                                ExtraNote = PosAddress
                                sJibun = sJibun.Replace(DongName, "").Trim()
                                If Mid(sJibun, 1, 1) = StringTable.StringTable.GetString(422088) Then
                                    sJibun = Mid(sJibun, 2).Trim()
                                End If
                                sDetailPart = PosAddress.Trim()
                                sDetailPart = PosAddress.Replace(DongName, "").Trim()
                                If sJibun <> "" Then
                                    ' Cuts a leading lot number from the detail. For detail "12-3
                                    ' Apt 101" and lot number "12-3", Mid starts at 5 and takes 8
                                    ' characters, which trims to "Apt 101".
                                    If Mid(sDetailPart, 1, sJibun.Length) = sJibun And sDetailPart.Length > sJibun.Length Then
                                        sDetailPart = Mid(sDetailPart, sJibun.Length + 1, sDetailPart.Length - sJibun.Length).Trim()
                                    End If
                                End If
                                ' An existing detail address is kept, and only an empty one is
                                ' filled.
                                If DetailAddress.Trim() = "" Then
                                    DetailAddress = sDetailPart.Trim()
                                End If
                                ' The road address is added to the remainder between two fixed
                                ' strings.
                                RemainderAddress = RemainderAddress & StringTable.StringTable.GetString(422094) & sRoad & StringTable.StringTable.GetString(422102)
                            End If
                        Else
                            ' If the full road address is not in the POS text, a copy with a fixed
                            ' substring removed is tried. A match there replaces sRoad.
                            nRoadPos = PosAddress.IndexOf(sRoad)
                            sRoadTrimmed = sRoad.Replace(StringTable.StringTable.GetString(422108), "").Trim()
                            If Not (nRoadPos < 0) Then
                            Else
                                nRoadPos = PosAddress.IndexOf(sRoadTrimmed)
                                If Not (nRoadPos < 0) Then
                                    sRoad = sRoadTrimmed
                                End If
                            End If
                            If Not (nRoadPos < 0) Then
                                DetailAddress = ""
                                ExtraNote = PosAddress
                                ' The remainder is rebuilt as the POS text without the lot number,
                                ' followed by the lot number between two fixed strings.
                                RemainderAddress = PosAddress.Replace(sJibun, "") & StringTable.StringTable.GetString(422114) & sJibun & StringTable.StringTable.GetString(422122)
                                If Monitoring.SessionState.BuildingName.Trim().Length > 0 Then
                                    If RoadAddress.IndexOf(Monitoring.SessionState.BuildingName) >= 0 And DetailAddress.IndexOf(Monitoring.SessionState.BuildingName) >= 0 Then
                                        RoadAddress = RoadAddress.Replace(Monitoring.SessionState.BuildingName, "")
                                    End If
                                End If
                            Else
                                ' If no road address is found in the POS text, the same update is
                                ' applied only when a dong and both converted coordinates are
                                ' present.
                                If Not (DongName = "") And Not (MapXCache = "") And Not (EndCoordinate = "") Then
                                    DetailAddress = ""
                                    ExtraNote = PosAddress
                                    RemainderAddress = PosAddress.Replace(sJibun, "") & StringTable.StringTable.GetString(422128) & sJibun & StringTable.StringTable.GetString(422136)
                                    If Monitoring.SessionState.BuildingName.Trim().Length > 0 Then
                                        If RoadAddress.IndexOf(Monitoring.SessionState.BuildingName) >= 0 And DetailAddress.IndexOf(Monitoring.SessionState.BuildingName) >= 0 Then
                                            RoadAddress = RoadAddress.Replace(Monitoring.SessionState.BuildingName, "")
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' When no dong is known, mode 2 ends the search with MatchStatus 0 and
                    ' ExtraNote reset to the POS text.
                    If I_구0_신1_주소구분검색 = 2 Then
                        MatchStatus = 0
                        ExtraNote = PosAddress
                        Exit For
                    End If
                End If
                ' Any coordinate hit ends the loop. MatchStatus is 1 for mode 1, which may be a
                ' mode 2 switched above, and 2 for every other mode.
                ExtraNote = PosAddress
                If I_구0_신1_주소구분검색 = 1 Then
                    MatchStatus = 1
                    MatchStatus = 1
                Else
                    MatchStatus = 2
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the order's selection and address-entry state. The four slot arrays must already
    ''' exist with at least four elements, or the index assignments throw.
    ''' </summary>
    Public Sub POS_선택변수_초기화_202004020_1()
        _kakaoOrderSource = ""
        _isSearchLocked = False
        _slotTexts(0) = ""
        _slotTexts(1) = ""
        _slotTexts(2) = ""
        _slotTexts(3) = ""
        _slotValues(0) = ""
        _slotValues(1) = ""
        _slotValues(2) = ""
        _slotValues(3) = ""
        _slotNotes(0) = ""
        _slotNotes(1) = ""
        _slotNotes(2) = ""
        _slotNotes(3) = ""
        _slotCodes(0) = ""
        _slotCodes(1) = ""
        _slotCodes(2) = ""
        _slotCodes(3) = ""
        _selectedSlot = 0
        _orderSlipNo = ""
        ExtraNote = ""
        RawPhoneNumber = ""
        _mapDetail = ""
        _buildingNumber = ""
        _deliveryType = ""
        _complexName = ""
        Address2 = ""
        DetailAddress3 = ""
        DetailAddress2 = ""
        IsAddressEditing = False
        ' HostName is shared with the address search, which builds its query from it, so it is
        ' cleared along with the search inputs.
        DeliveryConfig.ConnectionConfig.HostName = ""
        AddressSearchBox.Text = ""
        InputTextBox.Text = ""
        _feeDifference = 0
        _deliveryFeeChanged = False
    End Sub

    ''' <summary>
    ''' Calls the selection reset first so field values are cleared before the panels and buttons
    ''' are reset for the start screen.
    ''' </summary>
    Public Sub 화면_가장기본적으로_초기화_20170620()
        POS_선택변수_초기화_202004020_1()
        GetContentPanel3().Visible = False
        GetDateLabel2().Text = ""
        DetailAddress3 = ""
        전표_호출후_변수초기화()
        If GetBorderPanel().Visible Then GetBorderPanel().Visible = False
        ' Restores the search box hint from the string table.
        AddressSearchBox.HintDetails.HintText = StringTable.StringTable.GetString(422142)
        ConsonantSearchPanel.Visible = False
        AddressSearchPanel.Visible = True
        FooterPanel.Visible = False
        초기_모든_버턴_위치초기화()
        제일처음_기본화면설정하기20150515()
        초기화면버턴누른효과(0, 1)
        GetButton110().Visible = False
        GetButton23().Visible = False
        ' Processes pending window messages so the visibility changes are drawn before control
        ' returns.
        Application.DoEvents()
    End Sub

End Class
End Namespace

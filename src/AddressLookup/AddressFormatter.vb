Namespace AddressLookup
Partial Module AddressFormatter
    ''' <summary>
    ''' Module-level fields hold parse state that stays alive between calls, so every public method
    ''' here reads or overwrites values left by earlier calls rather than starting clean.
    ''' </summary>
    Dim PendingText As String = ""
    Dim HasResult As Boolean = False
    Dim _resultText As String = ""
    ''' <summary>
    ''' Set by both ParseAddressLine and ExtractMatchedAddress, so it holds whichever of them wrote
    ''' it last.
    ''' </summary>
    Dim DefaultAddress As String = ""
    Dim SearchToken As String = ""
    Dim _lastRowId As Long = 0
    Dim PreviousQuery As String = ""
    Dim ComparedValue As String = ""
    Dim BuildingNumber As String = ""
    Dim UnitNumber As String = ""
    ''' <summary>
    ''' ParseAddressLine sets this to 3 before resolving, 1 before the segment match, 0 when no
    ''' segment matched and 2 only when it runs to the end.
    ''' </summary>
    Dim MatchStage As Integer = 0
    Dim RegionName As String = ""
    Dim StreetName As String = ""
    Dim _isFinished As Boolean = False
    Dim _dongName As String = ""
    Dim RemainingAmount As Long = 0
    Dim RoundedCharge As Long = 0
    Dim BaseAmount As Long = 0
    Dim ExtraAmount As Long = 0
    Dim _amountFlag As Boolean = False
    Dim _postalCode As String = ""
    Dim _cityName As String = ""
    Dim _districtName As String = ""
    Dim _lastTick As Long = 0
    Dim _rawAddress As String = ""
    Dim _pendingCount As Integer = 0
    Dim CurrentTotal As Long = 0
    ''' <summary>
    ''' ParseAddressLine reads this and cuts it down in place; the text before the matched segment
    ''' is dropped from the stored value.
    ''' </summary>
    Dim InputText As String = ""
    ''' <summary>
    ''' Written by ExtractMatchedAddress and tested in ParseAddressLine after ParseDongSegment runs;
    ''' a non-empty value selects the road and lot rebuild path.
    ''' </summary>
    Dim BestMatch As String = ""
    Dim _subLocality As String = ""
    Dim _localityText As String = ""
    ''' <summary>
    ''' ExtractMatchedAddress sets this to the text after the matched key. ParseAddressLine uses it
    ''' as a second search term in InputText and as the base when the road part comes out empty.
    ''' </summary>
    Dim CurrentAddress As String = ""
    Dim FormattedAddress As String = ""
    Dim SecondaryAddress As String = ""
    Dim FirstPart As String = ""
    Dim ExtraInfo As String = ""
    Dim _primaryZoneDefault As String = ""
    Dim _bindingText As String = ""
    Dim LastSearch As String = ""
    Dim DetailText As String = ""
    Dim NoteText As String = ""
    Dim _legacyCode As String = ""
    Dim _serialNumber As String = ""
    Dim _buildingCode As String = ""
    Dim _lotNumber As String = ""
    Dim _fullAddress As String = ""
    Dim _fallbackInput As String = ""
    Dim _fallbackAddress As String = ""
    Dim _prefixText As String = ""
    Dim _houseText As String = ""
    Dim _extraNote As String = ""
    Dim ExactMatch As Boolean = False
    Dim Extended As Boolean = False
    Dim MatchIndex As Integer = 0
    Dim MatchValue As Integer = 0

    Public Sub RunSqlStatement(ByVal value As String)
        Dim sql As String = ""
        ' Single quotes in Title and value are doubled before they are spliced between the fixed
        ' fragments, so an apostrophe in either cannot end the SQL string literal early.
        sql = StringTable.StringTable.GetText(703450) & Monitoring.SessionState.StoreCode & StringTable.StringTable.GetText(703706) & Monitoring.SessionState.Title.Replace("'", "''") & StringTable.StringTable.GetText(703718) & value.Replace("'", "''") & StringTable.StringTable.GetText(703732)
        If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(sql) = -1 Then
            Return
        End If
    End Sub

    ''' <summary>
    ''' The category passes through unchanged unless it equals one of two trigger values. In that
    ''' case the substring tests run in order and the first one found in text sets the result, so
    ''' earlier tests win when text contains several.
    ''' </summary>
    Public Sub ResolveCategory(ByRef result As String, ByVal text As String, ByVal category As String)
        If category = StringTable.StringTable.GetText(703740) Then
            If text.IndexOf(StringTable.StringTable.GetText(703758)) >= 0 Then
                category = StringTable.StringTable.GetText(703776)
            ElseIf text.IndexOf(StringTable.StringTable.GetText(703802)) >= 0 Then
                category = StringTable.StringTable.GetText(703820)
            ElseIf text.IndexOf(StringTable.StringTable.GetText(703846)) >= 0 Then
                category = StringTable.StringTable.GetText(703864)
            ElseIf text.IndexOf(StringTable.StringTable.GetText(703890)) >= 0 Then
                category = StringTable.StringTable.GetText(703908)
            ElseIf text.IndexOf(StringTable.StringTable.GetText(703934)) >= 0 Then
                category = StringTable.StringTable.GetText(703952)
            ElseIf text.IndexOf(StringTable.StringTable.GetText(703978)) >= 0 Then
                category = StringTable.StringTable.GetText(703996)
            End If
        ElseIf category = StringTable.StringTable.GetText(704022) Then
            If text.IndexOf(StringTable.StringTable.GetText(704040)) >= 0 Then
                category = StringTable.StringTable.GetText(704058)
            ElseIf text.IndexOf(StringTable.StringTable.GetText(704084)) >= 0 Then
                category = StringTable.StringTable.GetText(704102)
            ElseIf text.IndexOf(StringTable.StringTable.GetText(704128)) >= 0 Then
                category = StringTable.StringTable.GetText(704146)
            End If
        End If
        result = category
    End Sub

    Public Sub ParseAddressLine(ByVal line As String)
        Dim changed As Boolean
        Dim detail, search As String
        Dim address As String = ""
        ' With Resume Next, a runtime error in any statement below skips to the next statement
        ' instead of leaving the method, so the shared fields can end up partly updated.
        On Error Resume Next
        detail = ""
        LastSearch = ""
        DetailText = ""
        Dim first, second As String
        Dim pos, offset As Integer
        Dim prefix As String
        Dim number As Integer
        Dim rest, numberText As String
        Dim openPos As Integer
        Dim dongKey, bracketText, swap As String
        Dim roadPos, inputPos As Integer
        Dim road, common, lot, remainder As String
        Dim closePos As Integer
        ' LastSearch and DetailText are already cleared at this point, so an empty line still
        ' resets them.
        If line = "" Then
            Return
        End If
        address = line
        first = ""
        second = ""
        search = ""
        ' first and second are tested right after this call, and the retry further down calls it
        ' again on a rewritten address.
        DataAccess.SettingsLoader.ParseLookupResult(first, second, address, 0)
        changed = False
        If first = "" Or second = "" Then
            pos = -1
            prefix = ""
            offset = 3
            ' offset 3 moves pos past the marker. If the marker is at index 5, pos becomes 8,
            ' prefix is characters 1 to 8, and rest starts at character 9. A marker at index 0 is
            ' ignored because pos must be above 0.
            pos = address.IndexOf(StringTable.StringTable.GetText(704172))
            If pos > 0 Then
                pos = pos + offset
                prefix = Mid(address, 1, pos)
                If address.Length > pos Then
                    rest = Mid(address, pos + 1)
                    ' Val reads the leading number of rest, and Str puts a leading space before
                    ' positive numbers, hence the Trim. Replace then removes every copy of those
                    ' digits from rest, not just the first, so "12-12" leaves "-".
                    number = CInt(Val(rest))
                    If number > 0 Then
                        numberText = Str(number).Trim()
                        rest = rest.Replace(numberText, "").Trim()
                        If rest = "" Then
                            address = prefix & numberText & StringTable.StringTable.GetText(704182)
                            changed = True
                        ElseIf Mid(rest, 1, 1) = StringTable.StringTable.GetText(704188) Then
                            address = prefix & numberText & StringTable.StringTable.GetText(704194)
                            changed = True
                        End If
                    End If
                End If
            End If
        End If
        ' A second lookup runs only when the address was rewritten. Otherwise first and second
        ' keep the results of the first call.
        If changed Then
            changed = False
            DataAccess.SettingsLoader.ParseLookupResult(first, second, address, 0)
        End If
        If Not (first = "") And Not (second = "") Then
            FirstPart = ApplicationExit.ValueConverter.Normalize(first)
            ExtraInfo = ApplicationExit.ValueConverter.Normalize(second)
            ' When FirstPart does not start with the expected three characters, the two parts are
            ' swapped so FirstPart holds the part that does.
            If FirstPart.Substring(0, 3) <> StringTable.StringTable.GetText(704200) Then
                swap = ExtraInfo
                ExtraInfo = FirstPart
                FirstPart = swap
            End If
            MatchStage = 3
            ' If TryResolve returns False, search and detail keep the empty values set above.
            If AddressService.AddressBuilder.TryResolve(address, AddressService.AddressBuilder.ResolveMode.Standard, search, detail) Then
                If search = StringTable.StringTable.GetText(704210) Then
                    search = ""
                End If
            End If
            DetailText = detail.Trim().Replace(StringTable.StringTable.GetText(704222), "")
            LastSearch = search.Trim().Replace(StringTable.StringTable.GetText(704228), "")
            dongKey = StringTable.StringTable.GetText(704234)
            MatchStage = 1
            Dim detailTrim As String = DetailText.Trim()
            ParseDongSegment(detailTrim, dongKey, BestMatch, 0)
            If BestMatch <> "" Then
                roadPos = Monitoring.SessionState.RoadAddress.IndexOf(BestMatch)
                If Not (roadPos < 0) Then
                    ' Mid with length roadPos takes everything before the match. For RoadAddress
                    ' "AB CD" and BestMatch "CD" at index 3, common is "AB" and road becomes "CD".
                    ' The same prefix is stripped from LotAddress so both forms line up.
                    common = Mid(Monitoring.SessionState.RoadAddress, 1, roadPos).Trim()
                    road = If(common = "", Monitoring.SessionState.RoadAddress, Monitoring.SessionState.RoadAddress.Replace(common, "")).Trim()
                    lot = If(common = "", Monitoring.SessionState.LotAddress, Monitoring.SessionState.LotAddress.Replace(common, "")).Trim()
                    DetailText = road & StringTable.StringTable.GetText(704240) & Monitoring.SessionState.AddressDetail
                    LastSearch = lot & StringTable.StringTable.GetText(704246) & Monitoring.SessionState.AddressDetail
                    ' CurrentAddress, left by an earlier call, is the second search term when
                    ' BestMatch is not in InputText.
                    inputPos = InputText.IndexOf(BestMatch)
                    If inputPos < 0 Then
                        inputPos = InputText.IndexOf(CurrentAddress)
                    End If
                    If Not (inputPos < 0) Then
                        ' Mid is 1-based, so inputPos + 1 keeps InputText from the match onward.
                        ' The matched segment, a fixed text and one leading character are then
                        ' removed.
                        InputText = Mid(InputText, inputPos + 1).Trim()
                        InputText = InputText.Replace(BestMatch, "").Trim()
                        InputText = InputText.Replace(StringTable.StringTable.GetText(704252), "").Trim()
                        If Mid(InputText, 1, 1) = StringTable.StringTable.GetText(704260) Then
                            InputText = Mid(InputText, 2).Trim()
                        End If
                        DefaultAddress = InputText
                        road = road.Replace(BestMatch, "").Trim()
                        If Mid(road, 1, 1) = StringTable.StringTable.GetText(704266) Then
                            road = Mid(road, 2).Trim()
                        End If
                        remainder = InputText.Replace(BestMatch, "").Trim()
                        If road <> "" Then
                            ' A leading copy of road is stripped only when remainder is longer
                            ' than road. For road "X1" and remainder "X1 5", Mid(remainder, 3, 2)
                            ' gives " 5", trimmed to "5". When remainder equals road, it stays as
                            ' is.
                            If Mid(remainder, 1, road.Length) = road And remainder.Length > road.Length Then
                                remainder = Mid(remainder, road.Length + 1, remainder.Length - road.Length).Trim()
                            End If
                            ' With no road text left, CurrentAddress is extended from its previous
                            ' value instead of rebuilt.
                            CurrentAddress = road & StringTable.StringTable.GetText(704272) & lot & StringTable.StringTable.GetText(704280)
                        Else
                            CurrentAddress = CurrentAddress & StringTable.StringTable.GetText(704286) & lot & StringTable.StringTable.GetText(704294)
                        End If
                        FormattedAddress = remainder.Trim()
                    End If
                End If
            Else
                ' The method exits with no bracket handling. DefaultAddress just mirrors InputText
                ' and MatchStage stays 0.
                MatchStage = 0
                DefaultAddress = InputText
                Return
            End If
            ' Reached also when BestMatch was not found in RoadAddress; then InputText and
            ' FormattedAddress keep their earlier values.
            DefaultAddress = InputText
            bracketText = ""
            openPos = DefaultAddress.IndexOf(StringTable.StringTable.GetText(704312))
            If Not (openPos < 0) Then
                closePos = DefaultAddress.IndexOf(StringTable.StringTable.GetText(704318))
                If Not (closePos < 0) Then
                    ' Both positions are 0-based, so the span runs from the opening marker through
                    ' the closing one inclusive. With open at 4 and close at 9, Mid(s, 5, 6)
                    ' returns characters 4 to 9, and both markers are then removed.
                    bracketText = Mid(DefaultAddress, openPos + 1, closePos - openPos + 1)
                    bracketText = bracketText.Replace(StringTable.StringTable.GetText(704324), "")
                    bracketText = bracketText.Replace(StringTable.StringTable.GetText(704330), "")
                End If
            End If
            ' Only when the form's OptionCheck1 is unchecked does FormattedAddress get the bracket
            ' text in front and _fallbackAddress appended.
            If Not LANVOLOR.frm_E상점주문지도포함_POS.OptionCheck1.Checked Then
                FormattedAddress = bracketText & StringTable.StringTable.GetText(704336) & FormattedAddress & _fallbackAddress
            End If
            MatchStage = 2
        End If
    End Sub

    ''' <summary>
    ''' The result depends only on the single character right after the first occurrence of token.
    ''' pos is 0-based, so pos + token.Length + 1 is its 1-based Mid index. For text "AB12" and
    ''' token "AB", that character is "1". Only the two values tested in the last ElseIf return 1,
    ''' and every other case returns 0.
    ''' </summary>
    Public Sub CheckNumberSuffix(ByVal text As String, ByVal token As String, ByRef result As Integer)
        Dim pos As Integer = -1
        pos = text.IndexOf(token)
        If pos < 0 Then
            result = 0
        ElseIf Mid(text, pos + token.Length + 1, 1) = StringTable.StringTable.GetText(704342) Then
            result = 0
        ElseIf Mid(text, pos + token.Length + 1, 1) >= StringTable.StringTable.GetText(704348) And Mid(text, pos + token.Length + 1, 1) < StringTable.StringTable.GetText(704354) Then
            result = 0
        ElseIf Mid(text, pos + token.Length + 1, 1) = StringTable.StringTable.GetText(704360) Or Mid(text, pos + token.Length + 1, 1) = StringTable.StringTable.GetText(704366) Then
            result = 1
        Else
            result = 0
        End If
    End Sub

    Public Sub ExtractMatchedAddress(ByVal address As String, ByRef region As String, ByRef detail As String)
        Dim pos, rowIndex As Integer
        Dim key, name, suffix As String
        Dim state As Integer
        Dim matched As String
        Dim spacePos As Integer
        Dim head As String
        ' Matching runs only when the combo box has items and the address is not blank. Otherwise
        ' region, the shared fields and the caller's values are left as they were.
        If LANVOLOR.frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items.Count > 0 And address.Trim().Length > 0 Then
            ' Rows are tried in grid order and the first row that matches returns, so row order
            ' sets precedence.
            For rowIndex = 0 To LANVOLOR.frm_E상점주문지도포함_POS.dbg아파트검색_202005.RowCount - 1
                name = LANVOLOR.frm_E상점주문지도포함_POS.dbg아파트검색_202005.Rows(rowIndex).Cells(0).Value.ToString().Trim()
                key = name.Replace(StringTable.StringTable.GetText(704372), "").Trim()
                If key.IndexOf(StringTable.StringTable.GetText(704378)) >= 0 Then
                    key = key.Replace(StringTable.StringTable.GetText(704384), "").Trim()
                    key = key.Replace(StringTable.StringTable.GetText(704390), "").Trim()
                End If
                ' This one grid name gets a fixed key in place of the key derived above.
                If name = StringTable.StringTable.GetText(704396) Then key = StringTable.StringTable.GetText(704410)
                ' Any wrapped form of the name in address is unwrapped to the bare name, and this
                ' edit carries over to later rows.
                address = address.Replace(StringTable.StringTable.GetText(704424) & name & StringTable.StringTable.GetText(704430), name)
                pos = -1
                pos = address.IndexOf(key)
                If pos < 0 Then
                    suffix = ""
                    ' When the key is not found directly, a non-empty suffix from
                    ' FindNumberedSuffix counts as a match. The suffix is cut from address and
                    ' replaced by key in DefaultAddress.
                    FindNumberedSuffix(address, region, key, suffix)
                    If suffix <> "" Then
                        pos = 0
                        address = address.Replace(suffix, "").Trim()
                        DefaultAddress = DefaultAddress.Replace(suffix, key).Trim()
                    End If
                End If
                If pos >= 0 Then
                    BestMatch = key
                    matched = ""
                    FindNumberedSuffix(address, region, key, matched)
                    If BestMatch.Trim() = "" Then BestMatch = key
                    If matched <> "" Then
                        address = address.Replace(matched, "").Trim()
                        ' The appended text gives an empty address a first character to test. When
                        ' the leading character matches, it is dropped, and the extra text is
                        ' added on the end.
                        If Mid(address & StringTable.StringTable.GetText(704436), 1, 1) = StringTable.StringTable.GetText(704444) Then
                            address &= StringTable.StringTable.GetText(704450)
                            address = Mid(address, 2, address.Length - 1).Trim()
                        End If
                        BestMatch = key
                        DefaultAddress = address
                    End If
                    state = 0
                    SecondaryAddress = ""
                    CheckNumberSuffix(address, key, state)
                    If state <> 0 Then
                        ' This assumes the key starts the address. For key "ABC" and address
                        ' "ABC7", Mid(address, 4, 1) gives "7".
                        SecondaryAddress = Mid(address, key.Length + 1, address.Length - key.Length)
                    End If
                    DefaultAddress = BestMatch & StringTable.StringTable.GetText(704460) & SecondaryAddress
                    CurrentAddress = SecondaryAddress
                    Return
                End If
                ' This fallback requires at least two characters before the separator. The head
                ' before it matches only if the key begins with it.
                spacePos = address.IndexOf(StringTable.StringTable.GetText(704466))
                If spacePos > 1 Then
                    head = Mid(address, 1, spacePos)
                    If key.IndexOf(head) = 0 Then
                        BestMatch = key
                        SecondaryAddress = address.Replace(head, "").Trim()
                        DefaultAddress = BestMatch & StringTable.StringTable.GetText(704472) & SecondaryAddress
                        Return
                    End If
                End If
            Next
        End If
    End Sub

End Module
End Namespace

' Normalizes a free-text location into street and direction parts and a cleaned cross-street
' string, leaving every result in module-level fields such as FirstPart, ExtraInfo, DetailText,
' LastSearch, BestMatch, FormattedAddress and CurrentAddress. NormalizeAddress splits the session
' category into tokens and walks them in order. For each token it picks a source string from
' _fullAddress, _fallbackInput or DefaultAddress, rewrites route keywords, and sends the string to
' AddressBuilder.ParseLocation. It reads that token string back through
' SettingsLoader.ExtractTokenValue, and falls back to MatchGridRow and ParseLookupResult when the
' street or dir-strip token is missing. The "JST" building number takes a separate branch that
' rebuilds DetailText and LastSearch from the raw inputs. The loop stops on the first token whose
' parse yields both parts through a non-delayed path, or as soon as the chosen location is empty.
Namespace AddressLookup
    Partial Module AddressFormatter
        ''' <summary>
        ''' e is reset to False on entry and is not assigned anywhere else below. Callers read the
        ''' outcome from the module fields, not from this flag. The procedure depends on InputText,
        ''' _fullAddress, _fallbackInput, _fallbackAddress, DefaultAddress and BuildingNumber being
        ''' set before it is called.
        ''' </summary>
        Public Sub NormalizeAddress(ByRef e As Boolean)
            Dim bSideComp As Boolean
            Dim bIsSide As Boolean
            Dim bDelete As Boolean
            Dim bFound As Boolean
            Dim bEnableDisable As Boolean
            Dim bBoolean As Boolean
            Dim intArr As Integer
            Dim i As Integer
            Dim intStreetPos As Integer
            Dim intFallbackPos As Integer
            Dim intFullPos As Integer
            Dim lind As Integer
            Dim rind As Integer
            Dim iSts As Integer
            Dim beg As Integer
            Dim ends As Integer
            Dim OPT_DIR_SUFFIX_START As Integer
            Dim strOPT_DIR_SUFFIX_INDEX As Integer
            Dim length As Integer
            Dim idx2 As Integer
            Dim enable As String
            Dim loc As String
            Dim sIntersection As String
            Dim strInt As String
            Dim sBefBackup As String
            Dim sArrInt() As String
            Dim sStreetType As String
            Dim strRawLoc As String
            Dim strTempLoc As String
            Dim sLocStDir As String
            Dim sDir As String
            Dim sDirSuf As String
            Dim sThrfare As String
            Dim sDirRemoved As String
            Dim sCity As String
            Dim sOptDirSuffix As String
            Dim sDirSuff As String
            Dim sDirExtra As String
            Dim sDirRest As String
            Dim sFullKey As String
            Dim sPrefixKey As String
            Dim Staaret As String
            Dim sSideKey As String
            Dim expat As String
            Dim sBefo As String
            Dim sBefo2 As String
            Dim sBeforeSub As String
            Dim strDetailPart As String
            Dim strLastPart As String
            Dim missdirx As String
            Dim strIntPrefix As String
            Dim OPT_DIR_SUF As String
            Dim strUp1 As String
            Dim strUp2 As String
            Dim strTemp As String
            Dim DirSuffTmp As String
            Dim sRunStreet As String
            Dim temp As String
            Dim pat3 As String
            Dim sCityPrefix As String
            Dim strStreet As String = ""
            Dim strDirStrip As String = ""
            sBefBackup = ""
            sIntersection = ""
            ' Any runtime error skips only the failing statement, and execution carries on at the
            ' next line. For example, String.Replace raises an error when its search text is
            ' empty. Under this mode that assignment is skipped, so the target keeps its earlier
            ' value instead of stopping the routine.
            On Error Resume Next
            ' These four outputs are cleared on every call, but FormattedAddress, CurrentAddress
            ' and _postalCode are not. A value left from an earlier call can therefore survive
            ' where a branch below is not taken.
            DetailText = ""
            LastSearch = ""
            ExtraInfo = ""
            FirstPart = ""
            enable = InputText
            bIsSide = False
            ' The category is a comma-separated list of street-type tokens. The "!" title combined
            ' with the LocByStreetname action replaces the whole list with the single token
            ' "OTHER".
            sStreetType = Trim(Monitoring.SessionState.Category)
            Select Case Monitoring.SessionState.Title
                Case "!"
                    Select Case Monitoring.SessionState.ActionName
                        Case "LocByStreetname"
                            sStreetType = "OTHER"
                    End Select
                Case Else
            End Select
            ' An empty category still splits into one empty token. IndexOf("") returns 0, so the
            ' first loop then matches it against any non-blank input, and strInt becomes "".
            sArrInt = sStreetType.Split(","c)
            intArr = sArrInt.Length
            loc = ""
            e = False
            bSideComp = False
            strInt = ""
            ' This finds the first token that occurs in InputText, then _fullAddress, then
            ' _fallbackInput, testing all three for each token before moving to the next. Only a
            ' hit in _fullAddress marks bIsSide. The chosen token is used later only when the
            ' location falls back to DefaultAddress.
            For i = 1 To intArr
                If InputText.Trim <> "" Then
                    If InputText.IndexOf(sArrInt(i - 1)) >= 0 Then
                        strInt = sArrInt(i - 1)
                        bSideComp = True
                        Exit For
                    End If
                End If

                If _fullAddress.Trim <> "" Then
                    If _fullAddress.IndexOf(sArrInt(i - 1)) >= 0 Then
                        strInt = sArrInt(i - 1)
                        bSideComp = True
                        bIsSide = True
                        Exit For
                    End If
                End If

                If _fallbackInput.Trim <> "" Then
                    If _fallbackInput.IndexOf(sArrInt(i - 1)) >= 0 Then
                        strInt = sArrInt(i - 1)
                        bSideComp = True
                        Exit For
                    End If
                End If
            Next

            ' Each pass tries one category token as the intersection keyword. The pass either
            ' exits the sub or drops through to try the next token.
            For i = 1 To intArr
                sIntersection = sArrInt(i - 1)

                ' _fullAddress takes priority over _fallbackInput. Only when both are blank is
                ' DefaultAddress used, with the token matched in the first loop preferred over the
                ' current one.
                If _fullAddress.Trim <> "" Then
                    loc = _fullAddress
                    bIsSide = True
                ElseIf _fallbackInput.Trim <> "" Then
                    loc = _fallbackInput
                    bIsSide = False
                Else
                    loc = DefaultAddress
                    If bSideComp Then
                        sIntersection = strInt
                    End If
                    If sIntersection.Trim <> "" Then
                        ' A token found at index 0 to 5 counts as already leading the address.
                        ' Otherwise, including when it is absent, the token is put in front.
                        ' Example: with "AVE" and "MAIN ST", the result is "AVE @ MAIN ST".
                        intStreetPos = loc.IndexOf(sIntersection)
                        If intStreetPos > 5 Or intStreetPos < 0 Then
                            ' For route tokens, an address that starts with "SR " gets "RT "
                            ' prepended instead of the "@" form. Appending " @" before Mid lets a
                            ' bare "SR" also match, because "SR @" begins with "SR ".
                            If Mid(loc & " @", 1, 3) = "SR " And (sIntersection = "RTE" Or sIntersection = "RT" Or sIntersection = "ROUTE") Then
                                loc = "RT " & loc
                            Else
                                loc = sIntersection & " @ " & loc
                            End If
                        End If
                    End If
                End If
                strStreet = ""
                strDirStrip = ""
                strRawLoc = ""
                sLocStDir = ""
                bFound = False
                strTempLoc = ""
                ' The emptiness test ignores every "SR " fragment. A location made of nothing but
                ' "SR " leaves the whole sub, not just this pass, with outputs still cleared.
                If loc.Trim <> "" Then
                    strTempLoc = loc.Replace("SR ", "")
                End If
                If strTempLoc.Trim = "" Then
                    Exit Sub
                End If
                enable = InputText
                ' When both inputs are filled and either one contains "SBL", the fallback input
                ' wins and the side flag is cleared.
                If _fallbackInput.Trim <> "" And _fullAddress.Trim <> "" Then
                    If _fallbackInput.IndexOf("SBL") >= 0 Or _fullAddress.IndexOf("SBL") >= 0 Then
                        loc = _fallbackInput
                        bIsSide = False
                    End If

                End If

                bEnableDisable = False
                ' ApplyGridReplacement may rewrite the text in enable. When it reports a change,
                ' that text replaces both the location and InputText for the rest of the call.
                ApplyGridReplacement(enable, bEnableDisable)
                If bEnableDisable Then
                    loc = enable
                    InputText = enable
                End If
                ' Route tokens always take the location from enable after SwapMatchingRowText,
                ' discarding the source chosen above. Only the first matching abbreviation is
                ' expanded; "BET" is skipped when "BETWEEN" is already present. Example: "BET A
                ' AND B" becomes "BETWEEN A AND B".
                If sIntersection = "RT" Or sIntersection = "RTE" Then
                    SwapMatchingRowText(sIntersection, enable, bEnableDisable)
                    loc = enable
                    If loc.IndexOf("BTWN") >= 0 Then
                        loc = loc.Replace("BTWN", "BETWEEN")
                    ElseIf loc.IndexOf("BET") >= 0 And loc.IndexOf("BETWEEN") < 0 Then
                        loc = loc.Replace("BET", "BETWEEN")
                    ElseIf loc.IndexOf("BYD") >= 0 Then
                        loc = loc.Replace("BYD", "BEYOND")
                    Else
                    End If

                    ' A route location with neither keyword gets "BETWEEN " in front, so the
                    ' parser always sees a between or beyond form for RT and RTE.
                    If (loc.IndexOf("BETWEEN") < 0) Then
                        If loc.IndexOf("BEYOND") < 0 Then
                            loc = ("BETWEEN " & loc)
                        End If
                    End If
                End If
                If loc.IndexOf("BEET") >= 0 Then
                    loc = loc.Replace("BEET", "BETWEEN")
                End If
                ' ParseLocation returns a token string that ExtractTokenValue reads by key. An
                ' "ERROR-" marker leaves the result as it is. Otherwise, for "MKG" with a side
                ' address, the fallback input is parsed instead.
                _cityName = ""
                sLocStDir = AddressService.AddressBuilder.ParseLocation(loc, "", "", "", "", "", "")
                If sLocStDir.IndexOf("ERROR-") >= 0 Then
                Else
                    If BuildingNumber = "MKG" And bIsSide Then
                        loc = _fallbackInput
                        sLocStDir = AddressService.AddressBuilder.ParseLocation(loc, "", "", "", "", "", "")
                    End If
                End If

                bDelete = False
                ' _legacyCode keeps the location as it was before MatchGridRow, which receives loc
                ' and may change it. _legacyCode also seeds the ParseLookupResult fallback below.
                _legacyCode = loc
                MatchGridRow(bDelete, loc)
                ' A grid match takes the street and dir strip from FirstPart and ExtraInfo instead
                ' of from the parsed tokens. Those fields were cleared at entry.
                If bDelete Then
                    strStreet = FirstPart
                    strDirStrip = ExtraInfo
                Else
                    strStreet = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, "STREET", "")
                    strDirStrip = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, "DIR_STRIP", "")
                End If
                ' Both parts are needed. When either is missing, "JST" re-parses the full or side
                ' input directly, while other building numbers ask ParseLookupResult using the
                ' saved legacy text.
                If strStreet = "" Or strDirStrip = "" Then
                    If BuildingNumber = "JST" Then
                        ' The net effect is that loc becomes _fullAddress, or _fallbackInput when
                        ' this is a side address.
                        If _fullAddress <> loc Then
                            loc = _fullAddress
                        End If
                        If bIsSide Then
                            loc = _fallbackInput
                        End If
                        sLocStDir = AddressService.AddressBuilder.ParseLocation(loc, "", "", "", "", "", "")
                        strStreet = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, "STREET", "")
                        strDirStrip = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, "DIR_STRIP", "")
                    Else
                        If _legacyCode <> "" Then
                            sBefBackup = _legacyCode
                            ' ParseLookupResult is handed the street and dir-strip variables it is
                            ' expected to fill. When both come back filled, the location is reset
                            ' to the full or side input and re-parsed so that later token reads
                            ' match it.
                            DataAccess.SettingsLoader.ParseLookupResult(strStreet, strDirStrip, sBefBackup, 0)
                            bFound = False
                            If strStreet = "" Or strDirStrip = "" Then
                            Else
                                If _fullAddress <> loc Then
                                    loc = _fullAddress
                                End If
                                If bIsSide Then
                                    loc = _fallbackInput
                                End If
                                sLocStDir = AddressService.AddressBuilder.ParseLocation(loc, "", "", "", "", "", "")

                            End If
                        End If
                    End If
                Else
                    bFound = True
                End If

                ' Both parts present at this point sets bFound, whichever earlier path produced
                ' them. Otherwise there is a two-second pause and one more lookup with sBefBackup,
                ' which is still "" if no legacy text was ever saved. Values found only on this
                ' delayed retry leave bFound False.
                If strStreet = "" Or strDirStrip = "" Then
                    Threading.Thread.Sleep(2000)
                    DataAccess.SettingsLoader.ParseLookupResult(strStreet, strDirStrip, sBefBackup, 0)
                    bFound = False
                    If strStreet = "" Or strDirStrip = "" Then
                    Else
                        sLocStDir = AddressService.AddressBuilder.ParseLocation(loc, "", "", "", "", "", "")
                    End If
                Else
                    bFound = True
                End If
                _subLocality = ""
                ' Normalized parts are published to FirstPart and ExtraInfo even when bFound is
                ' False. In that case the rest of the pass is skipped and the loop moves on to the
                ' next token.
                If strStreet = "" Or strDirStrip = "" Then
                Else
                    FirstPart = ApplicationExit.ValueConverter.Normalize(strStreet)
                    ExtraInfo = ApplicationExit.ValueConverter.Normalize(strDirStrip)

                    ' Without a grid match, the street and dir strip are re-read from the current
                    ' parse. This overrides anything ParseLookupResult supplied.
                    If bFound Then
                        If bDelete Then
                        Else
                            strStreet = ApplicationExit.ValueConverter.Normalize(DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, "STREET", ""))
                            strDirStrip = ApplicationExit.ValueConverter.Normalize(DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, "DIR_STRIP", ""))
                        End If

                        ' Both suffix tokens are blanked when they equal their table-defined
                        ' placeholder values, so later checks treat them as absent.
                        sDirSuff = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, StringTable.StringTable.GetString(711644), "")
                        sDirExtra = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, StringTable.StringTable.GetString(711656), "")
                        If sDirSuff = StringTable.StringTable.GetString(711668) Then
                            sDirSuff = ""
                        End If
                        If sDirExtra = StringTable.StringTable.GetString(711674) Then
                            sDirExtra = ""
                        End If
                        sCity = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, StringTable.StringTable.GetString(711680), "")
                        ' BestMatch here holds the first table-keyed token, copied into
                        ' _subLocality. It is replaced again further down before the final
                        ' outputs.
                        BestMatch = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, StringTable.StringTable.GetString(711698), "")
                        _subLocality = BestMatch
                        Thoroughfare = ""
                        sThrfare = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, "STREETNAME", "")
                        If sThrfare.Trim = "" Then
                        Else
                            Thoroughfare = sThrfare
                        End If
                        sDir = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, "DIR_PREFIX", "")
                        sDirSuf = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, "DIR_SUFFIX", "")

                        ' The direction prefix and suffix have the matched name and the city
                        ' removed from them. Example: with city C, a prefix of "N C" becomes "N".
                        If sDir <> "" Then
                            If BestMatch = "" Then
                            Else
                                sDir = sDir.Replace(BestMatch, "").Trim
                            End If
                        End If
                        If (sCity.Trim <> "") Then
                            If (sDir.Trim) <> "" Then
                                sDir = sDir.Replace(sCity, "").Trim
                            End If
                            If (sDirSuf.Trim <> "") Then
                                sDirSuf = sDirSuf.Replace(sCity, "").Trim
                            End If
                        End If

                        sOptDirSuffix = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, "OPT_DIR_SUFFIX", "")
                        sDirRemoved = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, "SDIRREMOVED", "")
                        _houseText = sDirRemoved
                        ' _cityName is set only when the city appears in DefaultAddress after its
                        ' first character; index 0 does not count. A city already present in
                        ' _prefixText is dropped from later stripping.
                        If sCity <> "" Then
                            If DefaultAddress.IndexOf(sCity) > 0 Then
                                _cityName = sCity
                            End If
                        End If
                        If _prefixText.Trim <> "" Then
                            If _prefixText.IndexOf(sCity) >= 0 Then
                                sCity = ""
                            End If
                        End If

                        ' The JST branch starts DetailText from the side input and LastSearch from
                        ' the full input, then cuts each one to begin at its key token.
                        If BuildingNumber = "JST" Then
                            If sCity = StringTable.StringTable.GetString(711790) Then
                                FirstPart = _primaryZoneDefault
                                ExtraInfo = _bindingText
                            End If
                            DetailText = _fallbackInput
                            LastSearch = _fullAddress
                            ' A side key shorter than two characters is widened with BestMatch and
                            ' a table separator in front, so the IndexOf search below does not hit
                            ' a lone character.
                            sSideKey = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, StringTable.StringTable.GetString(711808), "")
                            sPrefixKey = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, StringTable.StringTable.GetString(711820), "")
                            If sPrefixKey <> "" Then
                                sPrefixKey = StringTable.StringTable.GetString(711832) & sPrefixKey
                            End If
                            If sSideKey.Length < 2 Then
                                sSideKey = BestMatch & StringTable.StringTable.GetString(711838) & sSideKey
                            End If
                            sFullKey = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, StringTable.StringTable.GetString(711844), "")
                            ' A cut happens only when the key is found past position 0. Not found
                            ' (-1) or at the start (0) leaves the text whole; an empty key also
                            ' gives 0.
                            intFallbackPos = _fallbackInput.IndexOf(sSideKey)
                            If intFallbackPos > 0 Then
                                DetailText = DetailText.Substring(intFallbackPos)
                            End If
                            intFullPos = _fullAddress.IndexOf(sFullKey)
                            If intFullPos > 0 Then
                                LastSearch = LastSearch.Substring(intFullPos)
                            End If
                            ' An empty result falls back to the parsed direction prefix for
                            ' DetailText and the direction suffix for LastSearch.
                            If DetailText.Trim = "" Then
                                DetailText = sDir
                            End If
                            If LastSearch.Trim = "" Then
                                LastSearch = sDirSuf
                            End If
                            sDirRest = ""
                            ' sDirRest is what follows the direction prefix, and is set only when
                            ' DetailText (with a table suffix added) starts with that prefix.
                            ' Example: "N X" with prefix "N" gives "X".
                            If sDir.Trim <> "" Then
                                If (DetailText & StringTable.StringTable.GetString(711854)).IndexOf(sDir) = 0 Then
                                    sDirRest = DetailText.Replace(sDir, "").Trim
                                End If
                            End If
                            ' A non-empty remainder is cut out of both strings, and each gets a
                            ' table-defined lead-in.
                            If sDirRest <> "" Then
                                DetailText = (StringTable.StringTable.GetString(711866) & DetailText.Replace(sDirRest, "")).Trim
                                LastSearch = (StringTable.StringTable.GetString(711872) & LastSearch.Replace(sDirRest, "")).Trim
                            End If

                            ' In every case expat takes the value of sDirRest. It is added to the
                            ' front of _fallbackAddress unless already contained; an empty expat
                            ' is always "contained" because IndexOf("") is 0.
                            expat = ""
                            If (sDirRest = sDirSuf) Then
                                If (sDirRest <> "") Then
                                    expat = sDirRest
                                End If
                            Else
                                expat = sDirRest
                            End If

                            If _fallbackAddress.IndexOf(expat) >= 0 Then

                            Else
                                _fallbackAddress = expat & _fallbackAddress
                            End If

                            ' Staaret always holds a space, so it is non-blank when either part is
                            ' set. The trailing space added to both strings lets a match at the
                            ' very end be removed too.
                            Staaret = sOptDirSuffix & " " & sDirRemoved
                            If Staaret.Trim <> "" Then
                                LastSearch = LastSearch & " "
                                DetailText = DetailText & " "
                                LastSearch = LastSearch.Replace(Staaret, "")
                                DetailText = DetailText.Replace(Staaret, "")

                                ' Progressively shorter suffix forms are removed: first with every
                                ' "E" dropped, then with every "S" dropped. Example: "SE" yields
                                ' "S " & sDirRemoved and then " " & sDirRemoved.
                                If sOptDirSuffix.Trim <> "" Then
                                    sOptDirSuffix = sOptDirSuffix.Replace("E", "")
                                    Staaret = sOptDirSuffix & " " & sDirRemoved
                                    LastSearch = LastSearch.Replace(Staaret, "")
                                    DetailText = DetailText.Replace(Staaret, "")
                                    sOptDirSuffix = sOptDirSuffix.Replace("S", "")
                                    Staaret = sOptDirSuffix & " " & sDirRemoved
                                    LastSearch = LastSearch.Replace(Staaret, "")
                                    DetailText = DetailText.Replace(Staaret, "")
                                    LastSearch = LastSearch.Trim
                                    DetailText = DetailText.Trim

                                End If
                            End If
                            ' The matched name is taken out and then put back at the front,
                            ' preceded by the thoroughfare when one was parsed. A table-defined
                            ' substring is then swapped for another.
                            If DetailText <> "" Then
                                DetailText = DetailText.Replace(BestMatch, "")
                                If Thoroughfare.Trim <> "" Then
                                    DetailText = Thoroughfare & StringTable.StringTable.GetString(711926) & DetailText
                                Else
                                    DetailText = BestMatch & StringTable.StringTable.GetString(711932) & DetailText
                                End If
                                If DetailText <> "" Then
                                    DetailText = DetailText.Replace(StringTable.StringTable.GetString(711938), StringTable.StringTable.GetString(711946))
                                End If
                            End If
                            DetailText = DetailText.Trim
                            LastSearch = LastSearch.Trim
                        Else
                            ' Outside JST, the detail and last-search parts come straight from two
                            ' parse tokens.
                            DetailText = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, StringTable.StringTable.GetString(711952), "")
                            LastSearch = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, StringTable.StringTable.GetString(711964), "")
                        End If

                        ' A city that appears more than once loses only its last copy. Example:
                        ' city "C" in "X C Y C" gives indexes 2 and 6, producing "X C Y ". A city
                        ' seen once or not at all gives equal indexes and no change.
                        If sCity.Trim <> "" Then
                            If DetailText.Trim <> "" Then
                                lind = DetailText.IndexOf(sCity)
                                rind = DetailText.LastIndexOf(sCity)
                                If lind <> rind Then
                                    DetailText = DetailText.Substring(0, rind) & DetailText.Substring(rind + Len(sCity))
                                End If
                            End If
                            If LastSearch.Trim <> "" Then
                                lind = LastSearch.IndexOf(sCity)
                                rind = LastSearch.LastIndexOf(sCity)
                                If lind <> rind Then
                                    LastSearch = LastSearch.Substring(0, rind) & LastSearch.Substring(rind + Len(sCity))
                                End If
                            End If
                        End If
                        ' BestMatch is re-read from a different token. This becomes _districtName
                        ' and the base for the thoroughfare resolution below.
                        BestMatch = DataAccess.SettingsLoader.ExtractTokenValue(sLocStDir, StringTable.StringTable.GetString(711978), "")

                        _districtName = BestMatch
                        ExtraInfo = strDirStrip
                        FirstPart = strStreet

                        ' The JST city override is applied again because FirstPart and ExtraInfo
                        ' were just rewritten from strStreet and strDirStrip.
                        If BuildingNumber = "JST" Then
                            If sCity = StringTable.StringTable.GetString(712014) Then
                                FirstPart = _primaryZoneDefault
                                ExtraInfo = _bindingText
                            End If
                        End If

                        ' A thoroughfare found by FindListItem becomes BestMatch. Otherwise
                        ' ParseDongSegment splits it, and a non-empty second segment replaces
                        ' BestMatch. The previous BestMatch is kept in _postalCode when it differs
                        ' from that segment.
                        If sThrfare.Trim <> "" Then
                            bBoolean = False
                            FindListItem(sThrfare, bBoolean)
                            If bBoolean Then
                                BestMatch = sThrfare
                            Else
                                sBefo = ""
                                sBefo2 = ""
                                iSts = 0
                                _postalCode = ""
                                sBeforeSub = BestMatch
                                ParseDongSegment(sThrfare, sBefo, sBefo2, iSts)
                                If sBefo2 <> "" Then
                                    BestMatch = sBefo2
                                    If (sBeforeSub.Trim <> sBefo2) Then
                                        _postalCode = sBeforeSub
                                        BestMatch = sBefo2
                                    End If
                                Else
                                    BestMatch = sBeforeSub
                                End If
                            End If
                        Else
                        End If

                        ' The cross-street text starts from InputText with _fallbackAddress added
                        ' on, unless it already contains it. At session level 1 under JST, the
                        ' fallback address alone is used.
                        If Not (InputText.Trim = "" And _fallbackAddress.Trim = "") Then
                            strIntPrefix = InputText.Trim

                            If _fallbackAddress.Trim <> "" And Monitoring.SessionState.Level = 1 And BuildingNumber = "JST" Then
                                strIntPrefix = _fallbackAddress.Trim
                            Else
                                If strIntPrefix.IndexOf(_fallbackAddress) >= 0 Then

                                Else
                                    strIntPrefix = strIntPrefix & _fallbackAddress
                                End If
                            End If

                            beg = -1
                            strOPT_DIR_SUFFIX_INDEX = 0
                            OPT_DIR_SUFFIX_START = -1
                            ends = 0
                            length = strIntPrefix.Length

                            If strIntPrefix.Trim <> "" Then

                                ' The position of the rebuilt detail (BestMatch, then the rest) is
                                ' looked up. If that fails, "BestMatch sDirSuff" is tried, and on
                                ' success it becomes DetailText, with sDirExtra appended when
                                ' present.
                                If DetailText.Trim <> "" Then
                                    strTemp = DetailText
                                    If strTemp <> "" Then
                                        strTemp = strTemp.Replace(BestMatch, "").Trim
                                        strTemp = BestMatch & " " & strTemp.Trim
                                    End If
                                    OPT_DIR_SUFFIX_START = strIntPrefix.IndexOf(strTemp)
                                End If

                                If OPT_DIR_SUFFIX_START < 0 And sDirSuff <> "" Then
                                    DirSuffTmp = BestMatch & " " & sDirSuff
                                    OPT_DIR_SUFFIX_START = strIntPrefix.IndexOf(DirSuffTmp)
                                    If OPT_DIR_SUFFIX_START >= 0 Then
                                        If sDirExtra <> "" Then
                                            DirSuffTmp = DirSuffTmp & " " & sDirExtra
                                        End If
                                        DetailText = DirSuffTmp
                                    End If
                                End If

                                ' When LastSearch is not found in the prefix, a city-free copy is
                                ' tried, and it replaces LastSearch only if that copy is found.
                                If LastSearch.Trim <> "" Then
                                    beg = strIntPrefix.IndexOf(LastSearch)
                                    If beg < 0 Then
                                        sRunStreet = LastSearch.Replace(sCity, "")
                                        beg = strIntPrefix.IndexOf(sRunStreet)
                                        If beg < 0 Then
                                        Else
                                            LastSearch = sRunStreet
                                        End If
                                    End If
                                End If

                                ends = 0
                                If OPT_DIR_SUFFIX_START < 0 Then
                                    If strOPT_DIR_SUFFIX_INDEX > 0 Then
                                        ends = beg + LastSearch.Length
                                    Else
                                        ends = 0
                                    End If

                                Else
                                    ends = OPT_DIR_SUFFIX_START + DetailText.Length

                                End If

                            End If

                            idx2 = -1
                            OPT_DIR_SUF = ""
                            ' missdirx is the text ahead of LastSearch, because Mid is 1-based and
                            ' takes idx2 characters. Example: "N MAIN ST ELM AVE" with LastSearch
                            ' "ELM AVE" gives idx2 10 and missdirx "N MAIN ST ". An empty
                            ' LastSearch gives idx2 0 and no missdirx.
                            idx2 = strIntPrefix.IndexOf(LastSearch)
                            missdirx = ""

                            If idx2 > 0 Then
                                missdirx = Mid(strIntPrefix, 1, idx2)
                            End If
                            ' Only with two or more leading characters are direction-suffix forms
                            ' removed from missdirx. Each form has one more table character or a
                            ' trailing "S" dropped. OPT_DIR_SUF keeps the last form found so the
                            ' prefix can lose it too.
                            If idx2 > 1 Then

                                If missdirx.Trim <> "" Then
                                    temp = sOptDirSuffix & " " & sDirRemoved
                                    missdirx = missdirx.Replace(temp, "")
                                    If missdirx.Trim <> "" Then

                                        If sOptDirSuffix.Trim <> "" Then
                                            sOptDirSuffix = sOptDirSuffix.Replace(StringTable.StringTable.GetString(712080), "")
                                            temp = sOptDirSuffix & " " & sDirRemoved

                                            If missdirx.IndexOf(temp) >= 0 Then
                                                OPT_DIR_SUF = temp
                                            End If

                                            missdirx = missdirx.Replace(temp, "").Trim

                                            If sOptDirSuffix.Trim <> "" Then
                                                sOptDirSuffix = sOptDirSuffix.Replace(StringTable.StringTable.GetString(712094), "")
                                                temp = sOptDirSuffix & " " & sDirRemoved
                                                If missdirx.IndexOf(temp) >= 0 Then
                                                    OPT_DIR_SUF = temp
                                                End If
                                                missdirx = missdirx.Replace(temp, "")

                                                If sOptDirSuffix.Trim <> "" Then
                                                    If Mid(sOptDirSuffix, sOptDirSuffix.Length, 1) = "S" Then
                                                        sOptDirSuffix = Mid(sOptDirSuffix, 1, sOptDirSuffix.Length - 1)
                                                    End If
                                                    temp = sOptDirSuffix & " " & sDirRemoved
                                                    If missdirx.IndexOf(temp) >= 0 Then
                                                        OPT_DIR_SUF = temp
                                                    End If
                                                    missdirx = missdirx.Replace(temp, "")

                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' Whatever is left in front of LastSearch is cut from the prefix,
                            ' followed by the suffix form, the removed-direction text and the side
                            ' input.
                            If missdirx.Trim <> "" Then
                                If strIntPrefix.Trim <> "" Then
                                    If missdirx <> "" Then
                                        strIntPrefix = strIntPrefix.Replace(missdirx, "").Trim
                                    End If
                                End If
                            End If

                            If OPT_DIR_SUF.Trim <> "" Then
                                If strIntPrefix.Trim <> "" Then
                                    If OPT_DIR_SUF <> "" Then
                                        strIntPrefix = strIntPrefix.Replace(OPT_DIR_SUF, "").Trim
                                    End If
                                End If
                            End If

                            If sDirRemoved.Trim <> "" Then
                                If strIntPrefix.Trim <> "" Then
                                    If (sDirRemoved <> "") Then
                                        strIntPrefix = strIntPrefix.Replace(sDirRemoved, "").Trim
                                    End If
                                End If
                            End If

                            If _fallbackInput.Trim <> "" Then
                                strIntPrefix = strIntPrefix.Replace(_fallbackInput, "").Trim
                            End If

                            ' Each pair of table-defined intersection keywords removes its own
                            ' table-defined filler text before the keyword itself is stripped.
                            If sIntersection = StringTable.StringTable.GetString(712122) Or sIntersection = StringTable.StringTable.GetString(712130) Then
                                strIntPrefix = strIntPrefix.Replace(StringTable.StringTable.GetString(712140), "")
                                strIntPrefix = strIntPrefix.Replace(StringTable.StringTable.GetString(712160), "")
                            End If
                            If sIntersection = StringTable.StringTable.GetString(712176) Or sIntersection = StringTable.StringTable.GetString(712184) Then
                                strIntPrefix = strIntPrefix.Replace(StringTable.StringTable.GetString(712194), "")
                            End If
                            If sIntersection = StringTable.StringTable.GetString(712204) Or sIntersection = StringTable.StringTable.GetString(712212) Then
                                strIntPrefix = strIntPrefix.Replace(StringTable.StringTable.GetString(712222), "")
                            End If
                            If sIntersection.Trim <> "" Then
                                strIntPrefix = strIntPrefix.Replace(sIntersection, "").Trim
                                ' After the keyword is removed, a table-defined two-character lead
                                ' is dropped, but only when more than three characters remain.
                                If strIntPrefix.Length > 3 And strIntPrefix.Substring(0, 2).Equals(StringTable.StringTable.GetString(712232)) Then
                                    strIntPrefix = strIntPrefix.Substring(2).Trim
                                End If
                            End If

                            ' This is a single pass of double-space collapsing, so a run of three
                            ' spaces still leaves two. The trailing space keeps end-of-string
                            ' replacements symmetric.
                            strIntPrefix = (strIntPrefix.Replace("  ", " ").Trim) & " "

                            strUp2 = strIntPrefix
                            strUp1 = strUp2
                            ' The last copies of DetailText and then LastSearch are passed through
                            ' RemoveLastOccurrence before spacing is normalized again.
                            strUp2 = RemoveLastOccurrence(strUp2, DetailText)
                            strUp2 = RemoveLastOccurrence(strUp2, LastSearch)
                            strIntPrefix = (strUp2.Replace("  ", " ").Trim) & " "

                            ' For the LocByStreetname action, the trimmed prefix is the formatted
                            ' address. Other actions also strip the detail, matched name and
                            ' last-search parts, with and without the city.
                            If Monitoring.SessionState.ActionName = "LocByStreetname" Then
                                FormattedAddress = strIntPrefix
                            Else

                                If DetailText.Trim <> "" Then
                                    strIntPrefix = strIntPrefix.Replace(DetailText, "").Trim
                                End If

                                If BestMatch.Trim <> "" Then
                                    strIntPrefix = strIntPrefix.Replace(BestMatch, "").Trim
                                End If

                                pat3 = LastSearch

                                If pat3.Trim <> "" Then
                                    strIntPrefix = strIntPrefix.Replace(pat3, "").Trim
                                End If

                                If sCity.Trim <> "" Then
                                    pat3 = pat3.Replace(sCity, "")
                                    If pat3.Trim <> "" Then
                                        strIntPrefix = strIntPrefix.Replace(pat3, "").Trim
                                    End If
                                End If

                                If strIntPrefix.Trim <> "" Then
                                    strIntPrefix = strIntPrefix.Replace("RD RD", "")
                                End If
                                ' An existing FormattedAddress, which may be left from an earlier
                                ' call or pass since it is never cleared here, is kept. It is only
                                ' re-spaced.
                                If FormattedAddress.Trim = "" Then
                                    FormattedAddress = strIntPrefix
                                End If
                                FormattedAddress = (FormattedAddress.Replace("  ", " ").Trim) & " "
                            End If

                            ' CurrentAddress is the detail without the matched name. A _postalCode
                            ' different from BestMatch is also removed from both CurrentAddress
                            ' and DetailText.
                            If DetailText.Trim <> "" Then
                                CurrentAddress = DetailText.Replace(BestMatch, "").Trim
                                If _postalCode <> BestMatch Then
                                    CurrentAddress = CurrentAddress.Replace(_postalCode, "").Trim
                                    DetailText = DetailText.Replace(_postalCode, "").Trim
                                End If
                            End If

                            strLastPart = LastSearch
                            strDetailPart = DetailText
                            If strLastPart.Trim <> "" Then
                                If sCity.Trim <> "" Then
                                    strLastPart = LastSearch.Replace(sCity, "")
                                    strLastPart = strLastPart.Replace(StringTable.StringTable.GetString(712324), "")
                                End If
                            End If
                            If strDetailPart.Trim <> "" Then
                                If sCity.Trim <> "" Then
                                    strDetailPart = DetailText.Replace(sCity, "")
                                    strDetailPart = strDetailPart.Replace(StringTable.StringTable.GetString(712330), "")
                                End If
                            End If

                            ' When leading text remained before LastSearch, it is moved to the
                            ' front: city plus that text, a table separator, then the formatted
                            ' address with both removed.
                            If missdirx.Trim <> "" Then
                                sCityPrefix = sCity & missdirx
                                If FormattedAddress.Trim <> "" Then
                                    If missdirx.Trim <> "" Then
                                        FormattedAddress = FormattedAddress.Replace(missdirx, "").Trim
                                    End If
                                End If
                                If FormattedAddress.Trim <> "" Then
                                    If sCity.Trim <> "" Then
                                        FormattedAddress = FormattedAddress.Replace(sCity, "").Trim
                                    End If
                                End If
                                FormattedAddress = (sCityPrefix.Trim & StringTable.StringTable.GetString(712336) & FormattedAddress).Trim
                            End If

                            ' A table-defined lead-in followed by the city is swapped for a
                            ' table-defined replacement in both parts.
                            If sCity.Trim <> "" Then
                                If LastSearch.Trim <> "" Then
                                    LastSearch = LastSearch.Replace(StringTable.StringTable.GetString(712342) & sCity, StringTable.StringTable.GetString(712348)).Trim
                                End If
                                If DetailText.Trim <> "" Then
                                    DetailText = DetailText.Replace(StringTable.StringTable.GetString(712354) & sCity, StringTable.StringTable.GetString(712360)).Trim
                                End If
                            End If

                            ' Only a result reached without the delayed retry ends the call here.
                            ' Otherwise the next category token is tried, and the outputs from
                            ' this pass stay in place if no later pass overwrites them.
                            If bFound Then
                                Exit Sub
                            End If
                        Else
                        End If
                    End If
                End If

            Next

        End Sub

    End Module
End Namespace

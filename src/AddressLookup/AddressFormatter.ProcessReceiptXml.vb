' Takes one order XML, either fetched from the connection manager or passed in by the caller, and
' parses its tagged fields into module-level state shared with the other AddressFormatter members.
' Several filters can stop processing early: session print settings, a UnitNumber lookup, the
' 20-slot exception list, and an existing matching row. One branch updates two rows keyed by
' serial number, refreshes the order form, and returns. Otherwise the address is resolved through
' NormalizeAddress, ResolveAddress or ProcessInput, the fallback text is merged into
' FormattedAddress, and SubmitSalesVoucher runs. RunSqlStatement receives the raw, unreplaced text
' at several exits.
Imports ApplicationExit
Imports DataAccess
Imports DataAccess.Connections
Imports Monitoring

Namespace AddressLookup
Partial Module AddressFormatter
    ''' <summary>
    ''' The attribute stops the JIT from inlining this method, so it always keeps its own stack
    ''' frame.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Public Sub ProcessReceiptXml(useGivenXml As Boolean, orderXml As String)
        ' Any failing statement is skipped and execution resumes at the next line, so variables
        ' keep whatever was assigned before the failure.
        On Error Resume Next
        ' When instant print is nonzero or OperationType is 1, processing goes on only if
        ' UsePrinterSave is 1; for example, UseInstantPrint 2 with UsePrinterSave 0 returns at
        ' once.
        If SessionState.UseInstantPrint <> 0 Or SessionState.OperationType = 1 Then
            If SessionState.UsePrinterSave = 1 Then
            Else
                Exit Sub
            End If
        End If
        Dim isAddressOk, isConverted As Boolean
        Dim InsertCount As Integer
        Dim strSQL_1, strTemp, strGusukAddress2, strGusukAddress1, strSQL_2 As String
        Dim strXmlData As String = ""

        ' With useGivenXml False the XML is fetched from the connection manager. With useGivenXml True the caller's
        ' text in orderXml is used.
        If useGivenXml = False Then
            strXmlData = SessionState.ConnectionManager.GetDataXml()
        Else
            strXmlData = orderXml
        End If

        ' These early returns happen before ResetState, so the previous order's fields stay
        ' untouched.
        If strXmlData = StringTable.StringTable.GetString(715810) Then
            Exit Sub
        End If

        If strXmlData = "" Then
            Exit Sub
        End If
        orderXml = ""
        ' MatchStage starts at 0 so that the check after ProcessInput can tell whether that call
        ' advanced it.
        MatchStage = 0
        If strXmlData = "" Then strXmlData = SessionState.NetXml

        ResetState()
        ' orderXml is passed ByVal, so overwriting it does not affect the caller. orderXml and StreetName keep
        ' the raw text from before the replacement below, and later RunSqlStatement calls receive
        ' that raw copy.
        orderXml = strXmlData
        StreetName = orderXml

        If strXmlData <> "" Then
            strXmlData = strXmlData.Replace(StringTable.StringTable.GetString(715870), StringTable.StringTable.GetString(715876))
        End If

        ' PendingText gets the text after replacement, while StreetName keeps it as received.
        PendingText = strXmlData

        MainAddress = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(715882))
        DefaultAddress = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(715894))
        SearchToken = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(715908))
        ' Val reads only leading digits after trimming, so "12ab" gives 12 and text with no
        ' leading digits gives 0; the result goes into the duplicate-check query.
        _lastRowId = Val(SearchToken.Replace(StringTable.StringTable.GetString(715924), "").Trim)

        PreviousQuery = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(715930))
        ComparedValue = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(715944))
        _fullAddress = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(715962))
        _fallbackInput = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(715984))
        _fallbackAddress = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(716008))
        _legacyCode = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(716022))
        _serialNumber = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(716044))
        _buildingCode = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(716062))

        If DefaultAddress <> "" Then
            ' This step and the one after it strip each address out of the other; for example,
            ' DefaultAddress "X 101" and fallback "101" leave the fallback as "101" and turn
            ' DefaultAddress into "X ".
            _fallbackAddress = _fallbackAddress.Replace(DefaultAddress, "")
        End If

        ' _prefixText is taken again whenever _fallbackAddress is extended further down.
        _prefixText = _fallbackAddress
        ' The print thread starts before any of the filters below, so it runs even for orders that
        ' return early.
        If SessionState.StartPrintThread Then
            Dim Thn As Threading.Thread
            Thn = My.Forms.frm_E상점주문지도포함_POS.CreatePrintThread()
            Thn.Start()
        End If
        If _fallbackAddress.Trim = "" Then
        Else
            DefaultAddress = DefaultAddress.Replace(_fallbackAddress, "")
        End If

        ' String.IndexOf returns 0 for an empty search string, so an empty DefaultAddress also
        ' clears _legacyCode.
        If _legacyCode.IndexOf(DefaultAddress) < 0 Then
        Else
            _legacyCode = ""
        End If

        _cityName = ""
        InputText = ""

        BuildingNumber = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(716082))
        UnitNumber = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(716100))
        _extraNote = ""

        Dim strFound, strCheckSQL As String
        ' Only the first two characters of UnitNumber, with a table string appended, are compared;
        ' on a match the order is dropped if the database already holds exactly this UnitNumber.
        If Mid(UnitNumber + StringTable.StringTable.GetString(716120), 1, 2) = StringTable.StringTable.GetString(716130) Then
            strCheckSQL = ""
            strCheckSQL = StringTable.StringTable.GetString(716138)
            strCheckSQL += StringTable.StringTable.GetString(716176)
            ' Doubling single quotes keeps the value inside the SQL literal; for example, a'b
            ' becomes a''b.
            strCheckSQL += StringTable.StringTable.GetString(716212) + UnitNumber.Replace("'", "''") + StringTable.StringTable.GetString(716250)
            strFound = SqlConnections.DbConnection1.GetOneValue(strCheckSQL)

            If strFound = UnitNumber Then
                Exit Sub
            End If
        End If

        If _buildingCode <> "" Then
            _buildingCode = _buildingCode.Replace(StringTable.StringTable.GetString(716294), "").Trim
        End If

        InsertCount = 0
        Dim nArrInsert As Integer
        ' g_POS예외목록 is read as exactly 20 slots and blank slots are ignored. A trimmed match on
        ' BuildingNumber means the order is already pending.
        For nArrInsert = 0 To 19

            If SessionState.g_POS예외목록(nArrInsert).Trim = "" Then

            ElseIf SessionState.g_POS예외목록(nArrInsert).Trim = BuildingNumber.Trim _
            And SessionState.g_POS예외목록(nArrInsert).Trim <> "" Then
                ' InsertCount acts as a found flag, and Exit For stops at the first hit, so it is
                ' only ever 0 or 1.
                InsertCount = InsertCount + 1
                Exit For
            End If

        Next
        If InsertCount > 0 Then
            Exit Sub
        End If

        SettingsLoader.ResetState2()
        strGusukAddress1 = ""
        strGusukAddress2 = ""
        isConverted = False
        BestMatch = ""
        CurrentAddress = ""
        FormattedAddress = ""
        SecondaryAddress = ""
        FirstPart = ""
        ExtraInfo = ""
        LastSearch = ""
        DetailText = ""
        NoteText = ""

        Dim strGusuk1, strGusuk2 As String
        Dim nFirstIdx As Long
        Dim strFindSQL1 As String
        Dim nSecondIdx As Long
        Dim strFindSQL2, strUpdateSQL1, secStrDate, strUpdateSQL2 As String

        ' The two extra tags are normalized into _primaryZoneDefault and _bindingText, which are
        ' later copied into FirstPart and ExtraInfo when BuildingNumber equals the matching table
        ' string.
        If BuildingNumber = StringTable.StringTable.GetString(716302) And SessionState.PrintNonOrders Then
            strGusuk1 = ""
            strGusuk2 = ""
            strGusuk1 = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(716326))
            strGusuk2 = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(716344))
            strGusukAddress1 = ValueConverter.Normalize(strGusuk1)
            strGusukAddress2 = ValueConverter.Normalize(strGusuk2)
            isConverted = True
            _primaryZoneDefault = strGusukAddress1
            _bindingText = strGusukAddress2
        Else
            ' With UseInstantPrint 1, only one BuildingNumber value gets past this point.
            If SessionState.UseInstantPrint = 1 Then
                If BuildingNumber = StringTable.StringTable.GetString(716362) Then
                Else
                    Exit Sub
                End If
            End If

            If BuildingNumber = StringTable.StringTable.GetString(716376) And Not SessionState.PrintNonOrders Then
                BuildingNumber = StringTable.StringTable.GetString(716400)
                ' _prefixText is refreshed right after, so it includes the appended text.
                _fallbackAddress += StringTable.StringTable.GetString(716416)
                _prefixText = _fallbackAddress
            End If

            ' This branch always ends in Exit Sub, so these orders never reach address resolution.
            ' _buildingCode is re-read here as the raw tag, without the trimming applied earlier.
            If SessionState.UsePrinterSave = 1 And BuildingNumber = StringTable.StringTable.GetString(716426) Then
                _prefixText = _fallbackAddress
                _serialNumber = ""
                _serialNumber = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(716440))
                _buildingCode = ValueConverter.Parsing_Tag(strXmlData, StringTable.StringTable.GetString(716458))
                ' The length test is on the replaced text, but RunSqlStatement gets the raw copy.
                If strXmlData.Length > 50 Then
                    RunSqlStatement(orderXml)
                End If

                If _serialNumber.Trim <> "" Then
                    strFindSQL1 = ""
                    strFindSQL1 += StringTable.StringTable.GetString(716478)
                    strFindSQL1 += StringTable.StringTable.GetString(716552) + SessionState.BranchCode _
                        + StringTable.StringTable.GetString(716570) + SessionState.Title _
                        + StringTable.StringTable.GetString(716604) + _buildingCode.Replace("'", "''") _
                        + StringTable.StringTable.GetString(716654) + _serialNumber.Replace("'", "''") _
                        + StringTable.StringTable.GetString(716704)
                    nFirstIdx = 0
                    ' The query result is prefixed with a table string and passed through CLng. If
                    ' the conversion fails, nFirstIdx keeps the 0 set just before and the updates
                    ' are skipped.
                    nFirstIdx = CLng(StringTable.StringTable.GetString(716826) + SqlConnections.DbConnection1.GetOneValue(strFindSQL1))

                    If nFirstIdx > 0 Then
                        strUpdateSQL1 = StringTable.StringTable.GetString(716832)
                        strUpdateSQL1 += StringTable.StringTable.GetString(716878) + _serialNumber.Replace("'", "''") + StringTable.StringTable.GetString(716992)
                        strUpdateSQL1 += StringTable.StringTable.GetString(717002) + CStr(nFirstIdx) + StringTable.StringTable.GetString(717044)
                        ' ExecuteSQL returning -1 only raises a critical message box; the second
                        ' lookup still runs.
                        If SqlConnections.DbConnection1.ExecuteSQL(strUpdateSQL1) <> -1 Then
                        Else
                            MsgBox(StringTable.StringTable.GetString(717058), MsgBoxStyle.Critical)
                        End If

                        strFindSQL2 = ""
                        strFindSQL2 += StringTable.StringTable.GetString(717098)
                        ' The second lookup filters on nFirstIdx, so it depends on the row found
                        ' by the first.
                        strFindSQL2 += StringTable.StringTable.GetString(717164) + SessionState.BranchCode _
                            + StringTable.StringTable.GetString(717182) + SessionState.Title _
                            + StringTable.StringTable.GetString(717218) + CStr(nFirstIdx) _
                            + StringTable.StringTable.GetString(717260) + _serialNumber.Replace("'", "''") _
                            + StringTable.StringTable.GetString(717318)
                        nSecondIdx = 0
                        nSecondIdx = CLng(StringTable.StringTable.GetString(717356) + SqlConnections.DbConnection1.GetOneValue(strFindSQL2))

                        If nSecondIdx > 0 Then
                            strUpdateSQL2 = StringTable.StringTable.GetString(717362)
                            strUpdateSQL2 += StringTable.StringTable.GetString(717404) + _serialNumber.Replace("'", "''") + StringTable.StringTable.GetString(717532)
                            strUpdateSQL2 += StringTable.StringTable.GetString(717542) + _serialNumber.Replace("'", "''") + StringTable.StringTable.GetString(717664)
                            strUpdateSQL2 += StringTable.StringTable.GetString(717674) + CStr(nSecondIdx) + StringTable.StringTable.GetString(717710)
                            If SqlConnections.DbConnection1.ExecuteSQL(strUpdateSQL2) <> -1 Then
                            Else
                                MsgBox(StringTable.StringTable.GetString(717724), MsgBoxStyle.Critical)
                            End If
                        End If

                        ' After the updates, the state is reset, a fixed statement runs, and the
                        ' database time is passed to the form's two methods in this order.
                        ' DoEvents then lets the UI handle pending messages before the method
                        ' returns.
                        ResetState()
                        SqlConnections.DbConnection1.ExecuteSQL(StringTable.StringTable.GetString(717764))
                        secStrDate = SqlConnections.DbConnection1.GetSqlDateTime2()
                        My.Forms.frm_E상점주문지도포함_POS.전표Push2015(secStrDate)
                        My.Forms.frm_E상점주문지도포함_POS.전표_접수내역다시보기_20170720()
                        Application.DoEvents()
                    End If
                End If

                Exit Sub
            End If
        End If

        ' This keeps Replace and Trim below working on a string instead of Nothing.
        If DefaultAddress Is Nothing Then
            DefaultAddress = ""
        End If
        DefaultAddress = DefaultAddress.Replace(StringTable.StringTable.GetString(717926), StringTable.StringTable.GetString(717934)).Trim

        InputText = DefaultAddress

        ' A MainAddress longer than 8 characters is kept only if it starts with one of three table
        ' strings. Shorter values pass unchecked, so a 9-character value with another first
        ' character is cleared and stops at the next check.
        If MainAddress.Length > 8 Then
            If Mid(MainAddress, 1, 1) = StringTable.StringTable.GetString(717940) Or Mid(MainAddress, 1, 1) = StringTable.StringTable.GetString(717946) Or Mid(MainAddress, 1, 1) = StringTable.StringTable.GetString(717952) Then
            Else
                MainAddress = ""
            End If
        Else
        End If

        If MainAddress = "" Or DefaultAddress = "" Then
            If strXmlData.Length > 50 Then
                ' The suffix is appended to the raw text only when the replaced text is longer
                ' than 50 characters.
                RunSqlStatement(orderXml + StringTable.StringTable.GetString(717958))
            End If

            Exit Sub
        End If

        strSQL_1 = ""
        strSQL_1 += StringTable.StringTable.GetString(717984)
        strSQL_1 += StringTable.StringTable.GetString(718068) + SessionState.BranchCode _
            + StringTable.StringTable.GetString(718086) + SessionState.Title _
            + StringTable.StringTable.GetString(718120)
        strSQL_1 += StringTable.StringTable.GetString(718214) + MainAddress.Replace(StringTable.StringTable.GetString(718340), "").Replace("'", "''") + StringTable.StringTable.GetString(718346)
        ' The query matches on branch, title, MainAddress with one table string removed, and
        ' _lastRowId. Any non-empty result means the order is already recorded, so a message shows
        ' both addresses and processing stops.
        strSQL_1 += StringTable.StringTable.GetString(718362) + CStr(_lastRowId) + StringTable.StringTable.GetString(718410)

        strSQL_2 = ""
        strSQL_2 = SqlConnections.DbConnection1.GetOneValue(strSQL_1)

        If strSQL_2 <> "" Then
            MsgBox(StringTable.StringTable.GetString(718426) + MainAddress + StringTable.StringTable.GetString(718494) + DefaultAddress)
            Exit Sub
        End If

        SettingsLoader.BatchName = InputText
        SettingsLoader.IsEnabled = False
        If SettingsLoader.IsEnabled Then
        Else
            If MainAddress <> "" Or DefaultAddress <> "" Then
            Else
                RunSqlStatement(StreetName + StringTable.StringTable.GetString(718512))
                Exit Sub
            End If
        End If

        strTemp = ""
        _houseText = ""
        isAddressOk = False
        NormalizeAddress(isAddressOk)

        ' If NormalizeAddress leaves any of FirstPart, ExtraInfo or BestMatch empty, one of two
        ' fallbacks runs: the preset parts with ResolveAddress and MatchStage forced to 4, or
        ' ProcessInput.
        If FirstPart <> "" And ExtraInfo <> "" And BestMatch <> "" Then
        Else
            If BuildingNumber = StringTable.StringTable.GetString(718538) Then
                FirstPart = _primaryZoneDefault
                ExtraInfo = _bindingText
                ResolveAddress()
                MatchStage = 4
            Else
                _isFinished = False
                ProcessInput()

                If MatchStage = 0 Then
                    ' A MainAddress of only spaces passes the earlier empty check but trims to ""
                    ' here, so the raw text is recorded and processing stops.
                    If MainAddress.Trim = "" Then
                        RunSqlStatement(StreetName)
                        Exit Sub
                    End If
                Else
                End If
            End If
        End If

        ' Applied after resolution, this overrides whatever resolution put in FirstPart and
        ' ExtraInfo for this BuildingNumber value.
        If BuildingNumber = StringTable.StringTable.GetString(718562) Then
            FirstPart = _primaryZoneDefault
            ExtraInfo = _bindingText
        End If

        If MainAddress = "" Or InputText = "" Then
            SubmitSalesVoucher()
        Else
            If MatchStage = 1 Then

                ' An empty DetailText gives IndexOf 0 and skips this path. Because IndexOf is
                ' 0-based and Mid is 1-based, Mid with length nDetailPos takes exactly the
                ' characters before DetailText; for example, DetailText found at 11 yields the
                ' first 11 characters.
                If InputText.IndexOf(DetailText) > 8 Then
                    Dim nDetailPos As Integer
                    Dim strHeadText As String
                    nDetailPos = InputText.IndexOf(DetailText)
                    strHeadText = Mid(InputText + StringTable.StringTable.GetString(718586), 1, nDetailPos)
                    strHeadText = strHeadText.Replace(LastSearch, "")
                    strHeadText = strHeadText.Replace(DetailText, "")
                    If _fallbackAddress.Trim <> "" Then

                        FormattedAddress = strHeadText.Trim + FormattedAddress

                        If _fallbackAddress.Trim <> "" Then

                            ' Any occurrence of the fallback is removed and it is appended once at
                            ' the end; for example, "X 101 Y" with fallback "101" becomes "X
                            ' Y101".
                            FormattedAddress = FormattedAddress.Replace(_fallbackAddress, "") + _fallbackAddress

                        End If
                    End If

                Else
                    ' With a fallback present and UsePrinterSave 1, FormattedAddress is left as
                    ' resolution produced it.
                    If _fallbackAddress.Trim <> "" And SessionState.UsePrinterSave = 1 Then

                    Else
                        If _fallbackAddress.Trim <> "" Then
                            FormattedAddress = FormattedAddress.Replace(_fallbackAddress, "") + _fallbackAddress
                        End If
                    End If
                End If
            Else
                ' Moving the fallback is also skipped when both strings match after one table
                ' string is removed from each.
                If _fallbackAddress.Trim <> "" And SessionState.UsePrinterSave = 1 Then
                ElseIf FormattedAddress.Replace(StringTable.StringTable.GetString(718644), "") = _fallbackAddress.Replace(StringTable.StringTable.GetString(718650), "") Then
                Else
                    If _fallbackAddress.Trim <> "" Then
                        FormattedAddress = FormattedAddress.Replace(_fallbackAddress, "") + _fallbackAddress
                    End If
                End If
            End If

            If FormattedAddress.Trim <> "" Then
                If _houseText.Trim <> "" Then
                    ' _houseText is removed from the final address only when both it and the
                    ' address are non-blank.
                    FormattedAddress = FormattedAddress.Replace(_houseText, "").Trim
                End If
            End If

            SubmitSalesVoucher()
        End If

        ' After the voucher, long raw text that contains a particular table string is also
        ' recorded with a suffix.
        If StreetName.Length > 20 Then
            If StreetName.IndexOf(StringTable.StringTable.GetString(718656)) >= 0 Then
                RunSqlStatement(StreetName + StringTable.StringTable.GetString(718674))
            End If
        End If
    End Sub


End Module
End Namespace

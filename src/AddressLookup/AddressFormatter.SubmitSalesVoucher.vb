Imports Monitoring
Imports DataAccess
Imports DataAccess.Connections
Imports DeliveryConfig
Imports Accounting

Namespace AddressLookup
Partial Module AddressFormatter

    Public Sub SubmitSalesVoucher()

        Dim nSEQ As Long
        Dim msg As String

        On Error Resume Next
        _lastTick = 0
        RegionName = SessionState.LastResult & StringTable.GetString(712412) & Val(SearchToken.Replace(StringTable.GetString(712426), "")) & StringTable.GetString(712432)
        CurrentAddress = CurrentAddress.Replace(StringTable.GetString(712440), "").Trim
        If CurrentAddress = "" And BestMatch = "" And Not SessionState.출처접수여부 And ConnectionConfig.RetryCount = 0 Then
            CurrentAddress = InputText
        End If
        If CurrentAddress.Trim <> "" Then
            CurrentAddress = CurrentAddress.Replace(_prefixText, "")
        End If

        SessionState.queryText = StringTable.GetString(712448)
        SessionState.queryText = SessionState.queryText & StringTable.GetString(712532) & SessionState.Title & StringTable.GetString(712564) & SessionState.BranchCode & StringTable.GetString(712594)
        SessionState.queryText &= StringTable.GetString(712604)
        SessionState.queryText &= StringTable.GetString(712696)
        SessionState.queryText &= StringTable.GetString(712738)
        msg = SqlConnections.Database.GetOneValue(SessionState.queryText)

        SessionState.queryText = StringTable.GetString(712782)
        SessionState.queryText = SessionState.queryText & StringTable.GetString(712866) & SessionState.Title & StringTable.GetString(712898) & SessionState.BranchCode & StringTable.GetString(712928)
        SessionState.queryText &= StringTable.GetString(712938)
        SessionState.queryText &= StringTable.GetString(713030)
        SessionState.queryText &= StringTable.GetString(713072)
        nSEQ = CLng(Val(SqlConnections.Database.GetOneValue(SessionState.queryText)))

        If msg <> _callStatus Or msg = _callStatus And nSEQ <> _lastRowId And _lastRowId > 0 Then
            Dim sql As String
            Dim 고객전번 As String
            Dim CtiNum As Integer
            Dim GotNumber As Integer
            Dim v_now As String
            Dim nCallNum As Long
            Dim loc As Integer
            Dim loc_str As String
            Dim tmp_str As String
            Dim isBuilt As Boolean
            Dim baseFee As Long
            Dim adjustedFee As Long
            Dim 기사지급 As Long
            Dim 기사지급UpdateNum As Long
            Dim TypeText As String
            Dim cityFound As Boolean
            Dim note As String
            Dim zoneLabel As String

            sql = ""
            고객전번 = ""
            CtiNum = 0
            GotNumber = 0

            v_now = SqlConnections.Database.GetSqlDateTime2()

            If SearchToken.Trim <> "" Then
                SearchToken = SearchToken.Replace(StringTable.GetString(713116), "")
            End If
            nCallNum = CLng(Val(SearchToken))

            CurrentAddress = CurrentAddress.Trim
            If CurrentAddress.Length > 0 Then
                If Mid(CurrentAddress, 1, 1) = StringTable.GetString(713122) Then
                    Mid(CurrentAddress, 1, 1) = StringTable.GetString(713128)
                    CurrentAddress = CurrentAddress.Trim
                End If
            End If

            If LastSearch.Trim = StringTable.GetString(713134) Then
                LastSearch = StringTable.GetString(713178)
            End If

            If BestMatch <> "" Then
                loc_str = CurrentAddress
                loc = -1
                On Error Resume Next
                loc = loc_str.IndexOf(BestMatch.Trim & StringTable.GetString(713200))
                If loc = 0 Then
                    loc_str = Mid(loc_str & StringTable.GetString(713206), BestMatch.Length + 1, loc_str.Trim.Length - BestMatch.Length).Trim
                End If

                loc = loc_str.IndexOf(BestMatch.Trim & StringTable.GetString(713222))
                If loc = 0 Then
                    loc_str = Mid(loc_str & StringTable.GetString(713228), BestMatch.Length + 1, loc_str.Trim.Length - BestMatch.Length).Trim
                End If

                loc = loc_str.IndexOf(BestMatch.Trim & StringTable.GetString(713244))
                If loc = 0 Then
                    loc_str = Mid(loc_str & StringTable.GetString(713250), BestMatch.Length + 1, loc_str.Trim.Length - BestMatch.Length).Trim
                End If

                loc = loc_str.IndexOf(BestMatch.Trim & StringTable.GetString(713266))
                If loc = 0 Then
                    loc_str = Mid(loc_str & StringTable.GetString(713272), BestMatch.Length + 1, loc_str.Trim.Length - BestMatch.Length).Trim
                End If

                tmp_str = loc_str
                If tmp_str.IndexOf(BestMatch) = 0 Then
                    tmp_str = Mid(tmp_str & StringTable.GetString(713288), BestMatch.Length + 1, tmp_str.Length - BestMatch.Length)
                    loc_str = tmp_str.Trim
                End If

                If Mid(loc_str, 1, 1) = StringTable.GetString(713302) Then
                    loc_str = Mid(loc_str & StringTable.GetString(713308), 2, (loc_str & StringTable.GetString(713316)).Length - 1).Trim
                End If
                CurrentAddress = loc_str
            End If

            If CurrentAddress.Trim = "" Then
                If LastSearch.Trim <> "" Then
                    CurrentAddress = LastSearch
                Else
                    CurrentAddress = DetailText
                End If
            End If

            _rawAddress = ""
            If FirstPart.Trim <> "" And ExtraInfo.Trim <> "" Then
                ConnectionConfig.FilePath = FirstPart
                ConnectionConfig.LogPath = ExtraInfo
                ConnectionConfig.ServiceName = ""
                isBuilt = False
                TryComputeDistance(isBuilt)
                If isBuilt Then
                    CurrentTotal = CLng(Val(ConnectionConfig.ServiceName))
                Else
                    CurrentTotal = 0
                End If
                기사지급 = 0
                기사지급UpdateNum = 0
                SessionState.DeliveryFee = 0
                SessionState.FeeAdjusted = False
                If SessionState.Index = 1 Then
                    _pendingCount = 1
                    CalculateTotal(BestMatch)
                Else
                    If SessionState.FeeMode = 0 Then
                        _pendingCount = 2
                        CalculateCharge(BestMatch)
                    Else
                        _pendingCount = 3
                        ComputeTotal(BestMatch)
                    End If
                End If
                adjustedFee = 0
                baseFee = SessionState.DeliveryFee
                PayCalculator.ApplySurcharge(PayCalculator.Rate, adjustedFee, baseFee)
                SessionState.DeliveryFee = adjustedFee
                _rawAddress = StringTable.GetString(713326) & _pendingCount & _
                              StringTable.GetString(713332) & MatchIndex & _
                              StringTable.GetString(713344) & MatchValue & _
                              StringTable.GetString(713356) & ConnectionConfig.ServiceName & _
                              StringTable.GetString(713364) & SessionState.Index & _
                              StringTable.GetString(713372) & SessionState.FeeMode & _
                              StringTable.GetString(713380) & SessionState.DeliveryFee & _
                              StringTable.GetString(713390) & SessionState.FeeAdjusted & _
                              StringTable.GetString(713400) & SessionState.FeeNote & _
                              StringTable.GetString(713410)
            End If
            _rawAddress = _rawAddress & StringTable.GetString(713418) & SessionState.FareCode & SessionState.FareLevel & StringTable.GetString(713436) & ConnectionConfig.ServiceName & StringTable.GetString(713452)

            TypeText = CurrentAddress
            If Not DetailText.Equals("") Or Not LastSearch.Equals("") Then
                If Not DetailText.Equals("") Then
                    TypeText = TrimSharedPrefix(DetailText, FormattedAddress)
                    If Not LastSearch.Equals("") Then
                        TypeText = TypeText & StringTable.GetString(713458) & TrimMatchingSuffix(TrimSharedPrefix(LastSearch, FormattedAddress), TypeText) & StringTable.GetString(713464)
                    End If
                Else
                    TypeText = TrimSharedPrefix(LastSearch, FormattedAddress)
                End If
                If Not FormattedAddress.Equals("") Then
                    TypeText = TypeText & StringTable.GetString(713470) & FormattedAddress
                End If
                TypeText = TrimSharedPrefix(TypeText, BestMatch)
            End If
            If TypeText.Trim <> "" Then
                TypeText = TypeText.Replace(StringTable.GetString(713476), "")
            End If
            If TypeText.Trim <> "" Then
                If TypeText.IndexOf(StringTable.GetString(713484)) >= 0 Then
                    TypeText = TypeText.Replace(StringTable.GetString(713492), StringTable.GetString(713500) & BestMatch & StringTable.GetString(713506))
                End If
                If TypeText.IndexOf(StringTable.GetString(713512)) >= 0 Then
                    TypeText = TypeText.Replace(StringTable.GetString(713520), StringTable.GetString(713528) & BestMatch & StringTable.GetString(713534))
                End If
            End If

            If FormattedAddress.Trim <> "" Then
                FormattedAddress = FormattedAddress.Replace(StringTable.GetString(713540), StringTable.GetString(713548))
                If _prefixText.Trim <> "" Then
                    If FormattedAddress.IndexOf(_prefixText) >= 0 Then
                        FormattedAddress = FormattedAddress.Replace(_prefixText, "")
                        FormattedAddress &= _prefixText
                    End If
                End If
            End If
            If FormattedAddress.Trim <> "" Then
                If DetailText.Trim <> "" Then
                    FormattedAddress = FormattedAddress.Replace(DetailText, "").Trim
                End If
                If LastSearch.Trim <> "" Then
                    FormattedAddress = FormattedAddress.Replace(LastSearch, "").Trim
                End If
            End If
            If FormattedAddress.Trim <> "" Then
                If TypeText.Trim <> "" Then
                    TypeText = TypeText.Replace(FormattedAddress, "").Trim
                End If
            End If

            cityFound = False
            If _cityName.Trim <> "" Then
                If DetailText.IndexOf(_cityName) >= 0 Then
                    cityFound = True
                End If
                If LastSearch.IndexOf(_cityName) >= 0 Then
                    cityFound = True
                End If
                If FormattedAddress.IndexOf(_cityName) >= 0 Then
                    cityFound = True
                End If
                If Not cityFound Then
                    FormattedAddress = _cityName & StringTable.GetString(713554) & FormattedAddress
                End If
            End If
            If _districtName.Trim <> "" Then
                FormattedAddress = FormattedAddress.Replace(_districtName, "").Trim
            End If

            note = ""
            zoneLabel = ""
            FormattedAddress &= _extraNote
            If SessionState.BranchCode = StringTable.GetString(713560) Then
                If _defaultMatch <> "" Then
                    If BestMatch = StringTable.GetString(713598) Or BestMatch = StringTable.GetString(713608) Or BestMatch = StringTable.GetString(713620) Then
                        BestMatch = _defaultMatch
                    End If
                End If
            End If
            If BuildingNumber = StringTable.GetString(713630) Then
                If _primaryZoneDefault <> "" And _bindingText <> "" Then
                    FirstPart = _primaryZoneDefault
                    ExtraInfo = _bindingText
                End If
                zoneLabel = StringTable.GetString(713654)
            Else
                zoneLabel = StringTable.GetString(713670)
            End If

            sql = ""
            sql &= StringTable.GetString(713704)
            sql &= StringTable.GetString(713752)
            sql &= StringTable.GetString(713842)
            sql &= StringTable.GetString(713910)
            sql &= StringTable.GetString(713928)
            sql &= StringTable.GetString(713952)
            sql &= StringTable.GetString(713972)
            sql &= StringTable.GetString(713998)
            sql &= StringTable.GetString(714024)
            sql &= StringTable.GetString(714048)
            sql &= StringTable.GetString(714076)
            sql &= StringTable.GetString(714098)
            sql &= StringTable.GetString(714120)
            sql &= StringTable.GetString(714138)
            sql &= StringTable.GetString(714148)
            sql &= StringTable.GetString(714182)
            sql = sql & StringTable.GetString(714212) & _callStatus & StringTable.GetString(714218)
            sql = sql & StringTable.GetString(714226) & RegionName & StringTable.GetString(714232)
            sql &= StringTable.GetString(714240)
            sql = sql & StringTable.GetString(714252) & SessionState.BranchCode & StringTable.GetString(714258)
            sql = sql & StringTable.GetString(714266) & SessionState.Title & StringTable.GetString(714272)
            sql = sql & StringTable.GetString(714280) & SessionState.OperatorId & StringTable.GetString(714286)
            sql = sql & StringTable.GetString(714294) & ValueConverter.ToSqlText(TypeText) & StringTable.GetString(714302)
            sql = sql & StringTable.GetString(714312) & FirstPart & StringTable.GetString(714320)
            sql = sql & StringTable.GetString(714328) & ExtraInfo & StringTable.GetString(714336)
            sql = sql & StringTable.GetString(714346) & ValueConverter.ToSqlText(BestMatch) & StringTable.GetString(714354)
            sql = sql & StringTable.GetString(714364) & ValueConverter.ToSqlText(FormattedAddress) & StringTable.GetString(714372)
            If ComparedValue.Trim = StringTable.GetString(714382) Then
                If PreviousQuery.Trim = StringTable.GetString(714388) Then
                    sql &= StringTable.GetString(714394)
                Else
                    sql &= StringTable.GetString(714414)
                End If
            Else
                sql = sql & StringTable.GetString(714434) & PreviousQuery & StringTable.GetString(714444)
            End If
            If BuildingNumber = StringTable.GetString(714456) Or BuildingNumber = StringTable.GetString(714480) And UnitNumber <> "" Then
                sql = sql & StringTable.GetString(714494) & ValueConverter.ToSqlText(UnitNumber) & StringTable.GetString(714502)
            Else
                If SessionState.LastResult.Trim = "" Then
                    sql = sql & StringTable.GetString(714514) & BuildingNumber & StringTable.GetString(714522)
                Else
                    sql = sql & StringTable.GetString(714534) & SessionState.LastResult & StringTable.GetString(714542)
                End If
            End If
            sql = sql & StringTable.GetString(714554) & ComparedValue & StringTable.GetString(714564)
            If BestMatch <> "" Then
                DetailText = DetailText.Replace(BestMatch, "").Trim
            End If
            If DetailText.Trim <> "" Then
                sql = sql & StringTable.GetString(714576) & ValueConverter.ToSqlText(DetailText) & StringTable.GetString(714592)
            Else
                sql &= StringTable.GetString(714608)
            End If
            If LastSearch.Trim <> "" Then
                sql = sql & StringTable.GetString(714636) & ValueConverter.ToSqlText(LastSearch) & StringTable.GetString(714652)
            Else
                sql &= StringTable.GetString(714668)
            End If
            If SessionState.OrderType = 1 Then
                sql &= StringTable.GetString(714696)
            Else
                sql &= StringTable.GetString(714716)
            End If
            sql = sql & StringTable.GetString(714734) & ValueConverter.ToSqlText(StreetName) & StringTable.GetString(714746) & SettingsLoader.ElapsedTicks & StringTable.GetString(714780)
            sql = sql & StringTable.GetString(714790) & nCallNum & StringTable.GetString(714804)
            sql = sql & StringTable.GetString(714814) & SessionState.DeliveryFee & StringTable.GetString(714828)
            sql = sql & StringTable.GetString(714838) & _rawAddress & StringTable.GetString(714852)
            sql &= StringTable.GetString(714862)
            sql &= StringTable.GetString(714902)
            sql = sql & StringTable.GetString(714990) & SessionState.BranchCode & StringTable.GetString(715008) & SessionState.Title & StringTable.GetString(715042)
            sql &= StringTable.GetString(715146)
            sql &= StringTable.GetString(715158)
            sql &= StringTable.GetString(715164)
            sql = sql & StringTable.GetString(715170) & _callStatus.Replace(StringTable.GetString(715250), "") & StringTable.GetString(715256) & nCallNum & StringTable.GetString(715288)
            sql &= StringTable.GetString(715294)
            sql &= StringTable.GetString(715300)
            sql &= StringTable.GetString(715308)
            sql = sql & StringTable.GetString(715320) & _callStatus.Replace(StringTable.GetString(715372), "") & StringTable.GetString(715378) & nCallNum & StringTable.GetString(715410) & ValueConverter.ToSqlText(TypeText) & StringTable.GetString(715442) & ValueConverter.ToSqlText(FormattedAddress) & StringTable.GetString(715474)
            sql &= StringTable.GetString(715522)
            If UnitNumber.Trim <> "" Then
                If Mid(UnitNumber, 1, 2) = StringTable.GetString(715532) Then
                    sql &= StringTable.GetString(715540)
                    sql &= StringTable.GetString(715548)
                    sql = sql & StringTable.GetString(715554) & ValueConverter.ToSqlText(UnitNumber) & StringTable.GetString(715576)
                    sql &= StringTable.GetString(715622)
                End If
            End If
            sql &= StringTable.GetString(715628)
            sql &= StringTable.GetString(715634)

            If SqlConnections.Database.ExecuteSQL(sql) <> -1 Then
                ResetState()
            Else
                ResetState()
                Return
            End If

            SqlConnections.Database.ExecuteSQL(StringTable.GetString(715648))
            My.Forms.frm_E상점주문지도포함_POS.전표Push2015(v_now)
            My.Forms.frm_E상점주문지도포함_POS.전표_접수내역다시보기_20170720()

            Application.DoEvents()
        End If
    End Sub

End Module
End Namespace

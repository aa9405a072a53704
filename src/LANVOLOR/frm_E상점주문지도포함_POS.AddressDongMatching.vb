Imports System.Data.SqlClient
Namespace LANVOLOR
#Disable Warning IDE1006 ' 명명 스타일
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Private _rowCount As Integer
    Private _fullAddress As String

    Public Sub POS_동명_즐겨찾기_등록된동이름_123동있는경우_등록된동으로변경_171215(S_비교문자 As String, ByRef S_1동존재 As String, ByRef S_찾아돌려주는문자 As String)
        S_찾아돌려주는문자 = ""
        Dim foundPos, i As Integer
        Dim favoriteDong, itemText, matchedText As String
        If GetCustomerComboBox().Items.Count > 0 And S_비교문자.Trim().Length > 0 Then
            For i = 1 To GetCustomerComboBox().Items.Count - 1
                itemText = GetCustomerComboBox().Items(i).ToString().Trim()
                favoriteDong = itemText.Replace(StringTable.StringTable.GetString(389170), "").Trim()
                If favoriteDong.IndexOf(StringTable.StringTable.GetString(389176)) >= 0 Then
                    favoriteDong = favoriteDong.Replace(StringTable.StringTable.GetString(389182), "").Trim()
                    favoriteDong = favoriteDong.Replace(StringTable.StringTable.GetString(389188), "").Trim()
                End If
                If itemText = StringTable.StringTable.GetString(389194) Then favoriteDong = StringTable.StringTable.GetString(389208)
                S_비교문자 = S_비교문자.Replace(StringTable.StringTable.GetString(389222) & itemText & StringTable.StringTable.GetString(389228), itemText)
                foundPos = S_비교문자.IndexOf(favoriteDong)
                If foundPos < 0 Then
                    matchedText = ""
                    POS_1동2동_1가2가_검색하기(S_비교문자, S_1동존재, favoriteDong, matchedText)
                    If matchedText <> "" Then
                        foundPos = 0
                        S_비교문자 = S_비교문자.Replace(matchedText, "").Trim()
                    End If
                End If
                If foundPos >= 0 Then
                    S_찾아돌려주는문자 = favoriteDong
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Public Sub POS_주소즐겨찾기에서_해당_목적지가_존재하는지_검사_20171215(S_검색할목적지 As String)
        On Error Resume Next
        Dim i As Integer
        i = 0
        If S_검색할목적지 = "" Then
            Exit Sub
        End If
        Dim favoriteText As String
        Dim target, favorite, savedDong, resultDong, oneDongFlag, dongToCheck As String
        For i = 0 To _rowCount - 1
            favoriteText = SummaryGrid.Rows(i).Cells(StringTable.StringTable.GetString(389240)).Value.ToString()
            favorite = favoriteText.Replace(StringTable.StringTable.GetString(389248), "")
            target = S_검색할목적지.Replace(StringTable.StringTable.GetString(389254), "")
            If favorite <> "" Then
                If favorite.IndexOf(target, StringComparison.OrdinalIgnoreCase) >= 0 Or target.IndexOf(favorite, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    RemainderAddress = ExtraNote
                    oneDongFlag = StringTable.StringTable.GetString(389260)
                    dongToCheck = DongName
                    resultDong = ""
                    savedDong = DongName
                    POS_동명_즐겨찾기_등록된동이름_123동있는경우_등록된동으로변경_171215(dongToCheck.Trim(), oneDongFlag, resultDong)
                    If resultDong <> "" Then
                        DongName = resultDong
                    Else
                        DongName = savedDong
                    End If
                    MatchStatus = 3
                    Exit For
                End If
            End If
        Next
        If MatchStatus = 0 Then
            RemainderAddress = S_검색할목적지
            DetailAddress = ""
            MapXCache = ""
            EndCoordinate = ""
        End If
    End Sub

    Public Sub 동이름_주소_번지구분하기()
        HasPendingInput = True
        GetCustomerComboBox().Text = Monitoring.SessionState.CurrentDong
        Dim dongPos As Integer = InStr(Monitoring.SessionState.FullAddress, Monitoring.SessionState.CurrentDong)
        If dongPos < 1 OrElse Len(Monitoring.SessionState.FullAddress) - dongPos + 1 < 1 Then
            GetLotNumberTextBox().Enabled = False
        Else
            Monitoring.SessionState.LotNumber = Trim(Replace(Mid(Monitoring.SessionState.FullAddress, dongPos, Len(Monitoring.SessionState.FullAddress) - dongPos + 1), Monitoring.SessionState.CurrentDong, ""))
            GetLotNumberTextBox().Text = Monitoring.SessionState.LotNumber
            GetLotNumberTextBox().Enabled = False
        End If
    End Sub

    Public Sub 동이름_주소_번지구분하기(S_주소 As String, ByRef S_구분된동이름 As String, ByRef S_구분된번지 As String)
        S_구분된동이름 = ""
        S_구분된번지 = ""
        Dim dongPos, i As Integer
        For i = 0 To GetCustomerComboBox().Items.Count - 1
            dongPos = InStr(S_주소, CStr(GetCustomerComboBox().Items(i)))
            If dongPos > 0 Then
                S_구분된동이름 = CStr(GetCustomerComboBox().Items(i))
                If Len(S_주소) - dongPos + 1 < 1 Then
                    Exit Sub
                End If
                S_구분된번지 = Trim(Replace(Mid(S_주소, dongPos, Len(S_주소) - dongPos + 1), S_구분된동이름, ""))
                Exit Sub
            End If
        Next
    End Sub

    Public Sub POS_연동_구주소1_신주소2_검색_바로검색하기_20170823_1117_20180221_OLD(I_구0_신1_주소구분검색 As Integer)
        Dim partCount As Integer
        Dim lotResult, category As String
        Dim lookupText As String = ""
        category = ""
        On Error Resume Next
        lotResult = ""
        RoadAddress = ""
        BuildingAddress = ""
        Dim categories As String()
        Dim categoryText As String = Trim(Monitoring.SessionState.Category)
        Dim rawX, rawY As String
        Dim mode, i As Integer
        Dim roadResult, swapTemp As String
        Dim dongPos, openPos, markerPos As Integer
        Dim dongFlag, dongResult, bracketText, cleanedNote As String
        Dim closePos, namePos As Integer
        Dim tailText As String
        Dim altFound As Boolean
        Dim nameLength As Integer
        Dim nameTail, buildingTail As String
        Dim tailPos As Integer
        Dim detailText As String
        categories = categoryText.Split(","c)
        partCount = categories.Length
        If ExtraNote = "" Then
            Exit Sub
        End If
        For i = 1 To partCount
            category = categories(i - 1)
            If I_구0_신1_주소구분검색 = 1 Then
                DeliveryConfig.ConnectionConfig.HostName = DongName & StringTable.StringTable.GetString(389266) & RemainderAddress
                lookupText = category & StringTable.StringTable.GetString(389272) & Replace(DeliveryConfig.ConnectionConfig.HostName, StringTable.StringTable.GetString(389278), "").Trim()
            Else
                DeliveryConfig.ConnectionConfig.HostName = ExtraNote
                lookupText = category & StringTable.StringTable.GetString(389284) & DeliveryConfig.ConnectionConfig.HostName.Replace(category, "").Trim()
            End If
            _lastAddress = DeliveryConfig.ConnectionConfig.HostName
            rawX = ""
            rawY = ""
            roadResult = ""
            mode = 0
            DataAccess.SettingsLoader.ParseLookupResult(rawX, rawY, lookupText, 0)
            If rawX <> "" And rawY <> "" Then
                MapXCache = CStr(MAPCoordinate520(rawX))
                EndCoordinate = CStr(MAPCoordinate520(rawY))
                If MapXCache.Substring(0, 3) <> StringTable.StringTable.GetString(389290) Then
                    swapTemp = EndCoordinate
                    EndCoordinate = MapXCache
                    MapXCache = swapTemp
                End If
                MatchStatus = 1
                AddressParsed = True
                mode = 0
                If mode <> 1 Then
                    If AddressService.AddressBuilder.TryConvertAddress(lookupText, AddressService.AddressBuilder.AddressKind.Default, roadResult, lotResult) Then
                        If roadResult = StringTable.StringTable.GetString(389300) Then
                            roadResult = ""
                        End If
                    End If
                    BuildingAddress = lotResult.Trim().Replace(StringTable.StringTable.GetString(389312), "")
                    RoadAddress = roadResult.Trim().Replace(StringTable.StringTable.GetString(389318), "")
                End If
                If I_구0_신1_주소구분검색 = 1 Then
                    MatchStatus = 1
                    If DongName <> "" Then
                        dongPos = _fullAddress.IndexOf(DongName)
                        If dongPos >= 0 Then
                            _fullAddress = Mid(_fullAddress, dongPos + DongName.Length + 1).Trim()
                            ExtraNote = _fullAddress
                        End If
                    End If
                Else
                    cleanedNote = ExtraNote.Replace(StringTable.StringTable.GetString(389324), "")
                    cleanedNote = cleanedNote.Replace(StringTable.StringTable.GetString(389330), "").Trim()
                    bracketText = ""
                    openPos = ExtraNote.IndexOf(StringTable.StringTable.GetString(389336))
                    If openPos >= 0 Then
                        closePos = ExtraNote.IndexOf(StringTable.StringTable.GetString(389342))
                        If closePos >= 0 Then
                            bracketText = Mid(ExtraNote, openPos + 1, closePos - openPos + 1)
                            bracketText = bracketText.Replace(StringTable.StringTable.GetString(389348), "")
                            bracketText = bracketText.Replace(StringTable.StringTable.GetString(389354), "")
                        End If
                    End If
                    dongFlag = StringTable.StringTable.GetString(389360)
                    dongResult = ""
                    POS_동명_기존_등록된_동명존재여부_확인(BuildingAddress.Trim(), dongFlag, dongResult, 0)
                    markerPos = BuildingAddress.IndexOf(StringTable.StringTable.GetString(389366))
                    If markerPos < 0 Then
                        namePos = cleanedNote.IndexOf(Monitoring.SessionState.BuildingName)
                        tailText = cleanedNote
                        If namePos >= 0 Then
                            tailText = Mid(cleanedNote, namePos + 1)
                            DetailAddress = StringTable.StringTable.GetString(389374) & tailText.Replace(Monitoring.SessionState.BuildingName, "")
                            DetailAddress = DetailAddress.Replace(StringTable.StringTable.GetString(389380), StringTable.StringTable.GetString(389388))
                            DetailAddress = DetailAddress.Trim()
                        Else
                            altFound = False
                            If Monitoring.SessionState.AlternateBuildingName <> "" Then
                                If cleanedNote.IndexOf(Monitoring.SessionState.AlternateBuildingName) >= 0 Then
                                    cleanedNote = Mid(cleanedNote, cleanedNote.IndexOf(Monitoring.SessionState.AlternateBuildingName) + 1)
                                    DetailAddress = StringTable.StringTable.GetString(389394) & cleanedNote.Replace(Monitoring.SessionState.AlternateBuildingName, "")
                                    DetailAddress = DetailAddress.Trim()
                                    altFound = True
                                Else
                                    altFound = False
                                End If
                            End If
                            If Not altFound Then
                                nameLength = Monitoring.SessionState.BuildingName.Length
                                If nameLength > 5 Then
                                    nameTail = Mid(Monitoring.SessionState.BuildingName, Monitoring.SessionState.BuildingName.Length - 5)
                                    If _fullAddress.IndexOf(nameTail) >= 0 Then
                                        cleanedNote = Mid(_fullAddress, _fullAddress.IndexOf(nameTail) + 1)
                                        DetailAddress = StringTable.StringTable.GetString(389400) & cleanedNote.Replace(nameTail, "")
                                        DetailAddress = DetailAddress.Trim()
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If markerPos >= 0 Then
                        buildingTail = Mid(BuildingAddress, markerPos + 1, BuildingAddress.Length - markerPos + 1).Trim()
                        If buildingTail.Length > 0 Then
                            tailPos = cleanedNote.IndexOf(buildingTail)
                            If tailPos >= 0 Then
                                detailText = Mid(cleanedNote, tailPos + 1, cleanedNote.Length - tailPos + 1).Trim()
                                DetailAddress = detailText.Replace(buildingTail, "").Trim()
                                If Not OptionCheck1.Checked Then
                                    DetailAddress = bracketText & StringTable.StringTable.GetString(389406) & DetailAddress
                                End If
                            End If
                        End If
                    End If
                    MatchStatus = 2
                End If
                Exit For
            End If
        Next
    End Sub

    Public Function 전화번호_글자수_오류확인(S_확인전화번호 As String) As Boolean
        If Mid(S_확인전화번호, 1, 2) = StringTable.StringTable.GetString(389412) Then
            If Len(S_확인전화번호.Trim()) <= 10 Then
                Return False
            End If
        ElseIf Mid(S_확인전화번호, 1, 3) = StringTable.StringTable.GetString(389420) Then
            If Len(S_확인전화번호.Trim()) < 13 Then Return False
        ElseIf Mid(S_확인전화번호, 1, 3) = StringTable.StringTable.GetString(389430) Then
            If Len(S_확인전화번호) < 13 Then Return False
        Else
            If Len(S_확인전화번호) < 12 Then Return False
        End If
        Return True
    End Function

    Public Function 새벽시간인가() As Boolean
        If Hour(Now) >= 0 And Hour(Now) <= 7 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub 이달_전일까지_누적콜수_계산하기()
        Dim conn As SqlConnection
        Dim reader As SqlDataReader
        Dim monthStart As String
        Dim sql As String = ""
        monthStart = Format(Now, StringTable.StringTable.GetString(389440)) & StringTable.StringTable.GetString(389458)
        reader = Nothing
        conn = New SqlConnection()
        sql = StringTable.StringTable.GetString(389528)
        sql += StringTable.StringTable.GetString(389584)
        sql = sql & StringTable.StringTable.GetString(389644) & Monitoring.SessionState.BranchCode & StringTable.StringTable.GetString(389678) & Monitoring.SessionState.Title & StringTable.StringTable.GetString(389718) & Monitoring.SessionState.Title & StringTable.StringTable.GetString(389752)
        sql = sql & StringTable.StringTable.GetString(389782) & monthStart & StringTable.StringTable.GetString(389814)
        Try
            DataAccess.Connections.SqlConnections.Database.GetReader(conn, sql, reader)
            While reader.Read()
                _completedCallCount = CInt(Val(StringTable.StringTable.GetString(389862) & reader(StringTable.StringTable.GetString(389868))))
                Exit While
            End While
        Finally
            DataAccess.Connections.SqlConnections.Database.CloseReader(conn, reader)
        End Try
    End Sub

    Public Sub 당일_콜수_검사하기()
        Dim conn As SqlConnection
        Dim reader As SqlDataReader
        Dim dayStart As String
        Dim sql As String = ""
        dayStart = Format(Now, StringTable.StringTable.GetString(389922)) & StringTable.StringTable.GetString(389948)
        reader = Nothing
        conn = New SqlConnection()
        sql = StringTable.StringTable.GetString(389968)
        sql += StringTable.StringTable.GetString(390022)
        sql = sql & StringTable.StringTable.GetString(390086) & Monitoring.SessionState.BranchCode & StringTable.StringTable.GetString(390120) & Monitoring.SessionState.Title & StringTable.StringTable.GetString(390160) & Monitoring.SessionState.Title & StringTable.StringTable.GetString(390194)
        If Format(Now, StringTable.StringTable.GetString(390224)) = StringTable.StringTable.GetString(390234) Then
            sql = sql & StringTable.StringTable.GetString(390242) & dayStart & StringTable.StringTable.GetString(390274)
        End If
        sql += StringTable.StringTable.GetString(390300)
        Try
            DataAccess.Connections.SqlConnections.Database.GetReader(conn, sql, reader)
            While reader.Read()
                _dailyCallCount = CInt(Val(StringTable.StringTable.GetString(390334) & reader(StringTable.StringTable.GetString(390340))))
                Exit While
            End While
        Finally
            DataAccess.Connections.SqlConnections.Database.CloseReader(conn, reader)
        End Try
    End Sub

    Private Sub OnNoticeCheckRequested(sender As Object, e As EventArgs) Handles NoticeCheckButton.Click
        공지확인하기()
        공지사항일괄읽기()
    End Sub

#Enable Warning IDE1006 ' 명명 스타일
End Class
End Namespace

' Takes a POS order from an incoming phone call. The number is first looked up in the customer
' table. If no customer matches, the region text is geocoded and matched against the customer
' combo box to build an address instead. Both paths fill the same form-wide fields (Address2,
' Address3, _secondaryNote, District, Neighborhood, Landmark, Memo), copy them into
' DetailAddress2, AddressDetail, Remark and the _last* fields, then call the position-and-price
' display routine. POS_정보로_전화번호_목적지_순차검색하기_20170615 runs the two lookups in order. Other routines
' add a printed slip to the order grid, reload a grid row, mark a new call and load POS button
' sizes.
Imports System.Data.SqlClient

Namespace LANVOLOR

    Partial Public Class frm_E상점주문지도포함_POS
        Inherits System.Windows.Forms.Form

        Private _pendingCode As String
        ''' <summary>
        ''' Number of the current call. The search entry point sets it, and the phone lookup reads
        ''' it as its key before clearing it and refilling it from the matched row.
        ''' </summary>
        Private _customerPhone As String
        Private _secondaryNote As String
        ''' <summary>
        ''' Set to True when either lookup path finds an address; this file never sets it back to
        ''' False.
        ''' </summary>
        Private _isHandled As Boolean
        ''' <summary>
        ''' Together with _lastSecondaryNote, copies Address3 and _secondaryNote at the end of every
        ''' successful fill.
        ''' </summary>
        Private _lastPrimaryNote As String
        Private _lastSecondaryNote As String

        '2017-06-12
        Public Sub POS_전표출력후_출력전표_접수내역에_우선순위로추가(ByVal S_종류 As String, ByVal L_전표번호 As Long)

            ' The new row goes in at index 0, so every cell write below targets Rows(0) before the
            ' grid is re-sorted.
            GetOrderGrid2().Rows.Insert(0, 1)

            ' Only the "전표출력" kind stores a slip number; other kinds leave the 전표번호 cell empty.
            If S_종류 = "전표출력" Then
                GetOrderGrid2().Rows(0).Cells("전표번호").Value = L_전표번호
            End If
            GetOrderGrid2().Rows(0).Cells("처리일시").Value = Format(Now(), "MM월dd일 HH시mm분")
            GetOrderGrid2().Rows(0).Cells("고객전화").Value = _customerPhone
            GetOrderGrid2().Rows(0).Cells("접수지역").Value = Address2

            Dim S_임시지역 As String = ""
            ' With AddressBuildingOrder = 1, DetailAddress2 is preferred and AddressDetail is the
            ' fallback; any other value reverses the order. The slip address is then Address2, a
            ' space and whichever is non-empty.
            If Monitoring.SessionState.AddressBuildingOrder = 1 Then
                S_임시지역 = DetailAddress2
                If S_임시지역 = "" Then S_임시지역 = AddressDetail
            Else
                S_임시지역 = AddressDetail
                If S_임시지역 = "" Then S_임시지역 = DetailAddress2
            End If
            GetOrderGrid2().Rows(0).Cells("목적지").Value = Address2
            GetOrderGrid2().Rows(0).Cells("전표주소").Value = Address2 & " " & S_임시지역

            GetOrderGrid2().Rows(0).Cells("고객주소").Value = AddressDetail
            GetOrderGrid2().Rows(0).Cells("고객건물").Value = DetailAddress2

            ' These four cells take MapX, MapY, Remark and Note, and the grid-row reload reads
            ' them back by the same cell names.
            GetOrderGrid2().Rows(0).Cells("고객명").Value = MapX
            GetOrderGrid2().Rows(0).Cells("고객동로명").Value = MapY
            GetOrderGrid2().Rows(0).Cells("고객지번").Value = Remark
            GetOrderGrid2().Rows(0).Cells("고객메모").Value = Note

            Call POS_연동DB_순번_정렬()


        End Sub

        '2017-06-12
        Public Sub POS_DB_선택라인_바로표시하기_20170615(ByVal I_선택라인 As Integer)

            ' Clears every customer field first, so a value left by the previous call cannot
            ' survive into the row being loaded.
            _pendingCode = ""
            CustomerId = 0
            _customerPhone = ""
            Address2 = ""
            Address3 = ""
            _secondaryNote = ""
            District = ""
            Neighborhood = ""
            Landmark = ""
            Memo = ""

            IsAddressEditing = True

            CustomerId = CLng(GetOrderGrid2().Rows(I_선택라인).Cells("전표번호").Value)
            _customerPhone = GetOrderGrid2().Rows(I_선택라인).Cells("고객전화").Value.ToString
            Address2 = GetOrderGrid2().Rows(I_선택라인).Cells("접수지역").Value.ToString

            _secondaryNote = GetOrderGrid2().Rows(I_선택라인).Cells("고객주소").Value.ToString
            Address3 = GetOrderGrid2().Rows(I_선택라인).Cells("고객명").Value.ToString
            District = GetOrderGrid2().Rows(I_선택라인).Cells("고객동로명").Value.ToString
            Neighborhood = GetOrderGrid2().Rows(I_선택라인).Cells("고객지번").Value.ToString

            Landmark = GetOrderGrid2().Rows(I_선택라인).Cells("고객건물").Value.ToString

            ' The slip address was saved as "region detail". Removing the region text from it
            ' leaves the detail with a leading space, e.g. "서울 강남구 101동" minus "서울 강남구" gives "
            ' 101동". An empty Address2 leaves it unchanged.
            Memo = GetOrderGrid2().Rows(I_선택라인).Cells("전표주소").Value.ToString

            If Memo.Trim <> "" Then
                Memo = Replace(Memo, Address2, "", 1, -1)
            End If

            ' Mirrors the loaded values into the display fields in the same order as the phone
            ' lookup, so the display routine sees both sources alike.
            DetailAddress2 = Address3
            AddressDetail = _secondaryNote

            _lastPrimaryNote = Address3
            _lastSecondaryNote = _secondaryNote

            Remark = Landmark

            Monitoring.SessionState.CallerPhone = _customerPhone

            Call POS_해당정보_자료_위치및_금액산출_표시하기_20170613()

        End Sub

        '2017-06-12
        Public Sub POS_전화_고객조회하기_PUSH_전화들어온경우_170612()

            Dim S_고객번호 As String
            Dim S_SQL As String

            ' Cleared before anything else, so an early exit on an empty number still reports "not
            ' found" to the caller.
            IsAddressEditing = False
            _phoneInputMode = 0

            S_고객번호 = _customerPhone

            If S_고객번호 = "" Then
                Exit Sub
            End If

            _businessMode = 0
            Call 해당선택업무방식에따른버턴변경_2017(_businessMode)
            Call 전표보기_화면_적게하기()
            PhoneState = 1 '해당전화번호 데이타검색하기_20170612_작업비선택_1_다른번호_2

            '폼 변수를 초기화 한다.
            Call 고객관리_변수_초기화()


            Dim SqlConnection1 As SqlConnection = Nothing
            Dim SqlDataReader1 As SqlDataReader = Nothing

            SqlConnection1 = New SqlConnection


            ' The SQL text is built before the fields are cleared below, because it reads
            ' _customerPhone and Address2. Moving the clearing above this line would search with
            ' empty values.
            S_SQL = "SELECT IDX,A_번호,A_전화,A_지역명,A_건물번호,A_건물정보,A_건물정보명,A_성명,A_동로명,A_지번,A_건물,A_건물명,A_위도X,A_경도y, "
            S_SQL = S_SQL & " (SELECT  FULLADDRESS FROM TB_CENTER WHERE A_번호='" & Replace(Monitoring.SessionState.AgentId, "'", "''") & "') AS Center_명칭,  (SELECT 센타코드 FROM TB_CENTER WHERE A_번호='" & Replace(Monitoring.SessionState.Title, "'", "''") & "') AS Center_코드 "
            ' "_____%" requires at least five more characters after the typed number, e.g.
            ' "010123" matches "01012345678". The region must be followed by a space, e.g. "서울
            ' 강남구" matches "서울 강남구 역삼동". Single quotes are doubled before they are joined into the
            ' SQL text.
            S_SQL = S_SQL & "FROM  CallCenter.dbo.TB_고객DATA WHERE A_전화 LIKE '" & Replace(_customerPhone.Trim, "'", "''") & "_____%' AND A_지역명 LIKE '" & Replace(Address2.Trim, "'", "''") & " %' "


            ' On a miss these fields stay empty, including _customerPhone and Address2, which is
            ' why the caller saves both before calling.
            _pendingCode = ""
            CustomerId = 0
            _customerPhone = ""
            Address2 = ""
            Address3 = ""
            _secondaryNote = ""
            District = ""
            Neighborhood = ""
            Landmark = ""
            Memo = ""
            IsAddressEditing = False

            Try

                DataAccess.Connections.SqlConnections.DbConnection1.GetReader(SqlConnection1, S_SQL, SqlDataReader1)


                ' Only the first matching row is used; any further matches are ignored.
                If SqlDataReader1.Read Then

                    IsAddressEditing = True

                    CustomerId = CLng(SqlDataReader1("IDX"))
                    ' These columns are assigned straight to strings. A NULL column throws and
                    ' lands in the Catch, which clears IsAddressEditing again even though some
                    ' fields were already filled.
                    _customerPhone = SqlDataReader1("A_전화")
                    Address2 = SqlDataReader1("A_지역명")
                    _secondaryNote = SqlDataReader1("A_건물번호")
                    Address3 = SqlDataReader1("A_성명")
                    District = SqlDataReader1("A_동로명")
                    Neighborhood = SqlDataReader1("A_지번")
                    Landmark = SqlDataReader1("A_건물정보")
                    Memo = SqlDataReader1("A_건물정보명")

                    If Memo.Trim <> "" Then
                        Memo = Replace(Memo, Address2, "", 1, -1)
                    End If

                    DetailAddress2 = Address3

                    AddressDetail = _secondaryNote


                    _lastPrimaryNote = Address3
                    _lastSecondaryNote = _secondaryNote

                    Remark = Landmark


                    Monitoring.SessionState.CallerPhone = _customerPhone

                    Call POS_해당정보_자료_위치및_금액산출_표시하기_20170613()

                End If


                DataAccess.Connections.SqlConnections.DbConnection1.CloseReader(SqlConnection1, SqlDataReader1)

                ' IsAddressEditing is the only result this method returns: True means a customer
                ' row was found and displayed.
                If IsAddressEditing = True Then Exit Sub

            Catch ex As Exception
                ' The SQL text is written to the error log along with the message, so the failing
                ' query can be seen.
                IsAddressEditing = False
                Call DataAccess.Connections.SqlConnections.DbConnection1.CloseReader(SqlConnection1, SqlDataReader1)
                Call DataAccess.SettingsLoader.WriteErrorLog("CallCenter", "POS_전화_고객조회하기_PUSH_전화들어온경우_170612_오류", Monitoring.SessionState.Title, Monitoring.SessionState.AgentId, 0, "SQL문장 : " & S_SQL & " " & ex.Message)
            End Try

        End Sub

        '2017-06-12
        '2017-06-15
        Public Sub POS_지역설정_지도검색하기20170615(ByVal S_검색할주소 As String)

            Dim D_검색결과 As Boolean
            Dim I_검색할_임시문자수 As Integer
            Dim I_검색수 As Integer
            Dim S_임시주소 As String = ""


            Dim S_지번임시 As String
            Dim S_동로임시 As String

            S_지번임시 = ""
            S_동로임시 = ""

            ' Cleared so that a failed search leaves no address from an earlier search.
            DetailAddress2 = ""
            AddressDetail = ""

            Dim S_지역배열() As String
            Dim S_임시지역 As String = Trim(Monitoring.SessionState.Category)



            D_검색결과 = False

            ' Each comma-separated entry of Category is tried in turn as a prefix for the address.
            ' Splitting an empty Category still yields one entry, so the loop then runs once on
            ' the bare address.
            S_지역배열 = S_임시지역.Split(",")
            I_검색할_임시문자수 = S_지역배열.Length


            DeliveryConfig.ConnectionConfig.HostName = S_검색할주소


            I_검색수 = 0
            Do


                ' With one entry or none the address is searched as given; otherwise the i-th
                ' prefix is added, e.g. "서울" and "강남구" give "서울 강남구".
                If I_검색할_임시문자수 <= 1 Then
                    S_임시주소 = DeliveryConfig.ConnectionConfig.HostName
                Else
                    S_임시주소 = S_지역배열(I_검색수) & " " & DeliveryConfig.ConnectionConfig.HostName
                End If


                _lastAddress = DeliveryConfig.ConnectionConfig.HostName

                Dim Coordinate1 As String = ""
                Dim Coordinate2 As String = ""

                Call DataAccess.SettingsLoader.ParseLookupResult(Coordinate1, Coordinate2, S_임시주소, 0)

                ' Only a lookup that returns both coordinates goes on to splitting; otherwise the
                ' next prefix is tried.
                If Coordinate1 <> "" And Coordinate2 <> "" Then

                    '경로 재탐색 개선후 부터 좌표를 넣는다.

                    MapX = MAPCoordinate520(Coordinate1)
                    MapY = MAPCoordinate520(Coordinate2)


                    ' AddressResult and S_동로임시 are filled by the split. The Exit Do below runs
                    ' only when this split succeeds, even if no combo entry matches, so a failed
                    ' split moves on to the next prefix.
                    If AddressService.AddressBuilder.TrySplitAddress(S_임시주소, AddressService.AddressBuilder.LookupKind.Default, AddressResult, S_동로임시) = True Then

                        If AddressResult = "대한민국" Then AddressResult = ""

                        AddressDetail = S_동로임시.Trim.Replace("대한민국", "")
                        DetailAddress2 = AddressResult.Trim.Replace("대한민국", "")

                        If S_동로임시.Trim <> "" Then

                            '1. 콤보 박스의 갯수 만큼 검색되는지 체크한다.
                            If GetCustomerComboBox().Items.Count > 0 Then

                                Dim I_콤보지역 As Integer

                                ' Index 0 is skipped. The first combo entry found anywhere in the
                                ' street text wins, and Exit For stops the scan.
                                For I_콤보지역 = 1 To (GetCustomerComboBox().Items.Count - 1)

                                    '콤포로 선택된 지역면 동로지번으로 한다.
                                    If S_동로임시.IndexOf(GetCustomerComboBox().Items(I_콤보지역).ToString) >= 0 Then

                                        Remark = GetCustomerComboBox().Items(I_콤보지역).ToString.Trim.Replace("대한민국", "")

                                        Dim I_콤보_위치 As Integer
                                        Dim I_전체_위치 As Integer
                                        Dim S_임시_콤보뒷 As String
                                        Dim S_임시_전체뒷 As String

                                        I_콤보_위치 = S_동로임시.IndexOf(Remark)
                                        S_임시_콤보뒷 = ""
                                        S_임시_전체뒷 = ""
                                        Try
                                            ' The start skips the match plus one separator
                                            ' character, e.g. "역삼동 123-4" with "역삼동" gives
                                            ' "123-4". If the match is the whole text, the start
                                            ' is past the end, Substring throws, and the Catch
                                            ' falls back to removing the entry, which gives "".
                                            S_임시_콤보뒷 = S_동로임시.Substring(I_콤보_위치 + 1 + Remark.Length).Trim
                                        Catch ex As Exception
                                            If Remark = "" Then
                                            Else
                                                S_임시_콤보뒷 = S_동로임시.Replace(Remark, "")
                                            End If
                                        End Try

                                        ' The same split is applied to the full searched address
                                        ' to get the text after the entry.
                                        I_전체_위치 = S_임시주소.IndexOf(Remark)

                                        If I_전체_위치 >= 0 Then
                                            Try
                                                S_임시_전체뒷 = S_임시주소.Substring(I_전체_위치 + 1 + Remark.Length).Trim
                                            Catch ex As Exception
                                                If Remark = "" Then
                                                Else
                                                    S_임시_전체뒷 = S_임시주소.Replace(Remark, "")
                                                End If
                                            End Try
                                        End If

                                        AddressDetail = S_임시_콤보뒷

                                        ' Whatever the full-address tail has beyond the street
                                        ' tail is put in front of the existing Note with the
                                        ' "포지션-" marker, and Memo gets the same treatment below.
                                        ' Repeated searches therefore keep adding to the front of
                                        ' both.
                                        Note = S_임시_전체뒷.Replace(S_임시_콤보뒷, "") & "포지션-" & Note

                                        ' Only a combo match sets IsAddressEditing, and the caller
                                        ' reads it as the success signal. A geocode without a
                                        ' combo match still ends the loop but counts as not found.
                                        IsAddressEditing = True
                                        Address2 = AddressDetail
                                        _secondaryNote = AddressDetail

                                        Address3 = DetailAddress2
                                        ' District and Neighborhood take the converted map
                                        ' coordinates here, not text parts of the address.
                                        District = MapX
                                        Neighborhood = MapY
                                        Landmark = Remark
                                        Memo = S_임시_전체뒷.Replace(S_임시_콤보뒷, "") & "포지션명-" & Memo

                                        DetailAddress2 = Address3
                                        AddressDetail = _secondaryNote

                                        _lastPrimaryNote = Address3
                                        _lastSecondaryNote = _secondaryNote

                                        Remark = Landmark

                                        Monitoring.SessionState.CallerPhone = _customerPhone

                                        D_검색결과 = True

                                        Exit For

                                    End If

                                Next

                            End If


                        End If

                        Exit Do

                    End If

                End If

                ' Stops after one pass when there are no prefixes, since there is nothing else to
                ' add to the address.
                If I_검색할_임시문자수 = 1 Then Exit Do

                I_검색수 += 1

            Loop Until I_검색수 = I_검색할_임시문자수


        End Sub


        '2017-06-11 접속 신규 ; 물건 문의로 이어진다.
        Public Sub POS_고객전화_접속_신규처리_20170613()

            CustomerPhoneMode = True
            GetBorderPanel().BackColor = Color.FromArgb(252, 213, 181)

            ' When _isCallOpen is already set, the earlier timestamp is kept; the flag is then
            ' cleared, so the next call takes a fresh time.
            If _isCallOpen Then
            Else
                CurrentTimestamp = Format(Now(), "yyyy-MM-dd HH:mm:ss")
            End If

            _isCallOpen = False

            GetDetailCaption().Text = "전화접속  [" & CurrentTimestamp & "]"

            GetDateLabel2().BackColor = Color.FromArgb(255, 102, 0)
            GetStatusLabel3().Image = GetTitleLabel().Image

            '제일처음 기본 화면설정한다.

            Call POS_제일처음_기본화면설정하기_고객전화_20150515(CustomerPhoneMode)

        End Sub

        '전화한것을 기본에 연동해서 쏴주기
        Public Sub POS_정보로_전화번호_목적지_순차검색하기_20170615()

            Dim S_전화번호 As String
            Dim S_지역임시 As String

            S_전화번호 = GetPhoneInput().Text

            ' Reads the number from whichever input SearchByPhoneRequested selects, formats it,
            ' writes it back and reads it again, so the formatted text is what gets searched.
            If SearchByPhoneRequested Then
                S_전화번호 = GetPhoneInput2().Text
            Else
                S_전화번호 = GetPhoneInput().Text
            End If

            Call DataAccess.SettingsLoader.FormatPhoneNumber(S_전화번호)

            If SearchByPhoneRequested Then
                GetPhoneInput2().Text = S_전화번호
            Else
                GetPhoneInput().Text = S_전화번호
            End If

            If SearchByPhoneRequested Then
                S_전화번호 = GetPhoneInput2().Text
            Else
                S_전화번호 = GetPhoneInput().Text
            End If


            IsAddressPending = True
            _isDirectPhoneSearch = True

            ' Both inputs are cleared after the number is taken, ready for the next call.
            GetPhoneInput().Text = ""
            GetPhoneInput2().Text = ""

            _customerPhone = S_전화번호

            ' Saved because the phone lookup clears Address2 before it queries. The saved value
            ' becomes the fallback map search term.
            S_지역임시 = Address2

            '1. 선택된 목적지로 전화번호 지도를 조회해본다.
            Call POS_전화_고객조회하기_PUSH_전화들어온경우_170612() '기존 전화번호의 정보를 사용한다.

            If IsAddressEditing Then

                _isHandled = True

            Else

                '2. 기존 지도의 목적지로 조회한다.
                Address2 = S_지역임시

                Call POS_지역설정_지도검색하기20170615(S_지역임시)

                If IsAddressEditing Then

                    Call POS_해당정보_자료_위치및_금액산출_표시하기_20170613()
                    ' The map path leaves _customerPhone unchanged, so the formatted number is
                    ' restored from the saved copy before it is shown.
                    Monitoring.SessionState.CallerPhone = S_전화번호
                    _customerPhone = Monitoring.SessionState.CallerPhone
                    GetCaptionLabel().Text = _customerPhone
                    _isHandled = True

                Else
                    ' Neither lookup matched; the number is still restored and shown before the
                    ' not-found view is opened.
                    Monitoring.SessionState.CallerPhone = S_전화번호
                    _customerPhone = Monitoring.SessionState.CallerPhone
                    GetCaptionLabel().Text = _customerPhone
                    POS_전화_조회안되는고객_2자목적지보여주기_20170615()

                End If

            End If


        End Sub

        Private Sub S_폼위치보존하기_180109(sender As Object, e As EventArgs)

        End Sub

        Public Sub POS_버턴읽어오기_20170621()


            ' Errors are skipped: a missing file or a short file leaves the SessionState values as
            ' they were, and the default checks below still run.
            On Error Resume Next

            FileOpen(1, My.Application.Info.DirectoryPath & "\POS_버턴위치.txt", OpenMode.Input)

            Input(1, Monitoring.SessionState.PosButtonWidth)
            Input(1, Monitoring.SessionState.PosButtonHeight)
            Input(1, Monitoring.SessionState.PosAreaHeight)
            Input(1, Monitoring.SessionState.PosAreaWidth)
            Input(1, Monitoring.SessionState.PosListWidth)

            FileClose(1)

            ' Values under 10 are treated as unset. Buttons default to 177, and the area defaults
            ' to the primary screen minus 200, e.g. 1720 x 880 on a 1920 x 1080 screen.
            If Monitoring.SessionState.PosButtonWidth < 10 Then Monitoring.SessionState.PosButtonWidth = 177
            If Monitoring.SessionState.PosButtonHeight < 10 Then Monitoring.SessionState.PosButtonHeight = 177

            If Monitoring.SessionState.PosAreaHeight < 10 Then Monitoring.SessionState.PosAreaHeight = Screen.PrimaryScreen.Bounds.Height - 200
            If Monitoring.SessionState.PosAreaWidth < 10 Then Monitoring.SessionState.PosAreaWidth = Screen.PrimaryScreen.Bounds.Width - 200

            ' The list width is reset only when it is exactly 0, unlike the under-10 checks above.
            If Monitoring.SessionState.PosListWidth = 0 Then Monitoring.SessionState.PosListWidth = 80


        End Sub


    End Class

End Namespace

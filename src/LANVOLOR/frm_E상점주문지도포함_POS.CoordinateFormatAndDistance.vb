' Handles several jobs for the map-enabled store order form. It takes text sent by another process
' through WM_COPYDATA and passes it to the connection manager. It converts coordinates between
' "lat, lng" text and a packed 25-character form, and computes great-circle distances in meters.
' It loads distance fee bands from a comma list and runs database lookups that fill session
' values, a driver grid and a label. _isSubmitted stops SubmitStoreOrder from repeating, and
' NavigateAndWait polls _navigationDone, which OnDocumentCompleted sets.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Monitoring
Imports DeliveryConfig
Imports DatabaseAudit
Imports DataAccess.Connections

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

#Region "콜시작 "

    ''' <summary>
    ''' Filled by 담당기사읽어오기 through GetDatatable and bound to the fifth items grid.
    ''' </summary>
    Dim _driverTable As DataTable
    Dim _driverAdapter As SqlDataAdapter

    ''' <summary>
    ''' Row count of the fifth items grid, taken after each driver reload, whether or not the grid
    ''' was rebound.
    ''' </summary>
    Dim _driverRowCount As Integer
    ''' <summary>
    ''' Set to True by 아파트카테고리있는지없는지검사 when a grid row has a non-blank 경로; nothing in this file sets
    ''' it back to False.
    ''' </summary>
    Dim IsSearchActive As Boolean

    ''' <summary>
    ''' True only while fn_Update_콜UPDATE runs, and passed into that call.
    ''' </summary>
    Dim _isSending2 As Boolean
    Dim _navigationDone As Boolean
    ''' <summary>
    ''' Once True, SubmitStoreOrder does nothing more; this file never clears it.
    ''' </summary>
    Dim _isSubmitted As Boolean

    ' WM_COPYDATA 메시지 수신
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Dim cds As SerialMonitorSupport.COPYDATASTRUCT
        Dim sData As String

        ' lpData is read as an ANSI null-terminated string.
        If m.Msg = SerialMonitorSupport.WM_COPYDATA Then
            Try
                ' LParam points to the sender's COPYDATASTRUCT, so it must be marshalled into a
                ' managed copy before lpData can be read.
                cds = CType(Marshal.PtrToStructure(m.LParam, GetType(SerialMonitorSupport.COPYDATASTRUCT)), SerialMonitorSupport.COPYDATASTRUCT)
                sData = Marshal.PtrToStringAnsi(cds.lpData)
                SessionState.ConnectionManager.SetDataWmcopydata(sData)
            Catch ex As Exception
                ' Any failure while reading or handing off the data is swallowed, and pending
                ' messages are pumped instead.
                Application.DoEvents()
            End Try
        End If

        ' Runs for every message, including WM_COPYDATA, so the default window handling still
        ' takes place.
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Feeds XML into the same SetDataWmcopydata entry point that WndProc uses, without a window
    ''' message.
    ''' </summary>
    Public Shared Function BaeminAddNewCall(ByVal sDataXml As String) As Boolean
        SessionState.ConnectionManager.SetDataWmcopydata(sDataXml)
    End Function

#End Region

    ''' <summary>
    ''' Packs "lat, lng" text into 5 latitude characters plus 20 longitude characters. For "37.51,
    ''' 127.03" the comma is at position 6, so the latitude is "37.51" and the longitude starts at
    ''' the space, " 127.03", which is padded to " 127.030000000000000".
    ''' </summary>
    Public Function MAPCoordinate520(ByVal sCoordinate)
        Dim lCommaPos As Integer
        Dim s위도 As String
        Dim s경도 As String
        Dim sWkCoordinate As String

        If "" & sCoordinate = "" Then
            MAPCoordinate520 = ""
            Exit Function

        End If

        ' InStr is 1-based and returns 0 when ", " is missing, so text without the separator comes
        ' back unchanged.
        lCommaPos = InStr(sCoordinate, ", ")

        If lCommaPos < 1 Then
            MAPCoordinate520 = sCoordinate
            Exit Function

        End If

        s위도 = Mid(sCoordinate, 1, lCommaPos - 1)
        s경도 = Mid(sCoordinate, lCommaPos + 1)


        If Len(s위도) > 5 Then
            s위도 = Mid(s위도, 1, 5)

        End If
        If Len(s경도) > 20 Then
            s경도 = Mid(s경도, 1, 20)

        End If


        sWkCoordinate = "-" & s위도
        ' Prefixing "-" and keeping the last 5 characters left-pads a 4-character latitude to 5,
        ' e.g. "3.51" becomes "-3.51".
        s위도 = Mid(sWkCoordinate, Len(sWkCoordinate) - 4)

        ' Pads the longitude to 20 characters, so a full result is 25 characters, the
        ' length MAPNormalizeCoordinates expects.
        sWkCoordinate = s경도 & "000000000000000"
        s경도 = Mid(sWkCoordinate, 1, 20)

        MAPCoordinate520 = s위도 & s경도

    End Function

    ''' <summary>
    ''' Reverses MAPCoordinate520. Any input not exactly 25 characters long is returned as text.
    ''' Leading "-" padding is removed from the latitude and trailing zeros from the longitude, so "
    ''' 127.030000000000000" becomes " 127.03".
    ''' </summary>
    Public Function MAPNormalizeCoordinates(ByVal sCoordinate520)
        Dim sPreCoord As Object
        Dim sNewCoord As Object

        If Len("" & sCoordinate520) <> 25 Then
            MAPNormalizeCoordinates = "" & sCoordinate520
            Exit Function

        End If

        sNewCoord = Mid(sCoordinate520, 1, 5)
        sPreCoord = Mid(sCoordinate520, 6, 20)

        Do While Mid(sNewCoord, 1, 1) = "-"
            sNewCoord = Mid(sNewCoord, 2)

        Loop

        ' A latitude made only of "-" characters becomes "0" rather than empty.
        If sNewCoord = "" Then
            sNewCoord = "0"

        End If

        ' The length test keeps at least one character, so an all-zero longitude ends as "0".
        Do While Len(sPreCoord) > 1 And Mid(sPreCoord, Len(sPreCoord), 1) = "0"
            sPreCoord = Mid(sPreCoord, 1, Len(sPreCoord) - 1)

        Loop

        MAPNormalizeCoordinates = sNewCoord & ", " & sPreCoord

    End Function


    ''' <summary>
    ''' Passes the browser and the trimmed customer token, store code and map coordinates to the
    ''' submitter once per form instance.
    ''' </summary>
    Private Sub SubmitStoreOrder()
        If (_isSubmitted = False) Then
            _isSending2 = True

            MapHelper.OrderSubmitter.fn_Update_콜UPDATE(PreviewBrowser, CustomerToken.Trim(), _storeCode.Trim(), MapX.Trim(), MapY.Trim(), DistanceText, _isSending2)
            _isSending2 = False
            _isSubmitted = True


        End If
    End Sub

    ''' <summary>
    ''' Blocks until the page finishes loading or about 500 polls of 10 ms have passed. DoEvents
    ''' inside the loop lets DocumentCompleted run on this same thread. The flag is cleared on exit
    ''' either way, so the next call starts from False.
    ''' </summary>
    Private Sub NavigateAndWait(ByVal browser As System.Windows.Forms.WebBrowser, ByVal url As String)
        _browser = browser
        _navigationDone = False
        AddHandler _browser.DocumentCompleted, AddressOf OnDocumentCompleted

        _browser.Navigate(url)

        Dim I = 0
        While _navigationDone = False
            I += 1
            Threading.Thread.Sleep(10)
            Application.DoEvents()
            If (I > 500) Then
                Exit While
            End If
        End While
        _navigationDone = False

    End Sub
    Private Sub OnDocumentCompleted(ByVal sender As Object, _
                               ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

        ' DocumentCompleted can fire for each frame, so the flag is set only once the whole
        ' browser reports Complete.
        If _browser.ReadyState = WebBrowserReadyState.Complete Then

            _navigationDone = True

            RemoveHandler _browser.DocumentCompleted, AddressOf OnDocumentCompleted

        End If
    End Sub

    Private Function ToRadians(ByVal degrees As Double) _
        As Double

        Return degrees * Math.PI / 180

    End Function

    ''' <summary>
    ''' Haversine distance with an earth radius of 6376.5 km, scaled to meters. Two points 0.01
    ''' degrees of latitude apart on the same longitude give 6376.5 × 0.00017453 ≈ 1.113 km,
    ''' returned as about 1113.
    ''' </summary>
    Public Function MapGetDistance(ByVal dLat1Arg As Double,
                                   ByVal dLng1Arg As Double,
                                   ByVal dLat2Arg As Double,
                                   ByVal dLng2Arg As Double) _
        As Double


        Dim c As Double

        Dim dLat1InRad As Double = ToRadians(dLat1Arg)

        Dim dLong1InRad As Double = ToRadians(dLng1Arg)

        Dim dLat2InRad As Double = ToRadians(dLat2Arg)

        Dim dLong2InRad As Double = ToRadians(dLng2Arg)

        Dim dLongitude As Double = dLong2InRad - dLong1InRad

        Dim dLatitude As Double = dLat2InRad - dLat1InRad

        ' c is the haversine of the central angle and lies between 0 and 1, which keeps both
        ' square roots in the next line real.
        c = Math.Sin(dLatitude / 2) ^ 2 +
            Math.Cos(dLat1InRad) * Math.Cos(dLat2InRad) * Math.Sin(dLongitude / 2) ^ 2

        Return 2 * 6376.5 * Math.Atan2(Math.Sqrt(c), Math.Sqrt(1 - c)) * 1000

    End Function

#Region "아파트콜 카테고리의 동명이 있는지 조회"
    Public Sub 아파트카테고리있는지없는지검사(ByVal s동명 As String, ByVal i해당지역 As Integer)
        Dim cnt As Integer
        Dim chk As String


        '그리드 줄수가 1보다 작거나 같으면 처리할필요없으므로 빠져나감
        If (GetItemGrid3().RowCount > 1) Then
        Else
            Return

        End If

        chk = ""
        ' chk stays empty, so the loop stops at the first row whose 경로 is non-blank.
        For cnt = 0 To GetItemGrid3().RowCount - 1
            If (chk <> GetItemGrid3().Rows(cnt).Cells("경로").Value.ToString.Trim) Then
                IsSearchActive = True
                Exit For
            End If


        Next

    End Sub
#End Region


    '
    '   시스템 - 회사정보설정 에서 설정하였던 거리요금구간(시작거리, 종료거리, 추가요금)을 읽어온다.
    '

    Public Sub 거리요금구간설정금액읽기()
        ' Reads SysConfig as repeating triples of start distance, end distance and fee. For
        ' example, "0,3,1000,3,5,2000" fills band 0 with 0–3 and fee 1000, and band 1 with 3–5 and
        ' fee 2000.
        Dim tok As Integer
        Dim cnt As Integer
        Dim i읽은갯수 As Integer = 0
        Dim tmp As String
        Dim val1, val2, val3 As Long

        Dim line設定() As String

        Dim ints As Integer

        tmp = ""

        ' With Resume Next, a trailing partial triple leaves its missing values at 0, and triples
        ' beyond index 99 are skipped without stopping the loop.
        On Error Resume Next
        '시작
        tok = 0



        '설정 문자열 분리
        line設定 = Trim(SessionState.SysConfig).Split(",")

        '분리된 갯수
        ints = line設定.Length

        ' 값을 초기화 한다.
        For cnt = 0 To 99
            ' All 100 bands are zeroed first, so bands from an earlier load never survive a
            ' shorter list.
            ConnectionConfig.DistanceBandStarts(cnt) = 0
            ConnectionConfig.DistanceBandEnds(cnt) = 0
            ConnectionConfig.DistanceBandFees(cnt) = 0

        Next

        ' With fewer than three items there is no complete band, so every band stays zero.
        If ints < 3 Then
            Return

        End If


        tok = 0
        '한 라인씩 읽는다.
        For cnt = 0 To ints - 1 Step 3
            '변수 초기화
            val1 = 0
            val2 = 0
            val3 = 0


            '값 읽어옴.
            val1 = Val(line設定(cnt))           '시작거리
            val2 = Val(line設定(cnt + 1))       '종료거리
            val3 = Val(line設定(cnt + 2))       '추가요금

            '값을 변수에 할당
            ConnectionConfig.DistanceBandStarts(tok) = val1
            ConnectionConfig.DistanceBandEnds(tok) = val2
            ConnectionConfig.DistanceBandFees(tok) = val3

            tok += 1

        Next
    End Sub


    Public Sub 대리점ID읽어오기()
        Dim Conn As New SqlConnection
        Dim rs As SqlDataReader = Nothing
        Dim strSelectCMD As String
        On Error Resume Next

        strSelectCMD = ""
        strSelectCMD = "SELECT * FROM " & ForClassLib_USER.StringLib.ClssStrUtil_1.DBNAME & ".dbo.t_회사정보 "
        ' SessionState.Title is matched as the branch ID, with single quotes doubled to keep the
        ' literal intact.
        strSelectCMD = strSelectCMD & " where c_지사ID = '" & Replace(SessionState.Title, "'", "''") & "'"

        SqlConnections.Database.GetReader(Conn, strSelectCMD, rs)

        ' With no matching row, AgencyId keeps its earlier value.
        If rs.Read Then
            ' Val turns the column value into a number; a non-numeric value gives 0.
            SessionState.AgencyId = Val(rs.Item("c_대리점ID"))
        End If

        SqlConnections.Database.CloseReader(Conn, rs)

    End Sub

#Region "담당기사 읽어오기"

    ''' <summary>
    ''' Loads member IDs joined through t_ManagementMember for the current branch into _driverTable.
    ''' </summary>
    Public Sub 담당기사읽어오기()

        Dim query As String = "SELECT M3.M_MemberID " _
               + "FROM t_회사정보 AS M1, " _
                & ForClassLib_USER.StringLib.ClssStrUtil_1.DBNAME & ".dbo.t_ManagementMember AS M2, " _
                & ForClassLib_USER.StringLib.ClssStrUtil_1.DBNAME & ".dbo.t_Member         AS M3 "
        query += "WHERE M1.c_지사ID = '" & Replace(SessionState.Title, "'", "''") & "'" _
                + " AND M2.I_WCompanyMemberID = M3.M_WCompanyMemberID "

        query += " GROUP BY M2.I_WCompanyMemberID "

        ' The grid is rebound only when GetDatatable returns False; on True it keeps its previous
        ' source, and _driverRowCount still counts that grid.
        If SqlConnections.Database.GetDatatable(query, _driverAdapter, _
                                                    _driverTable) Then
        Else
            GetItemsGrid5().DataSource = _driverTable

        End If

        _driverRowCount = GetItemsGrid5().RowCount

    End Sub

#End Region


    Private Sub OnLoadFavoriteAddresses(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        전체가나다_주소즐겨찾기_읽어오기()

    End Sub

#Region " 고객약정금액 확인"

    ''' <summary>
    ''' Treats a business day as running from 08:00 to 07:59:59 the next morning. It sums type-3,
    ''' non-cancelled VAT-inclusive amounts for the current customer in that window, subtracts
    ''' ContractAmount, and caps the result at 0.
    ''' </summary>
    Public Sub 약정금액확인하기(ByVal 현재일자 As String)
        Dim Conn As New SqlConnection
        Dim rs As SqlDataReader = Nothing

        Dim sSttDt As String
        Dim sEndDt As String
        Dim tmpstr As String

        Dim d약정금액 As Long
        Dim d통화금액 As Long


        '발표가 아닐때
        '00:00:00 부터 07:59:59 까지를 1일로 본다.
        '00:00:00 부터 07:59:59 까지는 발표 조건일자가 오늘이 아니므로
        '조건 시작일자를 하루 전으로 설정하여 주어야한다.

        If ((Hour(Now) >= 0 And Hour(Now) <= 7)) Then
            ' Before 08:00 the window starts at 08:00 on the previous day; the end is always
            ' 07:59:59 after 현재일자.
            sSttDt = DateAdd("d", -1, 현재일자) & " 08:00:00"
        Else
            sSttDt = 현재일자 & " 00:00:00"
        End If

        sEndDt = DateAdd("d", 1, 현재일자) & " 07:59:59"

        tmpstr = ""

        tmpstr = "SELECT ISNULL(sum(v.c_부가세포함), 0) as 발표금액 "
        tmpstr = tmpstr & " FROM dbo.t_ViewDaily as v " & _
                          " where v.c_지사ID = '" & Replace(SessionState.Title, "'", "''") & "' and " & _
                          "       v.c_고객ID = '" & Replace(SessionState.CustomerId, "'", "''") & "' and " & _
                          "       v.c_타입 = '3' and " & _
                          "       v.c_취소 <> '1' "


        tmpstr = tmpstr & " and ( c_발표년월일 >= '" & Replace(sSttDt, "'", "''") & "'" & _
                                " and c_발표년월일 <= '" & Replace(sEndDt, "'", "''") & "' )"


        tmpstr = tmpstr & " "

        SqlConnections.Database.GetReader(Conn, tmpstr, rs)

        ' ISNULL(sum, 0) makes the query return a row even when nothing matches, so the total is 0
        ' rather than left unset.
        If rs.Read Then
            d약정금액 = Val("" & rs.Item("발표금액"))
        End If

        SqlConnections.Database.CloseReader(Conn, rs)

        '약정금액 - 발표금액
        d통화금액 = d약정금액 - SessionState.ContractAmount

        If (d통화금액 > 0) Then
            d통화금액 = 0
        End If

        ' A sum of 30,000 against a contract of 50,000 shows "-20,000". With the "##,###" pattern,
        ' a capped 0 is shown as an empty string.
        GetLabel4().Text = Format(d통화금액, "##,###")
    End Sub

#End Region

    Private Sub OnBlankEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OnBlankEventTwo(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OnNoticeTimerTick2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClockTimer2.Tick
        ' Stopping the timer first makes each start give a single notice read.
        GetClockTimer2().Stop()

        push공지읽어오기()
    End Sub

    Public Sub 상점선불수수료환불()

        Dim strCOL3 As String
        Dim sitem As Long


        ' The "(선불)" label and item 0 identify this entry as a prepaid fee refund in the logger
        ' call.
        strCOL3 = "(선불)"

        sitem = 0

        '출금자를 지사 계좌번호로 처리하도록 한다.
        DatabaseLogger.TraceDebugPrimary(SessionState.PrepaidFee, MapX, sitem, strCOL3, SessionState.CustomerId, SessionState.Title, MapY)
    End Sub

    Public Sub 충전금액환불()
        Dim strCOL3 As String
        Dim sitem As Long

        strCOL3 = "(충전)"

        sitem = 0
        ' The amount passed is _orderFare unless UsesTotalAmount is off and ChargeAmount
        ' is non-zero.
        If (UsesTotalAmount = True) Then

            ' The amount is appended to queryText only on the paths that log _orderFare.
            SessionState.queryText = SessionState.queryText & "  " & CStr(_orderFare) & " 원 처리 "

            DatabaseLogger.TraceDebugPrimary(_orderFare, MapY, sitem, strCOL3, SessionState.CustomerId, SessionState.Title, MapX)

        Else
            If (SessionState.ChargeAmount <> 0) Then
                DatabaseLogger.TraceDebugPrimary(SessionState.ChargeAmount, MapX, sitem, strCOL3, SessionState.CustomerId, SessionState.Title, MapX)

            Else
                SessionState.queryText = SessionState.queryText & "  " & CStr(_orderFare) & " 원 처리 "

                '출금자를 지사 계좌번호로 처리하도록 한다.
                DatabaseLogger.TraceDebugPrimary(_orderFare, MapY, sitem, strCOL3, SessionState.CustomerId, SessionState.Title, MapX)

            End If
        End If


    End Sub


    Private Sub OnStatisticsClick(sender As Object, e As EventArgs) Handles StatisticsButton.Click
        통계보기1()
    End Sub
End Class
End Namespace

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Monitoring
Imports DataAccess
Imports DataAccess.Connections
Imports MqttClientService
Imports CalendarInput

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Dim _rowCount2 As Integer

    Public Sub 통계내역보기()

        Dim s추가WHERE As String = ""
        Dim d시작일자, d종료일자 As Date

        d시작일자 = CodeMaskBox.Text
        d종료일자 = DateMaskBox.Text

        '날자 체크하기 
        On Error Resume Next

        Dim lDays As Integer
        lDays = DateDiff(DateInterval.Day, d시작일자, d종료일자)

        If lDays > 31 Then
            MsgBox("요청 조회기간은 31일을 초과할 수 없습니다", MsgBoxStyle.Critical)
            d종료일자 = DateAdd("D", 1, d시작일자)
            DateMaskBox.Text = d종료일자
        Else

        End If

        Dim s시작일자 As String = d시작일자
        Dim s종료일자 As String = d시작일자

        P시작종료일자계산하기(d시작일자, d종료일자, s시작일자, s종료일자)

        '선택 상태에 따른 WHERE절 추가
        Dim s상태 As String

        s상태 = cbo검색_상태.Text
        Select Case s상태
            Case "전체"
                s추가WHERE = ""
            Case "미처리"
                s추가WHERE = "AND 처리상황.상태코드='" & C상태코드_미처리 & "' "
            Case "처리완료"
                s추가WHERE = "AND 처리상황.상태코드='" & C상태코드_처리 & "' "
            Case "취소"
                s추가WHERE = "AND 처리상황.상태코드='" & C상태코드_취소 & "' "
        End Select

        Dim SQL As String
        SQL = "SELECT "
        SQL = SQL & "    count(*) as 접수건수, "
        SQL = SQL & "    sum(case when 파렛트수='' then 0 else cast(파렛트수 as int) end) as 파렛트수합계, "
        SQL = SQL & "    sum(case when 처리기사금액='' then 0 else cast(처리기사금액 as int) end) as 배차비, "
        SQL = SQL & "    sum(case when 수수료='' then 0 else cast(수수료 as int) end) as 수수료, "
        SQL = SQL & "    sum(case when 상점청구금액='' then 0 else cast(상점청구금액 as int) end) as 청구금액합계, "
        SQL = SQL & "    sum(case when 입금액='' then 0 else cast(입금액 as int) end) as 입금액 "
        SQL = SQL & "FROM E접수기본 LEFT JOIN E처리상황 처리상황 ON E접수기본.접수증번호 = 처리상황.접수증번호 and E접수기본.수거시간 = 처리상황.접수생성일자 LEFT JOIN E주문정보 ON E접수기본.주문정보ID = E주문정보.주문정보ID "

        If SessionState.G시스템구분 = g시스템구분_TALMETRA Then
            SQL = SQL & "WHERE 1=1 "
        Else
            SQL = SQL & "WHERE (출발지역코드='" & SessionState.G쇼핑몰코드 & "' OR 출발지역='" & SessionState.Title & "') "
        End If

        SQL = SQL & "AND 수거시간>='" & s시작일자 & "' AND 수거시간<='" & s종료일자 & " 23:59:59' "
        SQL = SQL & s추가WHERE
        SQL = SQL & "GROUP BY 출발지역코드 "

        If SqlConnections.DbConnection1.GetDatatable(SQL, _chargeAdapter, _chargeTable) = False Then
        Else
            HistoryGrid2.DataSource = _chargeTable
        End If

        _rowCount2 = HistoryGrid2.RowCount

        HistoryGrid2.Columns("파렛트수합계").DefaultCellStyle.Format = "#,##"
        HistoryGrid2.Columns("배차비").DefaultCellStyle.Format = "#,##"
        HistoryGrid2.Columns("수수료").DefaultCellStyle.Format = "#,##"
        HistoryGrid2.Columns("청구금액합계").DefaultCellStyle.Format = "#,##"
        HistoryGrid2.Columns("입금액").DefaultCellStyle.Format = "#,##"

        dbg접수항목size조정()

        If dgv접수내역.SelectedCells.Count > 0 Then    ' selected 상태이면 select 해제하기 
            Me.dgv접수내역.ClearSelection()
        End If

    End Sub

    Private Sub OnStartDateButtonClick(sender As Object, e As EventArgs) Handles CodeMaskBox.Click
        Call CalendarInputHelper.ShowDatePicker(CodeMaskBox, "통계조회시작")
        통계보기1()
    End Sub

    Private Sub OnStartDateChanged(sender As Object, e As EventArgs) Handles CodeMaskBox.TextChanged

    End Sub

    Private Sub OnStartDateInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles CodeMaskBox.MaskInputRejected

    End Sub

    Private Sub OnEndDateButtonClick(sender As Object, e As EventArgs) Handles DateMaskBox.Click
        Call CalendarInputHelper.ShowDatePicker(DateMaskBox, "통계조회종료")
        통계보기1()
    End Sub

    Private Sub OnEndDateChanged(sender As Object, e As EventArgs) Handles DateMaskBox.TextChanged

    End Sub

    Private Sub OnEndDateInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles DateMaskBox.MaskInputRejected

    End Sub

    Private Sub OnGridCellClick5(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub OnFormClosing(sender As Object, e As CancelEventArgs)

    End Sub

    Private Sub OnFormLoad3(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnGridMouseUp(sender As Object, e As MouseEventArgs)
        Dim sTitle As String
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If UsesTotalAmount = True Then
                sTitle = SessionState.Title & vbCrLf & "버젼: " & G버젼 & vbCrLf & "CID: " & SessionState.G쇼핑몰코드 & vbCrLf
                MsgBox("배차비정산 버젼 " & G버젼, MsgBoxStyle.Critical, sTitle)
            Else

            End If
        End If
    End Sub

    Sub 영업시간확인()
        영업시간읽어오기()
        현재영업시간인지확인하기()
    End Sub

    Private Sub OnTimeInputRejected(sender As Object, e As MaskInputRejectedEventArgs)

    End Sub

    Private Sub dm특정_기간_종료_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs)

    End Sub

    Public Sub 카드합계읽어오기()

        Dim Conn As New SqlConnection
        Dim Reader As SqlDataReader = Nothing

        On Error Resume Next

        Dim d시작일자, d종료일자 As Date

        d시작일자 = AmountMaskBox.Text
        d종료일자 = PhoneMaskBox.Text

        '날자 체크하기 
        Dim lDays As Integer
        lDays = DateDiff(DateInterval.Day, d시작일자, d종료일자)

        lDays = lDays + 1

        If lDays > 31 Then
            MsgBox("요청 조회기간은 31일을 초과할 수 없습니다", MsgBoxStyle.Critical)
            d종료일자 = DateAdd("D", 1, d시작일자)
            PhoneMaskBox.Text = d종료일자
        Else

        End If

        Dim s시작일자 As String = d시작일자
        Dim s종료일자 As String = d시작일자

        P시작종료일자계산하기(d시작일자, d종료일자, s시작일자, s종료일자)

        '기준날자 :오늘  
        Dim s기산일 As String = Format(Now(), "yyyy-MM-dd")

        Dim s조인절1 As String
        Dim s조인절2 As String
        Dim sSQL As String

        s조인절1 = "LEFT JOIN 화물정보 ON 배송.접수증번호IDX = 화물정보.접수증번호IDX and 화물정보.수거시간IDX=배송.수거시간IDX LEFT JOIN 처리 ON 배송.접수증번호IDX = 처리.접수증번호IDX and 처리.수거시간IDX=배송.수거시간IDX "
        s조인절2 = "LEFT JOIN 화물정보 ON 배송.접수증번호IDX = 화물정보.접수증번호IDX and 화물정보.수거시간IDX=배송.수거시간IDX LEFT JOIN 처리 ON 배송.접수증번호IDX = 처리.접수증번호IDX and 처리.수거시간IDX=배송.수거시간IDX LEFT JOIN 주문정보 ON 주문정보.주문정보ID = 배송.주문정보IDX "

        '카드 결제 합계(기간)
        sSQL = "SELECT isnull(sum(aa.물품가격),0) as 카드합계 "
        sSQL = sSQL & "FROM (SELECT 화물정보.물품가격 FROM 배송 "
        sSQL = sSQL & s조인절1
        sSQL = sSQL & "    WHERE (배송.출발지역코드='" & SessionState.G쇼핑몰코드 & "' OR 배송.출발지상호='" & SessionState.Title & "' OR 배송.도착지상호='" & SessionState.Title & "') "
        sSQL = sSQL & "    AND (배송.수거시간IDX >= dbo.datetime2길이변환('" & s시작일자 & "')) and (배송.수거시간idx <= dbo.datetime2길이변환('" & s종료일자 & " 23:59:59')) "
        sSQL = sSQL & "    AND 화물정보.결제방법='POS' and (화물정보.입금방법='CARD' or 화물정보.입금방법='CARD1') and 처리.상황='취소' "
        sSQL = sSQL & "    UNION ALL "
        sSQL = sSQL & "    SELECT 화물정보.물품가격 FROM 배송 "
        sSQL = sSQL & s조인절2
        sSQL = sSQL & "    WHERE (배송.출발지역코드='" & SessionState.G쇼핑몰코드 & "' OR 배송.출발지상호='" & SessionState.Title & "' OR 배송.도착지상호='" & SessionState.Title & "') "
        sSQL = sSQL & "    AND (배송.수거시간IDX >= dbo.datetime2길이변환('" & s시작일자 & "')) and (배송.수거시간idx <= dbo.datetime2길이변환('" & s종료일자 & " 23:59:59')) "
        sSQL = sSQL & "    AND 화물정보.결제방법='POS' and (화물정보.입금방법='CARD' or 화물정보.입금방법='CARD1') and 처리.상황='완료' "
        sSQL = sSQL & ") aa "

        On Error GoTo 카드합계오류

        Dim cardTotal As Long = 0

        SqlConnections.DbConnection1.GetReader(Conn, sSQL, Reader)
        If Reader.Read() Then
            cardTotal = CLng(Reader("카드합계"))
        End If
        SqlConnections.DbConnection1.CloseReader(Conn, Reader)

        sSQL = "SELECT isnull(sum(화물정보.입금액),0) as 입금액, "
        sSQL = sSQL & "       isnull(sum(배송.수수료),0) as 수수료 "
        sSQL = sSQL & "FROM 배송 LEFT JOIN 화물정보 ON 배송.접수증번호IDX = 화물정보.접수증번호IDX and 화물정보.수거시간IDX=배송.수거시간IDX LEFT JOIN 처리 ON 배송.접수증번호IDX = 처리.접수증번호IDX and 처리.수거시간IDX=배송.수거시간IDX "
        sSQL = sSQL & "    WHERE (배송.출발지역코드='" & SessionState.G쇼핑몰코드 & "' OR 배송.출발지상호='" & SessionState.Title & "') "
        sSQL = sSQL & "    AND (배송.수거시간IDX >= dbo.datetime2길이변환('" & s시작일자 & "')) and (배송.수거시간idx <= dbo.datetime2길이변환('" & s종료일자 & " 23:59:59')) AND 화물정보.결제방법='POS' and (화물정보.입금방법='CARD' or 화물정보.입금방법='CARD1') "

        Dim depositTotal As Long = 0
        Dim feeTotal As Long = 0

        SqlConnections.DbConnection1.GetReader(Conn, sSQL, Reader)
        If Reader.Read() Then
            depositTotal = CLng(Reader("입금액"))
            feeTotal = CLng(Reader("수수료"))
        End If
        SqlConnections.DbConnection1.CloseReader(Conn, Reader)

        InfoLabel12.Text = Format(cardTotal + depositTotal - feeTotal, "#,##")
        Exit Sub

카드합계오류:
        InfoLabel12.Text = ""
        If Reader IsNot Nothing Then
            SqlConnections.DbConnection1.CloseReader(Conn, Reader)
        End If

    End Sub

    Private Sub btn카드한달_Click(sender As Object, e As EventArgs) Handles RefreshInfoButton.Click
        결제내역_카드_한달_통계내역보기_()
        일자별_카드사용_통계리스트()
    End Sub

    Private Sub OnCardTabShown(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnCardGridCellClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub OnMapSearchClick(sender As Object, e As EventArgs) Handles searchButton2.Click
        SessionState.G지도조회시전체 = True
        지도검색하기()
    End Sub

    Private Sub OnShowRateClick(sender As Object, e As EventArgs) Handles Button07.Click
        현재책정된요금표시()
    End Sub

    Sub 현재책정된요금표시()
        If SessionState.G_사용모드 = 1 Then
            frm_구간요금설정보기.ShowDialog()
        Else
        End If
    End Sub

    Private Sub OnCurrentRateClick(sender As Object, e As EventArgs) Handles Button17.Click
        현재책정된요금표시()
    End Sub

    Private Sub OnRateMenuClick(sender As Object, e As EventArgs)
        현재책정된요금표시()
    End Sub

    Private Sub OnRateTabShown(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnGridScroll(sender As Object, e As ScrollEventArgs)

        RefreshTimer5.Stop()
        RefreshTimer5.Start()

        ClockTimer2.Stop()
        ClockTimer2.Start()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        RefreshTimer3.Stop()
        상점내용읽기()

    End Sub

    Private Sub OnSettingsReloadTimerTick(sender As Object, e As EventArgs) Handles StatusTimer.Tick
        StatusTimer.Stop()
        SettingsLoader.LoadSettingsRow(SessionState.G쇼핑몰코드)
    End Sub

    Private Sub OnFavoriteTimerTick(sender As Object, e As EventArgs) Handles ClockTimer.Tick
        ClockTimer.Stop()
        전체가나다_주소즐겨찾기_읽어오기()
    End Sub

    Private Sub OnUpgradeTimerTick(sender As Object, e As EventArgs) Handles ReloadTimer.Tick
        ReloadTimer.Stop()
        Application.DoEvents()
        MsgBox("새 버젼이 있습니다. 프로그램을 업데이트합니다.", MsgBoxStyle.Critical)
        SettingsLoader.RunAutoUpgrade("상점용")
    End Sub

    Private Sub OnNoticeLoadTimerTick(sender As Object, e As EventArgs) Handles IdleTimer.Tick
        IdleTimer.Stop()
        Call 공지사항일괄읽기()
    End Sub

    Private Sub OnSendMessageClick(sender As Object, e As EventArgs) Handles 주문메모전송.Click

        If Trim(NoteTextBox.Text) = "" Then
            MsgBox("전송할 메세지를 입력하세요.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        대리점으로메세지전송_2017(NoteTextBox.Text)
        NoteTextBox.Text = ""
        Call 공지사항일괄읽기()
    End Sub

    Sub 메세지전송push(s현재시간 As String)

        Dim Conn As New SqlConnection
        Dim Reader As SqlDataReader = Nothing

        On Error Resume Next

        Dim s_chanel As String
        Dim s_message As String

        Dim s지점ID As String = Trim(Str(SessionState.AgencyId))
        Dim i As Integer = 0

        Do
            If MqttSessionManager.IsClientConnected() Then
                Exit Do
            End If
            System.Threading.Thread.Sleep(1000) ' delay for 1 s
            i = i + 1
        Loop Until i > 5

        s_chanel = G실행회사ID + s지점ID

        s_message = G실행회사ID + "||" + s지점ID + "||" + s현재시간 + "||" + "b"

        MqttSessionManager.PublishMessage(s_chanel, s_message)

        SqlConnections.DbConnection1.CloseReader(Conn, Reader)

    End Sub

    Private Sub OnNoticeRefreshClick(sender As Object, e As EventArgs) Handles NoticeRefreshButton.Click
        Call 공지사항일괄읽기()
    End Sub

    Private Sub OnNoticeRefreshTick(sender As Object, e As EventArgs) Handles NoticeRefreshTimer.Tick
        Call 공지사항일괄읽기()
    End Sub
End Class
End Namespace

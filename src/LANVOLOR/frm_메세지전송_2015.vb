Imports System.Data.SqlClient
Imports System.Threading
Imports Monitoring
Imports DataAccess
Imports DataAccess.Connections
Imports MqttClientService
Imports CalendarInput

Namespace LANVOLOR
''' <summary>
''' Form for sending notices: depending on SessionState.RIDER_GU it lists shops (0) or riders (1) as
''' targets, inserts one LOCAL_NOTICE row per selected target, shows the sent-notice history in
''' DealerNoticeGrid, and marks notices as read.
''' </summary>
Public Class frm_메세지전송_2015

    ''' <summary>
    ''' Target list for SendTargetGrid, filled through adp_대리점별공지 by both the shop and the rider
    ''' loader, so only one kind of list is bound at a time.
    ''' </summary>
    Dim dt공지목록 As DataTable
    Dim adp_대리점별공지 As SqlDataAdapter

    ''' <summary>
    ''' Notice history bound to DealerNoticeGrid, filled through adp_대리점 by 공지읽어오기.
    ''' </summary>
    Dim dt대리점별공지 As DataTable
    Dim adp_대리점 As SqlDataAdapter

    Dim NoticeMessage, PreScode As String


    Dim enableGridShop As Boolean = False

    ''' <summary>
    ''' The width array has indices 0..9. The file holds indices 0..8, with index 8 as the marker
    ''' value 1000 and 0..7 as column widths.
    ''' </summary>
    Const Grid대리점공지내역Cnt As Integer = 8 '8개까지만
    Dim Grid대리점공지내역ColSize(Grid대리점공지내역Cnt + 1) As Integer


    ''' <summary>
    ''' Notice number of the row last clicked in the history grid. 0 means none has been clicked,
    ''' which lets 공지읽어오기 auto-confirm the newest row. Otherwise the matching row is reselected
    ''' after each reload.
    ''' </summary>
    Dim lngCheckedNotice As Long = 0
    ''' <summary>
    ''' Sum of OK_CNT computed by 공지갯수확인하기 in shop mode. RidersCheckCount is only reset to 0 in
    ''' rider mode.
    ''' </summary>
    Dim CheckCount As Integer = 0
    Dim RidersCheckCount As Integer = 0

    ''' <summary>
    ''' Only a user close is turned into a hide, so the same form instance and its loaded grids are
    ''' reused the next time it is shown. Other close reasons, such as application shutdown, still
    ''' close the form.
    ''' </summary>
    Private Sub frm_메세지전송_2015_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '닫기누르면 감추기만 한다.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True '종료하지 않음
        End If
    End Sub

    ''' <summary>
    ''' Loads shops whose MANAGER starts with SessionState.Title into the target grid. The two
    ''' checkboxes add a QUERY_GB filter: both checked adds nothing (all values below 4); only
    ''' DeliveryOnly excludes 2, leaving 0, 1 and 3; only ErrandIncluded lists 0, 1 and 3
    ''' explicitly; neither adds nothing.
    ''' </summary>
    Public Sub 상점읽어오기()
        ' Any runtime error in this method continues with the next statement instead of stopping
        ' it.
        On Error Resume Next
        ' With an empty Title there is no manager prefix to filter on, so the grid is left as it
        ' is.
        If SessionState.Title = "" Then Exit Sub

        Dim m_cnt As Integer
        '기사지정
        Dim sgubun As String
        sgubun = ""
        sgubun = " SELECT QUERY_GB, SHOP_CODE , SHOP_NAME  "
        sgubun = sgubun & " FROM LOCAL_COUPANG "
        ' The trailing % makes this a prefix match. SqlLiteral doubles quotes so the value stays
        ' inside the literal.
        sgubun = sgubun & " WHERE MANAGER LIKE '" & SqlLiteral(SessionState.Title) & "%' "
        sgubun = sgubun & " AND (QUERY_GB<4 or QUERY_GB=0) "
        If DeliveryOnlyCheckBox.Checked Then '심부름포함여부에 따라서
            If ErrandIncludedCheckBox.Checked Then '심부름포함
                '전부다
            Else
                sgubun = sgubun & " AND QUERY_GB<>2" '대행은 제외
            End If
        Else
            If ErrandIncludedCheckBox.Checked Then
                sgubun = sgubun & " AND (QUERY_GB=0 or QUERY_GB=1 or QUERY_GB=3)"
            Else
            End If
        End If

        sgubun = sgubun & " ORDER BY QUERY_GB, FRC_SHOP_CODE "

        ' On failure a message is shown and the grid keeps its previous data source.
        If Not SqlConnections.DbConnection1.GetDatatable(sgubun, adp_대리점별공지, dt공지목록) Then
            Call MessageBox.Show("실패: [AS_접수] 콜센타 접속 상점정보 읽기 실패")
            Exit Sub
        End If

        SendTargetGrid.DataSource = dt공지목록

        m_cnt = SendTargetGrid.RowCount
        If m_cnt < 1 Then Exit Sub
        ' With this SELECT, columns 0 and 1 are QUERY_GB and SHOP_CODE. The widths are set only
        ' when at least one row came back.
        SendTargetGrid.Columns(0).Width = 150
        SendTargetGrid.Columns(1).Width = 80
    End Sub
    ''' <summary>
    ''' Same pattern as 상점읽어오기, but for riders under the manager prefix, ordered by name. A NULL HP
    ''' comes back as an empty string.
    ''' </summary>
    Public Sub 기사읽어오기()
        On Error Resume Next
        If SessionState.Title = "" Then Exit Sub

        Dim m_cnt As Integer
        '기사지정
        Dim sgubun As String
        sgubun = ""
        sgubun = " SELECT RIDER_CODE , RIDER_NAME ,ISNULL(HP,'') AS HP "
        sgubun = sgubun & " FROM LOCAL_RIDER "
        sgubun = sgubun & " WHERE MANAGER LIKE '" & SqlLiteral(SessionState.Title) & "%' "
        sgubun = sgubun & ""
        sgubun = sgubun & " ORDER BY RIDER_NAME"
        ' Reuses the shop loader's adapter and table, so loading riders replaces any shop list in
        ' the grid.
        If Not SqlConnections.DbConnection1.GetDatatable(sgubun, adp_대리점별공지, dt공지목록) Then
            Call MessageBox.Show("실패: [프롬프트] 기사정보 읽기 실패")
            Exit Sub
        End If

        SendTargetGrid.DataSource = dt공지목록

        m_cnt = SendTargetGrid.RowCount
        If m_cnt < 1 Then Exit Sub
        SendTargetGrid.Columns(0).Width = 150
        SendTargetGrid.Columns(1).Width = 80
    End Sub
    ''' <summary>
    ''' Selects the first target row whose first cell equals the given name and scrolls it to the
    ''' top. Nothing changes when the name equals SessionState.Title or when no row matches.
    ''' </summary>
    Public Sub 공지보낸곳확인하기(ByVal s상점명 As String)
        On Error Resume Next

        Dim m_ival As Integer

        '상점
        If SessionState.RIDER_GU = 0 Then
            If s상점명 <> SessionState.Title Then
                For m_ival = 0 To SendTargetGrid.RowCount - 1
                    Dim m_CHK운송사 As String = ""
                    m_CHK운송사 = SendTargetGrid.Rows(m_ival).Cells(0).Value.ToString
                    If s상점명 = m_CHK운송사 Then
                        SendTargetGrid.Rows(m_ival).Selected = True
                        SendTargetGrid.FirstDisplayedScrollingRowIndex = m_ival
                        Exit For
                    End If
                Next
            End If
        Else
        End If

        '기사
        If SessionState.RIDER_GU = 1 Then
            Dim m_정산기사명 As String
            m_정산기사명 = ""
            ' In rider mode the name comes from the current history row's superman cell, not from
            ' the argument.
            m_정산기사명 = DealerNoticeGrid.CurrentRow.Cells("superman").Value.ToString

            '현화살표 일단 삭제
            SendTargetGrid.ClearSelection()

            If m_정산기사명 <> SessionState.Title Then
                For m_ival = 0 To SendTargetGrid.RowCount - 1
                    If m_정산기사명 = SendTargetGrid.Rows(m_ival).Cells(0).Value.ToString Then
                        SendTargetGrid.Rows(m_ival).Selected = True
                        SendTargetGrid.FirstDisplayedScrollingRowIndex = m_ival
                        Exit For
                    End If
                Next
            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' Inserts one notice per selected target row, using shop_code in shop mode or RIDER_CODE in
    ''' rider mode. For example, 3 selected rows out of 10 give 3 INSERTs with the same text.
    ''' Afterwards it queues an alert and reloads the history.
    ''' </summary>
    Private Sub SendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendButton.Click
        '공지사항 내역목록에서 선택된 내역을 점별로 전송
        If NoticeInputBox.Text = "" Then
            MsgBox("내용이 없습니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Declared as Object, so the comparison and the loop bound below are late-bound
        ' conversions of the row count.
        Dim m_cnt As Object
        m_cnt = SendTargetGrid.RowCount
        If m_cnt < 1 Then
            MsgBox("선택된 대리점이 없습니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim m_ival As Integer
        Dim m_str As String
        For m_ival = 0 To m_cnt - 1
            ' Unselected rows and rows with a blank code are skipped.
            If SendTargetGrid.Rows(m_ival).Selected Then
                If SessionState.RIDER_GU = 0 Then
                    m_str = SendTargetGrid.Rows(m_ival).Cells("shop_code").Value.ToString
                    If Trim(m_str) <> "" Then
                        Call 공지신규전송(m_str)
                    End If
                ElseIf SessionState.RIDER_GU = 1 Then
                    m_str = SendTargetGrid.Rows(m_ival).Cells("RIDER_CODE").Value.ToString
                    If Trim(m_str) <> "" Then
                        Call 공지신규전송(m_str)
                    End If
                Else
                End If
            End If
        Next

        ' One server timestamp is taken after all inserts and handed to
        ' SettingsLoader.QueueNoticeAlt. Then the input and selections are cleared before the
        ' reload.
        NoticeMessage = SqlConnections.DbConnection1.GetSqlDateTime()
        SettingsLoader.QueueNoticeAlt(NoticeMessage)
        NoticeInputBox.Text = ""
        SendTargetGrid.ClearSelection()
        DealerNoticeGrid.ClearSelection()
        공지읽어오기()

    End Sub

    ''' <summary>
    ''' Builds one INSERT into LOCAL_NOTICE. The argument goes to SHOP_CODE, Title goes to both
    ''' COMPANY and RIDERS, and OK_CNT starts at 0. RECV_CNT is 1 in shop mode and 0 otherwise.
    ''' SEND_TIME is read from the server on each call, so targets in one send can get different
    ''' seconds.
    ''' </summary>
    Public Sub 공지신규전송(ByVal s상점명 As String)
        Dim m_str As String = SqlConnections.DbConnection1.GetSqlDateTime()
        Dim m_sql As String
        m_sql = ""

        m_sql = m_sql & " INSERT INTO LOCAL_NOTICE "
        m_sql = m_sql & "(SEND_TIME, TEL_NO, COMPANY , SHOP_CODE, SEND_MEMO,  RECV_CNT, OK_CNT, RIDERS)  "
        m_sql = m_sql & " VALUES ( "

        If SessionState.RIDER_GU = 0 Then
            m_sql = m_sql & "'" & SqlLiteral(m_str) & "',"
            m_sql = m_sql & "'" & SqlLiteral(SessionState.Title) & "',"
            ' Replace doubles single quotes the same way SqlLiteral does, so the notice text can
            ' contain apostrophes.
            m_sql = m_sql & "'" & Replace(Trim(s상점명), "'", "''") & "',"
            m_sql = m_sql & "'" & Replace(NoticeInputBox.Text, "'", "''") & "',"
            m_sql = m_sql & "1,"
            m_sql = m_sql & "0,"
            m_sql = m_sql & ""
            m_sql = m_sql & "'" & SqlLiteral(SessionState.Title) & "'"
            m_sql = m_sql & ")"
        Else
            m_sql = m_sql & "'" & SqlLiteral(m_str) & "',"
            m_sql = m_sql & "'" & SqlLiteral(SessionState.Title) & "',"
            m_sql = m_sql & "'" & Replace(Trim(s상점명), "'", "''") & "',"
            m_sql = m_sql & "'" & Replace(NoticeInputBox.Text, "'", "''") & "',"
            m_sql = m_sql & "0,"
            m_sql = m_sql & "0,"
            m_sql = m_sql & ""
            m_sql = m_sql & "'" & SqlLiteral(SessionState.Title) & "'"
            m_sql = m_sql & ")"
        End If
        ' The return value of ExecuteSQL is not acted on, so a failed insert is not reported to
        ' the user.
        If Not (SqlConnections.DbConnection1.ExecuteSQL(m_sql) = -1) Then
        End If

    End Sub
    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
    Private Sub ViewContentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewContentButton.Click
        공지읽어오기()
    End Sub
    ''' <summary>
    ''' Opens the shared date picker on the masked box; the picker writes the chosen date into it.
    ''' </summary>
    Private Sub StartDateBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDateBox.Click
        Dim m_msk As MaskedTextBox = StartDateBox
        CalendarInputHelper.ShowDatePicker(m_msk, "")
        StartDateBox = m_msk
    End Sub
    Private Sub StartDateBox_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles StartDateBox.MaskInputRejected
    End Sub
    Private Sub EndDateBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDateBox.Click
        Dim m_msk As MaskedTextBox = EndDateBox
        CalendarInputHelper.ShowDatePicker(m_msk, "")
        EndDateBox = m_msk
    End Sub
    Private Sub MainGroupBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainGroupBox.Enter
    End Sub

    Private Sub RefreshButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshButton.Click
        공지읽어오기()
    End Sub

    Private Sub DeliveryOnlyCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DeliveryOnlyCheckBox.CheckedChanged
    End Sub

    ''' <summary>
    ''' Reloading on Click rather than CheckedChanged means only user clicks reload the shop list,
    ''' not changes made in code.
    ''' </summary>
    Private Sub DeliveryOnlyCheckBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeliveryOnlyCheckBox.Click
        상점읽어오기()
    End Sub

    Private Sub ErrandIncludedCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ErrandIncludedCheckBox.CheckedChanged
    End Sub

    Private Sub ErrandIncludedCheckBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ErrandIncludedCheckBox.Click
        상점읽어오기()
    End Sub

    Private Sub DealerNoticeGrid_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DealerNoticeGrid.CellContentClick
    End Sub

    ''' <summary>
    ''' Shows the current history row's memo and highlights its target through the hidden sql_search
    ''' column, which holds LEFT(SHOP_CODE,4) in shop mode or LEFT(RIDERS,2) in rider mode.
    ''' </summary>
    Public Sub 현재라인내용보여주기()

        On Error Resume Next

        Dim m_str As String = DealerNoticeGrid.CurrentRow.Cells("notice_no").Value.ToString
        NoticeTextBox.Text = DealerNoticeGrid.CurrentRow.Cells("notice_memo").Value.ToString

        Dim m_검색 As String = DealerNoticeGrid.CurrentRow.Cells("sql_search").Value.ToString
        ' A blank sql_search leaves the target grid's selection unchanged.
        If Trim(m_검색) <> "" Then
            SendTargetGrid.ClearSelection()
            Call 공지보낸곳확인하기(m_검색)
        End If


    End Sub

    ''' <summary>
    ''' Each width change is stored by column index and written to the file at once, so dragging a
    ''' column rewrites the file.
    ''' </summary>
    Private Sub DealerNoticeGrid_ColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles DealerNoticeGrid.ColumnWidthChanged
        Grid대리점공지내역ColSize(e.Column.Index) = DealerNoticeGrid.Columns(e.Column.Index).Width
        Grid대리점공지내역size저장하기()
    End Sub

    ''' <summary>
    ''' Applies widths only to columns 0..6. Index 7 and the marker at index 8 are not applied.
    ''' </summary>
    Public Sub dbg대리점공지내역size조정()
        Dim iLoop As Integer
        For iLoop = 0 To 6
            DealerNoticeGrid.Columns(iLoop).Width = Grid대리점공지내역ColSize(iLoop)
        Next
    End Sub

    ''' <summary>
    ''' Reads 9 values from dg_notice.dat. If the file is missing, errors are skipped and the values
    ''' stay 0. If the marker at index 8 is not 1000 (for example, a file written before the marker
    ''' existed), all widths are reset to defaults and the marker is set. The array is always saved
    ''' back afterwards.
    ''' </summary>
    Public Sub Grid대리점공지내역size읽어오기()
        On Error Resume Next '파일없을경우
        Dim iLoop As Integer
        FileOpen(1, My.Application.Info.DirectoryPath & "\dg_notice.dat", OpenMode.Input)
        For iLoop = 0 To Grid대리점공지내역Cnt
            Input(1, Grid대리점공지내역ColSize(iLoop))
        Next
        FileClose(1)

        If Grid대리점공지내역ColSize(Grid대리점공지내역Cnt) = 1000 Then
            '버전확인
            '사이즈조절이 되어진 것
        Else
            '이전 사이즈가 저장되어진 것
            '또는
            '추가 컬럼이 생겨서 조절이 되어져 있지때문에
            Grid대리점공지내역ColSize(Grid대리점공지내역Cnt) = 1000
            Grid대리점공지내역ColSize(0) = 126
            Grid대리점공지내역ColSize(1) = 122
            Grid대리점공지내역ColSize(2) = 122
            Grid대리점공지내역ColSize(3) = 337
            Grid대리점공지내역ColSize(4) = 78
            Grid대리점공지내역ColSize(5) = 126
            Grid대리점공지내역ColSize(6) = 100
            Grid대리점공지내역ColSize(7) = 0
        End If

        FileClose(1)
        Grid대리점공지내역size저장하기()

    End Sub

    ''' <summary>
    ''' Write stores the values comma-separated in index order 0..8, the same order Input reads them
    ''' back. Output mode creates or overwrites the file.
    ''' </summary>
    Public Sub Grid대리점공지내역size저장하기()
        '컬럼사이즈를 파일에 저장
        Dim iLoop As Integer
        On Error Resume Next '파일없을때는 새로생성
        FileOpen(1, My.Application.Info.DirectoryPath & "\dg_notice.dat", OpenMode.Output)
        For iLoop = 0 To Grid대리점공지내역Cnt
            Write(1, Grid대리점공지내역ColSize(iLoop))
        Next
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Reloads the notice history for the date range, colours rows by read state, auto-confirms the
    ''' newest unread notice when nothing has been clicked yet, then refreshes the count.
    ''' </summary>
    Public Sub 공지읽어오기()
        On Error Resume Next '막은이유는 데이타 없는 경우를 막기위함임

        Dim m_cnt As Integer
        Dim sgubun As String
        Dim sWhere As String
        Dim date_from As String

        ' Before 08:00 (hours 0 to 7) the range starts at 06:00:01 of the start date, otherwise at
        ' 00:00:01. The end is always 06:00:00 of the day after the end date. With start = end =
        ' day D at 10:00, the range is D 00:00:01 to D+1 06:00:00.
        If Hour(Now) >= 0 And Hour(Now) <= 7 Then
            date_from = StartDateBox.Text & " 06:00:01"
        Else
            date_from = StartDateBox.Text & " 00:00:01"
        End If
        ' DateAdd parses the box text as a date, and the result's string form follows the current
        ' culture's date format.
        Dim date_to As String = DateAdd("d", 1, EndDateBox.Text) & " 06:00:00"

        On Error Resume Next
        Dim lng공지번호 As Long
        Dim iLoop, iLoop2 As Integer
        '회원정보 읽기
        sWhere = " WHERE SEND_TIME>='" & SqlLiteral(date_from) & "'  AND SEND_TIME<='" & SqlLiteral(date_to) & "'  AND COMPANY like '" & SqlLiteral(SessionState.Title) & "' "
        sWhere = sWhere & ""
        sWhere = sWhere & "" & SessionState.Title & ""
        sWhere = sWhere & "" & SessionState.Title & " AND RIDERS like '%" & SqlLiteral(SessionState.RiderName) & "%' "
        sWhere = sWhere & "" & SessionState.Title & ""
        sWhere = sWhere & ""

        sgubun = ""
        ' Mode 0 lists shop columns. Mode 1 lists rider columns and computes CHK_YN as 확인 when
        ' RECV_CNT >= OK_CNT.
        If SessionState.RIDER_GU = 0 Then
            '상점
            sgubun = " SELECT NOTICE_NO, SEND_TIME,  SHOP_CODE, SEND_MEMO, RECV_CNT, OK_CNT, RIDERS "
            sgubun = sgubun & " ,LEFT(SHOP_CODE,4) AS sql_search " 'SQL 검색용
            sgubun = sgubun & " FROM LOCAL_NOTICE " & sWhere
            sgubun = sgubun & " ORDER BY SEND_TIME DESC"

        ElseIf SessionState.RIDER_GU = 1 Then
            '기사
            sgubun = " SELECT NOTICE_NO, SEND_TIME, RIDERS, SEND_MEMO,  CASE WHEN RECV_CNT>=OK_CNT THEN '확인' ELSE ' ' END AS CHK_YN  , RECV_CNT, OK_CNT"
            sgubun = sgubun & " ,LEFT(RIDERS,2) AS sql_search " 'SQL 검색용
            sgubun = sgubun & " FROM LOCAL_NOTICE " & sWhere
            sgubun = sgubun & " ORDER BY SEND_TIME DESC"
        Else
        End If

        ' On a failed read a message is shown and the previous grid content stays bound.
        If Not SqlConnections.DbConnection1.GetDatatable(sgubun, adp_대리점, dt대리점별공지) Then
            Call MessageBox.Show("[AS_접수] 대리점별공지 읽기 실패")
            Exit Sub
        End If
        ' Layout is suspended while the grid is rebound and restyled.
        DealerNoticeGrid.SuspendLayout()
        DealerNoticeGrid.DataSource = dt대리점별공지
        DealerNoticeGrid.Columns("sql_search").Visible = False
        DealerNoticeGrid.Columns("notice_no").Visible = False
        m_cnt = DealerNoticeGrid.RowCount
        ' An empty result skips the width adjustment, the auto-confirm, the colouring and the
        ' count refresh.
        If m_cnt < 1 Then
            Exit Sub
        Else
            Call dbg대리점공지내역size조정()
        End If

        DealerNoticeGrid.ClearSelection()
        ' Only while no row has been clicked (lngCheckedNotice = 0): the newest row, when unread,
        ' is marked read in the database and in the grid.
        If lngCheckedNotice = 0 Then
            If DealerNoticeGrid.Rows(0).Cells("OK_CNT").Value = 0 And DealerNoticeGrid.CurrentRow.Cells("superman").Value.ToString = "" Then
                lng공지번호 = CLng(DealerNoticeGrid.Rows(0).Cells("notice_no").Value)
                Call 해당공지확인하기(lng공지번호)
                DealerNoticeGrid.Rows(0).Cells("OK_CNT").Value = 1
                DealerNoticeGrid.Rows(0).Cells("CHK_YN").Value = "확인"
            End If
        End If
        ' Unread rows (OK_CNT 0) get a blank CHK_YN; read rows get 확인 and white cells. Only cells
        ' 0..5 are coloured.
        For iLoop = 0 To m_cnt
            If DealerNoticeGrid.Rows(iLoop).Cells("OK_CNT").Value = 0 Then
                DealerNoticeGrid.Rows(iLoop).Cells("CHK_YN").Value = " "
                If DealerNoticeGrid.Rows(iLoop).Cells("CHK_YN").Value = "확인" Then
                    For iLoop2 = 0 To 5
                        DealerNoticeGrid.Rows(iLoop).Cells(iLoop2).Style.BackColor = Color.Yellow
                    Next
                Else
                    For iLoop2 = 0 To 5
                        DealerNoticeGrid.Rows(iLoop).Cells(iLoop2).Style.BackColor = Color.FromArgb(192, 255, 192)
                    Next
                End If
            Else
                DealerNoticeGrid.Rows(iLoop).Cells("CHK_YN").Value = "확인"
                For iLoop2 = 0 To 5
                    DealerNoticeGrid.Rows(iLoop).Cells(iLoop2).Style.BackColor = Color.White
                Next

            End If
            ' Reselects the row last clicked so that the selection survives a timer or button
            ' reload.
            If DealerNoticeGrid.Rows(iLoop).Cells("notice_no").Value = lngCheckedNotice Then
                DealerNoticeGrid.Rows(iLoop).Selected = True
            End If
        Next

        DealerNoticeGrid.ResumeLayout()

        Call 공지갯수확인하기()

    End Sub

    ''' <summary>
    ''' Sets OK_CNT to 1 (not an increment) and stamps OK_TIME with server time for one notice.
    ''' Repeat calls only update the time. The number is numeric, so it is not quoted, and the
    ''' result of the UPDATE is not checked.
    ''' </summary>
    Public Sub 해당공지확인하기(ByVal L_공지번호 As Long)
        On Error Resume Next
        Dim m_sql
        Dim m_time As String = SqlConnections.DbConnection1.GetSqlDateTime()
        m_sql = ""
        m_sql = m_sql & " UPDATE LOCAL_NOTICE "
        m_sql = m_sql & " SET OK_CNT=1,"
        m_sql = m_sql & " OK_TIME='" & m_time & "' "
        m_sql = m_sql & " WHERE NOTICE_NO = " & L_공지번호 & ""
        If Not (SqlConnections.DbConnection1.ExecuteSQL(m_sql) = -1) Then
        End If
    End Sub

    ''' <summary>
    ''' Header clicks (index -1) are ignored. Setting CurrentCell first makes 현재라인내용보여주기 and the
    ''' reads below use the clicked row.
    ''' </summary>
    Private Sub DealerNoticeGrid_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DealerNoticeGrid.CellMouseUp
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        DealerNoticeGrid.CurrentCell = DealerNoticeGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
        현재라인내용보여주기()

        On Error Resume Next
        Dim m_읽음 As Integer

        NoticeTextBox.Text = DealerNoticeGrid.CurrentRow.Cells("notice_memo").Value.ToString
        m_읽음 = CInt(DealerNoticeGrid.CurrentRow.Cells("OK_CNT").Value.ToString)

        ' Remembered so that later reloads reselect this row and skip auto-confirming the top row.
        lngCheckedNotice = CLng(DealerNoticeGrid.CurrentRow.Cells("notice_no").Value)
        ' Already-read rows, or rows with a non-empty superman cell, are left unchanged. Otherwise
        ' the notice is marked read in the database and in the grid, and turned white.
        If m_읽음 > 0 Or DealerNoticeGrid.CurrentRow.Cells("superman").Value.ToString <> "" Then
            Exit Sub
        Else
            Dim m_공지번호 As Long
            m_공지번호 = CLng(DealerNoticeGrid.CurrentRow.Cells("notice_no").Value)
            Call 해당공지확인하기(m_공지번호)
            DealerNoticeGrid.CurrentRow.Cells("OK_CNT").Value = 1
            DealerNoticeGrid.CurrentRow.Cells("CHK_YN").Value = "확인"
            Dim iLoop As Integer
            For iLoop = 0 To 5
                DealerNoticeGrid.CurrentRow.Cells(iLoop).Style.BackColor = Color.White
            Next
        End If
        Call 공지갯수확인하기()
    End Sub

    ''' <summary>
    ''' In shop mode, sums OK_CNT over notices whose SHOP_CODE equals Title. The nested ISNULL makes
    ''' "no rows" return 0.
    ''' </summary>
    Public Sub 공지갯수확인하기()
        Dim m_str As String = Format(Now(), "yyyy-MM-dd HH:mm:ss")
        Dim m_sql As String = ""
        Dim m_dr As SqlDataReader = Nothing
        Dim m_Conn As New SqlConnection
        m_sql = ""

        If SessionState.RIDER_GU = 0 Then
            CheckCount = 0
            m_sql = " SELECT ISNULL(SUM(ISNULL(OK_CNT,0)),0) AS R "
            m_sql = m_sql & " FROM LOCAL_NOTICE "
            m_sql = m_sql & " WHERE SHOP_CODE = '" & SqlLiteral(SessionState.Title) & "'"
            m_sql = m_sql & " AND COMPANY = '"
            m_sql = m_sql & "'"
            ' Prefixing "0" lets an empty result parse as 0; a result of 12 becomes "012" and
            ' parses to 12.
            CheckCount = Long.Parse("0" & SqlConnections.DbConnection1.GetOneValue(m_sql))
            If CheckCount = 0 Then
            Else
            End If
        Else
            RidersCheckCount = 0
        End If
    End Sub

    ''' <summary>
    ''' Waits for the MQTT client to connect, checking up to 6 times with a 1-second sleep after
    ''' each failed check, then publishes anyway. The calling thread is blocked while it waits.
    ''' </summary>
    Public Sub 메세지전송push(ByVal s현재시간 As String)
        Dim m_dr As SqlDataReader = Nothing
        Dim m_Conn As New SqlConnection
        On Error Resume Next

        ' Str puts a leading space before a positive number, and Trim removes it. AgencyId 12
        ' gives "12", topic "S12", and payload "S12" followed by the time.
        Dim partcode As String = Trim(Str(SessionState.AgencyId))
        Dim i As Integer

        For i = 0 To 5
            If MqttSessionManager.IsClientConnected() = True Then
                Exit For
            End If
            Threading.Thread.Sleep(1000)
        Next

        Dim msgcode As String
        Dim sendmsg As String

        msgcode = "S" & partcode '콜발송 
        sendmsg = "S" & partcode & "" & s현재시간 & ""
        MqttSessionManager.PublishMessage(msgcode, sendmsg)
        SqlConnections.DbConnection1.CloseReader(m_Conn, m_dr)
    End Sub

    ''' <summary>
    ''' The timer stops itself, so each start gives exactly one reload.
    ''' </summary>
    Private Sub MessageRefreshTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles MessageRefreshTimer.Tick
        '공지사항을 타이머가 울리면 한번 조회한다
        MessageRefreshTimer.Stop()
        공지읽어오기()
    End Sub

    ''' <summary>
    ''' Sets both dates to today, loads saved column widths, configures the form for shop or rider
    ''' mode, loads targets and history, then selects the first notice and highlights its target.
    ''' </summary>
    Private Sub frm_메세지전송_2015_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If SessionState.CustomerCode = "" Then
            NoticeTextBox.Enabled = True
        Else
        End If
        lngCheckedNotice = 0
        Dim m_str As String
        m_str = Format(Now(), "yyyy-MM-dd")
        StartDateBox.Text = m_str
        EndDateBox.Text = m_str

        '대리점공지내역
        Call Grid대리점공지내역size읽어오기()
        Me.Show()
        ' The checkboxes only affect the shop query, so they are hidden in rider mode.
        If SessionState.RIDER_GU = 0 Then
            '대리점
            Me.BackColor = Color.FromArgb(180, 230, 230)
            MessageTypeLabel.Text = "대리점별 가맹점관리"
            DeliveryOnlyCheckBox.Visible = True
            ErrandIncludedCheckBox.Visible = True

            상점읽어오기()

        ElseIf SessionState.RIDER_GU = 1 Then
            '기사
            Me.BackColor = Color.FromArgb(192, 255, 192)
            MessageTypeLabel.Text = "기사별관리"
            DeliveryOnlyCheckBox.Visible = False
            ErrandIncludedCheckBox.Visible = False

            기사읽어오기()

        Else
        End If
        NoticeTextBox.Text = ""

        공지읽어오기()
        If DealerNoticeGrid.RowCount > 0 Then
            DealerNoticeGrid.Rows(0).Selected = True
            '첫번째 대리점선택

            Dim m_첫줄 As String = ""
            m_첫줄 = DealerNoticeGrid.Rows(0).Cells("sql_search").Value.ToString
            SendTargetGrid.ClearSelection()
            Call 공지보낸곳확인하기(m_첫줄)
            enableGridShop = True
            DealerNoticeGrid.CurrentCell = DealerNoticeGrid.Rows(0).Cells(0)
            현재라인내용보여주기()
        End If

        '갯수 확인 갱신
        Call 공지갯수확인하기()

        enableGridShop = True

    End Sub

    ''' <summary>
    ''' In shop mode, increments OK_CNT for every notice whose SHOP_CODE is Title, then reloads.
    ''' Because it increments, repeated clicks raise OK_CNT past 1, and any non-zero value shows as
    ''' read.
    ''' </summary>
    Private Sub MarkAllReadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MarkAllReadButton.Click
        '해당대리점 공지 확인요청처리
        On Error Resume Next

        Dim m_sql
        Dim m_time As String = SqlConnections.DbConnection1.GetSqlDateTime2()

        If SessionState.RIDER_GU = 0 Then
            '대리점
            m_sql = ""
            m_sql = m_sql & " UPDATE LOCAL_NOTICE "
            m_sql = m_sql & " SET OK_CNT=OK_CNT+1,"
            m_sql = m_sql & " OK_TIME='" & SqlLiteral(m_time) & "' "
            m_sql = m_sql & " WHERE SHOP_CODE = '" & SqlLiteral(SessionState.Title) & "' "
            If Not (SqlConnections.DbConnection1.ExecuteSQL(m_sql) = -1) Then
            Else
            End If
        Else
        End If

        공지읽어오기()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value stays inside a '...' literal; O'Neil becomes O''Neil. % and
    ''' _ are left as they are, so they still act as wildcards in LIKE clauses.
    ''' </summary>
    Private Function SqlLiteral(ByVal s As String) As String
        '문자열 리터럴 안의 작은따옴표를 이중화
        Return Replace(s, "'", "''")
    End Function


End Class
End Namespace

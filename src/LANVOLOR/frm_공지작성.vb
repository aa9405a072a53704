' A notice-writing form: the user types a notice, selects dealers or stores in StoreGrid, and each
' selected row becomes a row inserted into T_PMS_EventScript; then NoticeGrid is reloaded for a
' date window. The SessionState.AccessLevel value "대리점" chooses the branch in each loader and
' sender. At that level, dealers are listed, notices are unfiltered, and sends also call
' SettingsLoader.WaitAndWriteLog. Otherwise, stores under SessionState.Title are listed and
' notices are filtered by that store. Both send buttons set SessionState.g공지보내기시작번호 before calling
' 공지전송선택, which reads it to pick its path. NoticeGrid column widths are restored from a file on
' load and saved again on every resize.
Imports CalendarInput
Imports DataAccess
Imports DataAccess.Connections
Imports Monitoring
Imports MqttClientService

Namespace LANVOLOR
Public Class frm_공지작성
    '-------------------------------------------------------------------------------
    '필드 선언
    '-------------------------------------------------------------------------------
    Private gdt As DataTable                          'data table
    Private gda As SqlClient.SqlDataAdapter      'dataadapter
    Private gdt_2 As DataTable                          'data table

    Private gda_2 As SqlClient.SqlDataAdapter      'dataadapter
    ''' <summary>
    ''' The loops run 0 To daivColCount, which covers five widths, one for each column selected by
    ''' 공지읽어오기. The array has one slot more than the loops use.
    ''' </summary>
    Private Const daivColCount As Integer = 4
    Private daivColWidth() As Integer = New Integer(daivColCount + 1) {}
    ''' <summary>
    ''' Server time, fetched once at the start of each send. Every insert and log call in that batch
    ''' shares this value.
    ''' </summary>
    Private gcurDate As String
    Private gSelctedmc_id As String


    '-------------------------------------------------------------------------------
    '폼 닫기
    '-------------------------------------------------------------------------------
    Private Sub frm_공지작성_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close by the user is turned into a hide, so the instance and its state stay
        ' alive. Other close reasons still close the form.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '폼 초기화
    '-------------------------------------------------------------------------------
    Private Sub frm_공지작성_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s날짜 As String

        ' Both date boxes start at today in yyyy-MM-dd. 공지읽어오기 pastes this text straight into the
        ' SQL bounds and passes it to DateAdd.
        s날짜 = Format(Now, "yyyy-MM-dd")
        StartDateBox.Text = s날짜
        EndDateBox.Text = s날짜

        ' Widths must be read before the grids load, because 공지읽어오기 applies them through
        ' dbg공지size조정.
        GridSize읽어오기()

        If SessionState.AccessLevel = "대리점" Then
            ServerBox.Visible = True
            DealerBox.Visible = True
        End If


        기본내용읽기()
    End Sub

    Private Sub DealerBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DealerBox.TextChanged
        ' Each edit replaces SessionState.Title, the key that 상점읽어오기 and 공지읽어오기 filter on, and
        ' then reloads both grids. So every keystroke runs the queries.
        SessionState.Title = DealerBox.Text
        기본내용읽기()


    End Sub
    Public Sub 기본내용읽기()
        If SessionState.AccessLevel = "대리점" Then
            대리점읽어오기()
            공지읽어오기()
        Else
            상점읽어오기()
            공지읽어오기()
        End If

    End Sub

    Public Sub 대리점읽어오기()
        Dim maxrow As Integer
        ' Errors are swallowed. For example, a failing Columns(0) simply leaves the default width.
        On Error Resume Next
        Dim ws As String = ""


        ' Lists dealers of type 1. 공지전송선택 reads the 대리점명 and 소속대리점ID cells by name.
        ws = "select 대리점명,소속대리점ID From T_Admin_B2BCompany"
        ws = ws & " where 대리점종류=1 order by 대리점명"



        If (Not SqlConnections.DbConnection1.GetDatatable(ws, gda, gdt)) Then
            MessageBox.Show("상점 내역 조회중 오류가 발생되었습니다." & vbCrLf & "관리자에게 문의바랍니다.")
        Else
            ' gdt is shared with 상점읽어오기, so StoreGrid's columns come from whichever loader ran
            ' last. They must match the AccessLevel branch in 공지전송선택.
            Me.StoreGrid.DataSource = gdt 'Set the DataGridView control's data source.

            maxrow = StoreGrid.RowCount
            If (maxrow < 1) Then Exit Sub



            StoreGrid.Columns(0).Width = 200


        End If
    End Sub


    Public Sub 상점읽어오기()
        Dim maxrow As Integer
        On Error Resume Next
        ' With an empty Title no query runs, and StoreGrid keeps its previous contents.
        If (SessionState.Title = "") Then Exit Sub
        Dim ws As String = ""
        ws = "select 상점명,상점ID"
        ws = ws & " From T_Admin_B2BCompany"
        ' Single quotes are doubled so the title can sit inside a SQL string literal.
        ws = ws & "  where 소속대리점ID='" & Replace(SessionState.Title, "'", "''") & "' "

        If (Not SqlConnections.DbConnection1.GetDatatable(ws, gda, gdt)) Then
            MessageBox.Show("상점 내역 조회중 오류가 발생되었습니다." & vbCrLf & "관리자에게 문의바랍니다.")
        Else
            Me.StoreGrid.DataSource = gdt 'Set the DataGridView control's data source.

            maxrow = StoreGrid.RowCount
            If (maxrow < 1) Then Exit Sub

            StoreGrid.Columns(0).Width = 200
        End If
    End Sub

    Public Sub 공지읽어오기()
        Dim maxrow As Integer
        Dim s쿼리 As String = ""
        Dim s날짜 As String
        Dim s종료일자 As String
        On Error Resume Next

        ' Lower bound of the window: from 00:00 to 07:59 it is the start date at 07:10:00,
        ' otherwise the start date at 23:59:59. So at 14:00 with start date D, notices dated
        ' during D are left out.
        If Hour(Now) >= 0 And Hour(Now) <= 7 Then
            s날짜 = StartDateBox.Text & " 07:10:00"
        Else
            s날짜 = StartDateBox.Text & " 23:59:59"
        End If


        ' The upper bound is the day after the end box at 23:59:59. With start and end both D, the
        ' window reaches the end of D+1.
        s종료일자 = DateAdd("d", 1, (EndDateBox.Text)) & " 23:59:59"

        On Error Resume Next
        Dim 간지시작 As String
        간지시작 = "( (공지출력시작일자>='" & s날짜 & "') and (공지출력시작일자<='" & s종료일자 & "'))"
        s쿼리 = ""
        s쿼리 = "Select 공지출력시작일자,컨텐츠,전송일자,계약시작일자,계약종료일자 From T_PMS_EventScript"
        ' Dealer level sees notices of every store in the window; other levels see only rows whose
        ' 상점ID equals Title.
        If (SessionState.AccessLevel = "대리점") Then
            s쿼리 = s쿼리 & "  where " & 간지시작
            s쿼리 = s쿼리 & " order by 전송일자"
        Else
            s쿼리 = s쿼리 & " where 상점ID='" & Replace(SessionState.Title, "'", "''") & "'"
            s쿼리 = s쿼리 & " and " & 간지시작
            s쿼리 = s쿼리 & " order by 전송일자"
        End If
        ' A separate adapter and table keep the notice data apart from the StoreGrid data in
        ' gda/gdt.
        If (Not SqlConnections.DbConnection1.GetDatatable(s쿼리, gda_2, gdt_2)) Then
            MessageBox.Show("상점 내역 조회중 오류가 발생되었습니다." & vbCrLf & "관리자에게 문의바랍니다.")
        Else
            NoticeGrid.DataSource = gdt_2 'Set the DataGridView control's data source.

            maxrow = NoticeGrid.RowCount
            If (maxrow < 1) Then Exit Sub
            ' Saved widths are applied only when at least one notice row exists.
            dbg공지size조정()
        End If
    End Sub

    Private Sub NoticeGrid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoticeGrid.SelectionChanged
        On Error Resume Next
        ' Choosing a notice copies its content into NoticeText, ready to be sent again. Having no
        ' current row or a null cell is ignored.
        NoticeText.Text = NoticeGrid.CurrentRow.Cells("컨텐츠").Value.ToString
    End Sub

    Private Sub NoticeGrid_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles NoticeGrid.ColumnWidthChanged
        ' Each width change rewrites the whole file. dbg공지size조정 raises this event for every
        ' column it sets.
        daivColWidth(e.Column.Index) = NoticeGrid.Columns(e.Column.Index).Width
        GridSize저장하기()
    End Sub

    Public Sub dbg공지size조정()
        Dim loopi As Integer
        For loopi = 0 To daivColCount
            ' Widths below 20 are raised to 20. If the file is missing, every width stays 0, so
            ' each column ends up 20 wide.
            If daivColWidth(loopi) < 20 Then daivColWidth(loopi) = 20
            NoticeGrid.Columns(loopi).Width = daivColWidth(loopi)
        Next
    End Sub

    Public Sub GridSize읽어오기()
        Dim Nloopi As Integer
        On Error Resume Next
        ' File number 1 is shared with GridSize저장하기. Input reads back, in the same order, the five
        ' values that Write stored.
        FileOpen(1, My.Application.Info.DirectoryPath & "\gse.dtf", OpenMode.Input)
        For Nloopi = 0 To daivColCount
            Input(1, daivColWidth(Nloopi))
        Next Nloopi
        FileClose(1)
    End Sub

    Public Sub GridSize저장하기()
        Dim Nloopi As Integer
        On Error Resume Next
        ' Output mode replaces the file's previous contents.
        FileOpen(1, My.Application.Info.DirectoryPath & "\gse.dtf", OpenMode.Output)
        For Nloopi = 0 To daivColCount
            Write(1, daivColWidth(Nloopi))
        Next Nloopi
        FileClose(1)
    End Sub

    Private Sub SendButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendButton.Click
        ' Mode 0 is the normal send, in which dealer rows are inserted.
        SessionState.g공지보내기시작번호 = 0
        공지전송선택()
    End Sub


    Public Sub 공지전송선택()
        Dim maxrow
        Dim loopi As Integer
        Dim s쿼리 As String
        Dim lngSN, lng공지SN As Long
        lngSN = 0

        gcurDate = SqlConnections.DbConnection1.GetSqlDateTime()
        maxrow = StoreGrid.RowCount
        ' With an empty grid nothing is sent and the notice grid is not reloaded.
        If maxrow < 1 Then Exit Sub

        ' Only selected rows are sent, one insert per row, so a multi-selection produces several
        ' rows with the same gcurDate.
        For loopi = 0 To maxrow - 1
            If (StoreGrid.Rows(loopi).Selected = True) Then
                If (SessionState.AccessLevel = "대리점") Then
                    s쿼리 = StoreGrid.Rows(loopi).Cells("대리점명").Value.ToString
                    ' The cell value is converted to Long implicitly.
                    lngSN = Me.StoreGrid.Rows(loopi).Cells("소속대리점ID").Value
                    ' Title is overwritten with each selected dealer name and written as the second
                    ' value of the insert.
                    SessionState.Title = s쿼리
                    lng공지SN = 0
                    ' With mode 1 no notice row is inserted; only the notice and alert records are
                    ' queued for the dealer ID.
                    If (SessionState.g공지보내기시작번호 = 1) Then
                        lng공지SN = lngSN
                        SettingsLoader.WaitAndWriteLog(gcurDate, lngSN)
                        lngSN = lng공지SN
                        SettingsLoader.WaitAndWriteLog(gcurDate, lngSN)


                    Else
                        If (Trim(s쿼리) <> "") Then
                            공지신규전송(s쿼리)
                            ' Notification follows the insert, so it is sent only for dealers with
                            ' a non-blank name.
                            SettingsLoader.WaitAndWriteLog(gcurDate, lngSN)
                        End If
                    End If
                Else

                    ' At store level no WaitAndWriteLog call is made; only the insert runs.
                    s쿼리 = StoreGrid.Rows(loopi).Cells("상점명").Value.ToString
                    If (Trim(s쿼리) <> "") Then
                        공지신규전송(s쿼리)
                    End If
                End If
            End If
        Next
        공지읽어오기()
    End Sub

    ''' <summary>
    ''' Builds one insert whose values are matched to the column list by position. EventSN, the
    ''' eighth column, receives g공지보내기시작번호. The two branches differ only in the seventh value:
    ''' AccessLevel for dealers, Title otherwise.
    ''' </summary>
    Public Sub 공지신규전송(ByVal s상점명 As String)
        Dim s쿼리 As String

        s쿼리 = ""
        s쿼리 = s쿼리 & "insert into T_PMS_EventScript (전송컴터ID,전송일자,소속대리점ID,상점명,상점ID,컨텐츠,수정자ID,"
        s쿼리 = s쿼리 & "EventSN,"
        s쿼리 = s쿼리 & "공지출력시작일자,공지출력종료일자) values ("
        If SessionState.AccessLevel = "대리점" Then
            s쿼리 = s쿼리 & "'" & gcurDate & "'"
            s쿼리 = s쿼리 & ",'" & Replace(SessionState.Title, "'", "''") & "'"
            s쿼리 = s쿼리 & ",'" & Replace(Trim(s상점명), "'", "''") & "'"
            s쿼리 = s쿼리 & ",'" & Replace(NoticeText.Text, "'", "''") & "'"
            s쿼리 = s쿼리 & ",0"
            s쿼리 = s쿼리 & ",''"
            s쿼리 = s쿼리 & ",'" & SessionState.AccessLevel & "'"
            s쿼리 = s쿼리 & "," & CStr(SessionState.g공지보내기시작번호)
            s쿼리 = s쿼리 & ",'','')"
        Else
            s쿼리 = s쿼리 & "'" & gcurDate & "'"
            s쿼리 = s쿼리 & ",'" & Replace(SessionState.Title, "'", "''") & "'"
            s쿼리 = s쿼리 & ",'" & Replace(Trim(s상점명), "'", "''") & "'"
            s쿼리 = s쿼리 & ",'" & Replace(NoticeText.Text, "'", "''") & "'"
            s쿼리 = s쿼리 & ",0"
            s쿼리 = s쿼리 & ",''"
            s쿼리 = s쿼리 & ",'" & Replace(SessionState.Title, "'", "''") & "'"
            s쿼리 = s쿼리 & "," & CStr(SessionState.g공지보내기시작번호)
            s쿼리 = s쿼리 & ",'','')"
        End If
        '-------------------------------------------------------------------------------
        '명령을 DB에 보낸다
        '-------------------------------------------------------------------------------
        If (SqlConnections.DbConnection1.ExecuteSQL(s쿼리) <> -1) Then Exit Sub
    End Sub


    Private Sub TimeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimeButton.Click

    End Sub


    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        ' Hides rather than disposes, like a user close in FormClosing.
        Me.Hide()
    End Sub

    Private Sub NoticeGrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles NoticeGrid.CellContentClick

    End Sub

    Private Sub NoticeGrid_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles NoticeGrid.RowStateChanged

    End Sub


    Private Sub ResetButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetButton.Click
        ' Clears the editor so a new notice can be typed from scratch.
        NoticeText.Text = ""
        NoticeText.Focus()
    End Sub

    Private Sub CheckButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckButton.Click

        공지읽어오기()
    End Sub

    Private Sub StartDateBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDateBox.Click
        ' Opens a date picker that fills StartDateBox, which sets the notice window's lower bound.
        CalendarInputHelper.ShowDatePicker(StartDateBox, "")
    End Sub


    Private Sub StartDateBox_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles StartDateBox.MaskInputRejected

    End Sub

    Private Sub EndDateBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDateBox.Click
        CalendarInputHelper.ShowDatePicker(EndDateBox, "")
    End Sub

    Private Sub EndDateBox_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles EndDateBox.MaskInputRejected

    End Sub

    Private Sub ServerBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ServerBox.SelectedIndexChanged
        ' Reconfigures only when the chosen mode differs from the current one, so picking the same
        ' entry again does nothing.
        If (ServerBox.Text <> SessionState.g운영모드) Then '다를때만 변경
            ' The MQTT session is stopped before the connection is rebuilt. Then the mode is
            ' stored, the connection configured, its setting copied into AppConfig and settings
            ' reloaded, in that order, before the dealer list is read from the new connection.
            MqttSessionManager.RequestStop()
            ' 변수변경
            SessionState.g운영모드 = ServerBox.Text
            ServerSetup.ConnectionSetup.ConfigureConnection()
            ApplicationHelpers.AppConfig.ServerSetting = SessionState.gServerSetting
            SettingsLoader.LoadSettings()
            ' 대리점콤보박스 
            대리점읽어오기()


            ' Puts the stored mode back into the box after the reload.
            ServerBox.Text = SessionState.g운영모드
        End If
    End Sub

    Private Sub UpgradeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpgradeButton.Click
        ' Mode 1 makes the dealer path skip the insert and only log. At store level, rows are
        ' still inserted, with EventSN 1.
        SessionState.g공지보내기시작번호 = 1
        공지전송선택()
    End Sub
End Class
End Namespace

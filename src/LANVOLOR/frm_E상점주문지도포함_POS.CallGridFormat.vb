' Handles the call grid of a POS order form. When a dispatch event fires, fixed cells of the
' current row supply a record id and a driver number. The area's delivery-blocked value is
' checked, database updates run, and an MQTT message carrying the agency id and a timestamp is
' published. Other methods do three things: put colored button cells into the grid by a state
' code, apply column formats, visibility and display order from session settings, and write each
' column's name and display index to a file whenever the order changes while saving is enabled.
' Every method uses hard-coded column indexes, so all of them assume the same column layout.
Imports System.Data.SqlClient

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' When this is 1, 전표기본_설정_FORMAT widens column 15 to 200 and moves column 20 to display index
    ''' 6.
    ''' </summary>
    Dim _columnLayoutMode As Integer
    ''' <summary>
    ''' Set to True each time 전표기본_설정_FORMAT runs.
    ''' </summary>
    Dim _formatApplied As Boolean
    ''' <summary>
    ''' Holds one display index per column plus one extra slot after the last column for the end
    ''' marker, so it needs at least ColumnCount + 1 elements before 컬럼순서저장하기 runs.
    ''' </summary>
    Dim _columnDisplayIndexes As Integer()    ' 컬럼위치 기억하기
    ''' <summary>
    ''' Parallel to _columnDisplayIndexes: slot lt holds the Name of column lt.
    ''' </summary>
    Dim sColumnName_Re_Order As String()
    ''' <summary>
    ''' While False, reordering columns in the grid is not written to the file.
    ''' </summary>
    Dim _columnSaveEnabled As Boolean


    ''' <summary>
    ''' The three steps run in this order even when 대기콜_호출하기 exits early, so the receipt reload and
    ''' status display still happen after a rejected dispatch.
    ''' </summary>
    Private Sub msn_gps2키_배차됨에_클릭했을때_이벤트(ByVal sender As Object, ByVal e As System.EventArgs)

        대기콜_호출하기()

        전표_접수내역다시보기_20170720()

        상태창표시()

    End Sub

    ''' <summary>
    ''' Reads the current row and looks up the delivery-blocked value for _recordId. It stops with a
    ''' message if that value is empty, or if 배달불가지역설정_검사 leaves IsDeliveryBlocked set. Otherwise it
    ''' runs the updates, resets cell 33's style, looks up the driver's order and publishes the MQTT
    ''' notice.
    ''' </summary>
    Public Sub 대기콜_호출하기()
        Dim sKEY As String
        Dim sKEY_2 As String
        Dim cmp01_uid As String
        Dim gb01_phone As String
        Dim sql_gogaekcode As String

        Dim drv01_No As String
        Dim svr01_No As String

        Dim cl09_call_no As String

        cmp01_uid = Monitoring.SessionState.StoreId
        ' The row is read by fixed cell positions 84 to 90, so any change to the grid's column set
        ' must keep these indexes. Nothing is done when there is no CurrentRow.
        If Me.callGrid.CurrentRow Is Nothing Then Exit Sub
        sql_gogaekcode = Me.callGrid.CurrentRow.Cells(84).Value.ToString  '콜번호
        drv01_No = Me.callGrid.CurrentRow.Cells(85).Value.ToString  '기사번호
        svr01_No = Me.callGrid.CurrentRow.Cells(86).Value.ToString  '서버번호

        cl09_call_no = Me.callGrid.CurrentRow.Cells(87).Value.ToString

        ' CLng raises an exception if cell 89 is empty or not numeric, so the row must carry a
        ' numeric id. _recordId is a form field, so the id stays set after this method returns.
        _recordId = CLng(Me.callGrid.CurrentRow.Cells(89).Value)
        gb01_phone = Me.callGrid.CurrentRow.Cells(90).Value.ToString  '휴대폰번호 

        Dim Area01_배달불가 As String
        Dim SQL_Area As String

        SQL_Area = ""
        SQL_Area = " SELECT  top 1 area01_배달불가  "
        SQL_Area = SQL_Area & " from  E배차_DB_AREA"
        ' The id is appended as a bare number to the SQL text.
        SQL_Area = SQL_Area & " where  area01_cl09_seq    = " & _recordId

        Area01_배달불가 = DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(SQL_Area)

        ' An empty result, meaning no matching area row or an empty value, shows the message and
        ' leaves before any update or publish.
        If Area01_배달불가 = "" Then
            MsgBox("배달지역 확인이필요합니다." & vbCrLf & "콜을 삭제후 다시 ." & vbCrLf & "등록하세요.", MsgBoxStyle.Critical)
            Exit Sub
        End If


        배달불가지역설정_검사(Area01_배달불가)


        ' The flag is read right after 배달불가지역설정_검사, so that check decides whether anything below
        ' runs.
        If IsDeliveryBlocked = True Then
            Exit Sub
        End If

        Dim str_Sql_PuRoGram As String
        Dim jte_date As String

        str_Sql_PuRoGram = ""
        str_Sql_PuRoGram = ""
        str_Sql_PuRoGram = str_Sql_PuRoGram & ""
        str_Sql_PuRoGram = str_Sql_PuRoGram & ""
        str_Sql_PuRoGram = str_Sql_PuRoGram & ""
        str_Sql_PuRoGram = str_Sql_PuRoGram & ""
        str_Sql_PuRoGram = str_Sql_PuRoGram & ""
        str_Sql_PuRoGram = str_Sql_PuRoGram & ""
        str_Sql_PuRoGram = str_Sql_PuRoGram & ""
        str_Sql_PuRoGram = str_Sql_PuRoGram & "" & _recordId
        ' The timestamp is taken here and reused in the MQTT payload, so the payload carries the
        ' time of the update rather than the time of publishing.
        jte_date = Format(Now(), "yyyy-MM-dd HH:mm:ss")
        ' The second update runs only when ExecuteSQL returns exactly 1.
        If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(str_Sql_PuRoGram) = 1 Then
            DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL("update K_OPEN_DISPLAY_OUT set DelChk = '1' where  cmp01_uid='' and DelChk = '0' ")
        Else

        End If

        ' Assigning the grid's default style drops any per-cell style on column 33, such as a
        ' highlight color.
        Dim cell3 As DataGridViewCell = callGrid.CurrentRow.Cells(33)
        cell3.Style = cell3.DataGridView.DefaultCellStyle

        '------------------------------------------------------

        Dim sqlConn As SqlClient.SqlConnection
        Dim sqlRder As SqlClient.SqlDataReader
        Dim sqlStr As String

        Dim sKey_fr As Long

        sqlRder = Nothing
        sqlConn = New SqlClient.SqlConnection

        Dim drvSeq As Long
        ' Trimming and parsing as Long means only a number reaches the SQL text. For example " 123
        ' " becomes 123, while "A1" skips the query and leaves sKey_fr at 0.
        If Long.TryParse(drv01_No.Trim, drvSeq) Then
            sqlStr = " select top 1 aa09_seq" & " from AA09_S_Order_TBL"
            sqlStr = sqlStr & "  where aa09_seq=" & drvSeq.ToString(System.Globalization.CultureInfo.InvariantCulture) & ""

            ' The "0" prefix makes an empty result parse as 0, and "45" becomes "045", which is
            ' 45.
            sKey_fr = Long.Parse("0" & DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(sqlStr))
        Else
            sKey_fr = 0
        End If

        sKEY = ""
        sKEY_2 = ""
        ' The topic is "@" plus AgencyId, and the payload is "$<AgencyId>$<timestamp>".
        sKEY = "@" & Monitoring.SessionState.AgencyId
        sKEY_2 = "$" & Monitoring.SessionState.AgencyId & "$" & jte_date & ""

        ' With AgencyId "12" the topic is "@12" and the payload is "$12$" followed by the
        ' timestamp.
        Call MqttClientService.MqttSessionManager.PublishMessage(sKEY, sKEY_2)

    End Sub

    ''' <summary>
    ''' Places a new button cell in row I_Rows_index according to the code, and most codes also
    ''' write summary text to cell 34. Code 0 uses column 27, 2 uses 28, 3 uses 29, 5 and 10 use 31
    ''' with column 25's total, 6 uses 31 with column 35's total, 7 uses 26, and 8 uses 30. Any
    ''' other code changes nothing.
    ''' </summary>
    Public Sub 현금결제_확인_버턴만들기_2018(ByVal I_Rows_index As Integer, ByVal I_표시내용 As Integer)
        ' A new cell is created on each call because a grid cell object can sit in only one grid
        ' position.
        Dim btn_cell As New DataGridViewButtonCell

        Dim s현결 As String
        Dim s카결 As String
        Dim Vkek As Long
        Dim ViB_price As Long

        Select Case I_표시내용

            Case 0
                btn_cell.Style.Font = New System.Drawing.Font("맑은 고딕", 8.0!, Drawing.FontStyle.Regular)
                btn_cell.Value = "조회-중"

                callGrid.Rows(I_Rows_index).Cells(27) = btn_cell
                callGrid.Rows(I_Rows_index).Cells(34).Value = "조회-중"


                ' The style is set after the cell is placed, and it still applies because the
                ' grid holds this same cell object.
                btn_cell.Style.BackColor = Color.FromArgb(255, 50, 50)

            Case 2 '배차됨 
                btn_cell.Style.Font = New System.Drawing.Font("맑은 고딕", 8.0!, Drawing.FontStyle.Regular)

                s현결 = callGrid.Rows(I_Rows_index).Cells(4).Value.ToString.Trim & " - 배차됨"

                btn_cell.Value = s현결

                callGrid.Rows(I_Rows_index).Cells(28) = btn_cell
                callGrid.Rows(I_Rows_index).Cells(34).Value = s현결

                ' Column 32 receives the plain state word, separate from the button text.
                callGrid.Rows(I_Rows_index).Cells(32).Value = "배차됨"

                btn_cell.Style.BackColor = Color.FromArgb(255, 50, 50)

            Case 3 '선택됨 
                btn_cell.Style.Font = New System.Drawing.Font("맑은 고딕", 8.0!, Drawing.FontStyle.Regular)
                s카결 = callGrid.Rows(I_Rows_index).Cells(3).Value.ToString.Trim & " - 선택됨"
                btn_cell.Value = s카결

                callGrid.Rows(I_Rows_index).Cells(29) = btn_cell
                callGrid.Rows(I_Rows_index).Cells(34).Value = s카결

                callGrid.Rows(I_Rows_index).Cells(32).Value = "선택됨"
                btn_cell.Style.BackColor = Color.FromArgb(255, 50, 50)


            Case 5, 10
                btn_cell.Style.Font = New System.Drawing.Font("맑은 고딕", 8.0!, Drawing.FontStyle.Regular)
                btn_cell.Value = "결제-합계"
                callGrid.Rows(I_Rows_index).Cells(31) = btn_cell

                ' Val reads the leading numeric part and the "0" prefix turns empty text into 0.
                ' For example "12500" gives "합계:12,500", while "1,200" gives 1, because Val stops
                ' at the comma.
                Vkek = CLng(Val("0" & callGrid.Rows(I_Rows_index).Cells(25).Value.ToString))
                callGrid.Rows(I_Rows_index).Cells(34).Value = "합계:" & Format(Vkek, "#,##0")

                btn_cell.Style.BackColor = Color.FromArgb(255, 50, 50)
            Case 6
                btn_cell.Style.Font = New System.Drawing.Font("맑은 고딕", 8.0!, Drawing.FontStyle.Regular)
                btn_cell.Value = "종료-합계"
                callGrid.Rows(I_Rows_index).Cells(31) = btn_cell

                'gc02_price 35 vb 가격
                ViB_price = CLng(Val("0" & callGrid.Rows(I_Rows_index).Cells(35).Value.ToString))
                callGrid.Rows(I_Rows_index).Cells(34).Value = "합계:" & Format(ViB_price, "#,##0")

                btn_cell.Style.BackColor = Color.FromArgb(255, 50, 50)
            Case 7
                ' When ScreenMode is not 0, code 7 leaves the row untouched.
                If Monitoring.SessionState.ScreenMode = 0 Then
                    btn_cell.Style.Font = New System.Drawing.Font("맑은 고딕", 8.0!, Drawing.FontStyle.Regular)
                    btn_cell.Value = "시작화면"
                    callGrid.Rows(I_Rows_index).Cells(26) = btn_cell
                    btn_cell.Style.BackColor = Color.Yellow

                End If

            Case 8
                ' ReadOnly is switched off only for this change and is always set back to True,
                ' whatever it was before the call.
                callGrid.ReadOnly = False
                Dim isStyle As New DataGridViewCellStyle
                isStyle.Font = New System.Drawing.Font("맑은 고딕", 8.0!, Drawing.FontStyle.Regular)
                isStyle.BackColor = Color.Yellow
                ' Column 29 gets a yellow style, and the button itself goes into column 30.
                callGrid.Rows(I_Rows_index).Cells(29).Style = isStyle

                btn_cell.Value = "현재위치"
                btn_cell.Style.BackColor = Color.Yellow
                callGrid.Rows(I_Rows_index).Cells(30) = btn_cell


                callGrid.ReadOnly = True
        End Select

    End Sub

    ''' <summary>
    ''' Column 21's format is set several times. It becomes "dd-HH:mm" when ColorMode is 1, then
    ''' "#,##0" further down, then "dd-HH:mm" again in the closing ColorMode block, so the last
    ''' assignment decides.
    ''' </summary>
    Public Sub 전표기본_설정_FORMAT()
        _formatApplied = True
        ' In this format "=" is copied literally, so day 5 at 14:30 shows as "05=14:30".
        callGrid.Columns(11).DefaultCellStyle.Format = "dd=HH:mm"
        callGrid.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        callGrid.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        callGrid.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        callGrid.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        callGrid.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        If Monitoring.SessionState.ColorMode = 1 Then
            callGrid.Columns(21).DefaultCellStyle.Format = "dd-HH:mm"
            callGrid.Columns(17).Visible = True
        Else
            callGrid.Columns(17).Visible = False
        End If
        callGrid.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        callGrid.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        callGrid.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        callGrid.Columns(21).DefaultCellStyle.Format = "#,##0"

        callGrid.Columns(22).DefaultCellStyle.Format = "#,##0"
        callGrid.Columns(23).DefaultCellStyle.Format = "#,##0"
        callGrid.Columns(24).DefaultCellStyle.Format = "#,##0"

        callGrid.Columns(27).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        callGrid.Columns(28).DefaultCellStyle.Format = "#,##0"
        callGrid.Columns(30).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        callGrid.Columns(35).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        callGrid.Columns(36).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Columns 37, 38 and 40 to 48 are hidden. Column 39 keeps its current visibility.
        callGrid.Columns(37).Visible = False
        callGrid.Columns(38).Visible = False
        callGrid.Columns(40).Visible = False
        callGrid.Columns(41).Visible = False
        callGrid.Columns(42).Visible = False
        callGrid.Columns(43).Visible = False
        callGrid.Columns(44).Visible = False
        callGrid.Columns(45).Visible = False
        callGrid.Columns(46).Visible = False
        callGrid.Columns(47).Visible = False
        callGrid.Columns(48).Visible = False

        If Monitoring.SessionState.UseAlternateLayout = True Then
            callGrid.Columns(34).Visible = False
            ' Each DisplayIndex assignment shifts other columns and raises
            ' ColumnDisplayIndexChanged. Later assignments can therefore move columns placed
            ' earlier, and each one saves the file if _columnSaveEnabled is True.
            callGrid.Columns(35).DisplayIndex = 4
        Else
            callGrid.Columns(35).Width = 71
            callGrid.Columns(34).DisplayIndex = 4
        End If
        If _columnLayoutMode = 1 Then
            callGrid.Columns(15).Width = 200
            callGrid.Columns(20).DisplayIndex = 6

        End If
        ' Column 21 is moved to display index 5 on every run, after the layout-dependent moves
        ' above.
        callGrid.Columns(21).DisplayIndex = 5
        If Monitoring.SessionState.ColorMode = 1 Then
            callGrid.Columns(22).DefaultCellStyle.Format = "dd-HH:mm"
            callGrid.Columns(21).DefaultCellStyle.Format = "dd-HH:mm"
            callGrid.Columns(17).Visible = True

        End If

    End Sub

    Private Sub OnColumnDisplayOrderChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles callGrid.ColumnDisplayIndexChanged
        If _columnSaveEnabled = False Then Exit Sub
        컬럼순서저장하기()
    End Sub



    ''' <summary>
    ''' With On Error Resume Next, any error is skipped and the next statement runs. A failed open
    ''' or an array shorter than the column count gives a partial file or none, with no message.
    ''' </summary>
    Public Sub 컬럼순서저장하기()
        On Error Resume Next
        Dim str_save_file_name As String
        Dim FileNum As Integer
        FileNum = FreeFile
        str_save_file_name = My.Application.Info.DirectoryPath & "\conf_save02.LAST"
        ' Output mode replaces the file's contents on every save.
        FileOpen(FileNum, str_save_file_name, OpenMode.Output)

        Dim lt As Integer
        ' For each column the name and display index are written as a pair. Write quotes strings
        ' and separates values with commas, so column "A" at display index 3 is stored as "A",3.
        For lt = 0 To Me.callGrid.ColumnCount - 1
            sColumnName_Re_Order(lt) = Me.callGrid.Columns(lt).Name
            _columnDisplayIndexes(lt) = Me.callGrid.Columns(sColumnName_Re_Order(lt)).DisplayIndex
            Write(FileNum, sColumnName_Re_Order(lt))
            Write(FileNum, _columnDisplayIndexes(lt))
        Next
        ' The value 1100 follows the last pair and marks the end of the list.
        _columnDisplayIndexes(Me.callGrid.ColumnCount) = 1100
        Write(FileNum, _columnDisplayIndexes(Me.callGrid.ColumnCount))
        FileClose(FileNum)

    End Sub

End Class
End Namespace

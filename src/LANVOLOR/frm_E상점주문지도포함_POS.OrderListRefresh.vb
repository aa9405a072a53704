' Rebuilds the on-screen order list for one business day, which runs from 07:00 on the date in the
' status label to 06:59:59 on the next day. A query is built from the session search text, a
' status fragment, the store filter, the title, that window and any extra conditions. Its result
' is bound to the source grid, then copied with recent orders into the intermediate grid returned
' by GetDataGridView2. After an optional sort, each row is copied into OrderListGrid with
' formatting, button cells, colours and a fee lookup. The form fields _gridRowCount, _orderStage,
' _orderMode, _formatApplied, _columnsSized and _stateText1/_stateText2 carry state between these
' stages, and the search builders must run before the query is read.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

#Region "전표/주문"

#Region "전표데이터 검색"

#Region "검색내용만들기"

    '2023-06-29
    Sub 전표_주문_1_접수내역_경과시간_주문수정_배달대행접수하기_표시하기_20230629()

        ' With Resume Next, any statement that throws, such as reading a missing column,
        ' converting a null value or a failed parse, is skipped and the refresh goes on with the
        ' next statement, so a bad cell leaves its target unchanged instead of stopping the list
        ' update.
        On Error Resume Next

        ' The business day comes from the status label text, which DateAdd must be able to read as
        ' a date for the window below to be built.
        Dim YYYYMMDD As String = GetStatusLabel7().Text

        '2023-03-07
        Dim strSTart24 As String
        Dim strEnd24 As String

        ' Between 00:00 and 06:59 the current shift began on the previous calendar day. For label
        ' day D at 02:00 the window is D-1 07:00:00 to D 06:59:59; at 14:00 it is D 07:00:00 to
        ' D+1 06:59:59.
        If Hour(Now) >= 0 And Hour(Now) < 7 Then

            strSTart24 = CType(DateAdd("d", -1, YYYYMMDD), String) & " 07:00:00"
            strEnd24 = YYYYMMDD & " 06:59:59"

        Else

            strSTart24 = YYYYMMDD & " 07:00:00"
            strEnd24 = CType(DateAdd("d", +1, YYYYMMDD), String) & " 06:59:59"

        End If

        ' The window bounds are kept in form fields as well as used in this query, so they outlive
        ' this call.
        _searchStartTime = strSTart24
        _searchEndTime = strEnd24


        ' Using the fixed-width yyyy-MM-dd HH:mm:ss form lets the window test below compare times
        ' as plain strings, since each field has the same width and order as the window bounds.
        Dim STARTDATE As String = Format(Now, "yyyy-MM-dd HH:mm:ss")

        Dim STATESTR As String = ""

        ' The bounds are strict, so a current time equal to either boundary second falls into the
        ' else branch. The result only chooses which of two fragments follows the search text.
        If STARTDATE > strSTart24 And STARTDATE < strEnd24 Then
            STATESTR = StringTable.StringTable.GetString(482704)
        Else
            STATESTR = StringTable.StringTable.GetString(482760)
        End If


        '1. 검색----------------------------------------------------------
        Dim searchSTRING_TEMP As String = ""

        ' Cleared first so that the value read back after 검색내용만들기_0922_A comes only from that call
        ' and not from an earlier refresh.
        Monitoring.SessionState.SearchString = ""

        검색내용만들기_0922_A()

        searchSTRING_TEMP = Monitoring.SessionState.SearchString


        Dim strSQL2 As String

        strSQL2 = ""
        ' The query text is assembled in order: search text, status fragment, store filter, title,
        ' then the start and end of the business window computed above.
        strSQL2 = Monitoring.SessionState.SearchString & STATESTR
        strSQL2 = strSQL2 & StringTable.StringTable.GetString(482810) & Monitoring.SessionState.StoreFilter & StringTable.StringTable.GetString(482844) & Monitoring.SessionState.Title & StringTable.StringTable.GetString(482888)
        strSQL2 = strSQL2 & StringTable.StringTable.GetString(482918) & strSTart24 & StringTable.StringTable.GetString(482950) & strEnd24 & StringTable.StringTable.GetString(482990)

        '전표 검색조건 추가하기
        전표_검색조건_추가하기_20170706()


        '2023-04-08
        If Me._searchConditions <> "" Then
            ' Single quotes in the extra conditions are doubled so the text can sit inside a
            ' quoted SQL literal without ending it early.
            strSQL2 = strSQL2 & StringTable.StringTable.GetString(483002) & Replace(Me._searchConditions, "'", "''") & StringTable.StringTable.GetString(483020)
        End If


        ' Newest orders come first in the query result.
        strSQL2 = strSQL2 & " order by orderTime desc "


        ' _gridRowCount tracks the rows in the intermediate grid, while intCURCOUNT keeps how many
        ' came from the query, so recent orders can be appended after them.
        Me._gridRowCount = 0
        Dim intCURCOUNT As Integer = 0
        ''===================================================================================================================
        OrderListGrid().SuspendLayout()

        ' Stage 3 in mode 0 shows no query rows at all; the intermediate grid is emptied and only
        ' recent orders, if any, are added further down.
        If Me._orderStage = 3 And Me._orderMode = 0 Then

            GetDataGridView2().RowCount = 0
            Me._gridRowCount = 0
            intCURCOUNT = 0

        Else

            ' And binds tighter than Or, so this reads as (mode 0 and stage 0) or mode 1; any
            ' other stage in mode 0 starts the source grid empty.
            If Me._orderMode = 0 And Me._orderStage = 0 Or _
                Me._orderMode = 1 Then

                ' When GetDatatable reports failure the data source is left as it was, and the row
                ' count below is still read from whatever the source grid holds.
                If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(strSQL2, _orderDataSet, _orderTable) = False Then
                Else

                    접수내역리스트_SourceDataGrid().DataSource = _orderTable

                End If


                ' The copy loop below depends on this count, so it must be read after the data
                ' source is assigned.
                Me._gridRowCount = 접수내역리스트_SourceDataGrid().RowCount
                intCURCOUNT = Me._gridRowCount

            Else
                '20160801
                '처음에 빈 화면이 먼저 보인다.

                접수내역리스트_SourceDataGrid().RowCount = 0
                ' The empty-screen branch resets both counters so the recent-order offset starts
                ' at row 0.
                Me._gridRowCount = 0
                intCURCOUNT = Me._gridRowCount

            End If


            ' The intermediate grid is sized to the query rows first; recent orders later raise
            ' RowCount without disturbing these rows.
            If Me._gridRowCount > 0 Then

                ' The intermediate grid is unbound, so setting RowCount creates empty rows that
                ' the loop fills by index.
                GetDataGridView2().RowCount = Me._gridRowCount


                For ROWCNT As Integer = 0 To Me._gridRowCount - 1

                    ' Columns are matched by index, so both grids must share the same column
                    ' order. Column 0 and the last column are skipped; with 45 columns, indexes 1
                    ' to 43 are copied.
                    For COLCNT As Integer = 1 To 접수내역리스트_SourceDataGrid().Columns.Count - 2

                        Select Case COLCNT

                            ' These three columns go through Val, so text becomes a number:
                            ' "12abc" gives 12 and non-numeric text gives 0.
                            Case 9, 10, 14

                                GetDataGridView2().Rows(ROWCNT).Cells(COLCNT).Value = Val(접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(COLCNT).Value.ToString)

                            ' Column 2 and the default branch copy the raw cell value unchanged.
                            Case 2
                                GetDataGridView2().Rows(ROWCNT).Cells(COLCNT).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(COLCNT).Value
                            Case Else
                                GetDataGridView2().Rows(ROWCNT).Cells(COLCNT).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(COLCNT).Value
                        End Select

                    Next

                    ''상태순서
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483084)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells("접수내역순서").Value
                    ' These named copies use ToString, so a null source value throws and, under
                    ' Resume Next, leaves the target cell empty.
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483124)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483144)).Value.ToString
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483156)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483180)).Value.ToString
                    ' Column 41 is read by index while its target is read by name.
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483196)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(41).Value.ToString

                    ' Only when SessionState.Height is 1 and the status-after-change text contains
                    ' one marker or the literal 취소 is the row checked for age.
                    If Monitoring.SessionState.Height = 1 And (접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells("상태변경후시간").Value.ToString.IndexOf(StringTable.StringTable.GetString(483232)) >= 0 Or 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells("상태변경후시간").Value.ToString.IndexOf("취소") >= 0) Then

                        Dim tempDATE As Date = CType(접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483266)).Value, Date)
                        ' DateDiff with "s" gives whole seconds between the row's timestamp and
                        ' now.
                        Dim tester As Integer = DateDiff("s", tempDATE, Now)

                        ' 3 * 60 * 60 = 10800 seconds, i.e. three hours. A row stamped four hours
                        ' ago gives 14400 > 10800, and its status-after-change cell is replaced
                        ' with fixed text.
                        If tester > (3 * 60 * 60) Then
                            GetDataGridView2().Rows(ROWCNT).Cells("상태변경후시간").Value = StringTable.StringTable.GetString(483302)
                        End If

                    End If


                    ' This cell is cleared on every query row before the rider handling below may
                    ' fill related cells.
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483348)).Value = ""
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483374)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483392)).Value
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483402)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483426)).Value
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483442)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483466)).Value
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483482)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483514)).Value


                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483538)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483560)).Value.ToString.Trim
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483584)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483610)).Value
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483628)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483648)).Value


                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483660)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483680)).Value.ToString()
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483692)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483712)).Value.ToString()

                    ' Rider handling runs only when the checked cell contains the marker;
                    ' otherwise the row keeps its copied values.
                    If 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483724)).Value.ToString().IndexOf(StringTable.StringTable.GetString(483742)) >= 0 Then

                        ' If the second marker is missing, IndexOf gives -1 and the Substring
                        ' below starts at index 1.
                        Dim POINTER As Integer = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483750)).Value.ToString().IndexOf(StringTable.StringTable.GetString(483768))
                        ' The rider text starts two characters past the marker's position.
                        Dim RIDERTEMP As String = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483776)).Value.ToString().Substring(POINTER + 2)
                        Dim RIDERNUM As String = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483794)).Value.ToString().Trim()
                        Dim ridername As String = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483806)).Value.ToString().Trim()

                        ' Three known values each send an update through BaeMinUpdateSend with a
                        ' different second argument, then store a rewritten rider phone. Any other
                        ' value just copies one cell.
                        Select Case 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483818)).Value.ToString

                            Case StringTable.StringTable.GetString(483826)
                                ' The first case sends the update on every refresh; the two cases
                                ' below skip it when a cell already holds a marker.
                                SerialMonitorSupport.BaeMinUpdateSend(RIDERTEMP, StringTable.StringTable.GetString(483832), ridername, RIDERNUM, 0)

                                Dim realriderno As Long = 0
                                ' The implicit conversion of a null value throws, which leaves
                                ' realriderno at 0 and skips the database update.
                                realriderno = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483840)).Value
                                ' The phone text has one substring replaced by another before it
                                ' is stored and shown.
                                Dim ridertel As String = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483852)).Value.ToString.Replace(StringTable.StringTable.GetString(483870), StringTable.StringTable.GetString(483878))

                                Dim strSQL3 As String = ""

                                ' Only a positive rider number leads to a database update; zero or
                                ' a failed conversion skips it.
                                If realriderno > 0 Then

                                    strSQL3 = ""

                                    strSQL3 = StringTable.StringTable.GetString(483886)
                                    ' Quotes in the phone are doubled for the SQL literal, while
                                    ' the rider number is appended unquoted as a number.
                                    strSQL3 = strSQL3 & StringTable.StringTable.GetString(483924) & Replace(ridertel, "'", "''") & StringTable.StringTable.GetString(483950)
                                    strSQL3 = strSQL3 & StringTable.StringTable.GetString(483958) & realriderno

                                    ' The ExecuteSQL result is not acted on; the grids are updated
                                    ' below whether or not the update succeeded.
                                    If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(strSQL3) = -1 Then

                                    Else

                                    End If

                                End If


                                접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(483990)).Value = ridertel
                                ' The rewritten phone goes into both the source and the
                                ' intermediate grid so they show the same value.
                                GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484008)).Value = ridertel

                            ' Same as the first case, except that no update is sent when the
                            ' checked cell already contains the marker.
                            Case StringTable.StringTable.GetString(484024)

                                If 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484030)).Value.ToString().IndexOf(StringTable.StringTable.GetString(484048)) >= 0 Then
                                Else
                                    SerialMonitorSupport.BaeMinUpdateSend(RIDERTEMP, StringTable.StringTable.GetString(484058), ridername, RIDERNUM, 0)

                                    Dim realriderno As Long = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484066)).Value
                                    Dim ridertel As String = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484078)).Value.ToString.Replace(StringTable.StringTable.GetString(484096), StringTable.StringTable.GetString(484104))

                                    Dim strSQL3 As String = ""

                                    If realriderno > 0 Then

                                        strSQL3 = ""

                                        strSQL3 = StringTable.StringTable.GetString(484114)
                                        strSQL3 = strSQL3 & StringTable.StringTable.GetString(484152) & Replace(ridertel, "'", "''") & StringTable.StringTable.GetString(484178)
                                        strSQL3 = strSQL3 & StringTable.StringTable.GetString(484186) & realriderno

                                        If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(strSQL3) = -1 Then

                                        Else

                                        End If
                                    End If

                                    접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484218)).Value = ridertel
                                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484236)).Value = ridertel
                                End If

                            ' Third case with the same skip-when-marked rule as the one above,
                            ' with its own update argument.
                            Case StringTable.StringTable.GetString(484258)

                                If 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484264)).Value.ToString().IndexOf(StringTable.StringTable.GetString(484282)) >= 0 Then
                                Else
                                    SerialMonitorSupport.BaeMinUpdateSend(RIDERTEMP, StringTable.StringTable.GetString(484292), ridername, RIDERNUM, 0)

                                    Dim realriderno As Long = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484300)).Value
                                    Dim ridertel As String = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484312)).Value.ToString.Replace(StringTable.StringTable.GetString(484330), StringTable.StringTable.GetString(484338))

                                    Dim strSQL3 As String = ""

                                    If realriderno > 0 Then

                                        strSQL3 = ""

                                        strSQL3 = StringTable.StringTable.GetString(484348)
                                        strSQL3 = strSQL3 & StringTable.StringTable.GetString(484386) & Replace(ridertel, "'", "''") & StringTable.StringTable.GetString(484412)
                                        strSQL3 = strSQL3 & StringTable.StringTable.GetString(484420) & realriderno

                                        If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(strSQL3) = -1 Then

                                        Else

                                        End If

                                    End If

                                    접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484452)).Value = ridertel
                                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484470)).Value = ridertel
                                End If

                            Case Else
                                ' Rows with any other value copy this cell straight across without
                                ' sending anything.
                                GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484492)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484514)).Value

                        End Select

                    Else
                    End If

                    ' These two cells are copied for every query row, rider marker or not.
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484532)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484556)).Value
                    GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484572)).Value = 접수내역리스트_SourceDataGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484592)).Value

                    ' When this value is not positive it is filled from RecentOrderGrid at the
                    ' same row index, using whatever that grid held before the recent-order reload
                    ' further down.
                    If GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484604)).Value > 0 Then

                    Else
                        ' If RecentOrderGrid has fewer rows than this index, the access throws and
                        ' the cell keeps its value under Resume Next.
                        GetDataGridView2().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484626)).Value = RecentOrderGrid().Rows(ROWCNT).Cells(StringTable.StringTable.GetString(484648)).Value

                    End If

                Next

            Else
                ' With no query rows, all three counters return to zero so recent orders start at
                ' row 0.
                GetDataGridView2().RowCount = 0
                Me._gridRowCount = 0
                intCURCOUNT = 0

            End If

        End If


        ''=================================================================================================================

        If _orderStage > 1 Or _
            _orderMode = 0 And _orderStage = 0 Then

            주문_최근_주문내역_읽어오기_0922_2_보이지않기(strSTart24, strEnd24)  ' # 최근 주문건을 읽어온다.


            ' RecentOrderGrid has just been reloaded for the same window; its rows are appended
            ' after the query rows.
            If RecentOrderGrid().RowCount > 0 Then

                ' Example: 5 query rows and 3 recent rows give 8, and the recent rows land at
                ' indexes 5 to 7.
                Me._gridRowCount = intCURCOUNT + RecentOrderGrid().RowCount

                GetDataGridView2().RowCount = Me._gridRowCount

            Else

                ' With no recent rows the total equals the query count alone.
                Me._gridRowCount = intCURCOUNT + RecentOrderGrid().RowCount

                ' With nothing to show, the method returns early, skipping formatting, column
                ' sizing, the contract check and the final sort.
                If Me._gridRowCount = 0 Then
                    ' The visible grid is matched to the intermediate grid's count before
                    ' returning.
                    OrderListGrid().RowCount = GetDataGridView2().RowCount
                    OrderListGrid().ResumeLayout()
                    GetDataGridView2().ResumeLayout()

                    Exit Sub
                End If

            End If


            Dim startNO_0 As Integer = 0

            ' The first recent row is written just below the last query row.
            startNO_0 = intCURCOUNT


            ' RecentOrderGrid columns are read by fixed index, so its column order must stay as
            ' this mapping expects.
            For recentRow As Integer = 0 To RecentOrderGrid().RowCount - 1


                ' Cells 0, 3, 1, 2 and 15 of the recent row fill five named columns in that order.
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(484660)).Value = RecentOrderGrid().Rows(recentRow).Cells(0).Value
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(484680)).Value = RecentOrderGrid().Rows(recentRow).Cells(3).Value.ToString
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(484704)).Value = RecentOrderGrid().Rows(recentRow).Cells(1).Value.ToString
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(484724)).Value = RecentOrderGrid().Rows(recentRow).Cells(2).Value.ToString
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(484744)).Value = RecentOrderGrid().Rows(recentRow).Cells(15).Value.ToString

                ' '---20191222
                If RecentOrderGrid().Rows(recentRow).Cells(6).Value = 1 Then
                    ' Cell 6 picks one of three labels: exactly 1, greater than 1, or anything
                    ' else, including 0 and negatives.
                    GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(484766)).Value = StringTable.StringTable.GetString(484786)
                ElseIf RecentOrderGrid().Rows(recentRow).Cells(6).Value > 1 Then
                    GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(484798)).Value = StringTable.StringTable.GetString(484818)

                Else
                    GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(484828)).Value = StringTable.StringTable.GetString(484848)
                End If

                ' Four layouts depend on whether cell 10 is empty and whether cell 12 equals a
                ' marker. With cell 12 "A", cell 7 "B" and cell 10 empty, the result is "A/B"; if
                ' cell 12 equals the marker it is just "B".
                If RecentOrderGrid().Rows(recentRow).Cells(10).Value.ToString.Trim = "" Then

                    ' When cell 12 is not the marker it is prefixed to cell 7 with a slash.
                    If RecentOrderGrid().Rows(recentRow).Cells(12).Value.ToString.Trim <> StringTable.StringTable.GetString(484856) Then
                        GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(484868)).Value = RecentOrderGrid().Rows(recentRow).Cells(12).Value.ToString.Trim & "/" & RecentOrderGrid().Rows(recentRow).Cells(7).Value.ToString.Trim

                    Else
                        GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(484892)).Value = RecentOrderGrid().Rows(recentRow).Cells(7).Value.ToString.Trim
                    End If
                Else

                    ' With cell 10 present, it is appended after a separator to either the "12/7"
                    ' or the "7" form.
                    If RecentOrderGrid().Rows(recentRow).Cells(12).Value.ToString.Trim <> StringTable.StringTable.GetString(484910) Then

                        GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(484922)).Value = RecentOrderGrid().Rows(recentRow).Cells(12).Value.ToString.Trim & "/" & RecentOrderGrid().Rows(recentRow).Cells(7).Value.ToString.Trim & StringTable.StringTable.GetString(484946) & RecentOrderGrid().Rows(recentRow).Cells(10).Value.ToString.Trim
                    Else

                        GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(484956)).Value = RecentOrderGrid().Rows(recentRow).Cells(7).Value.ToString.Trim & StringTable.StringTable.GetString(484974) & RecentOrderGrid().Rows(recentRow).Cells(10).Value.ToString.Trim
                    End If

                End If


                ' Cell 12 is also stored by itself, untrimmed, in a separate column.
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(484984)).Value = RecentOrderGrid().Rows(recentRow).Cells(12).Value.ToString


                ' inputName is named directly rather than through the string table.
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells("inputName").Value = RecentOrderGrid().Rows(recentRow).Cells(8).Value.ToString
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485024)).Value = RecentOrderGrid().Rows(recentRow).Cells(9).Value.ToString
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485046)).Value = RecentOrderGrid().Rows(recentRow).Cells(11).Value.ToString

                ' Cell 11 is written to two different columns.
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485066)).Value = RecentOrderGrid().Rows(recentRow).Cells(11).Value.ToString

                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485090)).Value = RecentOrderGrid().Rows(recentRow).Cells(16).Value.ToString

                ' An empty cell 14 gives an empty target rather than leaving the earlier value.
                If RecentOrderGrid().Rows(recentRow).Cells(14).Value.ToString = "" Then
                    GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485106)).Value = ""

                Else

                    GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485132)).Value = RecentOrderGrid().Rows(recentRow).Cells(14).Value.ToString

                End If

                ' Only 0, 1 and -1 set a label; any other value leaves these cells as they were.
                ' Only 1 also copies cell 13.
                Select Case RecentOrderGrid().Rows(recentRow).Cells(5).Value
                    Case 0
                        '매장전화 취소
                        GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485158)).Value = StringTable.StringTable.GetString(485174)

                    Case 1
                        '매장전화
                        GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485180)).Value = StringTable.StringTable.GetString(485196)
                        ' The value of cell 13 is copied only for this case.
                        GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485202)).Value = RecentOrderGrid().Rows(recentRow).Cells(13).Value

                    Case -1
                        '  대행사 전화로
                        GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485222)).Value = StringTable.StringTable.GetString(485238)

                    Case Else

                End Select

                ' These four cells are set to fixed values or copied the same way for every recent
                ' row, whatever the branches above chose.
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485244)).Value = StringTable.StringTable.GetString(485262)
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485270)).Value = RecentOrderGrid().Rows(recentRow).Cells(StringTable.StringTable.GetString(485292)).Value
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485304)).Value = ""
                GetDataGridView2().Rows(startNO_0 + recentRow).Cells(StringTable.StringTable.GetString(485324)).Value = StringTable.StringTable.GetString(485344)

            Next

        Else


        End If


        '''================================================================================================================================

        '20160229
        '최근내역을 위로 올린다.
        If Monitoring.SessionState.ListMode = 1 Then

        Else
            ' Sorting happens before OrderListGrid is filled so both grids share row order. In
            ' ListMode 1 this sort is skipped and OrderListGrid is sorted at the end instead.
            GetDataGridView2().Sort(GetDataGridView2().Columns(StringTable.StringTable.GetString(485350)), System.ComponentModel.ListSortDirection.Descending)

        End If


        If GetDataGridView2().RowCount > 0 Then
            ' OrderListGrid takes its row count from GetDataGridView2 after the sort above. Row
            ' rowIndex then addresses the same order in both grids in the loop below.
            OrderListGrid().RowCount = GetDataGridView2().RowCount
        Else
            ' An empty intermediate grid empties the visible list too.
            OrderListGrid().RowCount = 0
        End If


        '20160811
        If Me._formatApplied = True Then

        Else

            전표기본_설정_FORMAT()
        End If


        ' rowIndex is declared outside the loop because it is also used after the inner column
        ' loop within each row.
        Dim rowIndex As Integer

        '20160620
        For rowIndex = 0 To GetDataGridView2().RowCount - 1

            ' All columns except the last one are visited; the last one is never copied by this
            ' loop.
            For colIndex As Integer = 0 To GetDataGridView2().Columns.Count - 2

                ' Empty cells become 0 in OrderListGrid. Except for columns 5, 6 and 35, the
                ' intermediate cell is also set to 0 so later ToString calls on it do not fail.
                If GetDataGridView2().Rows(rowIndex).Cells(colIndex).Value Is Nothing Then

                    If colIndex = 5 Or colIndex = 6 Or colIndex = 35 Then

                        OrderListGrid().Rows(rowIndex).Cells(colIndex).Value = 0 '본사
                    Else

                        OrderListGrid().Rows(rowIndex).Cells(colIndex).Value = 0 '본사
                        GetDataGridView2().Rows(rowIndex).Cells(colIndex).Value = 0
                    End If

                End If

                ' This named cell is written on every column pass of the row, each time with the
                ' same value.
                OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485370)).Value = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485386)).Value

                Select Case colIndex

                    ' Columns 41 and 40 are copied into named cells instead of by index.
                    Case 41
                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485404)).Value = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485426)).Value

                    Case 40
                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485450)).Value = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485468)).Value

                    ' Column 1 clears one named cell and puts its own value into another.
                    Case 1
                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485488)).Value = ""
                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485506)).Value = GetDataGridView2().Rows(rowIndex).Cells(colIndex).Value

                    Case 2
                        ' When the checked cell is non-empty and exactly 7 characters long, column
                        ' 2 gets extra text if another cell is 2 or 3, otherwise a plain copy.
                        ' Non-empty text of any other length writes nothing here.
                        If GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485524)).Value.ToString <> "" Then

                            If GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485544)).Value.ToString.Length = 7 Then

                                If GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485564)).Value = 2 Or GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485580)).Value = 3 Then
                                    OrderListGrid().Rows(rowIndex).Cells(colIndex).Value = GetDataGridView2().Rows(rowIndex).Cells(colIndex).Value & StringTable.StringTable.GetString(485596) & StringTable.StringTable.GetString(485604) & GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485610)).Value & StringTable.StringTable.GetString(485630)
                                Else
                                    OrderListGrid().Rows(rowIndex).Cells(colIndex).Value = GetDataGridView2().Rows(rowIndex).Cells(colIndex).Value
                                End If

                            End If

                        Else
                            ' An empty checked cell gives a trimmed plain copy of column 2.
                            OrderListGrid().Rows(rowIndex).Cells(colIndex).Value = GetDataGridView2().Rows(rowIndex).Cells(colIndex).Value.ToString.Trim
                        End If

                    Case 3
                        ' Only text longer than 10 characters, hyphens included, is reformatted;
                        ' shorter text is copied trimmed.
                        If GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485636)).Value.ToString.Length > 10 Then

                            Dim mystate3 As String = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485656)).Value.ToString.Replace("-", "").Trim
                            Dim myresult3 As String = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485656)).Value.ToString.Trim

                            ' After the hyphens are removed: 9 digits give 2-3-4 ("123456789"
                            ' becomes "12-345-6789"). 10 digits are rejoined without hyphens. 11
                            ' digits give 3-4-4 ("12345678901" becomes "123-4567-8901"). 12 digits
                            ' give 4-4-4. Any other length, 14 included, keeps the original text.
                            Select Case mystate3.Length

                                Case 9
                                    myresult3 = Mid(mystate3, 1, 2) & "-" & Mid(mystate3, 3, 3) & "-" & Mid(mystate3, 6, 4)

                                Case 10
                                    myresult3 = Mid(mystate3, 1, 3) & Mid(mystate3, 4, 3) & Mid(mystate3, 7, 4)

                                Case 11
                                    myresult3 = Mid(mystate3, 1, 3) & "-" & Mid(mystate3, 4, 4) & "-" & Mid(mystate3, 8, 4)

                                Case 12
                                    myresult3 = Mid(mystate3, 1, 4) & "-" & Mid(mystate3, 5, 4) & "-" & Mid(mystate3, 9, 4)

                                Case 14

                            End Select

                            ' The reformatted or original text goes into a named column, not into
                            ' column 3 itself.
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485718)).Value = myresult3.Trim

                        Else
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485736)).Value = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485754)).Value.ToString.Trim

                        End If

                    Case 5
                        ' Columns 5, 6 and 35 go to named cells without trimming, so the zero set
                        ' for an empty cell is not reused here.
                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485774)).Value = GetDataGridView2().Rows(rowIndex).Cells(colIndex).Value

                    Case 6
                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485792)).Value = GetDataGridView2().Rows(rowIndex).Cells(colIndex).Value

                    Case 35
                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485810)).Value = GetDataGridView2().Rows(rowIndex).Cells(colIndex).Value

                    Case 14
                        ' The numeric value of column 14 plus ExtraFee. For "3000" and ExtraFee
                        ' 500 the cell gets 3500.
                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485828)).Value = Val(GetDataGridView2().Rows(rowIndex).Cells(colIndex).Value.ToString) + Me.ExtraFee

                        ' A result that is not above zero is replaced with Val of a fixed prefix
                        ' joined to the cell's current text.
                        If OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485848)).Value > 0 Then
                        Else
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485868)).Value = Val(StringTable.StringTable.GetString(485888) & OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485894)).Value.ToString)
                        End If

                    Case Else

                        ' Every other column is copied as trimmed text; a cell set to 0 above
                        ' appears as "0".
                        OrderListGrid().Rows(rowIndex).Cells(colIndex).Value = GetDataGridView2().Rows(rowIndex).Cells(colIndex).Value.ToString.Trim

                End Select

            Next


            ' In ListMode 1 a number from the row decides whether a cell is copied straight or
            ' looked up in the database.
            If Monitoring.SessionState.ListMode = 1 Then

                '2023-05-09
                Dim nOperatorTel As Int64 = 0


                ' An empty cell counts as 0, which leads to the plain copy below.
                If GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485908)).Value Is Nothing Then
                    nOperatorTel = 0
                Else
                    nOperatorTel = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485932)).Value
                End If


                ' A zero number copies the text across unchanged.
                If GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485956)).Value = 0 Then

                    OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(485980)).Value = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486002)).Value.ToString.Trim

                Else

                    '다음에서 주문번호에 대응하여 해당번호의 배차번호와 배차상태
                    Dim strSharp As String = ""
                    strSharp = StringTable.StringTable.GetString(486022)
                    strSharp = strSharp & StringTable.StringTable.GetString(486058)
                    ' The number is appended as text; being an Int64, it needs no quoting.
                    strSharp = strSharp & StringTable.StringTable.GetString(486124) & CType(nOperatorTel, String)

                    ' GetOneValue returns one value for the lookup, which is written to the row as
                    ' shown.
                    Dim nOrderNo As String = DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(strSharp)

                    OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486164)).Value = nOrderNo

                End If

            Else

                ' Outside ListMode 1 the text is always copied trimmed, with no lookup.
                OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486186)).Value = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486208)).Value.ToString.Trim

            End If


            ' The column width is reset to 250 on every row pass.
            OrderListGrid().Columns(StringTable.StringTable.GetString(486228)).Width = 250

            Dim ReMakeOrderTime As String = ""

            ' Same digit-length layouts as column 3, but myresult2 starts empty, so a stripped
            ' length outside 9 to 12, such as 14, writes an empty string. "12-3456-7890" strips to
            ' 10 digits and is stored as "1234567890".
            If GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486250)).Value.ToString.Length > 10 Then

                Dim mystate2 As String = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486274)).Value.ToString.Replace("-", "").Trim
                Dim myresult2 As String = ""

                Select Case mystate2.Length

                    Case 9
                        myresult2 = Mid(mystate2, 1, 2) & "-" & Mid(mystate2, 3, 3) & "-" & Mid(mystate2, 6, 4)

                    Case 10
                        myresult2 = Mid(mystate2, 1, 3) & Mid(mystate2, 4, 3) & Mid(mystate2, 7, 4)

                    Case 11
                        myresult2 = Mid(mystate2, 1, 3) & "-" & Mid(mystate2, 4, 4) & "-" & Mid(mystate2, 8, 4)

                    Case 12
                        myresult2 = Mid(mystate2, 1, 4) & "-" & Mid(mystate2, 5, 4) & "-" & Mid(mystate2, 9, 4)

                    Case 14

                End Select

                OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486340)).Value = myresult2

                ' ReMakeOrderTime carries this text into the combined cell built below.
                ReMakeOrderTime = myresult2

            Else
                OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486362)).Value = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486384)).Value.ToString.Trim

                ' Short text is kept untrimmed in ReMakeOrderTime while the displayed copy is
                ' trimmed.
                ReMakeOrderTime = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486408)).Value.ToString

            End If


            ' The request text is searched for a value between two markers; strTemp is read after
            ' the call and an empty result clears the cell.
            Dim strRequest As String = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486432)).Value.ToString.Trim

            If strRequest <> "" Then

                Dim strTemp As String = ""

                GetBetweenString(strRequest, StringTable.StringTable.GetString(486450), StringTable.StringTable.GetString(486468), strTemp)

                If strTemp <> "" Then
                    ' The extracted text is parsed as a date and reformatted; if parsing throws,
                    ' this statement is skipped and the cell keeps its earlier value.
                    OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486488)).Value = Format(DateTime.Parse(strTemp), StringTable.StringTable.GetString(486512))
                Else
                    OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486554)).Value = ""
                End If

            Else
                OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486578)).Value = ""
            End If


            ' The prefix is put in front of ReMakeOrderTime with a separator when present;
            ' otherwise the cell holds ReMakeOrderTime alone.
            Dim orderTimePrefix As String = ""

            If GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486602)).Value.ToString <> "" Then
                orderTimePrefix = GetDataGridView2().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486624)).Value.ToString.Trim
                OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486646)).Value = orderTimePrefix & StringTable.StringTable.GetString(486664) & ReMakeOrderTime
            Else
                OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486672)).Value = ReMakeOrderTime
            End If


            ' Both state texts are reset per row so a value from the previous row never carries
            ' over.
            Me._stateText1 = ""
            Me._stateText2 = ""

            ' When the checked value is above 1 both texts are taken; otherwise only the first,
            ' and the second stays empty.
            If OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486690)).Value > 1 Then
                Me._stateText1 = OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486704)).Value.ToString.Trim
                Me._stateText2 = OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486726)).Value.ToString.Trim
            Else
                Me._stateText1 = OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486744)).Value.ToString.Trim
            End If


            ' The row's cell is replaced with a new cell type by status. The first status gets an
            ' edit button, and when EditButtonMode is 0 also a second button with a yellow
            ' background.
            Select Case OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486766)).Value

                Case StringTable.StringTable.GetString(486780)

                    Dim editCell As New DataGridViewButtonCell
                    ' Buttons use an 8-point regular font whose family name comes from the string
                    ' table.
                    editCell.Style.Font = New Font(StringTable.StringTable.GetString(486786), 8, FontStyle.Regular)
                    editCell.Value = StringTable.StringTable.GetString(486798)
                    OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486822)) = editCell

                    If Monitoring.SessionState.EditButtonMode = 0 Then
                        Dim deliveryCell As New DataGridViewButtonCell
                        deliveryCell.Style.Font = New Font(StringTable.StringTable.GetString(486840), 8, FontStyle.Regular)
                        deliveryCell.Value = StringTable.StringTable.GetString(486852)
                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486874)) = deliveryCell
                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486888)).Style.BackColor = Color.Yellow
                    End If

                ' These two statuses swap in plain text cells holding fixed text, with no colour
                ' or time handling.
                Case StringTable.StringTable.GetString(486902)

                    Dim strState As String = StringTable.StringTable.GetString(486908)
                    Dim stateCell As New DataGridViewTextBoxCell
                    stateCell.Value = strState
                    OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486920)) = stateCell

                Case StringTable.StringTable.GetString(486938)

                    Dim strState2 As String = StringTable.StringTable.GetString(486944)
                    Dim stateCell2 As New DataGridViewTextBoxCell
                    stateCell2.Value = strState2
                    OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486956)) = stateCell2

                Case Else

                    ' Any other status shows both state texts joined by a separator, then sets
                    ' colours and the time cell below.
                    Dim riderCell As New DataGridViewTextBoxCell
                    riderCell.Value = Me._stateText1 & StringTable.StringTable.GetString(486974) & Me._stateText2
                    OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(486982)) = riderCell

                    Select Case OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487000)).Value

                        Case StringTable.StringTable.GetString(487014)
                            ' For this value the rider text is rebuilt with a different separator
                            ' and the cell is given a light yellow background.
                            riderCell.Value = Me._stateText1 & StringTable.StringTable.GetString(487020) & Me._stateText2
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487028)) = riderCell
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487046)).Style.BackColor = Color.LightYellow

                        Case StringTable.StringTable.GetString(487064)
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487070)).Style.BackColor = Color.SkyBlue

                        Case StringTable.StringTable.GetString(487088)
                            ' Color.FromArgb(255, 192, 192) is a light red made from RGB parts.
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487094)).Style.BackColor = Color.FromArgb(255, 192, 192)

                        Case Else
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487112)).Style.BackColor = Color.White

                    End Select

                    ' A second status cell decides how the time cell is shown.
                    Select Case OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487130)).Value

                        Case StringTable.StringTable.GetString(487144), StringTable.StringTable.GetString(487150), StringTable.StringTable.GetString(487156)

                            ' These three values get a time button only when ElapsedTimeMode is 1
                            ' and the cell value is below the threshold string.
                            If Monitoring.SessionState.ElapsedTimeMode = 1 Then

                                If OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487162)).Value < StringTable.StringTable.GetString(487176) Then

                                    Dim timeCell As New DataGridViewButtonCell
                                    timeCell.Style.Font = New Font(StringTable.StringTable.GetString(487182), 8, FontStyle.Regular)

                                    ' Both times are formatted with string-table patterns and
                                    ' compared as strings, so the patterns must sort the same way
                                    ' as the times.
                                    Dim strStartTime As String = Format(OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487194)).Value, StringTable.StringTable.GetString(487212))
                                    Dim strLimitTime As String = Format(OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487228)).Value, StringTable.StringTable.GetString(487246))

                                    ' A start time after the limit gives a blue button, otherwise
                                    ' a red one, each with its own text prefix before the
                                    ' formatted time.
                                    If strStartTime > strLimitTime Then
                                        timeCell.Value = StringTable.StringTable.GetString(487262) & Format(OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487290)).Value, StringTable.StringTable.GetString(487310))
                                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487328)) = timeCell
                                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487348)).Style.BackColor = Color.Blue
                                    Else
                                        timeCell.Value = StringTable.StringTable.GetString(487368) & Format(OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487392)).Value, StringTable.StringTable.GetString(487412))
                                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487430)) = timeCell
                                        OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487450)).Style.BackColor = Color.Red
                                    End If

                                Else

                                End If

                            End If

                        Case StringTable.StringTable.GetString(487470)

                            Dim timeCell2 As New DataGridViewTextBoxCell
                            ' This value shows the formatted time as plain text and tints two
                            ' cells with the same colour.
                            timeCell2.Value = Format(OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487476)).Value, StringTable.StringTable.GetString(487496))
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487514)) = timeCell2
                            ' FromArgb uses red 255, green 192 and BlueLevel as blue, so BlueLevel
                            ' must be 0 to 255 or FromArgb throws. At 192 this matches the light
                            ' red used above.
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487534)).Style.BackColor = Color.FromArgb(255, 192, Me.BlueLevel)
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487554)).Style.BackColor = Color.FromArgb(255, 192, Me.BlueLevel)
                            ' The rider text is rebuilt here with yet another separator.
                            riderCell.Value = Me._stateText1 & StringTable.StringTable.GetString(487572) & Me._stateText2
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487580)) = riderCell

                        Case Else

                            Dim timeCell3 As New DataGridViewTextBoxCell
                            ' All remaining time statuses show the formatted time as text with the
                            ' BlueLevel tint on one cell.
                            timeCell3.Value = Format(OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487598)).Value, StringTable.StringTable.GetString(487618))
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487636)) = timeCell3
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487656)).Style.BackColor = Color.FromArgb(255, 192, Me.BlueLevel)

                    End Select

            End Select


            ' The fee lookup runs only for a positive key and a non-empty fee grid.
            If OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487676)).Value > 0 Then

                If FeeListGrid().RowCount > 0 Then

                    ' Every fee row is checked without stopping, so when several rows match column
                    ' 11 the last match's column 14 text wins.
                    For feeRow As Integer = 0 To FeeListGrid().RowCount - 1

                        If OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487698)).Value = FeeListGrid().Rows(feeRow).Cells(11).Value Then
                            OrderListGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(487720)).Value = FeeListGrid().Rows(feeRow).Cells(14).Value.ToString
                        End If

                    Next

                End If

            End If

        Next


        ' Column sizing runs once per form instance, on the first refresh that gets this far;
        ' early returns leave it for a later call.
        If Not Me._columnsSized Then
            dbg접수항목size조정()
            Me._columnsSized = True
        End If

        ' Any selection left over from the copy is cleared before the contract check and sort.
        If OrderListGrid().SelectedCells.Count > 0 Then
            OrderListGrid().ClearSelection()
        End If


        ''약정금액
        If Me.UsesTotalAmount And Monitoring.SessionState.ContractMode = 1 Then

            약정금액확인하기(YYYYMMDD)

        Else

        End If


        ' In ListMode 1 the final grid is sorted instead of the intermediate one, so exactly one
        ' of the two sorts runs on each refresh.
        If Monitoring.SessionState.ListMode = 1 Then
            OrderListGrid().Sort(OrderListGrid().Columns(StringTable.StringTable.GetString(487744)), System.ComponentModel.ListSortDirection.Descending)

        Else

        End If

        ' Resumes the layout suspended before the copy, so the grid draws once with all rows in
        ' place.
        OrderListGrid().ResumeLayout()

        ' The selection is cleared once more after the sort and layout resume, so the list is
        ' shown with no row selected.
        OrderListGrid().ClearSelection()

    End Sub

#End Region


#End Region

#End Region

End Class
End Namespace

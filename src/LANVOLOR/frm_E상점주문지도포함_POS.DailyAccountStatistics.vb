' Builds a per-day view, for one month chosen as 'yyyy-MM' text in the product combo box, of
' amounts read from tblCMSData for the session's account. The setup method lays out one
' zero-filled row per day in three grids, with the newest day on top. The detail method relies on
' those rows: it queries the month's sums per day, copies them into the rows whose date label
' matches, adds a total row to each of the three grids and opens the statistics view for the
' newest day. Three combo boxes share one month value. A change to any of them copies the value to
' the other two under the _isLoading guard and reruns the loads, while cell clicks pass the
' clicked row's date or key to detail views.
Namespace LANVOLOR
    Partial Public Class frm_E상점주문지도포함_POS
        Inherits Form

        ''' <summary>
        ''' Result of the per-day query in t일별월별_가상계좌상세내역보기. It is bound to the returns grid, and
        ''' the matching loop reads that grid's rows, not this table.
        ''' </summary>
        Private _detailTable As DataTable
        ''' <summary>
        ''' Adapter passed with _detailTable to GetDatatable for that same query.
        ''' </summary>
        Private _detailAdapter As SqlClient.SqlDataAdapter

        ''' <summary>
        ''' Resets the summary grid and gives ItemsGrid2, ItemsGrid4 and OrderGrid4 one row per day
        ''' of the selected month, each with a 'yyyy-MM-dd' label and zeros, so later loads can fill
        ''' rows by matching that label. The combo text must parse as a date once '-01' is appended,
        ''' or CDate throws.
        ''' </summary>
        Public Sub 통계_일별통계_한달일자_기본세팅하기()
            Dim 조회시작날짜 As Date
            Dim 조회종료날짜 As Date
            Dim intRowTop As Integer = 0
            SummaryGrid2().RowCount = 0

            Dim intTodayNumber As Integer
            ' The current month in the same 'yyyy-MM' form as the combo text, so the two can be
            ' compared as strings.
            Dim NowDay As String = Format(Now, "yyyy-MM")
            intTodayNumber = Now.Day

            조회시작날짜 = CDate(GetProductComboBox().Text & "-01")

            Dim mstrQueery As String
            ' The start of the next month minus one day is the last day of the selected month.
            ' Only its day number is used below, for example 30 for a 30-day month.
            Dim 조회종료날 As String = Format(DateAdd("m", 1, 조회시작날짜), "yyyy-MM-dd")
            조회종료날짜 = CDate(Format(DateAdd("d", -1, 조회종료날), "yyyy-MM-dd 23:59:59"))

            ' For the current month, rows go only up to today: on the 12th, intRowTop is 12. Any
            ' other month gets its full day count.
            If NowDay = GetProductComboBox().Text.Trim() Then
                intRowTop = intTodayNumber
            Else
                intRowTop = Format(조회종료날짜, "dd")
            End If

            GetItemsGrid2().RowCount = intRowTop
            GetItemsGrid2().ClearSelection()

            GetItemsGrid4().RowCount = intRowTop
            GetItemsGrid4().ClearSelection()

            GetOrderGrid4().RowCount = intRowTop
            GetOrderGrid4().ClearSelection()

            GetItemsGrid2().SuspendLayout()

            For intDay As Integer = 0 To intRowTop - 1

                Dim FormatCreateDT As String
                ' Two-digit day suffix. For intDay 0, Str(101) gives ' 101', Trim gives '101' and
                ' Mid from position 2 gives '01'; intDay 9 gives '10'.
                FormatCreateDT = GetProductComboBox().Text & "-" & Mid(Trim(Str(100 + intDay + 1)), 2, 2)

                ' Rows are filled bottom-up, so day 1 lands in the last row and the newest day in
                ' row 0. With 30 rows, intDay 0 writes row 29.
                GetItemsGrid2().Rows(intRowTop - 1 - intDay).Cells.Item(0).Value = FormatCreateDT
                GetItemsGrid2().Rows(intRowTop - 1 - intDay).Cells.Item(1).Value = 0
                GetItemsGrid2().Rows(intRowTop - 1 - intDay).Cells.Item(2).Value = 0
                GetItemsGrid2().Rows(intRowTop - 1 - intDay).Cells.Item(3).Value = 0
                GetItemsGrid2().Rows(intRowTop - 1 - intDay).Cells.Item(4).Value = 0

                GetItemsGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(0).Value = FormatCreateDT
                GetItemsGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(1).Value = 0
                GetItemsGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(2).Value = 0
                GetItemsGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(3).Value = 0
                GetItemsGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(4).Value = 0

                GetOrderGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(0).Value = FormatCreateDT
                GetOrderGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(1).Value = 0
                GetOrderGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(2).Value = 0
                GetOrderGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(3).Value = 0
                GetOrderGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(4).Value = 0

                ' Columns 3 and 4 are shaded WhiteSmoke to set them apart from the first three.
                GetItemsGrid2().Rows(intRowTop - 1 - intDay).Cells.Item(0).Style.BackColor = Color.White
                GetItemsGrid2().Rows(intRowTop - 1 - intDay).Cells.Item(1).Style.BackColor = Color.White
                GetItemsGrid2().Rows(intRowTop - 1 - intDay).Cells.Item(2).Style.BackColor = Color.White
                GetItemsGrid2().Rows(intRowTop - 1 - intDay).Cells.Item(3).Style.BackColor = Color.WhiteSmoke
                GetItemsGrid2().Rows(intRowTop - 1 - intDay).Cells.Item(4).Style.BackColor = Color.WhiteSmoke

                GetItemsGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(0).Style.BackColor = Color.White
                GetItemsGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(1).Style.BackColor = Color.White
                GetItemsGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(2).Style.BackColor = Color.White
                GetItemsGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(3).Style.BackColor = Color.WhiteSmoke
                GetItemsGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(4).Style.BackColor = Color.WhiteSmoke

                GetOrderGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(0).Style.BackColor = Color.White
                GetOrderGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(1).Style.BackColor = Color.White
                GetOrderGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(2).Style.BackColor = Color.White
                GetOrderGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(3).Style.BackColor = Color.WhiteSmoke
                GetOrderGrid4().Rows(intRowTop - 1 - intDay).Cells.Item(4).Style.BackColor = Color.WhiteSmoke
            Next

            GetItemsGrid2().ResumeLayout()

            GetAccountDetailGrid().SuspendLayout()

            '가상계좌내역먼저 조회
            mstrQueery = ""
            mstrQueery = "SELECT * FROM ("

            mstrQueery = mstrQueery & vbCrLf & " AND A.CreateDT >= ''"

            mstrQueery = mstrQueery & vbCrLf & " AND A.CreateDT <= ''"

            mstrQueery = mstrQueery & vbCrLf & ") AS A "

            ' When the load returns False, the grid keeps its previous DataSource.
            If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(mstrQueery, _secondaryAdapter, _secondaryDataTable) = False Then
            Else
                GetAccountDetailGrid().DataSource = _secondaryDataTable
            End If

            ' The widths are set only once a load has given the grid its columns; a failed first
            ' load leaves it with none.
            If GetAccountDetailGrid().ColumnCount >= 4 Then
                GetAccountDetailGrid().Columns(0).Width = 80
                GetAccountDetailGrid().Columns(1).Width = 80
                GetAccountDetailGrid().Columns(2).Width = 560
                GetAccountDetailGrid().Columns(3).Width = 80
            End If

            If GetAccountDetailGrid().SelectedCells.Count > 0 Then
                GetAccountDetailGrid().ClearSelection()
            End If

            GetAccountDetailGrid().ResumeLayout()

        End Sub


        ''' <summary>
        ''' Sums tblCMSData amounts per day for the selected month, limited to the session's Title
        ''' and AccountNumber. It writes them into the day rows laid out by 통계_일별통계_한달일자_기본세팅하기,
        ''' which must exist first: matching is by the date label in column 0, and row 1 is read at
        ''' the end.
        ''' </summary>
        Public Sub t일별월별_가상계좌상세내역보기()

            Dim mstrQueery As String = ""

            ' The 'yyyy-MM' text plus a time parses as midnight on the first of the month.
            ' strEndDay is the first of the next month, so the range below is half-open and still
            ' takes in the whole last day.
            Dim strStartDay As String = Format(CDate(GetProductComboBox().Text & " 00:00:00"), "yyyy-MM-dd HH:mm:ss")
            Dim strEndDay As String = Format(DateAdd("m", 1, strStartDay), "yyyy-MM-dd")

            Dim strStartDay2 As String = Format(DateAdd("d", -1, strEndDay), "yyyy-MM-dd")

            ' The inner select puts each row's 입금액 into one of three columns by its Msg text. The
            ' point and cash columns take only positive amounts, the CMS column takes the amount
            ' for any of three Msg values whatever its sign, and other rows add zero everywhere.
            mstrQueery = "select convert(char(10), CreateDT, 120) as Create_dt, sum(포인트충전) as 포인트충전, sum(CMS충전) as CMS충전, sum(현금충전) as 현금충전 from"
            mstrQueery = mstrQueery & vbCrLf & "        ( select CreateDT, case when Msg = '포인트충전중계자회사(9200)' AND 입금액 > 0 then 입금액 else 0   end as 포인트충전,"
            mstrQueery = mstrQueery & vbCrLf & "        case when Msg = 'CMS자동이체약정사용' or Msg = 'NHCMS자동이체약정' OR  Msg = 'NHCMS출금동의서' then 입금액 else 0  end as CMS충전,"
            mstrQueery = mstrQueery & vbCrLf & "        case when Msg = '현금충전중계자회사(9100)' AND 입금액 > 0 then 입금액 else 0   end as 현금충전 from"
            ' Single quotes in the session values are doubled so each value stays inside its SQL
            ' string literal.
            mstrQueery = mstrQueery & vbCrLf & "        (  select    * from tblCMSData  where 가맹점ID = '" & Replace(Monitoring.SessionState.Title, "'", "''") & "' "
            mstrQueery = mstrQueery & vbCrLf & " and 계좌번호 = '" & Replace(Monitoring.SessionState.AccountNumber, "'", "''") & "' "
            mstrQueery = mstrQueery & vbCrLf & ""
            mstrQueery = mstrQueery & vbCrLf & "        AND CreateDT >= '" & strStartDay & "'"
            mstrQueery = mstrQueery & vbCrLf & "        AND CreateDT < '" & strEndDay & "'"
            mstrQueery = mstrQueery & vbCrLf & "        ) A"
            ' Style 120 in convert gives 'yyyy-mm-dd', the same text as the grid's day labels; the
            ' matching loop below relies on this.
            mstrQueery = mstrQueery & vbCrLf & "        ) A group by convert(char(10), CreateDT, 120)"
            mstrQueery = mstrQueery & vbCrLf & " order by Create_dt desc "

            ' If the load fails, the returns grid keeps any earlier rows, and those are what the
            ' loop below sums.
            If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(mstrQueery, _detailAdapter, _detailTable) = False Then
            Else
                GetReturnsGrid().DataSource = _detailTable
            End If

            Dim 합계포인트 As Long = 0
            Dim 합계통장 As Long = 0
            Dim 합계현금 As Long = 0
            Dim 페이지카운트 As Integer = 0

            페이지카운트 = GetReturnsGrid().RowCount
            If 페이지카운트 > 0 Then

                GetReturnsGrid().ClearSelection()

                ' For each day row, scans the query rows for an equal label and stops at the first
                ' match. Days with no query row keep the zeros from setup.
                For i As Integer = 0 To GetItemsGrid2().RowCount - 1
                    For si As Integer = 0 To GetReturnsGrid().RowCount - 1

                        If GetItemsGrid2().Rows(i).Cells.Item(0).Value = GetReturnsGrid().Rows(si).Cells.Item(0).Value Then

                            GetItemsGrid2().Rows(i).Cells.Item(0).Value = GetReturnsGrid().Rows(si).Cells.Item(0).Value

                            ' Each copied value is also added to its running total for the 합계 row.
                            GetItemsGrid2().Rows(i).Cells.Item(1).Value = GetReturnsGrid().Rows(si).Cells.Item(1).Value
                            합계포인트 = 합계포인트 + GetReturnsGrid().Rows(si).Cells.Item(1).Value

                            GetItemsGrid2().Rows(i).Cells.Item(2).Value = GetReturnsGrid().Rows(si).Cells.Item(2).Value
                            합계통장 = 합계통장 + GetReturnsGrid().Rows(si).Cells.Item(2).Value

                            GetItemsGrid2().Rows(i).Cells.Item(3).Value = GetReturnsGrid().Rows(si).Cells.Item(3).Value
                            합계현금 = 합계현금 + GetReturnsGrid().Rows(si).Cells.Item(3).Value

                            ' Column 4 is CMS plus cash, leaving out points: CMS 10000 and cash
                            ' 5000 give 15000.
                            GetItemsGrid2().Rows(i).Cells.Item(4).Value = GetItemsGrid2().Rows(i).Cells.Item(2).Value + GetItemsGrid2().Rows(i).Cells.Item(3).Value

                            Exit For
                        End If
                    Next
                Next
            End If

            ' Inserting the total row at index 0 pushes every day row down by one, so the newest
            ' day is now row 1.
            GetItemsGrid2().Rows.Insert(0, 1)
            GetItemsGrid2().Rows(0).Cells.Item(0).Value = "합계"
            GetItemsGrid2().Rows(0).Cells.Item(1).Value = 합계포인트
            GetItemsGrid2().Rows(0).Cells.Item(2).Value = 합계통장
            GetItemsGrid2().Rows(0).Cells.Item(3).Value = 합계현금
            GetItemsGrid2().Rows(0).Cells.Item(4).Value = 합계통장 + 합계현금

            GetItemsGrid2().Rows(0).Cells(0).Style.BackColor = Color.FromArgb(255, 230, 230)
            GetItemsGrid2().Rows(0).Cells(1).Style.BackColor = Color.FromArgb(255, 230, 230)
            GetItemsGrid2().Rows(0).Cells(2).Style.BackColor = Color.FromArgb(255, 230, 230)
            GetItemsGrid2().Rows(0).Cells(3).Style.BackColor = Color.FromArgb(255, 230, 230)

            ' ItemsGrid4 and OrderGrid4 get a total row with the same label, but only zero amounts
            ' are set here.
            GetItemsGrid4().Rows.Insert(0, 1)
            GetItemsGrid4().Rows(0).Cells.Item(0).Value = "합계"
            GetItemsGrid4().Rows(0).Cells.Item(1).Value = 0
            GetItemsGrid4().Rows(0).Cells.Item(2).Value = 0
            GetItemsGrid4().Rows(0).Cells(0).Style.BackColor = Color.FromArgb(255, 230, 230)
            GetItemsGrid4().Rows(0).Cells(1).Style.BackColor = Color.FromArgb(255, 230, 230)
            GetItemsGrid4().Rows(0).Cells(2).Style.BackColor = Color.FromArgb(255, 230, 230)
            GetItemsGrid4().Rows(0).Cells(3).Style.BackColor = Color.FromArgb(255, 230, 230)
            GetItemsGrid4().Rows(0).Cells(4).Style.BackColor = Color.FromArgb(255, 230, 230)

            GetOrderGrid4().Rows.Insert(0, 1)
            GetOrderGrid4().Rows(0).Cells.Item(0).Value = "합계"
            GetOrderGrid4().Rows(0).Cells.Item(1).Value = 0
            GetOrderGrid4().Rows(0).Cells.Item(2).Value = 0
            GetOrderGrid4().Rows(0).Cells(0).Style.BackColor = Color.FromArgb(255, 230, 230)
            GetOrderGrid4().Rows(0).Cells(1).Style.BackColor = Color.FromArgb(255, 230, 230)
            GetOrderGrid4().Rows(0).Cells(2).Style.BackColor = Color.FromArgb(255, 230, 230)
            GetOrderGrid4().Rows(0).Cells(3).Style.BackColor = Color.FromArgb(255, 230, 230)
            GetOrderGrid4().Rows(0).Cells(4).Style.BackColor = Color.FromArgb(255, 230, 230)

            Dim strComGBN As String
            ' Reads the newest day's label from row 1; there must be at least one day row under
            ' the total row for this index to exist.
            strComGBN = GetItemsGrid2().Rows(1).Cells(0).Value.ToString

            GetItemsGrid2().ClearSelection()

            GetItemsGrid2().Rows(1).Selected = True

            T일별월별통계내역화면보기(strComGBN)

        End Sub


        ''' <summary>
        ''' Keeps the three month combo boxes in step and reloads the statistics whenever one
        ''' changes. Setting Text on the other two raises TextChanged again. _isLoading is set
        ''' around those writes so the nested events skip both the copy and the reload, and only the
        ''' outer call reloads, once.
        ''' </summary>
        Private Sub OnTextSourceChanged(sender As Object, e As EventArgs) Handles ProductComboBox.TextChanged, GetStoreComboBox2.TextChanged, GetCustomerComboBox3.TextChanged
            Dim strTemp As String
            Dim strSender As String

            If _isLoading = False Then

                ' The sender's Tag names the source box; a Tag that matches none of the listed
                ' cases makes the customer combo box the source.
                strTemp = sender.Tag
                strSender = strTemp

                Select Case strSender

                    Case "조회일"
                        _isLoading = True
                        GetStoreComboBox2().Text = GetProductComboBox().Text
                        GetCustomerComboBox3().Text = GetProductComboBox().Text
                        _isLoading = False

                    Case "년월라벨"
                        _isLoading = True

                        _isLoading = False

                    Case "주간_기준조회"
                        _isLoading = True
                        GetProductComboBox().Text = GetStoreComboBox2().Text
                        GetCustomerComboBox3().Text = GetStoreComboBox2().Text
                        _isLoading = False

                    Case Else
                        _isLoading = True
                        GetProductComboBox().Text = GetCustomerComboBox3().Text
                        GetStoreComboBox2().Text = GetCustomerComboBox3().Text
                        _isLoading = False

                End Select
                통계_일별통계_한달일자_기본세팅하기()
                t일별월별_정산내역보기()

                상점_차감내역_보기_20180502(0)
                상점_충전내역_보기_20180502(0)
            End If

        End Sub


        ''' <summary>
        ''' Each export handler differs only in which grid it hands to CheckGridEntry, always with
        ''' 'A' and True.
        ''' </summary>
        Private Sub OnChargeGridExportClick(sender As Object, e As EventArgs)
            DataAccess.SettingsLoader.CheckGridEntry(GetItemsGrid4(), "A", True)

        End Sub

        Private Sub OnDeductGridExportClick(sender As Object, e As EventArgs) Handles GetSaveButton.Click
            DataAccess.SettingsLoader.CheckGridEntry(GetOrderGrid4(), "A", True)

        End Sub

        Private Sub OnSummaryGridExportClick(sender As Object, e As EventArgs) Handles PrintButton2.Click
            DataAccess.SettingsLoader.CheckGridEntry(GetItemsGrid2(), "A", True)

        End Sub

        ''' <summary>
        ''' The copy button's look is swapped on press, hover and leave by taking the Image of three
        ''' other controls, so those controls must hold the pictures.
        ''' </summary>
        Private Sub OnToolbarButtonMouseDown(sender As Object, e As MouseEventArgs) Handles CopyButton.MouseDown
            GetCopyButton().Image = GetCopyPressedImage().Image

        End Sub

        Private Sub OnToolbarButtonEnter(sender As Object, e As EventArgs) Handles CopyButton.MouseEnter
            GetCopyButton().Image = GetCopyHoverImage().Image

        End Sub

        Private Sub OnToolbarButtonLeave(sender As Object, e As EventArgs) Handles CopyButton.MouseLeave
            GetCopyButton().Image = GetCopyDefaultImage().Image

        End Sub

        ''' <summary>
        ''' Negative indices come from header clicks and are ignored. Setting CurrentCell first
        ''' makes CurrentRow the clicked row, whose column 0 value is the key passed to the detail
        ''' view.
        ''' </summary>
        Private Sub OnChargeGridCellClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GetItemsGrid4.CellMouseClick

            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
                Exit Sub
            Else

                GetItemsGrid4().CurrentCell = GetItemsGrid4().Rows(e.RowIndex).Cells(e.ColumnIndex)

                ' Column 0 of every clickable row must hold a value, since ToString is called on
                ' it directly.
                Dim strID As String = GetItemsGrid4().CurrentRow.Cells(0).Value.ToString

                If strID = "[ 총합계 ]" Then
                    Exit Sub
                Else

                    상점_충전상세내역보기(strID)

                End If

            End If

        End Sub

        Private Sub OnResultGridCellClick(sender As Object, e As DataGridViewCellEventArgs)

        End Sub

        ''' <summary>
        ''' Same flow as the charge grid click, but the key goes to 상점_차감상세내역보기.
        ''' </summary>
        Private Sub OnDeductGridCellClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GetOrderGrid4.CellMouseClick

            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
                Exit Sub
            Else

                GetOrderGrid4().CurrentCell = GetOrderGrid4().Rows(e.RowIndex).Cells(e.ColumnIndex)
                Dim strID As String = GetOrderGrid4().CurrentRow.Cells(0).Value.ToString

                If strID = "[ 총합계 ]" Then
                    Exit Sub
                Else

                    상점_차감상세내역보기(strID)

                End If

            End If

        End Sub

        ''' <summary>
        ''' Clicking a day row reloads the statistics view for that date, as the detail method does
        ''' for the newest day. The '합계' total row inserted at index 0 is skipped.
        ''' </summary>
        Private Sub OnSummaryGridCellClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles ItemsGrid2.CellMouseClick

            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
                Exit Sub
            Else

                GetItemsGrid2().CurrentCell = GetItemsGrid2().Rows(e.RowIndex).Cells(e.ColumnIndex)
                Dim strComGBN As String = GetItemsGrid2().CurrentRow.Cells(0).Value.ToString
                If strComGBN = "합계" Then
                    Exit Sub
                Else
                    T일별월별통계내역화면보기(strComGBN)
                End If
            End If
        End Sub

    End Class
End Namespace

' Computes store order statistics for the date range typed into the form and shows them. 통계보기1 is
' the entry point: it calls 상점통계보기, which checks the range, builds a two-part query from
' string-table fragments filtered by the session title and branch, and passes it to 상점통계내역확인,
' which fills the five SessionState.StoreStat values from the first result row. 통계보기1 then formats
' those values into labels and calls 통계내역화면보기, which builds a second two-part query with a
' user-level and sequence filter, binds it to GetHistoryGrid2 and totals one column. Values move
' between the methods through SessionState rather than return values, so the call order matters.
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Builds the summary query for the current date range and hands it to 상점통계내역확인; the query text
    ''' is also left in SessionState.queryText.
    ''' </summary>
    Public Sub 상점통계보기()
        ' Every failing statement below is skipped, not raised. For example, date text that CDate
        ' cannot parse leaves the variable at its Date default, and the query is still built and
        ' run.
        On Error Resume Next
        Dim sStart As Date = CDate(GetCodeMaskBox.Text)
        Dim sEnd As Date = CDate(GetDateMaskBox.Text)
        Dim idiffer As Integer = DateDiff(DateInterval.Day, sStart, sEnd)

        ' A span of exactly 31 days is allowed. A 40-day span shows the message and resets the end
        ' to the start plus one day, giving a one-day range.
        If idiffer > 31 Then
            MsgBox("최대 조회 가능일은 31일입니다. 최대 조회일을 초과 하였습니다.", MsgBoxStyle.Critical)
            sEnd = DateAdd("d", 1, sStart)
            ' The corrected end is written back to the box, so later reads of GetDateMaskBox see
            ' the shortened range.
            GetDateMaskBox.Text = sEnd
        End If

        Dim tFROM접수 As String
        Dim tsilDate1 As String
        Dim tWHERE As String

        ' Both bounds start out as the start date in text form. They go to P시작종료일자계산하기 with both
        ' dates, and whatever they hold afterwards becomes the lower and upper bound in tWHERE.
        Dim sSllDate1 As String = sStart
        Dim sSllDate2 As String = sStart

        P시작종료일자계산하기(sStart, sEnd, sSllDate1, sSllDate2)

        Dim tFound_where As String = Format(Now, "yyyy-MM-dd")
        tFROM접수 = StringTable.StringTable.GetString(351310)
        tsilDate1 = StringTable.StringTable.GetString(351366)
        tWHERE = ""
        ' The title appears twice and the branch code once. All three are joined straight into the
        ' SQL text, not passed as parameters.
        tWHERE = tWHERE & StringTable.StringTable.GetString(351426) & SessionState.Title & StringTable.StringTable.GetString(351466) & SessionState.Title & StringTable.StringTable.GetString(351500) & SessionState.BranchCode & StringTable.StringTable.GetString(351538)
        tWHERE = tWHERE & StringTable.StringTable.GetString(351564) & sSllDate1 & StringTable.StringTable.GetString(351594) & sSllDate2 & StringTable.StringTable.GetString(351632)
        ' This assignment replaces any earlier query text in SessionState.queryText before the
        ' fragments are appended.
        SessionState.queryText = StringTable.StringTable.GetString(351644)

        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(351860)
        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(351920)
        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(352112)
        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(352238)
        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(352344)
        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(352444)

        ' The same tWHERE follows each FROM fragment, so both parts of the query filter the same
        ' shop and dates.
        SessionState.queryText = SessionState.queryText & tFROM접수 & tWHERE

        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(352562)
        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(352588)
        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(352780)
        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(352906)
        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(353012)
        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(353112)

        SessionState.queryText = SessionState.queryText & tsilDate1 & tWHERE

        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(353230)

        상점통계내역확인(SessionState.queryText)
    End Sub
    ''' <summary>
    ''' Reads one result row into SessionState.StoreStat1 to StoreStat5, which 통계보기1 then reads.
    ''' </summary>
    Public Sub 상점통계내역확인(ByVal ssql As String)
        Dim ooRd As SqlClient.SqlDataReader = Nothing
        Dim rs_Sub As SqlClient.SqlConnection
        rs_Sub = New SqlClient.SqlConnection

        ' The stats are reset first, so a query that returns no rows leaves all five at zero
        ' instead of keeping the previous values.
        SessionState.StoreStat1 = 0
        SessionState.StoreStat2 = 0
        SessionState.StoreStat3 = 0
        SessionState.StoreStat4 = 0
        SessionState.StoreStat5 = 0

        Try
            SqlConnections.DbConnection1.GetReader(rs_Sub, ssql, ooRd)
            ' Exit Do ends the loop after the first row, so only that row is read even if the
            ' query returns more.
            Do Until ooRd.Read = False
                ' Val reads the leading number of the joined text and yields 0 when there is none,
                ' so an empty or non-numeric column leaves that statistic at 0.
                SessionState.StoreStat1 = Val(StringTable.StringTable.GetString(353246) & ooRd.Item(StringTable.StringTable.GetString(353252)))
                SessionState.StoreStat2 = Val(StringTable.StringTable.GetString(353262) & ooRd.Item(StringTable.StringTable.GetString(353268)))
                SessionState.StoreStat3 = Val(StringTable.StringTable.GetString(353280) & ooRd.Item(StringTable.StringTable.GetString(353286)))
                SessionState.StoreStat4 = Val(StringTable.StringTable.GetString(353298) & ooRd.Item(StringTable.StringTable.GetString(353304)))
                SessionState.StoreStat5 = Val(StringTable.StringTable.GetString(353312) & ooRd.Item(StringTable.StringTable.GetString(353318)))
                Exit Do
            Loop
            SqlConnections.DbConnection1.CloseReader(rs_Sub, ooRd)

        Catch ex As Exception
            ' The reader is closed on failure too. Any stats assigned before the error keep their
            ' values and the rest stay at zero.
            SqlConnections.DbConnection1.CloseReader(rs_Sub, ooRd)
        End Try
    End Sub
    ''' <summary>
    ''' Must call 상점통계보기 first, because the labels below read the SessionState stats that it fills.
    ''' </summary>
    Public Sub 통계보기1()
        상점통계보기()
        GetTaxLabel2.Text = Format(SessionState.StoreStat1, StringTable.StringTable.GetString(353330))
        GetDiscountLabel.Text = Format(SessionState.StoreStat2, StringTable.StringTable.GetString(353356))
        GetSubtotalLabel.Text = Format(SessionState.StoreStat3, StringTable.StringTable.GetString(353382))
        GetSummaryLabel.Text = Format(SessionState.StoreStat4, StringTable.StringTable.GetString(353408))
        GetDateLabel3.Text = Format(SessionState.StoreStat5, StringTable.StringTable.GetString(353434))

        Dim ilhap As Long
        ' StoreStat5 is left out of the total. With stats 1 to 4 at 100, 200, 300 and 400, ilhap
        ' is 1000 whatever StoreStat5 holds.
        ilhap = SessionState.StoreStat4 + SessionState.StoreStat2 + SessionState.StoreStat3 + SessionState.StoreStat1
        GetTotalLabel7.Text = Format(ilhap, StringTable.StringTable.GetString(353460))

        통계내역화면보기()

    End Sub
    ''' <summary>
    ''' Fills GetHistoryGrid2 with order detail rows for the range and shows their row count and the
    ''' total of one column.
    ''' </summary>
    Public Sub 통계내역화면보기()
        Dim tFROM접수 As String
        Dim tsilDate1 As String
        Dim tSQL As String
        Dim tWhere순번 As String = ""

        On Error Resume Next
        Dim sStart As Date = CDate(GetCodeMaskBox.Text)
        Dim sEnd As Date = CDate(GetDateMaskBox.Text)
        Dim idiffer As Integer = DateDiff(DateInterval.Day, sStart, sEnd)

        ' When called from 통계보기1, 상점통계보기 has already shortened the box to one day, so this check
        ' passes and the message does not appear again.
        If idiffer > 31 Then
            MsgBox("최대 조회 가능일은 31일입니다. 최대 조회일을 초과 하였습니다.", MsgBoxStyle.Critical)
            sEnd = DateAdd("d", 1, sStart)
            GetDateMaskBox.Text = sEnd
        End If

        tFROM접수 = StringTable.StringTable.GetString(353546)
        tsilDate1 = StringTable.StringTable.GetString(353602)

        Dim sSllDate1 As String = sStart
        Dim sSllDate2 As String = sStart

        P시작종료일자계산하기(sStart, sEnd, sSllDate1, sSllDate2)

        ' Combo text that matches no case leaves tWhere순번 empty, which is the same as the first,
        ' unfiltered case.
        Select Case SequenceFilterCombo.Text
            Case StringTable.StringTable.GetString(353662)
                tWhere순번 = ""
            Case StringTable.StringTable.GetString(353670)
                tWhere순번 = StringTable.StringTable.GetString(353678)
            Case StringTable.StringTable.GetString(353808)
                tWhere순번 = StringTable.StringTable.GetString(353816)
            Case StringTable.StringTable.GetString(353850)
                tWhere순번 = StringTable.StringTable.GetString(353858)
        End Select

        tSQL = StringTable.StringTable.GetString(353916)
        tSQL = tSQL & StringTable.StringTable.GetString(353934)
        tSQL = tSQL & StringTable.StringTable.GetString(354016)
        tSQL = tSQL & StringTable.StringTable.GetString(354102)
        tSQL = tSQL & StringTable.StringTable.GetString(354186)
        tSQL = tSQL & StringTable.StringTable.GetString(354310)
        tSQL = tSQL & StringTable.StringTable.GetString(354428)
        tSQL = tSQL & StringTable.StringTable.GetString(354594)
        tSQL = tSQL & StringTable.StringTable.GetString(354616)
        tSQL = tSQL & StringTable.StringTable.GetString(354780)
        tSQL = tSQL & StringTable.StringTable.GetString(354796)
        tSQL = tSQL & tFROM접수

        ' The user-level choice here must match the one for the second part below. Otherwise the
        ' two parts would filter different shops.
        If SessionState.UserLevel = StringTable.StringTable.GetString(354838) Then
            ' For the user level that matches, a fixed fragment is used in place of the per-shop
            ' title and branch filter.
            tSQL = tSQL & StringTable.StringTable.GetString(354848)
        Else
            tSQL = tSQL & StringTable.StringTable.GetString(354868) & SessionState.Title & StringTable.StringTable.GetString(354908) & SessionState.Title & StringTable.StringTable.GetString(354942) & SessionState.BranchCode & StringTable.StringTable.GetString(354980)
        End If

        ' The date bounds and order-type filter here must stay identical to those of the second part.
        tSQL = tSQL & StringTable.StringTable.GetString(355006) & sSllDate1 & StringTable.StringTable.GetString(355036) & sSllDate2 & StringTable.StringTable.GetString(355074) & tWhere순번

        tSQL = tSQL & StringTable.StringTable.GetString(355086)
        tSQL = tSQL & StringTable.StringTable.GetString(355112)
        tSQL = tSQL & StringTable.StringTable.GetString(355130)
        tSQL = tSQL & StringTable.StringTable.GetString(355212)
        tSQL = tSQL & StringTable.StringTable.GetString(355298)
        tSQL = tSQL & StringTable.StringTable.GetString(355382)
        tSQL = tSQL & StringTable.StringTable.GetString(355506)
        tSQL = tSQL & StringTable.StringTable.GetString(355624)
        tSQL = tSQL & StringTable.StringTable.GetString(355790)
        tSQL = tSQL & StringTable.StringTable.GetString(355812)
        tSQL = tSQL & StringTable.StringTable.GetString(355976)
        tSQL = tSQL & StringTable.StringTable.GetString(355992)
        tSQL = tSQL & tsilDate1
        ' Repeats the first part's user-level test with its own fragments.
        If SessionState.UserLevel = StringTable.StringTable.GetString(356034) Then
            tSQL = tSQL & StringTable.StringTable.GetString(356044)
        Else
            tSQL = tSQL & StringTable.StringTable.GetString(356064) & SessionState.Title & StringTable.StringTable.GetString(356104) & SessionState.Title & StringTable.StringTable.GetString(356138) & SessionState.BranchCode & StringTable.StringTable.GetString(356176)
        End If
        tSQL = tSQL & StringTable.StringTable.GetString(356204) & sSllDate1 & StringTable.StringTable.GetString(356234) & sSllDate2 & StringTable.StringTable.GetString(356272) & tWhere순번
        tSQL = tSQL & StringTable.StringTable.GetString(356284)


        ' If the load fails, the grid keeps its earlier data source, and the row count and totals
        ' below describe that earlier data.
        If SqlConnections.DbConnection1.GetDatatable(tSQL, _chargeAdapter, _chargeTable) = False Then
        Else
            GetHistoryGrid2.DataSource = _chargeTable
        End If

        ' The row count is saved in _rowCount2 for other code in the class.
        _rowCount2 = GetHistoryGrid2.RowCount

        GetHistoryGrid2.Columns(StringTable.StringTable.GetString(356346)).DefaultCellStyle.Format = StringTable.StringTable.GetString(356358)
        GetHistoryGrid2.Columns(StringTable.StringTable.GetString(356390)).DefaultCellStyle.Format = StringTable.StringTable.GetString(356402)
        GetHistoryGrid2.Columns(StringTable.StringTable.GetString(356422)).DefaultCellStyle.Format = StringTable.StringTable.GetString(356434)
        GetHistoryGrid2.Columns(StringTable.StringTable.GetString(356454)).DefaultCellStyle.Format = StringTable.StringTable.GetString(356462)
        GetHistoryGrid2.Columns(StringTable.StringTable.GetString(356482)).DefaultCellStyle.Format = StringTable.StringTable.GetString(356496)
        ' Column formats are set before the resize, so the resize works on the formatted display.
        dbg접수내용size조정()

        ' Any selection in dbg선택합계 is cleared, so it no longer shows cells from before the reload.
        If dbg선택합계.SelectedCells.Count > 0 Then
            dbg선택합계.ClearSelection()
        End If

        Dim dbRowIndex As Integer = 0
        Dim idbgSum As Long = 0
        ' With zero rows the loop does not run, and both labels show zero.
        For dbRowIndex = 0 To GetHistoryGrid2.RowCount - 1

            ' Under On Error Resume Next, a row whose cell value cannot be added is skipped and
            ' left out of the sum.
            idbgSum = idbgSum + GetHistoryGrid2.Rows(dbRowIndex).Cells(StringTable.StringTable.GetString(356516)).Value
        Next

        StatusLabel5.Text = Format(idbgSum, StringTable.StringTable.GetString(356524))
        ' Shows the number of grid rows. GetHistoryGrid2.RowCount can include the new-row
        ' placeholder if the grid allows adding rows.
        TotalLabel4.Text = Format(GetHistoryGrid2.RowCount, StringTable.StringTable.GetString(356554))
    End Sub

End Class
End Namespace

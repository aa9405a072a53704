Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Dim _cashStatsTable As DataTable
    Dim _cashStatsAdapter As SqlClient.SqlDataAdapter

    Sub 결제내역_현금_한달_통계내역보기()

        Dim nDayIndex As Integer = 0

        Dim EndDate As Date

        Dim StartDate As Date
        Dim sDate1, sDate2, sDate3 As String

        Dim SQL As String
        Dim CashSQL As String
        Dim TotalText As String = ""

        TotalText = ""

        StartDate = Me.RegionBox.Text + Msg(437470)

        '한달
        Dim monthDate As String = Format(DateAdd(Msg(437480), 1, StartDate), Msg(437486))

        ''끝나는 날
        EndDate = Format(DateAdd(Msg(437510), 1, StartDate), Msg(437516))

        nDayIndex = Format(DateAdd(Msg(437540), -1, monthDate), Msg(437546))
        EndDate = Format(DateAdd(Msg(437554), -1, monthDate), Msg(437560))

        Dim sStartDay As String = ""
        Dim sEndDay As String = ""
        Call P시작종료일자계산하기(StartDate, EndDate, sStartDay, sEndDay)

        sDate2 = Msg(437584) & Format(Now, Msg(437594))
        sDate1 = Msg(437626) & sDate2 & Msg(437656)
        SqlConnections.Database.ExecuteSQL(sDate1)


        '' 현금 사용 
        CashSQL = Msg(437666)

        '' 카드 사용 
        sDate3 = Msg(437722)

        SQL = Msg(437782)

        SQL = SQL + Msg(437820)
        SQL = SQL + Msg(437834)
        SQL = SQL + Msg(437868)

        SQL = SQL + Msg(437888)
        SQL = SQL + Msg(437962)

        SQL = SQL + Msg(438002) & sDate2 & Msg(438020)

        SQL = SQL + Msg(438036)
        SQL = SQL + Msg(438046)

        SQL = SQL + Msg(438120)
        SQL = SQL + Msg(438134)

        SQL = SQL + Msg(438168)

        SQL = SQL + Msg(438268)

        SQL = SQL + Msg(438390)
        SQL = SQL + Msg(438458)

        SQL = SQL + CashSQL

        SQL = SQL + Msg(438494) + SessionState.StoreCode + Msg(438528) + SessionState.Title + Msg(438568) + SessionState.Title + Msg(438600)

        SQL = SQL + Msg(438628) + sStartDay + Msg(438658) + sEndDay + Msg(438696)

        SQL = SQL + Msg(438708)

        SQL = SQL + Msg(438760)
        SQL = SQL + Msg(438976)
        SQL = SQL + Msg(439022)
        SQL = SQL + Msg(439048)

        SQL = SQL + Msg(439122)
        SQL = SQL + Msg(439138)

        SQL = SQL + Msg(439174)
        SQL = SQL + Msg(439274)

        SQL = SQL + Msg(439394)
        SQL = SQL + Msg(439462)
        SQL = SQL + sDate3

        SQL = SQL + Msg(439498) + SessionState.StoreCode + Msg(439532) + SessionState.Title + Msg(439572) + SessionState.Title + Msg(439604)

        SQL = SQL + Msg(439632) + sStartDay + Msg(439662) + sEndDay + Msg(439700)

        SQL = SQL & Msg(439712)

        SQL = SQL & Msg(439762) _
         & Msg(439972) _
         & Msg(440018)

        TotalText = SQL + Msg(440044)
        TotalText = TotalText + Msg(440082)
        TotalText = TotalText + Msg(440096)

        TotalText = TotalText + Msg(440130)
        TotalText = TotalText + Msg(440150)

        TotalText = TotalText + Msg(440224)
        TotalText = TotalText + Msg(440264) & sDate2
        TotalText = TotalText + Msg(440284)

        If SqlConnections.Database.GetDatatable(TotalText, _cashStatsAdapter, _cashStatsTable) = False Then
            Me.OrdersGrid.RowCount = 0
            Me.InfoLabel11.Text = Format(0, Msg(440656))
            Exit Sub
        Else
            Me.StockGrid.DataSource = _cashStatsTable
        End If


        Dim nRow As Integer = 0
        nRow = Me.StockGrid.RowCount
        Me.OrdersGrid.RowCount = 0
        If Me.StockGrid.RowCount > 0 Then
            Me.OrdersGrid.RowCount = nRow
            For i As Integer = 0 To nRow - 1
                Me.OrdersGrid.Rows(i).Cells(0).Value = Me.StockGrid.Rows(i).Cells(0).Value.ToString
                Me.OrdersGrid.Rows(i).Cells(1).Value = Me.StockGrid.Rows(i).Cells(1).Value.ToString
                Me.OrdersGrid.Rows(i).Cells(2).Value = Format(Me.StockGrid.Rows(i).Cells(2).Value, Msg(440338))
                Me.OrdersGrid.Rows(i).Cells(3).Value = Format(Me.StockGrid.Rows(i).Cells(3).Value, Msg(440380))
                Me.OrdersGrid.Rows(i).Cells(4).Value = Format(Me.StockGrid.Rows(i).Cells(4).Value, Msg(440422))
                Me.OrdersGrid.Rows(i).Cells(5).Value = Me.StockGrid.Rows(i).Cells(5).Value.ToString
                Me.OrdersGrid.Rows(i).Cells(6).Value = Me.StockGrid.Rows(i).Cells(6).Value.ToString
                Me.OrdersGrid.Rows(i).Cells(7).Value = Me.StockGrid.Rows(i).Cells(7).Value.ToString
                Me.OrdersGrid.Rows(i).Cells(8).Value = Me.StockGrid.Rows(i).Cells(8).Value.ToString
                Me.OrdersGrid.Rows(i).Cells(9).Value = Me.StockGrid.Rows(i).Cells(9).Value.ToString
                Me.OrdersGrid.Rows(i).Cells(Msg(440446)).Value = Me.StockGrid.Rows(i).Cells(Msg(440464)).Value.ToString


            Next
        Else
            Me.OrdersGrid.RowCount = 0

        End If

        Me.OrdersGrid.Columns(Msg(440476)).DefaultCellStyle.Format = Msg(440494)
        Me.OrdersGrid.Columns(Msg(440536)).DefaultCellStyle.Format = Msg(440554)
        Me.OrdersGrid.Columns(Msg(440596)).DefaultCellStyle.Format = Msg(440614)
        Me.OrdersGrid.Columns(Msg(440638)).Visible = False

        Me.InfoLabel11.Text = Format(Me.OrdersGrid.RowCount, Msg(440656))

        If Me.OrdersGrid.SelectedCells.Count > 0 Then Me.OrdersGrid.ClearSelection()

        Me.OrdersGrid.Sort(Me.OrdersGrid.Columns(2), System.ComponentModel.ListSortDirection.Descending)

        ' 항번 
        If Me.OrdersGrid.RowCount > 0 Then
            For i As Integer = 0 To Me.OrdersGrid.RowCount - 1
                Dim hang As Integer = Val(Mid(Me.OrdersGrid.Rows(i).Cells(Msg(440678)).Value.ToString.Trim, 9, 2))
                Me.OrdersGrid.Rows(i).Cells(Msg(440696)).Value = hang

            Next
        End If


    End Sub

End Class


End Namespace

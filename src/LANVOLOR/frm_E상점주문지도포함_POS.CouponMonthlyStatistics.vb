' Builds a per-day sales summary for one month of one store and shows it in two grids. The method
' reads a year-month from DateTextBox and works out the month's first and last day. It runs one
' SQL batch that totals order amounts from the live POS order table and its history table into a
' temp table, then selects from that table. The result is bound to CustomerGrid, copied as
' formatted text into ShippingGrid, sorted there by total, and each date cell is cut down to its
' day number.
Imports System.Data.SqlClient
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    '  =================================================================================================================
    '     한달(영업일) 쿠폰통계 내역 조회하기
    '  =================================================================================================================
    Dim _couponStatsTable As DataTable
    ''' <summary>
    ''' Both fields are handed to GetDatatable on each call, and the table then becomes
    ''' CustomerGrid's data source.
    ''' </summary>
    Dim _couponStatsAdapter As SqlDataAdapter

    Sub 결제내역_쿠폰_한달_통계내역보기()
        Dim MainSql As String, UpdateSql As String
        Dim NowTime As Date
        Dim ToMonth As Date, FromMonth As Date
        Dim intpos As Integer
        Dim SqlStr As String
        Dim SelectSql As String
        Dim 임시테이블명 As String
        Dim 서버시작일자 As String
        Dim 서버종료일자 As String
        Dim 서버임시종료일자 As String
        Dim 서버임시시작일자 As String
        Dim 서버시작년월 As String

        서버시작일자 = ""
        서버종료일자 = ""

        서버시작년월 = ""
        서버임시시작일자 = ""

        ' The year-month text gets "-01" appended and is converted implicitly to the first day of
        ' the chosen month.
        NowTime = DateTextBox.Text & "-" & "01"
        서버임시종료일자 = Format(DateAdd("m", 1, NowTime), "yyyy-MM-dd")

        ToMonth = Format(DateAdd("d", 1, NowTime), "yyyy-MM-dd")

        ' One day before the first of the next month is the last day of the chosen month, whatever
        ' its length.
        FromMonth = Format(DateAdd("d", -1, 서버임시종료일자), "yyyy-MM-dd")
        ' This receives the month's first and last day along with the two range strings that the
        ' query below uses as its BETWEEN bounds.
        P시작종료일자계산하기(NowTime, FromMonth, 서버시작일자, 서버종료일자)

        임시테이블명 = "#temp_POS주문내역_쿠폰_한달보기" & Format(Now, "yyyyMMddHHmmss")
        ' A "#" table is local to the connection's session, and the timestamp suffix keeps each
        ' run's name distinct.
        SqlStr = "DROP TABLE IF EXISTS " & 임시테이블명 & " "
        SqlConnections.DbConnection1.ExecuteSQL(SqlStr)

        ' These tag each source's rows, but the grouped outer query does not carry the tag
        ' through.
        MainSql = ",구분 = '주문' "
        UpdateSql = ",구분 = '이력' "

        ' Rows from both tables are summed per 접수일자, so one date gets one row even if it appears
        ' in both sources. DT1 to DT5 are empty placeholder columns.
        SqlStr = "SELECT 매출일자 = 접수일자 "
        SqlStr = SqlStr & ",전체금액  = SUM(전체금액) "
        SqlStr = SqlStr & ",카드금액  = SUM(신용카드금액) "
        SqlStr = SqlStr & ",현금금액  = SUM(현금영수증금액) "
        SqlStr = SqlStr & ",쿠폰금액  = SUM(쿠폰금액) "
        SqlStr = SqlStr & ",DT1  = '' ,DT2  = '' ,DT3  = '' ,DT4  = '' ,DT5  = '' "
        SqlStr = SqlStr & "INTO  " & 임시테이블명 & " "
        SqlStr = SqlStr & "FROM   ( "
        SqlStr = SqlStr & "SELECT 접수일자 "
        SqlStr = SqlStr & ",전체금액 "
        SqlStr = SqlStr & ",신용카드금액 "
        SqlStr = SqlStr & ",현금영수증금액 "
        SqlStr = SqlStr & ",쿠폰금액 "
        SqlStr = SqlStr & ",매장코드 "
        SqlStr = SqlStr & ",접수일시 "
        SqlStr = SqlStr & MainSql
        ' A row matches when either its store code or its franchise number equals
        ' SessionState.Title.
        SqlStr = SqlStr & " FROM   " & SessionState.RD_AREA_POSDB & ".dbo.POS주문내역 WHERE  (매장코드  = '" & SessionState.Title & "' OR 가맹번호  = '" & SessionState.Title & "') "
        SqlStr = SqlStr & " AND    (접수일자 BETWEEN '" & 서버시작일자 & "' AND '" & 서버종료일자 & "') "
        SqlStr = SqlStr & " AND    (전체금액 IS NOT NULL) "
        SqlStr = SqlStr & " AND    (매장코드 <> '') "
        SqlStr = SqlStr & " UNION ALL "
        SqlStr = SqlStr & "SELECT 접수일자 "
        SqlStr = SqlStr & ",전체금액 "
        SqlStr = SqlStr & ",신용카드금액 "
        SqlStr = SqlStr & ",현금영수증금액 "
        SqlStr = SqlStr & ",쿠폰금액 "
        SqlStr = SqlStr & ",매장코드 "
        SqlStr = SqlStr & ",접수일시 "
        SqlStr = SqlStr & UpdateSql
        SqlStr = SqlStr & " FROM   " & SessionState.RD_AREA_POSDB & ".dbo.POS주문내역_이력 WHERE  (매장코드  = '" & SessionState.Title & "' OR 가맹번호  = '" & SessionState.Title & "') "
        SqlStr = SqlStr & " AND    (접수일자 BETWEEN '" & 서버시작일자 & "' AND '" & 서버종료일자 & "') "
        SqlStr = SqlStr & " AND    (전체금액 IS NOT NULL) "
        SqlStr = SqlStr & " AND    (매장코드 <> '') "
        SqlStr = SqlStr & ") A GROUP BY 접수일자 "
        ' The SELECT INTO and the read-back run as one batch, so the temp table is read in the
        ' same session that created it.
        SelectSql = SqlStr
        SelectSql = SelectSql & " SELECT 매출일자 "
        SelectSql = SelectSql & ",일자 = 매출일자 "
        SelectSql = SelectSql & ",전체금액 ,카드금액 ,현금금액 "
        SelectSql = SelectSql & ",쿠폰금액 "
        SelectSql = SelectSql & ",DT1 ,DT2 ,DT3 "
        SelectSql = SelectSql & ",DT4 ,DT5 "
        SelectSql = SelectSql & " FROM   " & 임시테이블명
        SelectSql = SelectSql & " ORDER BY 매출일자 DESC"

        ' The grid is bound only if the fetch reports success.
        If SqlConnections.DbConnection1.GetDatatable(SelectSql, _couponStatsAdapter, _couponStatsTable) = True Then
            CustomerGrid.DataSource = _couponStatsTable
        End If

        intpos = 0
        intpos = CustomerGrid.RowCount
        If CustomerGrid.RowCount > 0 Then
            ShippingGrid.RowCount = intpos
            ' Cells 0 to 10 follow the eleven columns of the SELECT: date, date again, the four
            ' amounts, then DT1 to DT5.
            For I = 0 To intpos - 1
                ShippingGrid.Rows.Item(i).Cells(0).Value = CustomerGrid.Rows(i).Cells(0).Value.ToString
                ShippingGrid.Rows.Item(i).Cells(1).Value = CustomerGrid.Rows(i).Cells(1).Value.ToString
                ' With this pattern a zero sum becomes an empty string rather than "0".
                ShippingGrid.Rows.Item(i).Cells(2).Value = Format(CustomerGrid.Rows(i).Cells(2).Value, "###,###,###")
                ShippingGrid.Rows.Item(i).Cells(3).Value = Format(CustomerGrid.Rows(i).Cells(3).Value, "###,###,###")
                ShippingGrid.Rows.Item(i).Cells(4).Value = Format(CustomerGrid.Rows(i).Cells(4).Value, "###,###,###")
                ShippingGrid.Rows.Item(i).Cells(5).Value = CustomerGrid.Rows(i).Cells(5).Value.ToString
                ShippingGrid.Rows.Item(i).Cells(6).Value = CustomerGrid.Rows(i).Cells(6).Value.ToString
                ShippingGrid.Rows.Item(i).Cells(7).Value = CustomerGrid.Rows(i).Cells(7).Value.ToString
                ShippingGrid.Rows.Item(i).Cells(8).Value = CustomerGrid.Rows(i).Cells(8).Value.ToString
                ShippingGrid.Rows.Item(i).Cells(9).Value = CustomerGrid.Rows(i).Cells(9).Value.ToString
                ShippingGrid.Rows.Item(i).Cells(10).Value = CustomerGrid.Rows(i).Cells(10).Value.ToString

            Next
        Else
            ShippingGrid.RowCount = 0
        End If
        ShippingGrid.Columns(2).DefaultCellStyle.Format = "#,###,###"
        ShippingGrid.Columns(3).DefaultCellStyle.Format = "#,###,###"
        ShippingGrid.Columns(4).DefaultCellStyle.Format = "#,###,###"
        ShippingGrid.Columns(5).DefaultCellStyle.Format = "#,###,###"
        ' Column 6 holds the empty DT1 placeholder.
        ShippingGrid.Columns(6).Visible = False

        If ShippingGrid.SelectedCells.Count > 0 Then ShippingGrid.ClearSelection()
        ' The totals are text such as "12,000", so they are sorted by their number, largest first.
        ShippingGrid.Sort(Comparer(Of DataGridViewRow).Create(Function(a, b) Val(Replace(b.Cells(2).Value, ",", "")).CompareTo(Val(Replace(a.Cells(2).Value, ",", "")))))
        ' Lets the form repaint the sorted grid before the date cells are rewritten.
        Application.DoEvents()

        If ShippingGrid.RowCount > 0 Then
            For I = 0 To ShippingGrid.RowCount - 1
                ' In "yyyy-MM-dd" text, characters 9 and 10 are the day, so "...-07" becomes 7.
                intpos = Val(Mid(ShippingGrid.Rows.Item(i).Cells(1).Value.ToString.Trim, 9, 2))
                ShippingGrid.Rows.Item(i).Cells(1).Value = intpos
            Next
        End If

    End Sub

End Class
End Namespace

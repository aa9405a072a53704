' Builds monthly store charge reports and merged payment statistics for this order form. A month
' taken from customerComboBox2's text becomes an SQL query over SC, grouped by STORE_ID. The
' result is bound to PaymentGrid, copied into matching ItemsGrid4 rows with a totals row, and then
' the detail view for the first store row is opened. Separately, card, cash and coupon statistics
' are rebuilt and merged by row position into OrderGrid3. Change handlers gated by _isLoading
' connect the month and the three statistic controls to these rebuilds.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

#Region "상점 충전내역 조회 "

    ''' <summary>
    ''' Holds the latest grouped query result; it is bound to PaymentGrid and replaced on each call
    ''' to the charge history method.
    ''' </summary>
    Private _reportTable As DataTable
    ''' <summary>
    ''' Passed to GetDatatable together with _reportTable, which fills them before the grid is
    ''' bound.
    ''' </summary>
    Private _reportAdapter As SqlClient.SqlDataAdapter


    '/// <summary>
    '/// 상점 충전내역 월간 통계 보기
    '/// </summary>
    '/// <param name="I_입출종류"></param>
    '/// <remarks></remarks>
    Public Sub 상점_충전내역_보기_20180502(I_입출종류 As Integer)
        ' Sums each store's charge types for one month, writes them into the ItemsGrid4 row whose
        ' column 0 matches the store ID, puts the totals into row 0, and then opens the details
        ' for row 1.
        Dim counts As Boolean = False
        Dim stdate, endate As Date
        Dim monthdays As Integer, T월마지막날짜 As String '해당월의 자료수
        '// '/// 달력의 이번날자가 포함되어 있는지 살펴본다. 
        monthdays = 0
        ' Empties SummaryGrid2 before any query runs; this method does not refill it.
        Me.SummaryGrid2().RowCount = 0
        '// 특정일의 월의 마지막날짜를 구한다.
        Dim PP_THISMON, PP_DAY, I, i_start_year, start_count, today_count As Integer

        Dim value6, value7, value8, value9, value10, value11 As Long
        Dim str_start_date, str_end_date, data As String

        Dim PP_NOWDAY As String

        ' Today's date in the same yyyy년MM월dd일 form as the strings later compared with the product
        ' combo text.
        PP_NOWDAY = Format(Now, "yyyy년MM월dd일")

        ' The yyyyMM text is converted implicitly to a six-digit Integer.
        PP_THISMON = Format(Now, "yyyyMM")


        I = 0 : value6 = 0 : start_count = 0 : today_count = 0 : value10 = 0
        value7 = 0 : value8 = 0 : value9 = 0 : value11 = 0 : str_start_date = "" : str_end_date = ""

        ' The combo text is combined with "월1일" and parsed, so it must read as a year and month.
        ' No error handler is active yet, so a failed CDate propagates to the caller.
        stdate = CDate(Me.GetCustomerComboBox2().Text & "월1일")
        ' Holds the first day of the next month as a string. The next step converts it back to a
        ' date implicitly.
        T월마지막날짜 = CStr(DateAdd("m", 1, stdate))
        '// 다음달과 동일날짜에서 하루전날
        endate = DateAdd("d", -1, T월마지막날짜)

        '// -1은 날짜를 하날로 줄이는것입니다 

        str_start_date = Format(stdate, "yyyy년MM월dd일")
        ' Both bounds become quoted literals in the WHERE clause, so both ends of the range are
        ' inclusive. Example: for a 30-day month, day 1 plus one month minus one day gives day 30.
        str_end_date = Format(endate, "yyyy년MM월dd일")

        PP_DAY = 1
        I = 1

        '///  지금월이면 마지막 날짜 까지로 만들어준다. 
        If PP_NOWDAY = Me.GetProductComboBox().Text.Trim Then
            ' A match between the product combo text and today's date sets start_count to the
            ' year-month number. Otherwise start_count holds the month's last day as yyyyMMdd.
            counts = True
            start_count = PP_THISMON
        Else
            counts = False
            start_count = Format(endate, "yyyyMMdd")
        End If

        ' Kind 0, which every charge-history caller passes, selects the deposit query (types 31
        ' and 41). Any other kind builds the withdrawal query (types 51 and 61).
        If I_입출종류 = 0 Then  '/// 입금 조회

            '//최고매니져 역할
            If Bootstrap.Initializer.SecondCount = 1 Then

                Monitoring.SessionState.queryText = ""
                ' Result columns by position: 0 is STORE_ID, 1 and 2 are the two type sums, 3 and
                ' 4 are the earliest and latest RecordDate, and 5 is the row count. The loop below
                ' reads columns 0, 1, 2 and 5.
                Monitoring.SessionState.queryText = "SELECT [STORE_ID] "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & ",Sum(IIF((RecordType='31'), CONVERT(Float,Amount), 0)) as 입금"
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & ",Sum(IIF((RecordType='41'), CONVERT(Float,Amount), 0)) as 수수료 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  ,Min(RecordDate) as  시작 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  ,Max(RecordDate) as   마지막 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  ,Count(*) as 자료수 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "FROM [SC] "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "WHERE  RecordDate >= '" & str_start_date & "' AND RecordDate <= '" & str_end_date & "' "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " GROUP BY  [STORE_ID] "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "ORDER BY [STORE_ID] "
            Else
                Monitoring.SessionState.queryText = ""
                Monitoring.SessionState.queryText = "SELECT [STORE_ID] "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & ",Sum(IIF((RecordType='31'), CONVERT(Float,Amount), 0)) as 입금"
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & ",Sum(IIF((RecordType='41'), CONVERT(Float,Amount), 0)) as 수수료 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  ,Min(RecordDate) as  시작 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  ,Max(RecordDate) as   마지막 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  ,Count(*) as 자료수 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "FROM [SC] "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "WHERE  RecordDate >= '" & str_start_date & "' AND RecordDate <= '" & str_end_date & "' "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " GROUP BY  [STORE_ID] "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "ORDER BY [STORE_ID] "
            End If

        Else

            '//최고매니져 역할
            If Bootstrap.Initializer.SecondCount = 1 Then

                Monitoring.SessionState.queryText = ""
                ' The withdrawal sums use the same positions 1 and 2, so either kind fills the
                ' same ItemsGrid4 columns.
                Monitoring.SessionState.queryText = "SELECT [STORE_ID] "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & ",Sum(IIF((RecordType='51'), CONVERT(Float,Amount), 0)) as 출금금 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & ",Sum(IIF((RecordType='61'), CONVERT(Float,Amount), 0)) as 지웅관리비 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  ,Min(RecordDate) as  시작 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  ,Max(RecordDate) as   마지막 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  ,Count(*) as 자료수 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "FROM [SC] "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "WHERE  RecordDate >= '" & str_start_date & "' AND RecordDate <= '" & str_end_date & "' "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " GROUP BY  [STORE_ID] "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "ORDER BY [STORE_ID] "
            Else
                Monitoring.SessionState.queryText = ""
                Monitoring.SessionState.queryText = "SELECT [STORE_ID] "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & ",Sum(IIF((RecordType='51'), CONVERT(Float,Amount), 0)) as 출금금 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & ",Sum(IIF((RecordType='61'), CONVERT(Float,Amount), 0)) as 지웅관리비 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  ,Min(RecordDate) as  시작 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  ,Max(RecordDate) as   마지막 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  ,Count(*) as 자료수 "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "FROM [SC] "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "WHERE  RecordDate >= '" & str_start_date & "' AND RecordDate <= '" & str_end_date & "' "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " GROUP BY  [STORE_ID] "
                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "ORDER BY [STORE_ID] "
            End If

        End If



        ' From here on, a failing statement is skipped and execution continues. A missing grid row
        ' or a non-numeric cell therefore leaves a value unchanged instead of stopping the method.
        On Error Resume Next
        ' With an empty Title, the built query is left in queryText but never run.
        If Monitoring.SessionState.Title = "" Then Exit Sub

        ' If GetDatatable returns False, every grid keeps its previous content.
        If Not DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(Monitoring.SessionState.queryText, _reportAdapter, _reportTable) Then
            Exit Sub
        End If
        Me.GetPaymentGrid().DataSource = _reportTable

        '/// 자료 더한다. 
        value6 = 0 : value7 = 0 : value8 = 0 : value9 = 0
        If Me.GetPaymentGrid().RowCount > 0 Then
            ' For each store in the result, ItemsGrid4 is scanned for the first row whose column 0
            ' equals the store ID. Stores with no matching row are not counted in the totals.
            For I = 0 To Me.GetPaymentGrid().RowCount - 1
                For i_start_year = 0 To Me.GetItemsGrid4().RowCount - 1
                    If Me.GetItemsGrid4().Rows(i_start_year).Cells(0).Value = Me.GetPaymentGrid().Rows(I).Cells(0).Value Then
                        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        '도메인 로직 컬럼 정보
                        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        Me.GetItemsGrid4().Rows(i_start_year).Cells(1).Value = Me.GetPaymentGrid().Rows(I).Cells(1).Value
                        ' ItemsGrid4 column 1 gets the first type sum, and value6 accumulates it
                        ' for the totals row.
                        value6 = value6 + Me.GetPaymentGrid().Rows(I).Cells(1).Value

                        ' Column 3 gets the second type sum, and value9 accumulates it.
                        Me.GetItemsGrid4().Rows(i_start_year).Cells(3).Value = Me.GetPaymentGrid().Rows(I).Cells(2).Value
                        value9 = value9 + Me.GetPaymentGrid().Rows(I).Cells(2).Value

                        ' Column 2 is the first sum minus the second. Example: 100000 deposited
                        ' with a 3000 fee gives 97000, which value8 also adds.
                        Me.GetItemsGrid4().Rows(i_start_year).Cells(2).Value = Me.GetPaymentGrid().Rows(I).Cells(1).Value - Me.GetPaymentGrid().Rows(I).Cells(2).Value
                        value8 = value8 + (Me.GetPaymentGrid().Rows(I).Cells(1).Value - Me.GetPaymentGrid().Rows(I).Cells(2).Value)

                        ' Column 4 gets the record count from result column 5, and value10 totals
                        ' it.
                        Me.GetItemsGrid4().Rows(i_start_year).Cells(4).Value = Me.GetPaymentGrid().Rows(I).Cells(5).Value

                        value10 = value10 + Me.GetPaymentGrid().Rows(I).Cells(5).Value
                        Exit For
                    End If
                Next
            Next
        End If

        ' Row 0 is overwritten with the totals, so it acts as the summary row above the store
        ' rows.
        Me.GetItemsGrid4().Rows(0).Cells(1).Value = value6
        Me.GetItemsGrid4().Rows(0).Cells(2).Value = value8
        Me.GetItemsGrid4().Rows(0).Cells(3).Value = value9
        Me.GetItemsGrid4().Rows(0).Cells(4).Value = value10

        ' Row 1 is taken as the first store row. If it does not exist, the error is skipped, data
        ' stays Nothing, and Nothing is passed to the detail view.
        data = Me.GetItemsGrid4().Rows(1).Cells(0).Value.ToString()
        Me.GetItemsGrid4().ClearSelection()
        Me.GetItemsGrid4().Rows(1).Selected = True

        '// 일별 충전금액 상세 내역 자료 가져오기
        상점_충전상세내역보기(data)
    End Sub

#End Region


    Public Sub 현금카드_결재내역조회하기()

        ' Only tab indexes 0 to 3 trigger a query; any other index does nothing.
        Select Case Me.GetOrderTabControl().SelectedIndex

            Case Is = 0
                결제내역_전체통계로_자료복사하기()

            Case Is = 1
                카드결재내역조회하기()

            Case Is = 2
                현금_결재내역조회하기()

            Case Is = 3
                ' The coupon grid's selection is cleared before its history is reloaded.
                Me.GetCouponGrid().ClearSelection()
                쿠폰_결재내역조회하기()

        End Select


    End Sub

    ''' <summary>
    ''' 전체통계로 자료를 복사하기
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub 결제내역_전체통계로_자료복사하기()

        결제내역_카드_한달_통계내역보기_()         '///카드 
        일자별_카드사용_통계리스트()

        결제내역_현금_한달_통계내역보기()           '////현금
        일자별_현금사용_통계리스트()


        결제내역_쿠폰_한달_통계내역보기()          '/// 쿠폰
        일자별_쿠폰사용_통계리스트()


        ' The monthly and daily steps above run in pairs, card, then cash, then coupon, with each
        ' daily list following its own monthly view.
        Dim i As Integer
        ' All three daily lists must be rebuilt before this point, because the loop reads
        ' SummaryGrid2, ProductGrid and CouponGrid together.
        Me.GetOrderGrid3().RowCount = Me.SummaryGrid2().RowCount
        ' Rows are paired by position, not by the value in column 0. ProductGrid and CouponGrid
        ' need at least as many rows as SummaryGrid2, or indexing raises, since no error handler is
        ' active here.
        For i = 0 To Me.GetOrderGrid3().RowCount - 1
            ' Column 0 takes its key from SummaryGrid2 only. Columns 3 and 4 come from
            ' SummaryGrid2, 5 and 6 from ProductGrid, and 7 and 8 from CouponGrid.
            Me.GetOrderGrid3().Rows(i).Cells(0).Value = Me.SummaryGrid2().Rows(i).Cells(0).Value

            Me.GetOrderGrid3().Rows(i).Cells(3).Value = Me.SummaryGrid2().Rows(i).Cells(1).Value
            Me.GetOrderGrid3().Rows(i).Cells(4).Value = Me.SummaryGrid2().Rows(i).Cells(2).Value

            Me.GetOrderGrid3().Rows(i).Cells(5).Value = Me.ProductGrid().Rows(i).Cells(1).Value
            Me.GetOrderGrid3().Rows(i).Cells(6).Value = Me.ProductGrid().Rows(i).Cells(2).Value

            Me.GetOrderGrid3().Rows(i).Cells(7).Value = Me.GetCouponGrid().Rows(i).Cells(1).Value
            Me.GetOrderGrid3().Rows(i).Cells(8).Value = Me.GetCouponGrid().Rows(i).Cells(2).Value

            '전체합산
            Me.GetOrderGrid3().Rows(i).Cells(1).Value = Me.SummaryGrid2().Rows(i).Cells(1).Value + Me.ProductGrid().Rows(i).Cells(1).Value + Me.GetCouponGrid().Rows(i).Cells(1).Value
            ' Columns 1 and 2 add the three sources' column 1 and column 2 values, for example
            ' 1000 + 500 + 0 = 1500. The cells must hold numbers, because late-bound + joins two
            ' String values instead of adding them.
            Me.GetOrderGrid3().Rows(i).Cells(2).Value = Me.SummaryGrid2().Rows(i).Cells(2).Value + Me.ProductGrid().Rows(i).Cells(2).Value + Me.GetCouponGrid().Rows(i).Cells(2).Value

        Next
        ' Removes the default selection so that only the tint marks row 0.
        Me.GetOrderGrid3().ClearSelection()

        ' Only row 0 is tinted. If SummaryGrid2 is empty, Rows(0) raises here.
        Me.GetOrderGrid3().Rows(0).Cells(0).Style.BackColor = Color.FromArgb(255, 240, 240)
        Me.GetOrderGrid3().Rows(0).Cells(1).Style.BackColor = Color.FromArgb(255, 240, 240)
        Me.GetOrderGrid3().Rows(0).Cells(2).Style.BackColor = Color.FromArgb(255, 240, 240)
        Me.GetOrderGrid3().Rows(0).Cells(3).Style.BackColor = Color.FromArgb(255, 240, 240)
        Me.GetOrderGrid3().Rows(0).Cells(4).Style.BackColor = Color.FromArgb(255, 240, 240)
        Me.GetOrderGrid3().Rows(0).Cells(5).Style.BackColor = Color.FromArgb(255, 240, 240)
        Me.GetOrderGrid3().Rows(0).Cells(6).Style.BackColor = Color.FromArgb(255, 240, 240)
        Me.GetOrderGrid3().Rows(0).Cells(7).Style.BackColor = Color.FromArgb(255, 240, 240)
        Me.GetOrderGrid3().Rows(0).Cells(8).Style.BackColor = Color.FromArgb(255, 240, 240)
    End Sub
    ''' <summary>
    ''' A month change mirrors the text into CategoryBox, RegionBox and MonthPicker. Those
    ''' assignments can raise the handlers below, which rebuild card, cash and coupon statistics
    ''' before the full merge runs here.
    ''' </summary>
    Private Sub HandleDateChanged(sender As Object, e As EventArgs) Handles customerComboBox2.TextChanged

        ' While _isLoading is True, nothing is mirrored or recomputed.
        If Me._isLoading = False Then
            Me.CategoryBox().Text = Me.GetCustomerComboBox2().Text
            Me.RegionBox().Text = Me.GetCustomerComboBox2().Text
            Me.GetMonthPicker().Text = Me.GetCustomerComboBox2().Text


            '/// 출력
            결제내역_전체통계로_자료복사하기()

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds only the card monthly and daily statistics. OrderGrid3 is not re-merged by this
    ''' handler.
    ''' </summary>
    Private Sub HandleCardStatsChanged(sender As Object, e As EventArgs) Handles CategoryBox.TextChanged


        If Me._isLoading = False Then

            '카드역설정
            결제내역_카드_한달_통계내역보기_()
            일자별_카드사용_통계리스트()

        End If

    End Sub
    ''' <summary>
    ''' Rebuilds only the cash monthly and daily statistics, leaving OrderGrid3 as it was.
    ''' </summary>
    Private Sub HandleCashStatsChanged(sender As Object, e As EventArgs) Handles RegionBox.TextChanged

        If Me._isLoading = False Then
            '현금역설정
            결제내역_현금_한달_통계내역보기()
            일자별_현금사용_통계리스트()

        End If

    End Sub
    ''' <summary>
    ''' Rebuilds only the coupon monthly and daily statistics when the picker's value changes.
    ''' OrderGrid3 is not re-merged by this handler.
    ''' </summary>
    Private Sub HandleCouponStatsChanged(sender As Object, e As EventArgs) Handles MonthPicker.ValueChanged


        If Me._isLoading = False Then
            결제내역_쿠폰_한달_통계내역보기()           '/// 쿠폰
            일자별_쿠폰사용_통계리스트()

        End If


    End Sub


End Class

End Namespace

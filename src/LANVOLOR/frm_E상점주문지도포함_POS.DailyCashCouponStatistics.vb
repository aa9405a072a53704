' Builds two month-by-day summary grids on the POS order form, one for cash use and one for coupon
' use, and copies label text to the clipboard. Each summary method resets its grid to one zeroed
' row per day, newest day first. It then walks a detail grid whose rows are grouped by day and
' writes each day's count and amount into the row at index row-count minus day. A totals row is
' then inserted at the top, the newest day row is selected, and its day number is passed to the
' matching detail-view method.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Fills ProductGrid with per-day cash counts and amounts for the month in RegionBox, reading
    ''' the detail rows in OrdersGrid, and finishes by showing the details of the newest listed day.
    ''' </summary>
    Sub 일자별_현금사용_통계리스트()

        Dim 처음화면 As Boolean = False
        Dim 종료일자 As Date
        Dim 조회종료일자 As Date
        Dim 내역건수 As Integer = 0

        ' Clearing the grid first means rows from a previously shown month never survive a
        ' rebuild.
        ProductGrid.RowCount = 0

        ' Today's date as yyyyMMdd and today's day number; when the box text equals the former,
        ' only days up to today get rows.
        Dim 종료_일자 As String = Format(Now, "yyyyMMdd")
        Dim 총_일수 As Integer = Format(Now, "dd")
        Dim 일자별_합계_건수 As Integer = 0
        Dim 일자별_합계_금액 As Long = 0
        Dim 일자별_합계_자리 As Integer = 0

        Dim 총_건수 As Integer = 0
        Dim 총_금액 As Long = 0

        Dim 조회_종료일자 As String = ""
        Dim 조회_시작일자 As String = ""

        종료일자 = RegionBox.Text & ""
        ' Adding one month to the parsed box date and stepping back one day yields the month's
        ' last date; for a 30-day month starting on day 1 this gives day 30, which becomes the row
        ' count when the box text is not today's date.
        Dim 시작일자 As String = Format(DateAdd(DateInterval.Month, 1, 종료일자), "yyyy-MM-dd")
        조회종료일자 = Format(DateAdd(DateInterval.Day, -1, CDate(시작일자)), "yyyy-MM-dd")

        P시작종료일자계산하기(종료일자, 조회종료일자, 조회_시작일자, 조회_종료일자)

        Dim 인덱스 As Integer = 1

        If 종료_일자 = RegionBox.Text.Trim Then
            처음화면 = True
            내역건수 = 총_일수
        Else
            처음화면 = False
            내역건수 = Format(조회종료일자, "dd")
        End If

        ProductGrid.RowCount = 내역건수

        For lop = 0 To 내역건수 - 1
            ' Str of a positive number has a leading space, so Trim then Mid(…, 2, 2) turns 101
            ' into 01 and 112 into 12, giving a two-digit zero-padded day appended to the box
            ' text.
            Dim 선택일자 As String = RegionBox.Text & "" & Mid(Trim(Str(100 + lop + 1)), 2, 2)
            ' Day lop+1 goes to index count−1−lop, so the last day sits at index 0 and day d lands
            ' at index count−d, the same mapping used when totals are written below.
            ProductGrid.Rows(내역건수 - 1 - lop).Cells(0).Value = 선택일자
            ProductGrid.Rows(내역건수 - 1 - lop).Cells(1).Value = 0
            ProductGrid.Rows(내역건수 - 1 - lop).Cells(2).Value = 0
            ProductGrid.Rows(내역건수 - 1 - lop).Cells(0).Style.BackColor = Color.White
            ProductGrid.Rows(내역건수 - 1 - lop).Cells(1).Style.BackColor = Color.White
            ProductGrid.Rows(내역건수 - 1 - lop).Cells(2).Style.BackColor = Color.White
        Next

        Dim 이전일자 As Integer = 0

        ' Detail rows must be grouped so that all rows of one day are contiguous; a change of day
        ' is what triggers writing the finished day's totals.
        If OrdersGrid.RowCount > 0 Then

            이전일자 = Val(Mid(OrdersGrid.Rows(0).Cells("선택일자").Value.ToString, 9, 2))

            For lop = 0 To OrdersGrid.RowCount - 1

                Dim 일자 As Integer = Val(Mid(OrdersGrid.Rows(lop).Cells("선택일자").Value.ToString, 9, 2))

                If 일자 <> 이전일자 Then
                    ' A day is written only when it holds at least one counted row, and the
                    ' running day sums are reset only inside this branch.
                    If 일자별_합계_건수 > 0 Then
                        ProductGrid.Rows(내역건수 - 이전일자).Cells(1).Value = 일자별_합계_건수
                        ProductGrid.Rows(내역건수 - 이전일자).Cells(2).Value = 일자별_합계_금액

                        일자별_합계_건수 = 0
                        일자별_합계_금액 = 0
                        일자별_합계_자리 = 0
                    End If
                    이전일자 = 일자
                End If

                Dim 금액 As Long = OrdersGrid.Rows(lop).Cells("금액").Value

                Dim 차감금액 As Long = Val("" & OrdersGrid.Rows(lop).Cells("").Value.ToString)

                Dim 합계구분 As String = OrdersGrid.Rows(lop).Cells("금액구분").Value.ToString

                ' Exchange and cancellation rows add the amount minus the deduction to the sums
                ' without raising the count; any other row counts once and adds its full amount.
                ' For example, an exchange row of 5000 with a 1000 deduction adds 4000.
                If 합계구분 = "현금교환" Or 합계구분 = "현금취소" Then
                    Dim 교환금액 As Long = 금액 - 차감금액
                    일자별_합계_금액 += 교환금액
                    총_금액 += 교환금액
                Else
                    일자별_합계_건수 += 1
                    총_건수 += 1

                    일자별_합계_금액 += 금액
                    총_금액 += 금액

                    일자별_합계_자리 += 1
                End If
            Next

            ' The last day never meets a day change inside the loop, so its totals are written
            ' here.
            If 일자별_합계_건수 > 0 Then

                ' A day number above the row count would give a negative index, so such a day is
                ' skipped; this can happen when only days up to today are listed.
                If 내역건수 - 이전일자 < 0 Then
                Else
                    ProductGrid.Rows(내역건수 - 이전일자).Cells(1).Value = 일자별_합계_건수
                    ProductGrid.Rows(내역건수 - 이전일자).Cells(2).Value = 일자별_합계_금액

                    인덱스 += 1
                    일자별_합계_건수 = 0
                    일자별_합계_금액 = 0

                    종료일자 = OrdersGrid.Rows(_selectedRowIndex).Cells(2).Value
                    조회종료일자 = Format(종료일자, "yyyy-MM-dd") & ""

                End If
            End If
        End If

        ' The totals row is inserted at index 0 only after the day rows are filled, so the indexes
        ' computed above refer to the grid before this shift; day rows now start at index 1.
        ProductGrid.Rows.Insert(0, 1)
        ProductGrid.Rows(0).Cells(0).Style.BackColor = Color.FromArgb(255, 240, 240)
        ProductGrid.Rows(0).Cells(1).Style.BackColor = Color.FromArgb(255, 240, 240)
        ProductGrid.Rows(0).Cells(2).Style.BackColor = Color.FromArgb(255, 240, 240)

        ProductGrid.Rows(0).Cells(0).Value = "합계"
        ProductGrid.Rows(0).Cells(1).Value = 총_건수
        ProductGrid.Rows(0).Cells(2).Value = 총_금액

        Dim 선택_일자 As String = ""

        ProductGrid.ClearSelection()
        ' Row 1 is the newest day row because the totals row occupies index 0.
        If ProductGrid.RowCount > 0 Then
            선택_일자 = ProductGrid.Rows(1).Cells(0).Value.ToString.Trim
            ProductGrid.Rows(1).Selected = True
        End If

        ' The day number is read from characters 9 and 10 of the selected row's date text and
        ' handed to the cash detail view.
        Dim 선택일 As Integer = 0
        선택일 = Val(Mid(선택_일자, 9, 2))
        선택한_현금_일자_내역보기(선택일)

    End Sub

    ''' <summary>
    ''' Same per-day layout as the cash statistics, but for coupons: reads ShippingGrid and writes
    ''' CouponSummaryGrid for the month in CouponMonthBox.
    ''' </summary>
    Sub 일자별_쿠폰사용_통계리스트()

        ' Layout is suspended during the rebuild and resumed after the detail view is shown, so
        ' the grid does not redo its layout for each cell change.
        CouponSummaryGrid.SuspendLayout()

        Dim 처음화면 As Boolean = False
        Dim 종료일자 As Date
        Dim 조회종료일자 As Date
        Dim 내역건수 As Integer = 0

        CouponSummaryGrid.RowCount = 0
        CouponSummaryGrid.ClearSelection()

        Dim 종료_일자 As String = Format(Now, "yyyyMMdd")
        Dim 총_일수 As Integer = Format(Now, "dd")
        Dim 일자별_합계_건수 As Integer = 0
        Dim 일자별_합계_금액 As Long = 0
        Dim 일자별_합계_자리 As Integer = 0

        Dim 총_건수 As Integer = 0
        Dim 총_금액 As Long = 0

        Dim 조회_종료일자 As String = ""
        Dim 조회_시작일자 As String = ""

        종료일자 = CouponMonthBox.Text & ""
        Dim 시작일자 As String = Format(DateAdd(DateInterval.Month, 1, 종료일자), "yyyy-MM-dd")
        조회종료일자 = Format(DateAdd(DateInterval.Day, -1, CDate(시작일자)), "yyyy-MM-dd")

        조회_시작일자 = Format(종료일자, "yyyy-MM-dd") & " 00:00:00"
        조회_종료일자 = Format(조회종료일자, "yyyy-MM-dd") & " 23:59:59"

        Dim 인덱스 As Integer = 1

        If 종료_일자 = CouponMonthBox.Text.Trim Then
            처음화면 = True
            내역건수 = 총_일수
        Else
            처음화면 = False
            내역건수 = Format(조회종료일자, "dd")
        End If

        CouponSummaryGrid.RowCount = 내역건수

        For lop = 0 To 내역건수 - 1
            Dim 선택일자 As String = CouponMonthBox.Text & "" & Mid(Trim(Str(100 + lop + 1)), 2, 2)
            CouponSummaryGrid.Rows(내역건수 - 1 - lop).Cells(0).Value = 선택일자
            CouponSummaryGrid.Rows(내역건수 - 1 - lop).Cells(1).Value = 0
            CouponSummaryGrid.Rows(내역건수 - 1 - lop).Cells(2).Value = 0
            CouponSummaryGrid.Rows(내역건수 - 1 - lop).Cells(0).Style.BackColor = Color.White
            CouponSummaryGrid.Rows(내역건수 - 1 - lop).Cells(1).Style.BackColor = Color.White
            CouponSummaryGrid.Rows(내역건수 - 1 - lop).Cells(2).Style.BackColor = Color.White
        Next

        Dim 이전일자 As Integer = 0

        If ShippingGrid.RowCount > 0 Then

            이전일자 = Val(Mid(ShippingGrid.Rows(0).Cells("").Value.ToString, 9, 2))

            For lop = 0 To ShippingGrid.RowCount - 1

                Dim 일자 As Integer = Val(Mid(ShippingGrid.Rows(lop).Cells("").Value.ToString, 9, 2))

                If 일자 <> 이전일자 Then
                    If 일자별_합계_건수 > 0 Then
                        CouponSummaryGrid.Rows(내역건수 - 이전일자).Cells(1).Value = 일자별_합계_건수
                        CouponSummaryGrid.Rows(내역건수 - 이전일자).Cells(2).Value = 일자별_합계_금액

                        일자별_합계_건수 = 0
                        일자별_합계_금액 = 0
                        일자별_합계_자리 = 0
                    End If
                    이전일자 = 일자
                End If

                ' There is no exchange or cancellation case here, so each detail row adds one to
                ' the count and its coupon amount to the sums.
                Dim 쿠폰금액 As Long = ShippingGrid.Rows(lop).Cells("").Value

                일자별_합계_건수 += 1
                총_건수 += 1

                일자별_합계_금액 += 쿠폰금액
                총_금액 += 쿠폰금액

                일자별_합계_자리 += 1

            Next

            ' Flushes the final day, with the same guard against days beyond the row count as the
            ' cash method.
            If 일자별_합계_건수 > 0 Then

                If 내역건수 - 이전일자 < 0 Then
                Else
                    CouponSummaryGrid.Rows(내역건수 - 이전일자).Cells(1).Value = 일자별_합계_건수
                    CouponSummaryGrid.Rows(내역건수 - 이전일자).Cells(2).Value = 일자별_합계_금액

                    인덱스 += 1
                    일자별_합계_건수 = 0
                    일자별_합계_금액 = 0

                    종료일자 = ShippingGrid.Rows(_selectedRowIndex).Cells(2).Value
                    조회종료일자 = Format(종료일자, "yyyy-MM-dd") & ""

                End If
            End If
        End If

        ' Totals go into a new row at index 0, shifting the day rows down by one, so row 1 below
        ' is the newest day.
        CouponSummaryGrid.Rows.Insert(0, 1)
        CouponSummaryGrid.Rows(0).Cells(0).Style.BackColor = Color.FromArgb(255, 240, 240)
        CouponSummaryGrid.Rows(0).Cells(1).Style.BackColor = Color.FromArgb(255, 240, 240)
        CouponSummaryGrid.Rows(0).Cells(2).Style.BackColor = Color.FromArgb(255, 240, 240)

        CouponSummaryGrid.Rows(0).Cells(0).Value = "합계"
        CouponSummaryGrid.Rows(0).Cells(1).Value = 총_건수
        CouponSummaryGrid.Rows(0).Cells(2).Value = 총_금액

        Dim 선택_일자 As String = ""

        CouponSummaryGrid.ClearSelection()
        If CouponSummaryGrid.RowCount > 0 Then
            선택_일자 = CouponSummaryGrid.Rows(1).Cells(0).Value.ToString.Trim
            CouponSummaryGrid.Rows(1).Selected = True
        End If

        Dim 선택일 As Integer = 0
        선택일 = Val(Mid(선택_일자, 9, 2))
        선택한_쿠폰_일자_내역보기(선택일)
        CouponSummaryGrid.ResumeLayout()
    End Sub

    Private Sub OnFormLoad(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Copies DateLabel's text to the clipboard on click and confirms it; blank or whitespace-only
    ''' text returns early, which also keeps Clipboard.SetText from being given an empty string.
    ''' </summary>
    Private Sub CopyCouponNumber(sender As Object, e As EventArgs) Handles DateLabel.Click

        If DateLabel.Text.Trim = "" Then
            Return
        End If

        ' Clipboard access can fail, for example while another process holds the clipboard, so the
        ' exception text is shown in a message box instead of escaping the click handler.
        Try

            System.Windows.Forms.Clipboard.SetText(DateLabel.Text)
            MessageBox.Show("부재중전화번호가 클립보드에 복사되었습니다.", "CEF-FLID", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("클립보드에 복사하기 실패" & ex.Message, "오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on SubmitLabel clicks but copies the text of GetSubmitLabel, with the same blank check
    ''' and error handling as the DateLabel copy handler.
    ''' </summary>
    Private Sub CopyCashNumber(sender As Object, e As EventArgs) Handles SubmitLabel.Click

        If GetSubmitLabel.Text.Trim = "" Then
            Return
        End If

        Try

            System.Windows.Forms.Clipboard.SetText(GetSubmitLabel.Text)
            MessageBox.Show("사업자등록번호가 클립보드에 복사되었습니다.", "CEF-BIZ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("클립보드에 복사하기 실패" & ex.Message, "오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
End Namespace

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Public Sub 결제내역_카드_한달_통계내역보기_()

        Dim vSearhSDate As String = ""
        Dim vSearchEDate As String = ""
        Dim vStrDate As String
        Dim vEndDate As String
        Dim vEndDate2 As String
        vStrDate = ""
        vEndDate = ""

        vStrDate = Me.CategoryBox.Text + "일매출_일자"
        vEndDate2 = Format(DateAdd("day", 1, vStrDate), "date")
        vEndDate = Format(DateAdd("day", -1, vEndDate2), "date")


        Call P시작종료일자계산하기(vStrDate, vEndDate, vSearhSDate, vSearchEDate)


        Dim vSearchDate_E상점 As String

        vSearchDate_E상점 = "BETWEEN# " + Format(Now, "date")


        Dim vQuery As String

        vQuery = "DELETE  FROM  tmp_일매출_한달내역_sum_취소_금액_세금_건수__card " + vSearchDate_E상점 + ""


        DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(vQuery)


        Dim vOrderBy As String = "ORDER BY tbl_OrderMaster.InDate_sort "
        Dim vGroupBy As String = "GROUP BY tbl_OrderMaster.pay_check "

        vQuery = "SELECT tbl_PosCardApproval.pay_check "
        vQuery = vQuery + ",Sum( tbl_PosCardApproval.detailPayment)[원거래금액]"
        vQuery = vQuery + ", Sum(tbl_PosCardApproval.tax)[총세금] "
        vQuery = vQuery + ",(Sum( tbl_PosCardApproval.detailPayment + tbl_PosCardApproval.tax))[총금액] "
        vQuery = vQuery + ", Count(tbl_PosCardApproval.pay_check)[건수] "
        vQuery = vQuery + " Into tmp_일매출_한달내역_sum_취소_금액_세금_건수__card "
        vQuery = vQuery + " From   "
        vQuery = vQuery + "  tbl_PosCardApproval  "
        vQuery = vQuery + ""
        vQuery = vQuery + "       Where  InDate_sort " + vSearchDate_E상점 + ""
        vQuery = vQuery + "AND verification_number > 0"
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + vOrderBy
        vQuery = vQuery + "" + Monitoring.SessionState.StoreCode + "" + Monitoring.SessionState.Title + "" + Monitoring.SessionState.Title + ""
        vQuery = vQuery + "" + vSearhSDate + "" + vSearchEDate + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""
        vQuery = vQuery + vGroupBy
        vQuery = vQuery + "" + Monitoring.SessionState.StoreCode + "" + Monitoring.SessionState.Title + "" + Monitoring.SessionState.Title + ""
        vQuery = vQuery + "" + vSearhSDate + "" + vSearchEDate + ""
        vQuery = vQuery + ""
        vQuery = vQuery + ""

        Dim vQryTotal As String = vQuery
        vQryTotal = vQryTotal + ""
        vQryTotal = vQryTotal + ""
        vQryTotal = vQryTotal + ""
        vQryTotal = vQryTotal + ""
        vQryTotal = vQryTotal + ""
        vQryTotal = vQryTotal + ""
        vQryTotal = vQryTotal + ""
        vQryTotal = vQryTotal + ""
        vQryTotal = vQryTotal + "" + vSearchDate_E상점
        vQryTotal = vQryTotal + ""

        If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(vQryTotal, vDt_tmp_card_code, vDs_tmp_card_code) = False Then
        Else
            CartGrid.DataSource = vDs_tmp_card_code
        End If

        Dim vTotCnt As Integer = 0

        vTotCnt = CartGrid.RowCount


        vQuery = "SELECT a.pos_no,a.pay_check, tbl_card_name_coorperation_pos.card_name_pos,SUM(a.detailPayment) as 금액, SUM(a.tax) as 세금 , count(a.ApprovalNo) as 건수, sum(a.ApprovalState) as 취소건수 "
        vQuery = vQuery + " from tbl_PosCardApproval a left join tbl_card_name_coorperation_pos  on a.pay_check=  tbl_card_name_coorperation_pos.code "
        vQuery = vQuery + "  where InDate_sort "
        vQuery = vQuery + "" + Monitoring.SessionState.StoreCode + "" + Monitoring.SessionState.Title + ""
        vQuery = vQuery + "" + vSearhSDate + "" + vSearchEDate + ""

        If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(vQuery, vDt_tmp_card_code_detail, vDs_tmp_card_code_detail) = False Then
        Else
            DiscountGrid.DataSource = vDs_tmp_card_code_detail
        End If


        HistoryGrid.RowCount = 0

        If CartGrid.RowCount > 0 Then

            HistoryGrid.RowCount = vTotCnt
            For vRow As Integer = 0 To vTotCnt - 1

                HistoryGrid.Rows(vRow).Cells(0).Value = Format(CartGrid.Rows(vRow).Cells(0).Value, "date")
                HistoryGrid.Rows(vRow).Cells("total_separate").Value = Format(CartGrid.Rows(vRow).Cells("총건수").Value, "#,##0")

                HistoryGrid.Rows(vRow).Cells(1).Value = CartGrid.Rows(vRow).Cells("card_code").Value.ToString
                HistoryGrid.Rows(vRow).Cells(2).Value = CartGrid.Rows(vRow).Cells("pay_check").Value.ToString
                If IsDBNull(CartGrid.Rows(vRow).Cells("총금액").Value) Then
                    HistoryGrid.Rows(vRow).Cells(4).Value = ""
                Else
                    HistoryGrid.Rows(vRow).Cells(4).Value = Format(CartGrid.Rows(vRow).Cells("총금액").Value, "#,##0")
                End If
                HistoryGrid.Rows(vRow).Cells("결제건수").Value = CartGrid.Rows(vRow).Cells("card_name").Value.ToString
                HistoryGrid.Rows(vRow).Cells("Byundong").Value = CartGrid.Rows(vRow).Cells("Byundong").Value.ToString
                Dim vSwGbn As String = CartGrid.Rows(vRow).Cells("SwGbn").Value.ToString

                Select Case vSwGbn
                    Case "1"
                        HistoryGrid.Rows(vRow).Cells(4).Value = Format(CartGrid.Rows(vRow).Cells("원거래금액").Value, "#,##0")
                        HistoryGrid.Rows(vRow).Cells(5).Value = Format(CartGrid.Rows(vRow).Cells("총세금").Value, "#,##0")
                        HistoryGrid.Rows(vRow).Cells(6).Value = CartGrid.Rows(vRow).Cells("원거래건수").Value.ToString
                        HistoryGrid.Rows(vRow).Cells(7).Value = CartGrid.Rows(vRow).Cells("").Value.ToString
                    Case "2"

                        HistoryGrid.Rows(vRow).Cells(4).Value = Format(CartGrid.Rows(vRow).Cells("원거래금액").Value, "#,##0")
                        HistoryGrid.Rows(vRow).Cells(5).Value = Format(CartGrid.Rows(vRow).Cells("총세금").Value, "#,##0")
                        HistoryGrid.Rows(vRow).Cells(6).Value = ""
                        HistoryGrid.Rows(vRow).Cells(7).Value = ""
                    Case "-", "", "3"
                        For vCol As Integer = 0 To 9 '셀의 색깔을 변경하기 위해서.
                            HistoryGrid.Rows(vRow).Cells(vCol).Style.BackColor = Color.FromArgb(200, 255, 250)
                        Next
                        HistoryGrid.Rows(vRow).Cells(4).Value = Format(CartGrid.Rows(vRow).Cells("총금액").Value, "#,##0")
                        HistoryGrid.Rows(vRow).Cells(5).Value = Format(CartGrid.Rows(vRow).Cells("총세금").Value, "#,##0")
                        HistoryGrid.Rows(vRow).Cells(5).Style.ForeColor = System.Drawing.Color.FromArgb(&HFF, 50, 50)
                        If CartGrid.Rows(vRow).Cells("Byundong").Value.ToString = "1" Or CartGrid.Rows(vRow).Cells("Byundong").Value.ToString = "2" Or CartGrid.Rows(vRow).Cells("Byundong").Value.ToString = "3" Then
                            HistoryGrid.Rows(vRow).Cells(6).Value = "+"
                            HistoryGrid.Rows(vRow).Cells(6).Style.BackColor = System.Drawing.Color.FromArgb(&HFF, 50, 50)
                            HistoryGrid.Rows(vRow).Cells(7).Value = "+"
                            HistoryGrid.Rows(vRow).Cells(7).Style.ForeColor = System.Drawing.Color.FromArgb(&HFF, 50, 50)
                        Else
                            HistoryGrid.Rows(vRow).Cells(6).Value = "-"
                            HistoryGrid.Rows(vRow).Cells(6).Style.BackColor = System.Drawing.Color.FromArgb(&HFF, 50, 50)
                            HistoryGrid.Rows(vRow).Cells(7).Value = "-"
                            HistoryGrid.Rows(vRow).Cells(7).Style.ForeColor = System.Drawing.Color.FromArgb(&HFF, 50, 50)
                        End If
                    Case "4"
                        For vCol As Integer = 0 To 9 '셀의 색깔을 변경하기 위해서.
                            HistoryGrid.Rows(vRow).Cells(vCol).Style.BackColor = System.Drawing.Color.FromArgb(200, 255, 250)
                        Next
                        HistoryGrid.Rows(vRow).Cells(4).Value = Format(CartGrid.Rows(vRow).Cells("총금액").Value, "#,##0")
                        HistoryGrid.Rows(vRow).Cells(5).Value = Format(CartGrid.Rows(vRow).Cells("총세금").Value, "#,##0")
                        HistoryGrid.Rows(vRow).Cells(5).Style.ForeColor = System.Drawing.Color.FromArgb(&HFF, 50, 50)
                        HistoryGrid.Rows(vRow).Cells(6).Value = "-"
                        HistoryGrid.Rows(vRow).Cells(6).Style.BackColor = System.Drawing.Color.FromArgb(50, &HFF, 50)
                        HistoryGrid.Rows(vRow).Cells(7).Value = "-"
                        HistoryGrid.Rows(vRow).Cells(7).Style.ForeColor = System.Drawing.Color.FromArgb(&HFF, 50, 50)

                    Case "5", "55", "11"
                        HistoryGrid.Rows(vRow).Cells(4).Value = Format(CartGrid.Rows(vRow).Cells("총금액").Value, "#,##0")
                        HistoryGrid.Rows(vRow).Cells(5).Value = Format(CartGrid.Rows(vRow).Cells("총세금").Value, "#,##0")
                        HistoryGrid.Rows(vRow).Cells(6).Value = CartGrid.Rows(vRow).Cells("총건수").Value.ToString
                        HistoryGrid.Rows(vRow).Cells(7).Value = CartGrid.Rows(vRow).Cells("").Value.ToString
                    Case Else
                        For vCol As Integer = 0 To 9 '셀의 색깔을 변경하기 위해서.
                            HistoryGrid.Rows(vRow).Cells(vCol).Style.BackColor = System.Drawing.Color.FromArgb(200, 255, 250)
                        Next
                        HistoryGrid.Rows(vRow).Cells(4).Value = Format(CartGrid.Rows(vRow).Cells("총금액").Value, "#,##0")
                        HistoryGrid.Rows(vRow).Cells(5).Value = Format(CartGrid.Rows(vRow).Cells("총세금").Value, "#,##0")
                        HistoryGrid.Rows(vRow).Cells(5).Style.ForeColor = System.Drawing.Color.FromArgb(&HFF, 50, 50)
                        HistoryGrid.Rows(vRow).Cells(6).Value = ""
                        HistoryGrid.Rows(vRow).Cells(6).Style.BackColor = Color.FromArgb(&HFF, 50, 50)
                        HistoryGrid.Rows(vRow).Cells(6).Value = ""
                        HistoryGrid.Rows(vRow).Cells(6).Style.ForeColor = Color.FromArgb(&HFF, 50, 50)

                End Select

                HistoryGrid.Rows(vRow).Cells(8).Value = CartGrid.Rows(vRow).Cells("원거래건수").Value.ToString
                HistoryGrid.Rows(vRow).Cells(9).Value = CartGrid.Rows(vRow).Cells("취소건수").Value.ToString

                HistoryGrid.Rows(vRow).Cells(10).Value = CartGrid.Rows(vRow).Cells("SwGbn").Value.ToString

            Next
        Else
            HistoryGrid.RowCount = 0

        End If
        If DiscountGrid.RowCount > 0 Then
            HistoryGrid.RowCount = HistoryGrid.RowCount + DiscountGrid.RowCount
            For vRow As Integer = 0 To DiscountGrid.RowCount - 1
                HistoryGrid.Rows(vTotCnt + vRow).Cells("total_separate").Value = Format(DiscountGrid.Rows(vRow).Cells("").Value, "#,##0")
                Dim vSwGbn As String = DiscountGrid.Rows(vRow).Cells("").Value.ToString
                Select Case vSwGbn
                    Case "1"
                        HistoryGrid.Rows(vTotCnt + vRow).Cells("").Value = Format(DiscountGrid.Rows(vRow).Cells("총금액").Value, "#,##0")
                        HistoryGrid.Rows(vTotCnt + vRow).Cells("").Value = ""
                    Case "2", ""
                        HistoryGrid.Rows(vTotCnt + vRow).Cells("").Value = Format(DiscountGrid.Rows(vRow).Cells("총금액").Value, "#,##0")
                        HistoryGrid.Rows(vTotCnt + vRow).Cells("").Value = "Y"
                    Case Else
                        HistoryGrid.Rows(vTotCnt + vRow).Cells("").Value = "Y"
                        HistoryGrid.Rows(vTotCnt + vRow).Cells("").Style.BackColor = Color.Yellow
                        HistoryGrid.Rows(vTotCnt + vRow).Cells("").Value = Format(DiscountGrid.Rows(vRow).Cells("").Value, "#,##0")
                End Select
                HistoryGrid.Rows(vTotCnt + vRow).Cells("결제건수").Value = DiscountGrid.Rows(vRow).Cells("").Value.ToString

                HistoryGrid.Rows(vTotCnt + vRow).Cells("Byundong").Value = "-"

                HistoryGrid.Rows(vTotCnt + vRow).Cells("").Value = DiscountGrid.Rows(vRow).Cells("").Value.ToString

            Next

        End If


        Me.HistoryGrid.Columns("").DefaultCellStyle.Format = "#,##0"

        Me.HistoryGrid.Columns("").DefaultCellStyle.Format = "#,##0"
        Me.HistoryGrid.Columns("").DefaultCellStyle.Format = "#,##0"
        Me.HistoryGrid.Columns("").Visible = False

        Me.InfoLabel11.Text = Format(Me.HistoryGrid.RowCount, "#,##0")

        If HistoryGrid.RowCount > 0 Then
            For row As Integer = 0 To HistoryGrid.RowCount - 1
                If (HistoryGrid.Rows(row).Cells("").Value.ToString = "3") Or (HistoryGrid.Rows(row).Cells("").Value.ToString = "4") Then

                Else

                    HistoryGrid.Rows(row).Cells("").Style.BackColor = Color.FromArgb(210, 255, 255)

                End If
            Next
        End If

        If HistoryGrid.SelectedCells.Count > 0 Then

            HistoryGrid.ClearSelection()
        End If

        Me.HistoryGrid.Sort(HistoryGrid.Columns(0), System.ComponentModel.ListSortDirection.Descending)

        Call dbg카드결제내역size조정()

    End Sub

End Class
End Namespace

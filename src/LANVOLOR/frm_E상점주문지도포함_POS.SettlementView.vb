Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Dim _statisticsTable As DataTable
    Dim _statisticsAdapter As SqlClient.SqlDataAdapter

    Public Sub 상점_해당지역주소_즐겨찾기읽어오기20150515(ByVal s동명 As String)

        Dim strSQL As String = ""
        Dim n건수 As Integer = 0
        Dim n가격 As Integer = 0
        Dim i As Integer
        Dim s검색어 As String = Trim(Monitoring.SessionState.Category)
        Dim b검색어동 As Boolean
        Dim arr() As String
        Dim n검색어건수 As Integer
        b검색어동 = False
        arr = s검색어.Replace("'", "''").Split(",")
        n검색어건수 = arr.Length

        dbg아파트검색_202005 = Me.SummaryGrid

        If _isGridLoaded2 = True Then   ' 주소로 검색되면 건너뛴다.
            '  다시 읽어오지 않는다.
        Else
            strSQL = strSQL & "select * from ssm_제품주문지_주소 where s_n_name = 'h'"
            If n검색어건수 = 1 Then
                strSQL = strSQL & " and (ss_dong like '%" & Replace(Monitoring.SessionState.Category, "'", "''") & "%' "
                strSQL = strSQL & " or ss_dong like '%" & Replace(Monitoring.SessionState.Category, "'", "''") & "%')"
            Else
                strSQL = strSQL & " and ((ss_dong like '" + "%" + arr(0) + "%' "
                strSQL = strSQL & " or ss_dong like '" + "%" + arr(0) + "%') "
                For i = 1 To n검색어건수 - 1
                    strSQL = strSQL & " Or (Ss_Dong Like '" + "%" + arr(i) + "%' "
                    strSQL = strSQL & " or ss_dong like '" + "%" + arr(i) + "%') "
                Next

                strSQL = strSQL & " )"
            End If

            strSQL = strSQL & s동명

            strSQL = strSQL & " and(ss_si like '%" + Replace(Monitoring.SessionState.Title, "'", "''") + "%' )"

            strSQL = strSQL & " order by ss_gu, ss_dong "


            If DataAccess.Connections.SqlConnections.Database.GetDatatable(strSQL, _dataAdapter7, _resultTable4) = False Then

            Else
                Me.SummaryGrid.DataSource = _resultTable4
            End If

            _isGridLoaded2 = True

            Me.SummaryGrid.Columns("vat").Visible = False
            With Me.SummaryGrid
                .Columns("addr_2").Visible = False
                .Columns("si").Visible = False
                .Columns("part2").Visible = False
                .Columns("part3").Visible = False
                .Columns("addr1").Visible = False
                .Columns("addr_1").Visible = False
            End With

            _rowCount = Me.SummaryGrid.RowCount
        End If

    End Sub

    Public Sub t일별월별_정산내역보기()
        Dim s시작기간, s종료기간 As String
        Dim n건수 As Integer
        Dim n합계1, n합계2, n합계3, n합계4 As Long
        Dim s선택일자, s한계시간, s기간정산보고서, s통계조회, s시작날짜, s다음날 As String
        Dim s입금시작 As String = ""
        Dim s입금종료 As String = ""
        Dim i, j As Integer

        s시작기간 = ""
        s종료기간 = ""

        통계_일별통계_한달일자_기본세팅하기()

        s시작날짜 = ""

        s시작기간 = Me.GetProductComboBox().Text + " 00:00:00"
        s다음날 = Format(DateAdd("d", 1, s시작기간), "yyyy-MM-dd")
        s종료기간 = Format(DateAdd("d", -1, s다음날), "yyyy-MM-dd")

        P시작종료일자계산하기(s시작기간, s종료기간, s입금시작, s입금종료)

        s한계시간 = Format(Now(), "yyyyMMddHHmmss")
        s기간정산보고서 = "delete from ssm_상점별_기간정산_2010 where scp_한계시간 = " & s한계시간 & " "
        DataAccess.Connections.SqlConnections.Database.ExecuteSQL(s기간정산보고서)

        s기간정산보고서 = " insert ssm_상점별_기간정산_2010 "
        s기간정산보고서 = s기간정산보고서 & " ( " & _
            "  scp_한계시간 ,scp_순번 ,scp_일자 ,scp_유형 ,scp_입지 ,scp_s_id ,scp_sale_id ,scp_방문자 ,scp_적립금 ,scp_사용금액 " & _
            " ,scp_total ,scp_withdraw ,scp_jumsu ,scp_service ,scp_cpboso ,scp_expense ,scp_settlemethod ,scp_sq_sosok ,scp_sq_code , scp_cpid " & _
            " ,scp_method ,scp_card ,scp_cash ,  scp_cash1 ,scp_cash2 ,scp_cash3 ,scp_cash4 ,scp_cash5 ,scp_cash6 " & _
            " ,scp_kirok ,scp_s_n_name ,scp_sq_s_id ,scp_namee ,scp_sq_name ,scp_sale_name ,scp_mw_name_3 ,scp_mc_name " & _
            " ,scp_group ,Scp_yoil " & _
            " ) "
        s기간정산보고서 = s기간정산보고서 & "" & s한계시간 & ""
        s기간정산보고서 = s기간정산보고서 & ""
        s기간정산보고서 = s기간정산보고서 & ""
        s기간정산보고서 = s기간정산보고서 & ""
        s기간정산보고서 = s기간정산보고서 & ""
        s기간정산보고서 = s기간정산보고서 & "" & Replace(Monitoring.SessionState.Title, "'", "''") & "" & Replace(Monitoring.SessionState.Title, "'", "''") & ""
        s기간정산보고서 = s기간정산보고서 & "" & Monitoring.SessionState.StoreId & ""
        s기간정산보고서 = s기간정산보고서 & ""
        s기간정산보고서 = s기간정산보고서 & ""
        s기간정산보고서 = s기간정산보고서 & ""
        s기간정산보고서 = s기간정산보고서 & ""
        s기간정산보고서 = s기간정산보고서 & ""
        s기간정산보고서 = s기간정산보고서 & ""
        s기간정산보고서 = s기간정산보고서 & "" & Replace(Monitoring.SessionState.Title, "'", "''") & "" & Replace(Monitoring.SessionState.Title, "'", "''") & ""
        s기간정산보고서 = s기간정산보고서 & "" & Monitoring.SessionState.StoreId & ""
        s기간정산보고서 = s기간정산보고서 & "" & s입금시작 & ""
        s기간정산보고서 = s기간정산보고서 & "" & s입금종료 & ""
        s기간정산보고서 = s기간정산보고서 & ""
        s기간정산보고서 = s기간정산보고서 & ""

        s통계조회 = s기간정산보고서
        s통계조회 = s통계조회 & ""
        If Monitoring.SessionState.PosMode Then
            s통계조회 = s통계조회 & ""
        Else
            s통계조회 = s통계조회 & ""
        End If
        s통계조회 = s통계조회 & "" & s한계시간
        s통계조회 = s통계조회 & ""
        s통계조회 = s통계조회 & ""

        If DataAccess.Connections.SqlConnections.Database.GetDatatable(s통계조회, _statisticsAdapter, _statisticsTable) = False Then

        Else
            Me.GetReturnsGrid().DataSource = _statisticsTable
        End If

        n합계1 = 0
        n합계2 = 0
        n합계3 = 0
        n합계4 = 0
        n건수 = 0
        n건수 = Me.GetReturnsGrid().RowCount
        If n건수 > 0 Then
            Me.GetReturnsGrid().ClearSelection()
            For i = 0 To Me.GetItemsGrid2().RowCount - 1
                For j = 0 To Me.GetReturnsGrid().RowCount - 1
                    If Me.GetItemsGrid2().Rows(i).Cells(0).Value = Me.GetReturnsGrid().Rows(j).Cells(0).Value Then
                        Me.GetItemsGrid2().Rows(i).Cells(0).Value = Me.GetReturnsGrid().Rows(j).Cells(0).Value
                        Me.GetItemsGrid2().Rows(i).Cells(1).Value = Me.GetReturnsGrid().Rows(j).Cells(1).Value
                        n합계1 = n합계1 + Me.GetReturnsGrid().Rows(j).Cells(1).Value
                        Me.GetItemsGrid2().Rows(i).Cells(2).Value = Me.GetReturnsGrid().Rows(j).Cells(2).Value + Me.GetReturnsGrid().Rows(j).Cells(4).Value
                        n합계2 = n합계2 + Me.GetReturnsGrid().Rows(j).Cells(2).Value + Me.GetReturnsGrid().Rows(j).Cells(4).Value
                        Me.GetItemsGrid2().Rows(i).Cells(3).Value = Me.GetReturnsGrid().Rows(j).Cells(3).Value
                        n합계3 = n합계3 + Me.GetReturnsGrid().Rows(j).Cells(3).Value
                        Me.GetItemsGrid2().Rows(i).Cells(4).Value = Me.GetItemsGrid2().Rows(i).Cells(2).Value + Me.GetItemsGrid2().Rows(i).Cells(3).Value
                        Exit For
                    End If
                Next
            Next
        Else
        End If

        Me.GetItemsGrid2().Rows.Insert(0, 1)
        Me.GetItemsGrid2().Rows(0).Cells(0).Value = ""
        Me.GetItemsGrid2().Rows(0).Cells(1).Value = n합계1
        Me.GetItemsGrid2().Rows(0).Cells(2).Value = n합계2
        Me.GetItemsGrid2().Rows(0).Cells(3).Value = n합계3
        Me.GetItemsGrid2().Rows(0).Cells(4).Value = n합계2 + n합계3
        Me.GetItemsGrid2().Rows(0).Cells(0).Style.BackColor = Color.FromArgb(255, 230, 230)
        Me.GetItemsGrid2().Rows(0).Cells(1).Style.BackColor = Color.FromArgb(255, 230, 230)
        Me.GetItemsGrid2().Rows(0).Cells(2).Style.BackColor = Color.FromArgb(255, 230, 230)
        Me.GetItemsGrid2().Rows(0).Cells(3).Style.BackColor = Color.FromArgb(255, 230, 230)

        Me.GetItemsGrid4().Rows.Insert(0, 1)
        Me.GetItemsGrid4().Rows(0).Cells(0).Value = ""
        Me.GetItemsGrid4().Rows(0).Cells(1).Value = 0
        Me.GetItemsGrid4().Rows(0).Cells(2).Value = 0
        Me.GetItemsGrid4().Rows(0).Cells(0).Style.BackColor = Color.FromArgb(255, 230, 230)
        Me.GetItemsGrid4().Rows(0).Cells(1).Style.BackColor = Color.FromArgb(255, 230, 230)
        Me.GetItemsGrid4().Rows(0).Cells(2).Style.BackColor = Color.FromArgb(255, 230, 230)
        Me.GetItemsGrid4().Rows(0).Cells(3).Style.BackColor = Color.FromArgb(255, 230, 230)
        Me.GetItemsGrid4().Rows(0).Cells(4).Style.BackColor = Color.FromArgb(255, 230, 230)

        Me.GetOrderGrid4().Rows.Insert(0, 1)
        Me.GetOrderGrid4().Rows(0).Cells(0).Value = ""
        Me.GetOrderGrid4().Rows(0).Cells(1).Value = 0
        Me.GetOrderGrid4().Rows(0).Cells(2).Value = 0
        Me.GetOrderGrid4().Rows(0).Cells(0).Style.BackColor = Color.FromArgb(255, 230, 230)
        Me.GetOrderGrid4().Rows(0).Cells(1).Style.BackColor = Color.FromArgb(255, 230, 230)
        Me.GetOrderGrid4().Rows(0).Cells(2).Style.BackColor = Color.FromArgb(255, 230, 230)
        Me.GetOrderGrid4().Rows(0).Cells(3).Style.BackColor = Color.FromArgb(255, 230, 230)
        Me.GetOrderGrid4().Rows(0).Cells(4).Style.BackColor = Color.FromArgb(255, 230, 230)

        s선택일자 = Me.GetItemsGrid2().Rows(1).Cells(0).Value.ToString()
        Me.GetItemsGrid2().ClearSelection()
        Me.GetItemsGrid2().Rows(1).Selected = True
        T일별월별통계내역화면보기(s선택일자)
    End Sub


End Class
End Namespace

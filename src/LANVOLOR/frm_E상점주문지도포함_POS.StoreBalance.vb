' Builds a store's deduction history and balance for the form's grids and title label, querying
' SQL Server through DbConnection1 with statements assembled as text.
' Bootstrap.Initializer.SecondCount picks the path throughout. When it is 1, a stored procedure is
' first run with the name of today's table, the history is cut off at the latest deposit date, and
' the balance is a total minus summed spending. Otherwise today's table is read directly and the
' total is used as is. Rows flow from ResultTable into SummaryGrid3, are copied by key into
' OrderGrid4 and summed into its first row, and the second row's key goes to 상점_차감상세내역보기.
Imports System.Data.SqlClient

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Held at form level so the table stays alive while SummaryGrid3 is bound to it; GetDatatable
    ''' receives both the adapter and the table on each call.
    ''' </summary>
    Dim ResultTable As DataTable
    Dim ResultAdapter As SqlDataAdapter

    Public Sub 상점_차감내역_보기_20180502(I_입출종류 As Integer)
        Dim L_주문확정 As Boolean = False
        Dim L_주문일자, L_종료일자 As Date

        Dim L_Today As String
        Dim L_In_Selected_Date As String = ""
        Dim L_Out_Selected_Date As String = ""
        Dim L_상점현재잔액 As Long = 0
        Dim L_가상계좌_상점현재잔액 As Long = 0
        Dim L_출력_건수 As Integer = 0

        SummaryGrid2().RowCount = 0

        L_Today = Format(Now, "yyyyMMdd")

        Dim INT_TODAY As Integer = Format(Now, "yyyyMMdd")

        Dim IL_예약건수 As Integer = 0
        Dim LL_예약금액 As Long = 0
        Dim I_row As Integer = 0
        Dim II_row As Integer = 0

        Dim IL_충전건수 As Integer = 0
        Dim LL_충전금액 As Long = 0
        Dim L_잔액 As Long = 0
        Dim L_예약건수 As Integer = 0
        Dim L_충전건수 As Integer = 0
        Dim L_가상계좌_예약건수 As Integer = 0

        Dim LLL_잔고계산 As Long = 0

        Dim S_Day0 As String = ""
        Dim S_Day As String = ""
        Dim S_상점코드 As String = ""
        Dim S_tr_Date As String = ""


        ' Appending a space yields a String that VB converts to Date implicitly; text that is not
        ' a date raises an error here, before On Error Resume Next takes effect.
        L_주문일자 = GetStoreComboBox2().Text & " "
        Dim LS_In_tr_Date_Temp As String = Format(DateAdd("d", 1, L_주문일자), "yyyyMMdd")

        ' Adding and then subtracting a day leaves the same day, and .Date drops any time part.
        ' Both dates are then reduced to yyyy-MM for P시작종료일자계산하기, whose outputs L_In_FromDate and
        ' L_In_ToDate bound every query below.
        L_종료일자 = DateAdd("d", -1, DateAdd("d", 1, L_주문일자)).Date
        Dim L_In_FromDate As String = ""
        Dim L_In_ToDate As String = ""
        ' 2020-11-25 08:37:01 시작일자 종료일자를 통합가상계좌에 맞게 만들기 
        P시작종료일자계산하기(Format(L_주문일자, "yyyy-MM"), Format(L_종료일자, "yyyy-MM"), L_In_FromDate, L_In_ToDate)


        I_row = 1

        If L_Today = GetProductComboBox().Text.Trim Then
            L_주문확정 = True
            L_출력_건수 = INT_TODAY
        Else
            L_주문확정 = False
            L_출력_건수 = Format(L_종료일자, "yyyyMMdd")
        End If


        ' From here on, a run-time error skips the failing statement and execution continues with
        ' the next one, so a failed query or a missing grid row does not stop the method.
        On Error Resume Next

        If Monitoring.SessionState.Title = "" Then Exit Sub

        ' The table name is sms followed by today's yyyyMMdd, taken from the clock rather than the
        ' chosen date, and both query branches read it.
        Dim S_cls_sms As String = "sms" & Format(Now, "yyyyMMdd")

        Monitoring.SessionState.queryText = ""

        Dim LS_SQL As String
        If Bootstrap.Initializer.SecondCount = 1 Then
            LS_SQL = "EXEC LGS_XP_INSERT_TX_SANGJUM_MONEY_jego '" & S_cls_sms & "' "
            DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(LS_SQL)

            ' Rows are numbered by tr_date, then out_tr_date. The join keeps rows on or before the
            ' latest in_tr_date among C1 rows for Title in the range, while the outer filter
            ' matches AccountCode instead. If no C1 row exists, max returns NULL and the
            ' comparison drops every row.
            LS_SQL = "SELECT row_number() over(order by sms.tr_date asc , out_tr_date) as 순번 " & vbCrLf
            LS_SQL = LS_SQL & ", T1,IO_Flag,ym, sbc, Date, Time, HDATE, tr_Date, Save_Money, out_Tr_date" & vbCrLf
            LS_SQL = LS_SQL & ", Out_Money, sbc_Name, pharm,jego " & vbCrLf
            LS_SQL = LS_SQL & " FROM  " & S_cls_sms & " SMS " & vbCrLf
            LS_SQL = LS_SQL & " JOIN ( select max(in_tr_date) as 입금처리완료일자  " & vbCrLf
            LS_SQL = LS_SQL & "	from  LGT_IN_MONEY_0000 " & vbCrLf
            LS_SQL = LS_SQL & "     where tr_Date >='" & L_In_FromDate & "' " & vbCrLf
            LS_SQL = LS_SQL & "           and tr_Date <= '" & L_In_ToDate & "' " & vbCrLf
            LS_SQL = LS_SQL & "           and IO_Flag in ('C1') " & vbCrLf
            LS_SQL = LS_SQL & "           and sbc =  '" & Replace(Monitoring.SessionState.Title, "'", "''") & "'  " & vbCrLf
            LS_SQL = LS_SQL & "     ) T " & vbCrLf
            LS_SQL = LS_SQL & "  on sms.tr_date <= T.입금처리완료일자 " & vbCrLf
            LS_SQL = LS_SQL & " WHERE sms.In_Flag = 'Y' " & vbCrLf
            LS_SQL = LS_SQL & "  and tr_Date >='" & L_In_FromDate & "' " & vbCrLf
            LS_SQL = LS_SQL & "  and tr_Date <= '" & L_In_ToDate & "' " & vbCrLf

            LS_SQL = LS_SQL & "   and sbc =  '" & Replace(Monitoring.SessionState.AccountCode, "'", "''") & "'  " & vbCrLf
            LS_SQL = LS_SQL & "   order by SMS.tr_date asc  , out_tr_date  " & vbCrLf
            Monitoring.SessionState.queryText = LS_SQL
        Else
            ' Joining to max(date) of the same table keeps every row with a non-NULL date, so the
            ' real filtering comes from the date range and SBC = Title. Rows are numbered by date,
            ' then time.
            Monitoring.SessionState.queryText = "SELECT  row_number() over(order by date asc, time) as 순번  " & vbCrLf
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  , T1,IO_Flag,ym, sbc, Date, Time, HDATE, tr_Date, Save_Money, out_Tr_date " & vbCrLf
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " , Out_Money, sbc_Name, pharm,jego " & vbCrLf
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " FROM " & S_cls_sms & " SMS " & vbCrLf
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  JOIN (Select max(date) as date from " & S_cls_sms & " ) T  " & vbCrLf
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "    ON SMS.date <= T.date " & vbCrLf
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " WHERE 1 = 1 " & vbCrLf


            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "    and SMS.date >= '" & L_In_FromDate & "' " & vbCrLf
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  and SMS.date <= '" & L_In_ToDate & "' " & vbCrLf
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "    and SMS.SBC = '" & Replace(Monitoring.SessionState.Title, "'", "''") & "' " & vbCrLf
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & "  order by SMS.date asc, SMS.time asc " & vbCrLf

        End If




        ' A False result ends the method, leaving the grids as they were except SummaryGrid2,
        ' which was cleared above.
        If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(Monitoring.SessionState.queryText, ResultAdapter, ResultTable) = False Then Exit Sub

        GetSummaryGrid3().DataSource = ResultTable


        Dim IL_예약잔액 As Long = 0
        Dim IL_충전잔액 As Long = 0
        Dim IL_사용금액 As Long = 0
        Dim IL_적립금액 As Long = 0

        ' Each result row is matched to the first OrderGrid4 row with the same column 0 value.
        ' Columns 1, 3 and 4 are copied and summed, and column 2 receives column 2 minus column 4.
        ' For example, 5000 and 1200 give 3800, which is also added to IL_충전잔액. Result rows with
        ' no match are ignored.
        For I_row = 0 To GetSummaryGrid3().RowCount - 1

            For II_row = 0 To GetOrderGrid4().RowCount - 1
                If GetOrderGrid4().Rows.Item(II_row).Cells(0).Value = GetSummaryGrid3().Rows.Item(I_row).Cells(0).Value Then
                    GetOrderGrid4().Rows.Item(II_row).Cells(1).Value = GetSummaryGrid3().Rows.Item(I_row).Cells(1).Value
                    IL_예약잔액 += GetSummaryGrid3().Rows.Item(I_row).Cells(1).Value
                    GetOrderGrid4().Rows.Item(II_row).Cells(3).Value = GetSummaryGrid3().Rows.Item(I_row).Cells(3).Value
                    IL_적립금액 += GetSummaryGrid3().Rows.Item(I_row).Cells(3).Value
                    GetOrderGrid4().Rows.Item(II_row).Cells(4).Value = GetSummaryGrid3().Rows.Item(I_row).Cells(4).Value
                    IL_사용금액 += GetSummaryGrid3().Rows.Item(I_row).Cells(4).Value
                    GetOrderGrid4().Rows.Item(II_row).Cells(2).Value = GetSummaryGrid3().Rows.Item(I_row).Cells(2).Value - GetSummaryGrid3().Rows.Item(I_row).Cells(4).Value
                    IL_충전잔액 += (GetSummaryGrid3().Rows.Item(I_row).Cells(2).Value - GetSummaryGrid3().Rows.Item(I_row).Cells(4).Value)
                    Exit For
                End If

            Next
        Next

        ' The column 2 header changes only on this path, and DoEvents lets the grid repaint before
        ' work continues.
        If Bootstrap.Initializer.SecondCount = 1 Then
            GetOrderGrid4().Columns(2).HeaderText = "자유잔고"
            Application.DoEvents()
        End If

        '첫번째줄 결합하기
        GetOrderGrid4().Rows.Item(0).Cells(1).Value = IL_예약잔액
        ' Row 0 receives the four sums, so any values the loop copied into that row are replaced
        ' by the totals.
        GetOrderGrid4().Rows.Item(0).Cells(2).Value = IL_충전잔액
        GetOrderGrid4().Rows.Item(0).Cells(3).Value = IL_적립금액
        GetOrderGrid4().Rows.Item(0).Cells(4).Value = IL_사용금액
        ' 첫번쨰 거 클릭하기 
        Dim S_Day_detail As String = ""

        ' Row 1 is selected and its key passed on. With fewer than two rows, the error handling
        ' skips the failing lines and an empty key reaches 상점_차감상세내역보기.
        S_Day_detail = GetOrderGrid4().Rows.Item(1).Cells(0).Value.ToString
        GetOrderGrid4().ClearSelection()
        GetOrderGrid4().Rows.Item(1).Selected = True
        상점_차감상세내역보기(S_Day_detail)


    End Sub

    ''' <summary>
    ''' Both outputs start at 0. With SecondCount = 1, the virtual-account balance is computed and
    ''' also used as the store balance. Otherwise only the store balance is set, and the virtual one
    ''' stays 0.
    ''' </summary>
    Public Sub 상점잔액보기(ByRef L_상점현재잔액 As Long, ByRef L_상점가상계좌현재잔액 As Long)
        L_상점가상계좌현재잔액 = 0
        L_상점현재잔액 = 0

        If Bootstrap.Initializer.SecondCount = 1 Then
            통합가상계좌_상점잔액보기_20181227(L_상점가상계좌현재잔액)
            L_상점현재잔액 = L_상점가상계좌현재잔액
        Else
            가상계좌가아닌_상점잔액보기_2018(L_상점현재잔액)
        End If

    End Sub

    Public Sub 통합가상계좌_상점잔액보기_20181227(ByRef L_가상계좌_상점현재잔액 As Long)

        Dim CONN As New SqlConnection()
        Dim REC As SqlDataReader = Nothing
        Dim LS_SQL As String

        L_가상계좌_상점현재잔액 = 0


        Dim LL_사용금액의합 As Long = 0

        LS_SQL = ""

        LS_SQL = "Select sum(out_Money) as 합 from LGT_OUT_MONEY_0000 "
        ' Title appears twice in the IN list, so the effective match set is AccountCode and Title;
        ' single quotes are doubled so the values stay inside their literals.
        LS_SQL = LS_SQL & " where sbc in ('" & Replace(Monitoring.SessionState.AccountCode, "'", "''") & "', '" & Replace(Monitoring.SessionState.Title, "'", "''") & "', '" & Replace(Monitoring.SessionState.Title, "'", "''") & "') "
        LS_SQL = LS_SQL & " and use_div = 'Y03' and a_pay_send in ('1','4') "


        LL_사용금액의합 = DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(LS_SQL)


        GetTitleLabel3().BackColor = Color.FromArgb(220, 255, 220)
        GetTitleLabel3().BringToFront()

        ' The label is shown only when SecondCount = 1, and it is blanked before the new amount is
        ' written.
        If Bootstrap.Initializer.SecondCount = 1 Then
            GetTitleLabel3().Visible = True
        Else
            GetTitleLabel3().Visible = False

        End If
        GetTitleLabel3().Text = ""


        ' 20181126
        Dim L_전체_총합 As Long = 0
        L_전체_총합 = 0

        ' GetTotalBalance receives AccountCode and L_전체_총합, and the value L_전체_총합 holds afterwards
        ' is the base for the balance.
        Accounts.AccountBalanceService.GetTotalBalance(Monitoring.SessionState.AccountCode, L_전체_총합)

        ' For example, a total of 1,500,000 with 200,000 summed spending gives 1,300,000 on this
        ' path.
        If Bootstrap.Initializer.SecondCount = 1 Then
            L_가상계좌_상점현재잔액 = L_전체_총합 - LL_사용금액의합
        Else
            L_가상계좌_상점현재잔액 = L_전체_총합
        End If

        ' Digits are grouped with commas, and a zero balance formats as an empty string because #
        ' placeholders omit a lone zero.
        GetTitleLabel3().Text = Format(L_가상계좌_상점현재잔액, "###,###,###,###")
    End Sub

    Private Sub OpenRemittanceConfirmDialog(sender As Object, e As EventArgs) Handles RemittanceConfirmButton.Click
        ' Shows the default instance of the called form modally, so this form waits until it
        ' closes.
        Frm_송금확인_임시_20250912.ShowDialog()
    End Sub

    Private Sub OpenLinkInBrowser(sender As Object, e As LinkClickedEventArgs) Handles NoticeTextBox.LinkClicked

        Try
            ' Hands the clicked link text to the shell so the system's default handler opens it;
            ' any exception from the launch is caught and discarded, leaving the form unchanged.
            System.Diagnostics.Process.Start(e.LinkText)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub HandleNoOpEvent(sender As Object, e As EventArgs)

    End Sub
End Class
End Namespace

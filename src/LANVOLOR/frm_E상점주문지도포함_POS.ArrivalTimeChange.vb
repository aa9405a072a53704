' Implements the POS order form's handlers for changing a delivery arrival time, sizing history
' grid columns, refunding prepaid amounts and first-time loading of the customer call list. The
' arrival-time change reads the selected receipt row and shows frm_도착시간변경, which reports back
' through SessionState.g_add_ddate and g_add_penalty_cancel. It then writes a history row and
' message rows, pushes the change and notifies the agency, all stamped with one shared timestamp.
' The other methods share state only through the form's fields and SessionState.
Imports DataAccess
Imports DataAccess.Connections
Imports DatabaseAudit
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Saved widths indexed by column; dbg접수항목1size조정z reads indexes 0 to 52, so it needs at least
    ''' 53 entries.
    ''' </summary>
    Private _columnWidths2() As Integer
    ''' <summary>
    ''' Set on the first initialization so the call history and the StoreComboBox items are loaded
    ''' only once per form.
    ''' </summary>
    Private _isDataLoaded As Boolean
    Private _hasFocusEntered As Boolean
    ''' <summary>
    ''' True only while the call-list grid sizes are being read and applied in 고객관리_초기화_자료읽기.
    ''' </summary>
    Private _isLoadingGrid As Boolean

    Private Sub ClearReceiptCellToolTip(sender As Object, e As DataGridViewCellEventArgs)
        ' Any error while clearing the tooltip is ignored, including a header cell with a row or
        ' column index of -1.
        On Error Resume Next
        GetReceiptGrid().Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = ""
    End Sub

    Public Sub 상점에서_도착시간변경하기()

        Dim new_pen As Integer = 0
        Dim temp_remark_field_rowid As String
        Dim tran_msg As String
        Dim new_msg As String
        Dim my_store As String
        Dim new_pen_str As String = ""

        my_store = SessionState.g_sangho1
        tran_msg = GetReceiptGrid().CurrentRow.Cells("배차메세지").Value.ToString()
        Dim temp_title As String = SessionState.Title
        temp_remark_field_rowid = GetReceiptGrid().CurrentRow.Cells("기사님에게메세지rowid").Value.ToString()

        new_msg = ""

        ' g_old_penalty is used below as a minute offset from g_ddate, the receipt time.
        SessionState.g_ddate = CDate(GetReceiptGrid().CurrentRow.Cells("접수시간").Value)
        SessionState.g_old_penalty = CInt(GetReceiptGrid().CurrentRow.Cells("가산점").Value)

        _recordId = CLng(GetReceiptGrid().CurrentRow.Cells("RowID").Value)

        ' Line breaks are removed so the message is one line when it is searched for the old
        ' arrival text and when it is logged.
        tran_msg = Replace(tran_msg, vbCrLf, "").Trim()

        ' Both values are reset before the dialog opens, so a closed or cancelled dialog cannot
        ' reuse a previous change.
        SessionState.g_add_ddate = 0
        SessionState.g_add_penalty_cancel = False
        frm_도착시간변경.ShowDialog()

        Dim my_logsql As String
        Dim row_loc As String
        Dim temp_pen As String
        Dim temp_all_addinfo As String
        Dim old_msg As String
        Dim ctime As String
        Dim tran_flag_reg As String

        ' Proceeds only if the dialog left a nonzero minute change and set the flag; And evaluates
        ' both sides.
        If SessionState.g_add_ddate <> 0 And SessionState.g_add_penalty_cancel Then
            old_msg = ""
            old_msg = "도착시간:" & SessionState.g_old_penalty & " "

            my_logsql = ""
            ' The added minutes accumulate on the old value, e.g. old 30 plus 15 gives new_pen 45.
            new_pen = SessionState.g_old_penalty + SessionState.g_add_ddate

            ' Received at 13:10 plus 45 minutes gives "13:55", because "HH" is the 24-hour clock.
            new_pen_str = Format(DateAdd(DateInterval.Minute, new_pen, SessionState.g_ddate), "HH:mm")

            ' If the old marker is present it is rewritten in place, e.g. "도착시간:30 빠른배송" becomes
            ' "도착시간:45 빠른배송"; otherwise the new marker is appended.
            If InStr(tran_msg, old_msg) > 0 Then
                new_msg = Replace(tran_msg, old_msg, "도착시간:" & new_pen & " ")
            Else
                new_msg = tran_msg & " 도착시간:" & new_pen & " "
            End If

            SessionState.queryText = ""

            temp_pen = ""
            ' Str puts a leading space before non-negative numbers, and Trim removes it.
            temp_pen = Trim(Str(SessionState.g_old_penalty))
            row_loc = ""
            row_loc = Trim(Str(new_pen))

            tran_flag_reg = ""
            ' Both log calls carry the record id: the first logs the minute values, the second
            ' logs the message text before and after.
            Call SettingsLoader.WriteErrorLog("2_엔드로이드_기사님_메세지변경", row_loc, temp_pen, "전화번호", _recordId, tran_flag_reg)

            tran_flag_reg = ""
            Call SettingsLoader.WriteErrorLog("2_엔드로이드_기사님_메세지변경", tran_msg, new_msg, "배차메세지", _recordId, tran_flag_reg)

            ' Single quotes in new_msg are doubled so the text stays inside its SQL literal.
            SessionState.queryText = "insert into t_history_table (기존상태, 추가내용, 전화번호, 추가날짜, 추가내용_2, 관리번호) values ('수정전상태 시간: " & row_loc & "', '" & Replace(new_msg, "'", "''") & "'"
            SessionState.queryText &= ", '시간변경'"
            SessionState.queryText &= ", getdate(), ''"
            SessionState.queryText = SessionState.queryText & ", " & _recordId & ")"

            ' One timestamp is captured so the push, both message rows and the closing log share
            ' the same value.
            ctime = Format(Now, "yyyy-MM-dd HH:mm:ss")

            ' The follow-up query, lookup reload and push run only when the history insert reports
            ' exactly one affected row.
            If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = 1 Then
                Call SqlConnections.DbConnection1.ExecuteSQL("10_배차2013_아래3개")
                Call SettingsLoader.LoadLookupValue(temp_title, my_store)
                전표Push2015(ctime)
            Else
            End If

            SessionState.queryText = ""
            ' The first message row targets the store from g_sangho1, with the original message,
            ' the new minutes and the "HH:mm" time.
            SessionState.queryText &= "insert into t_message_list (전송시간, 구분, 대상, "
            SessionState.queryText &= "기존메세지, 가산점, 도착시간, "
            SessionState.queryText &= "전송상태, 비고, 결과, 작성자) "
            SessionState.queryText = SessionState.queryText & "values ('" & ctime & "'"
            SessionState.queryText = SessionState.queryText & ", '" & SessionState.Title & "'"
            SessionState.queryText = SessionState.queryText & ", '" & Replace(Trim(my_store), "'", "''") & "'"
            SessionState.queryText = SessionState.queryText & ", '" & Replace(tran_msg, "'", "''") & "', '" & new_pen & "', '" & new_pen_str & "'"
            SessionState.queryText &= ", '0'"
            SessionState.queryText &= ", ''"
            SessionState.queryText &= ", ''"
            SessionState.queryText = SessionState.queryText & ", '" & SessionState.Title & "'"
            SessionState.queryText &= ")"

            If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> -1 Then
            Else
            End If

            temp_all_addinfo = ""

            ' A second, identical message row is written for the remark rowid, but only when that
            ' cell was not empty.
            If temp_remark_field_rowid <> "" Then
                SessionState.queryText = ""
                SessionState.queryText &= "insert into t_message_list (전송시간, 구분, 대상, "
                SessionState.queryText &= "기존메세지, 가산점, 도착시간, "
                SessionState.queryText &= "전송상태, 비고, 결과, 작성자) "
                SessionState.queryText = SessionState.queryText & "values ('" & ctime & "'"
                SessionState.queryText = SessionState.queryText & ", '" & SessionState.Title & "'"
                SessionState.queryText = SessionState.queryText & ", '" & Replace(Trim(temp_remark_field_rowid), "'", "''") & "'"
                SessionState.queryText = SessionState.queryText & ", '" & Replace(tran_msg, "'", "''") & "', '" & new_pen & "', '" & new_pen_str & "'"
                SessionState.queryText &= ", '0'"
                SessionState.queryText &= ", ''"
                SessionState.queryText &= ", ''"
                SessionState.queryText = SessionState.queryText & ", '" & SessionState.Title & "'"
                SessionState.queryText &= ")"

                If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> -1 Then
                Else
                End If
            End If

            ' With old 30 and new 45, the summary starts "도착시간변경 30 → 45 " and ends with the
            ' updated message.
            temp_all_addinfo = "도착시간변경 " & temp_pen & " → " & row_loc & " " & new_msg
            Call 대리점으로메세지전송_2017(temp_all_addinfo)

            Call SettingsLoader.WaitAndWriteLog(ctime, SessionState.AgencyId)
        End If

    End Sub

    Public Sub dbg접수항목1size조정z()

        Dim i As Integer

        ' Visits columns 0 to 52, so the history grid must have at least 53 columns.
        For i = 0 To 52

            If i = 0 Then
                ' Column 0 is raised to 96 only when it is below 95, so a stored width of 95 is
                ' kept.
                If _columnWidths2(i) < 95 Then Me._columnWidths2(i) = 96

                GetHistoryGrid2().Columns(i).Width = Me._columnWidths2(i)

            ElseIf i = 7 Then

                ' Column 7 is always hidden by giving it a width of zero.
                GetHistoryGrid2().Columns(i).Width = 0

            Else

                ' Widths below 20 are reset to 100.
                If _columnWidths2(i) < 20 Then Me._columnWidths2(i) = 100

                GetHistoryGrid2().Columns(i).Width = Me._columnWidths2(i)
            End If

        Next

    End Sub

    Public Sub 충전금액환불_20170706(ByVal I_환불종류5_취소1_묶음취소 As Integer, ByVal L_해당금액 As Long, ByVal L_부가세차감액 As Long)

        Dim rowid_1 As Long
        Dim msg1, temp_cell As String

        Dim strbuff As String = ""

        temp_cell = ""
        ' The "(부가세포함금액)" suffix is added to the message only when a positive VAT deduction is
        ' passed.
        If L_부가세차감액 > 0 Then
            temp_cell = "(부가세포함금액)"
        Else
            temp_cell = ""
        End If
        ' Kind 5 is recorded as a refund of the charge; any other kind is recorded as an
        ' adjustment.
        If I_환불종류5_취소1_묶음취소 = 5 Then
            msg1 = "★충전금액환불" & temp_cell
            strbuff = "본금액 환불 "
        Else
            msg1 = "★본사전달(20원부과)" & temp_cell
            strbuff = "본금액 조정 "
        End If

        rowid_1 = 0

        ' When the total amount is used, the logged value is amount plus VAT, e.g. 10000 plus 1000
        ' gives 11000, and the text is appended to queryText.
        If UsesTotalAmount = True Then
            SessionState.queryText = SessionState.queryText & "선불권환불 " & (L_해당금액 + L_부가세차감액) & "발생"
            Call DatabaseLogger.TraceDebugPrimary(L_해당금액 + L_부가세차감액, strbuff, rowid_1, msg1, SessionState.g_sangho1, SessionState.Title, "POS전화수신2016")

        Else
            ' With a nonzero prepaid balance, kind 1 logs only the passed amount and other kinds
            ' log the whole balance.
            If SessionState.g_prepaid_balance <> 0 Then

                If I_환불종류5_취소1_묶음취소 = 1 Then
                    Call DatabaseLogger.TraceDebugPrimary(L_해당금액, strbuff, rowid_1, msg1, SessionState.g_sangho1, SessionState.Title, "POS전화수신2016")

                Else
                    Call DatabaseLogger.TraceDebugPrimary(SessionState.g_prepaid_balance, strbuff, rowid_1, msg1, SessionState.g_sangho1, SessionState.Title, "POS전화수신2016")

                End If
            Else

                ' With a zero balance, the amount plus VAT is logged, as in the total-amount case.
                SessionState.queryText = SessionState.queryText & "선불권환불 " & (L_해당금액 + L_부가세차감액) & "발생"
                Call DatabaseLogger.TraceDebugPrimary(L_해당금액 + L_부가세차감액, strbuff, rowid_1, msg1, SessionState.g_sangho1, SessionState.Title, "POS전화수신2016")

            End If
        End If
    End Sub

    Public Sub 고객관리_초기화_자료읽기()

        고객관리_항목초기화하기()
        고객관리_기본자료읽기()

        ' The flag brackets reading and applying the saved call-list grid sizes.
        _isLoadingGrid = True

        Call Dbg_고객전화_수신목록_GridSize읽어오기()
        Call Dbg_고객전화_수신목록_size조정()

        _isLoadingGrid = False

        Call 고객관리_전화수신_초기화()

        ' After the first call, later calls only reset the items and call list, without reloading
        ' history or combo entries.
        If _isDataLoaded = True Then

        Else
            _isDataLoaded = True

            Call 고객관리_수신전화_내역읽기()

            StoreComboBox.Items.Clear()

            StoreComboBox.Items.Add("제목")
            StoreComboBox.Items.Add("통화요약")

            StoreComboBox.Items.Add("후속조치")
            StoreComboBox.Items.Add("미처리")
            StoreComboBox.Items.Add("해결")
            StoreComboBox.SelectedItem = "제목"

        End If

    End Sub

    Private Sub OnMatchPanelHideClick(sender As Object, e As EventArgs)

        ' Records that the hide click occurred; when UsesTotalAmount is off, the focus lock is
        ' released instead of moving focus.
        _hasFocusEntered = True

        If UsesTotalAmount Then
            GetEighthButton().Focus()
        Else
            _isFocusLocked = False
        End If

    End Sub

End Class
End Namespace

' Handles clicks on the slip grid by first resetting several form flags and input fields, then
' branching on the clicked column. Column 4 sets the two action buttons from the row's values,
' records the row's id and code, and calls 전표_배달위치보기. Columns 0, 2 and 14 either hand the row to
' the POS flow (POS_접수클릭하기_20200623) or ask the user to confirm and run an update. Every update
' follows the same order: build SQL in the shared Monitoring.SessionState.queryText, run it with
' ExecuteSQL, treat -1 as failure, then write a log entry and call 전표Push2015 with a server
' timestamp taken just before the update. Clicks in column 1 do nothing, and clicks in any other
' column reach Case Else, which only resets Mode.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' e is the sender and g carries the clicked row and column. All row data is read from the grid
    ''' by column names looked up in StringTable, and results go to form fields and to
    ''' Monitoring.SessionState rather than a return value.
    ''' </summary>
    Private Sub HandleGridCellClick(e As Object, g As DataGridViewCellEventArgs) Handles SlipGrid.CellClick
        ' These two flags are cleared before the bounds check, so even a header click (row or
        ' column -1) resets them.
        _isSearchActive = False
        IsReservationInProgress = False

        ' A header click gives a row or column index of -1, and these clicks leave the handler
        ' before any state beyond the two flags above is touched.
        If g.RowIndex < 0 Or g.ColumnIndex < 0 Then
            Exit Sub
        End If
        ' Per-click state is zeroed only for real cell clicks, so each branch below starts with no
        ' selected code, secondary id or recalculation carried over from a previous row.
        _isResetPending = False
        _selectedCode = 0
        _secondaryId = 0
        _isRecalculated = False


        ' From here on, a runtime error in any statement does not leave the handler; execution
        ' continues with the next statement. Errors raised in the lines above still propagate.
        On Error Resume Next

        ' Input and message fields are emptied on every cell click, whichever column is hit.
        DetailAddress3 = ""
        _messageText = ""
        InputTextBox.Text = ""

        Dim i택배구분 As String, 선택된전표선택값 As String, 선택된전표번호 As Long, 해당전표승인문자열 As String
        Dim 배달시작 As Long, 배달종료 As Long, 확인창문자열 As String, 확인창문자열가맹점명 As String
        Dim 전표_배달가능_건수주의_만건이면_두번체크_전표번호 As String, 전표문자열 As String
        Dim 배송구분 As String, 로직_고객전화번호_수신자 As String, 전표배달가능문자열 As String, 접수전표번호 As Long


        ' Column 4 is handled entirely here and ends with Exit Sub, so a column-4 click never
        ' reaches the column Select Case further down.
        If g.RowIndex >= 0 And g.ColumnIndex = 4 Then
            If Me.GetSlipGrid().Rows(g.RowIndex).Cells(StringTable.StringTable.GetString(536160)).Value.ToString <> StringTable.StringTable.GetString(536174) Then
                _isPosMode = False
            Else
                _isPosMode = True
            End If
            i택배구분 = Me.GetSlipGrid().Rows(g.RowIndex).Cells(StringTable.StringTable.GetString(536180)).Value.ToString

            ' The courier kind picks the button state: the first pair of values enables cancel
            ' only, the second pair depends on the row's cell and the early-delivery setting, and
            ' any other value disables both buttons.
            Select Case i택배구분

                Case StringTable.StringTable.GetString(536194), StringTable.StringTable.GetString(536200)
                    Me.GetCancelButton12().Enabled = True
                    Me.GetSaveButton4().Enabled = False
                Case StringTable.StringTable.GetString(536206), StringTable.StringTable.GetString(536212)

                    ' This comparison is done on strings, not numbers, so it orders character by
                    ' character (for example "9" sorts after "10").
                    If Me.GetSlipGrid().Rows(g.RowIndex).Cells(StringTable.StringTable.GetString(536218)).Value.ToString > StringTable.StringTable.GetString(536232) Then

                        ' Worked case: with the cell greater than the threshold and
                        ' AllowEarlyDelivery = 0, cancel is disabled and save stays enabled. With
                        ' AllowEarlyDelivery = 1, both are enabled.
                        If Monitoring.SessionState.AllowEarlyDelivery = 1 Then
                            Me.GetCancelButton12().Enabled = True
                            Me.GetSaveButton4().Enabled = True
                        Else
                            Me.GetCancelButton12().Enabled = False
                            Me.GetSaveButton4().Enabled = True

                        End If
                    Else
                        Me.GetCancelButton12().Enabled = True
                        Me.GetSaveButton4().Enabled = True
                    End If

                Case Else
                    Me.GetCancelButton12().Enabled = False
                    Me.GetSaveButton4().Enabled = False

            End Select


            ' Both fields are read from the clicked row (g.RowIndex), unlike the later branches,
            ' which read from CurrentRow.
            _recordId = Me.GetSlipGrid().Rows(g.RowIndex).Cells(StringTable.StringTable.GetString(536238)).Value
            _selectedCode = Me.GetSlipGrid().Rows(g.RowIndex).Cells(StringTable.StringTable.GetString(536256)).Value


            ' 전표_배달위치보기 runs only after _recordId and _selectedCode have been set from this row.
            Call 전표_배달위치보기()
            Exit Sub
        End If

        ' While receiving in edit mode with Mode = 1, the click continues only if the row's cell
        ' matches the expected value or _isAddressRequired is set. Otherwise it is ignored.
        If _isReceiving = True And IsEditMode = True And Mode = 1 Then
            If Me.GetSlipGrid().Rows(g.RowIndex).Cells(StringTable.StringTable.GetString(536278)).Value.ToString = StringTable.StringTable.GetString(536292) Then
            Else
                If _isAddressRequired = True Then

                Else
                    Exit Sub
                End If
            End If
        End If


        ' When the row matches and the content panel is open, the screen is reset and 접수창_열고_닫기_확인
        ' is called before the row is processed further.
        If Me.GetSlipGrid().Rows(g.RowIndex).Cells(StringTable.StringTable.GetString(536298)).Value.ToString = StringTable.StringTable.GetString(536312) Then

            If Me.GetContentPanel3().Visible = True Then
                화면_가장기본적으로_초기화_20170620()
                Call 접수창_열고_닫기_확인()
            End If
        End If


        ' The ids and the delivery-blocked flag are cleared here so that only the branch taken
        ' below can set them for this click.
        _recordId = 0
        OrderId = 0
        IsDeliveryBlocked = False
        선택된전표선택값 = Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536318)).Value.ToString

        ' Columns 0, 2 and 14 act on the slip, column 1 does nothing, and every other column
        ' except 4 (handled above) only resets Mode.
        Select Case g.ColumnIndex

            Case 0
                Select Case 선택된전표선택값
                    ' Rows whose selection value is one of these six strings ignore column-0
                    ' clicks.
                    Case StringTable.StringTable.GetString(536332), StringTable.StringTable.GetString(536338), StringTable.StringTable.GetString(536344), StringTable.StringTable.GetString(536350), StringTable.StringTable.GetString(536356), StringTable.StringTable.GetString(536364)
                        Exit Sub

                    ' Selection value "6" sends the row through the POS flow instead of the
                    ' confirmation dialogs used by the other values.
                    Case CStr(6)
                        선택된전표번호 = Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536372)).Value


                        ' POS주문전표가_이미접수되었는지_확인한다_20230907 gates the POS flow. A False result ends
                        ' the click with no flags changed.
                        If POS주문전표가_이미접수되었는지_확인한다_20230907(선택된전표번호) = False Then
                            Exit Sub
                        End If


                        ' These flags are set before the view-only and reservation checks. An
                        ' early exit below therefore still leaves _isReturnMode and
                        ' _isSearchActive True.
                        Monitoring.SessionState.IsOrderPending = False
                        IsExtraProductEnabled = False
                        IsManualProductEnabled = False
                        _isReturnMode = True

                        _isSearchActive = True


                        ' In view-only mode (ViewOnlyMode = 1) the POS action is not taken.
                        If Monitoring.SessionState.ViewOnlyMode = 1 Then
                            Exit Sub
                        End If
                        If IsReservationInProgress = True Then
                            Exit Sub
                        End If

                        ' The reservation flag becomes True if either of the two cells is
                        ' non-empty, and False only when both are empty.
                        If Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536390)).Value.ToString = "" And Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536410)).Value.ToString = "" Then
                            IsReservationInProgress = False
                        Else
                            IsReservationInProgress = True
                        End If
                        ' IsModified is cleared just before the POS call, so after the call it
                        ' shows whether that call set it. If it is still False, an error box is
                        ' shown.
                        IsModified = False
                        POS_접수클릭하기_20200623()


                        ' IsDeliveryBlocked was cleared earlier in this handler, so a True value
                        ' here can only come from the POS call just made.
                        If IsDeliveryBlocked = True Then
                            Exit Sub
                        End If

                        If IsModified = False Then
                            IsReservationInProgress = False

                            MsgBox(StringTable.StringTable.GetString(536430), vbCritical, Monitoring.SessionState.Title & StringTable.StringTable.GetString(536506) & Monitoring.SessionState.StoreName & StringTable.StringTable.GetString(536512))
                            Exit Sub

                        End If

                        해당전표승인문자열 = StringTable.StringTable.GetString(536518)
                        ' The button state is set only after the POS call succeeds and IsModified
                        ' came back True. The reservation flag is then cleared.
                        Call 주문버턴_누른상태로_만들기(해당전표승인문자열)
                        IsReservationInProgress = False

                    ' Any other selection value goes through the confirm-and-update path, and only
                    ' for rows whose cell matches at the check below.
                    Case Else


                        If Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536538)).Value.ToString = StringTable.StringTable.GetString(536556) Or Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536562)).Value.ToString = StringTable.StringTable.GetString(536580) Then
                            Exit Sub
                        End If


                        ' _recordId and the two delivery numbers are read only when the row's cell
                        ' matches. Val turns non-numeric text into 0, so an empty cell gives 0.
                        If Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536586)).Value.ToString = StringTable.StringTable.GetString(536604) Then
                            _recordId = Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536612)).Value
                            배달시작 = Val(Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536630)).Value.ToString)
                            배달종료 = Val(Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536648)).Value.ToString)

                            If Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536666)).Value.ToString = StringTable.StringTable.GetString(536684) Then
                                Exit Sub
                            End If

                            ' The long confirmation is used when either cell matches or the two
                            ' delivery numbers differ. For example, start 5 and end 3 show a
                            ' difference of 2 (start minus end). Otherwise the short two-cell
                            ' message at the Else is used.
                            If Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536692)).Value.ToString = StringTable.StringTable.GetString(536710) Or Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536716)).Value.ToString = StringTable.StringTable.GetString(536734) Or 배달시작 <> 배달종료 Then
                                전표_배달가능_건수주의_만건이면_두번체크_전표번호 = Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(536742)).Value.ToString
                                ' The shared queryText is overwritten for each query, and
                                ' _recordId is appended directly to the SQL text. The single value
                                ' returned replaces the slip number read from the grid just above.
                                Monitoring.SessionState.queryText = StringTable.StringTable.GetString(536760)
                                Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(536852) & _recordId
                                전표_배달가능_건수주의_만건이면_두번체크_전표번호 = DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(Monitoring.SessionState.queryText)
                                확인창문자열 = StringTable.StringTable.GetString(536884) & Format(배달시작, StringTable.StringTable.GetString(536904)) & StringTable.StringTable.GetString(536932)
                                확인창문자열 = 확인창문자열 & StringTable.StringTable.GetString(536940) & Format(배달종료, StringTable.StringTable.GetString(536960)) & StringTable.StringTable.GetString(536988)
                                확인창문자열 = 확인창문자열 & StringTable.StringTable.GetString(536996)
                                확인창문자열 = 확인창문자열 & StringTable.StringTable.GetString(537090) & Format(배달시작 - 배달종료, StringTable.StringTable.GetString(537110)) & StringTable.StringTable.GetString(537138)
                                확인창문자열 = 확인창문자열 & StringTable.StringTable.GetString(537150) & 전표_배달가능_건수주의_만건이면_두번체크_전표번호 & StringTable.StringTable.GetString(537170)
                                확인창문자열 = 확인창문자열 & Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(537182)).Value.ToString & StringTable.StringTable.GetString(537204) & Format(배달시작 - 배달종료, StringTable.StringTable.GetString(537228))
                                확인창문자열 = 확인창문자열 & StringTable.StringTable.GetString(537256)

                                ' Answering No leaves the database untouched. Only Yes takes the
                                ' timestamp and runs the update.
                                If MsgBox(확인창문자열, vbYesNo, StringTable.StringTable.GetString(537284)) = vbYes Then

                                    전표문자열 = DataAccess.Connections.SqlConnections.DbConnection1.GetSqlDateTime2()

                                    Monitoring.SessionState.queryText = ""
                                    Monitoring.SessionState.queryText = StringTable.StringTable.GetString(537320)
                                    Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(537358)
                                    Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(537390)
                                    Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(537436) & _recordId


                                    ' ExecuteSQL returning -1 is treated as failure: an error box
                                    ' is shown and the handler exits before logging or pushing.
                                    ' Any other result runs the follow-up statement.
                                    If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(Monitoring.SessionState.queryText) <> -1 Then
                                        DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(StringTable.StringTable.GetString(537468))
                                    Else
                                        MsgBox(StringTable.StringTable.GetString(537630), vbCritical)
                                        Exit Sub
                                    End If
                                    ' Logging and the second statement run only after a successful
                                    ' update, with _recordId as the key.
                                    DataAccess.SettingsLoader.WriteErrorLog(StringTable.StringTable.GetString(537684), StringTable.StringTable.GetString(537692), StringTable.StringTable.GetString(537712), StringTable.StringTable.GetString(537718), _recordId, StringTable.StringTable.GetString(537734))
                                    DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(StringTable.StringTable.GetString(537746))

                                    ' The timestamp passed here was taken before the update, so
                                    ' 전표Push2015 receives the time the change started, not when it
                                    ' finished.
                                    Call 전표Push2015(전표문자열)
                                Else

                                End If

                            Else

                                ' The short confirmation text is built from two cells of the
                                ' current row. The update below matches the one in the
                                ' long-confirmation branch, with different query text.
                                If MsgBox(Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(537908)).Value.ToString & StringTable.StringTable.GetString(537926) & Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(537952)).Value.ToString & StringTable.StringTable.GetString(537970), vbYesNo, StringTable.StringTable.GetString(537998)) = vbYes Then

                                    전표문자열 = DataAccess.Connections.SqlConnections.DbConnection1.GetSqlDateTime2()

                                    Monitoring.SessionState.queryText = ""
                                    Monitoring.SessionState.queryText = StringTable.StringTable.GetString(538028)
                                    Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(538066)
                                    Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(538096)
                                    Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(538142) & _recordId

                                    ' Same failure rule: a -1 result shows an error and skips
                                    ' logging and the push.
                                    If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(Monitoring.SessionState.queryText) <> -1 Then
                                        DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(StringTable.StringTable.GetString(538174))
                                    Else
                                        MsgBox(StringTable.StringTable.GetString(538336), vbCritical)
                                        Exit Sub
                                    End If
                                    DataAccess.SettingsLoader.WriteErrorLog(StringTable.StringTable.GetString(538390), StringTable.StringTable.GetString(538398), StringTable.StringTable.GetString(538414), StringTable.StringTable.GetString(538420), _recordId, StringTable.StringTable.GetString(538436))
                                    DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(StringTable.StringTable.GetString(538448))

                                    Call 전표Push2015(전표문자열)
                                Else

                                End If

                            End If
                        End If
                End Select

            ' Column 2 runs the same already-received check as the POS path in column 0 before
            ' doing anything else.
            Case 2

                선택된전표번호 = Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(538610)).Value

                If POS주문전표가_이미접수되었는지_확인한다_20230907(선택된전표번호) = False Then
                    Exit Sub
                End If


                ' A matching selection value goes straight to the POS call with reservation
                ' cleared. Otherwise, one of three cell matches leads to the payment path.
                If 선택된전표선택값 = StringTable.StringTable.GetString(538628) Then

                    IsReservationInProgress = False
                    _isSearchActive = True
                    Call POS_접수클릭하기_20200623()


                ElseIf Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(538634)).Value.ToString = StringTable.StringTable.GetString(538652) Or Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(538658)).Value.ToString = StringTable.StringTable.GetString(538676) Or Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(538682)).Value.ToString = StringTable.StringTable.GetString(538700) Then

                    배송구분 = ""
                    ' 배송구분 stays empty unless the row's cell matches, and it is later appended to
                    ' the update SQL.
                    If Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(538708)).Value.ToString = StringTable.StringTable.GetString(538726) Then
                        배송구분 = StringTable.StringTable.GetString(538734)
                    End If

                    ' 접수전표번호 keeps a copy of _recordId, and that copy is what the updates, logs
                    ' and traces below use.
                    _recordId = Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(538770)).Value
                    접수전표번호 = _recordId
                    로직_고객전화번호_수신자 = ""

                    ' Without a match here, the payment path does nothing further for this click.
                    If Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(538788)).Value.ToString = StringTable.StringTable.GetString(538806) Then
                        Monitoring.SessionState.SelectedCustomer = Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(538830)).Value.ToString
                        Monitoring.SessionState.SelectedAmount = Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(538852)).Value
                        ' PaymentChoice is set to 0 before the dialog opens, so closing the dialog
                        ' without choosing leaves 0 and the handler exits at the check after it.
                        Monitoring.SessionState.PaymentChoice = 0
                        로직_고객전화번호_수신자 = Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(538870)).Value.ToString

                        ' For example, if the label yields 15000 after the string-table text is
                        ' removed and SelectedAmount is 12000, IsOverLimit becomes True.
                        If Val(Replace(Me.GetOrderDateLabel().Text, StringTable.StringTable.GetString(538886), "")) > Monitoring.SessionState.SelectedAmount Then
                            Monitoring.SessionState.IsOverLimit = True
                        Else
                            Monitoring.SessionState.IsOverLimit = False
                        End If

                        ' LookupResult is cleared and then refilled from a query keyed on
                        ' _recordId, all before the modal dialog is shown.
                        Monitoring.SessionState.queryText = StringTable.StringTable.GetString(538892)
                        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(538986) & _recordId
                        Monitoring.SessionState.LookupResult = ""
                        Monitoring.SessionState.LookupResult = DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(Monitoring.SessionState.queryText)
                        ' ShowDialog blocks until the dialog closes, so PaymentChoice is read only
                        ' after the user's choice is made.
                        My.Forms.frm_카드현금으로완료.ShowDialog()

                        If Monitoring.SessionState.PaymentChoice = 0 Then
                            Exit Sub
                        End If

                        ' Choice 1 and choice 2 run the same sequence with different query text,
                        ' and only choice 1 also records the two trace entries. A value other than
                        ' 0, 1 or 2 does nothing.
                        If Monitoring.SessionState.PaymentChoice = 1 Then

                            전표문자열 = DataAccess.Connections.SqlConnections.DbConnection1.GetSqlDateTime2()
                            Monitoring.SessionState.queryText = ""
                            Monitoring.SessionState.queryText = StringTable.StringTable.GetString(539018)
                            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(539056)
                            ' The server timestamp and 배송구분 are written into the SQL text, so the
                            ' update carries the time taken just above.
                            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(539108) & 전표문자열 & StringTable.StringTable.GetString(539134) & 배송구분
                            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(539144) & 접수전표번호

                            If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(Monitoring.SessionState.queryText) <> -1 Then
                                DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(StringTable.StringTable.GetString(539176))
                            Else
                                MsgBox(StringTable.StringTable.GetString(539338), vbCritical)
                                Exit Sub
                            End If

                            DataAccess.SettingsLoader.WriteErrorLog(StringTable.StringTable.GetString(539378), StringTable.StringTable.GetString(539386), StringTable.StringTable.GetString(539412), StringTable.StringTable.GetString(539418), 접수전표번호, StringTable.StringTable.GetString(539434))
                            DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(StringTable.StringTable.GetString(539446))

                            전표배달가능문자열 = Monitoring.SessionState.SelectedCustomer & StringTable.StringTable.GetString(539608) & 로직_고객전화번호_수신자
                            ' The trace text joins the customer and the recipient phone, and both
                            ' trace calls use SelectedAmount and 접수전표번호.
                            DatabaseAudit.DatabaseLogger.TraceDebugPrimary(Monitoring.SessionState.SelectedAmount, StringTable.StringTable.GetString(539634), 접수전표번호, 전표배달가능문자열, Monitoring.SessionState.StoreName, Monitoring.SessionState.Title, StringTable.StringTable.GetString(539640))
                            DatabaseAudit.DatabaseLogger.TraceDebugSecondary(Monitoring.SessionState.SelectedAmount, StringTable.StringTable.GetString(539650), 접수전표번호, 전표배달가능문자열, Monitoring.SessionState.Title, Monitoring.SessionState.SelectedCustomer, StringTable.StringTable.GetString(539656))
                            Call 전표Push2015(전표문자열)

                        ElseIf Monitoring.SessionState.PaymentChoice = 2 Then

                            전표문자열 = DataAccess.Connections.SqlConnections.DbConnection1.GetSqlDateTime2()
                            ' This branch repeats the choice-1 update with its own query and
                            ' messages, without the trace calls.
                            Monitoring.SessionState.queryText = ""
                            Monitoring.SessionState.queryText = StringTable.StringTable.GetString(539666)
                            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(539704)
                            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(539756) & 전표문자열 & StringTable.StringTable.GetString(539782) & 배송구분
                            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(539792) & 접수전표번호

                            If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(Monitoring.SessionState.queryText) <> -1 Then
                                DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(StringTable.StringTable.GetString(539824))
                            Else
                                MsgBox(StringTable.StringTable.GetString(539986), vbCritical)
                                Exit Sub
                            End If

                            DataAccess.SettingsLoader.WriteErrorLog(StringTable.StringTable.GetString(540026), StringTable.StringTable.GetString(540034), StringTable.StringTable.GetString(540060), StringTable.StringTable.GetString(540066), 접수전표번호, StringTable.StringTable.GetString(540082))
                            DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(StringTable.StringTable.GetString(540094))
                            Call 전표Push2015(전표문자열)

                        End If
                    End If

                End If

            ' Column 14 acts only when the selection value does not sort after the threshold and
            ' CompletionMode is 1. Otherwise, the click falls through doing nothing.
            Case 14


                ' This is a string comparison, so ordering is character by character rather than
                ' numeric.
                If 선택된전표선택값 > StringTable.StringTable.GetString(540256) Then
                    Exit Sub
                End If


                If Monitoring.SessionState.CompletionMode = 1 Then

                    ' The location view is refreshed first when an address is required, before any
                    ' confirmation is shown.
                    If _isAddressRequired = True Then
                        Call 전표_배달위치보기()
                    End If

                    확인창문자열 = Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(540262)).Value.ToString
                    확인창문자열가맹점명 = Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(540280)).Value.ToString


                    ' _recordId is taken from the current row and appended as the key of whichever
                    ' update runs below.
                    _recordId = Me.GetSlipGrid().CurrentRow.Cells(StringTable.StringTable.GetString(540298)).Value


                    ' The two cell texts are compared as strings, and the result picks which
                    ' confirmation and query text are used. Both queries embed the timestamp
                    ' twice.
                    If 확인창문자열 > 확인창문자열가맹점명 Then

                        If MsgBox(StringTable.StringTable.GetString(540316), vbYesNo) = vbNo Then
                            Exit Sub
                        End If

                        전표문자열 = DataAccess.Connections.SqlConnections.DbConnection1.GetSqlDateTime2()

                        Monitoring.SessionState.queryText = ""
                        Monitoring.SessionState.queryText = StringTable.StringTable.GetString(540356)
                        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(540394)
                        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(540432) & 전표문자열 & StringTable.StringTable.GetString(540552)
                        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(540566) & 전표문자열 & StringTable.StringTable.GetString(540590)
                        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(540600) & _recordId

                        ' On success, this branch runs the follow-up statement; the other branch's
                        ' success path runs none.
                        If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(Monitoring.SessionState.queryText) <> -1 Then
                            DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(StringTable.StringTable.GetString(540632))
                        Else
                            MsgBox(StringTable.StringTable.GetString(540794), vbCritical)
                            Exit Sub
                        End If
                        DataAccess.SettingsLoader.WriteErrorLog(StringTable.StringTable.GetString(540850), StringTable.StringTable.GetString(540866), StringTable.StringTable.GetString(540886), StringTable.StringTable.GetString(540892), _recordId, StringTable.StringTable.GetString(540912))
                        DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(StringTable.StringTable.GetString(540924))
                        Call 전표Push2015(전표문자열)
                        ' After the push, 전표_접수내역다시보기_20170720 is called so the list reflects the
                        ' change.
                        Call 전표_접수내역다시보기_20170720()
                    Else
                        ' Answering No here also leaves the database untouched.
                        If MsgBox(StringTable.StringTable.GetString(541086), vbYesNo) = vbNo Then
                            Exit Sub
                        End If

                        전표문자열 = DataAccess.Connections.SqlConnections.DbConnection1.GetSqlDateTime2()

                        Monitoring.SessionState.queryText = ""
                        Monitoring.SessionState.queryText = StringTable.StringTable.GetString(541120)
                        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(541158)
                        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(541204) & 전표문자열 & StringTable.StringTable.GetString(541320)
                        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(541334) & 전표문자열 & StringTable.StringTable.GetString(541358)
                        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(541368) & _recordId

                        ' An empty success branch means only failure (-1) changes the flow, by
                        ' showing an error and exiting.
                        If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(Monitoring.SessionState.queryText) <> -1 Then
                        Else
                            MsgBox(StringTable.StringTable.GetString(541400), vbCritical)
                            Exit Sub
                        End If
                        DataAccess.SettingsLoader.WriteErrorLog(StringTable.StringTable.GetString(541456), StringTable.StringTable.GetString(541468), StringTable.StringTable.GetString(541484), StringTable.StringTable.GetString(541490), _recordId, StringTable.StringTable.GetString(541506))
                        DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(StringTable.StringTable.GetString(541518))
                        Call 전표Push2015(전표문자열)
                        Call 전표_접수내역다시보기_20170720()
                    End If

                    ' Exit Sub ends column-14 handling here, whichever confirmation was shown.
                    Exit Sub
                End If


            ' Clicks in column 1 are deliberately left without an action.
            Case 1


            Case Else


                ' Any column not listed, such as 3 or 5, only resets Mode to 0, after the earlier
                ' resets of _recordId, OrderId and IsDeliveryBlocked.
                Mode = 0

        End Select


    End Sub

End Class
End Namespace

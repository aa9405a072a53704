' Sizes and resets the customer combo box, validates two phone boxes, counts the calls that are
' currently open by category into SessionState, refreshes the card-payment statistics grid and
' saves its column widths, and clears or saves a customer's route fields. The two phone validators
' share the _invalidPhoneAttempts counter, so a failure in one box counts toward the other. The
' route fields in SessionState are cleared by 고객관리_변수_초기화 and written to cust_ko15da by
' 검색된내용을2번으로_변경저장한다. The refresh timer uses _isLoading to skip its work while it is set.
Imports Monitoring
Imports DataAccess.Connections

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While True, OnRefreshTimerTick4 returns without recomputing the card statistics.
    ''' </summary>
    Dim _isLoading As Boolean

    ''' <summary>
    ''' Widens the list only, never narrows it: the width starts at the current DropDownWidth and
    ''' grows to the widest measured item.
    ''' </summary>
    Private Sub AdjustDropDownWidth(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerComboBox.DropDown
        '콤보박스의 DropDown 이벤트에 사용
        GetCustomerComboBox().Items.Remove("")

        ' The blank entry is removed first, so it is not included in the measurement or in the
        ' item count that decides on the scrollbar allowance.
        Dim combo As ComboBox = CType(sender, ComboBox)
        Dim dropWidth As Integer = combo.DropDownWidth
        Dim g As Graphics = combo.CreateGraphics()
        Dim itemFont As Font = combo.Font
        ' A scrollbar appears only when there are more items than MaxDropDownItems, so its width
        ' is added to every item only in that case.
        Dim vertScrollBarWidth As Integer = If(combo.Items.Count > combo.MaxDropDownItems, System.Windows.Forms.SystemInformation.VerticalScrollBarWidth, 0)
        For Each s As String In CType(sender, ComboBox).Items
            Dim newWidth As Integer = CInt(g.MeasureString(s, itemFont).Width) + vertScrollBarWidth
            If dropWidth < newWidth Then
                dropWidth = newWidth
            End If
        Next
        ' The Graphics object from CreateGraphics is disposed here, before the result is assigned.
        g.Dispose()
        combo.DropDownWidth = dropWidth

    End Sub

    ''' <summary>
    ''' When the box is closed with blank or whitespace text, the placeholder is selected so that
    ''' the combo never shows an empty choice.
    ''' </summary>
    Private Sub ResetSelectionIfEmpty(ByVal sender As Object, ByVal e As EventArgs) Handles CustomerComboBox.DropDownClosed

        If GetCustomerComboBox().Text.Trim = "" Then

            HasPendingInput = True
            ' Removing before adding keeps exactly one placeholder, always at the end of the list,
            ' even after repeated closes.
            GetCustomerComboBox().Items.Remove("선택안함")

            GetCustomerComboBox().Items.Add("선택안함")


            GetCustomerComboBox().SelectedItem = "선택안함"

        End If
    End Sub


    ''' <summary>
    ''' Fills the SessionState call counters from one aggregate query over the operating day, which
    ''' runs from 06:00 to 07:00 the next morning.
    ''' </summary>
    Public Sub 현재접수건수파악(ByVal 시작일자 As String, ByVal 종료일자 As String)
        Dim conn As New SqlClient.SqlConnection
        Dim SQLdr As SqlClient.SqlDataReader = Nothing

        Dim sdate As String
        Dim Call_qDateStart As String
        Dim Call_qDateEnd As String
        Dim Call_StartDate As String
        Dim SqlText As String

        Call_qDateStart = ""

        ' On any runtime error, control jumps to the handler, which closes the reader. Counters
        ' already reset to zero stay at zero.
        On Error GoTo 오류처리

        ' Hour(Now) >= 0 always holds, so this branch is decided by hour <= 7. For example, at
        ' 03:00 with both dates equal to D, the window is D-1 06:00 to D 07:00 and Call_StartDate
        ' is D. At 10:00 the window is D 06:00 to D+1 07:00.
        If Hour(Now) >= 0 And Hour(Now) <= 7 Then
            sdate = Format(DateAdd("d", -1, 시작일자), "yyyy-MM-dd")
            Call_qDateStart = sdate & " 06:00"
            Call_qDateEnd = 종료일자 & " 07:00"

            Call_StartDate = 종료일자

        Else
            sdate = 시작일자
            Call_qDateStart = sdate & " 06:00"
            Call_qDateEnd = CStr(DateAdd("d", 1, 종료일자)) & " 07:00"
            Call_StartDate = 시작일자
        End If


        ' Each SUM(CASE...) counts the rows for one batB4 code: 500 CS, 510 TK, 520 SM, 530 KKC,
        ' 540 KM. The batB4 NOT NULL filter below makes COUNT(batB4) equal maxCount.
        SqlText = "SELECT  count(*) AS maxCount,COUNT(batB4) AS batB4,SUM(CASE WHEN batB4=500 THEN 1 ELSE 0 END)AS CS,SUM(CASE WHEN batB4=520 THEN 1 ELSE 0 END) AS SM"
        SqlText = SqlText & ",SUM(CASE WHEN batB4=510 THEN 1 ELSE 0 END)AS TK,SUM(CASE WHEN batB4=530 THEN 1 ELSE 0 END)AS KKC"


        SqlText = SqlText & ",SUM(CASE WHEN batB4=540 THEN 1 ELSE 0 END) AS KM"

        SqlText = SqlText & ",SUM(CASE WHEN batB4=560 THEN 1 ELSE 0 END)AS JJA "
        SqlText = SqlText & " FROM  " & gcINFO.TableAcpt2Car & " C"
        SqlText = SqlText & " WHERE C.batA5  >= '" & Replace(Call_qDateStart, "'", "''") & "'"
        SqlText = SqlText & " and  C.batA5 < '" & Replace(Call_qDateEnd, "'", "''") & "'"

        ' When the end date is not today's date (the first 10 characters of _currentTimeText),
        ' only BatOk = 0 rows count. For today, rows that are not finished also count.
        If Mid(_currentTimeText, 1, 10) <> 종료일자 Then
            SqlText = SqlText & " AND BatOk = 0"
        Else
            SqlText = SqlText & " AND (End_state  <> '완료' OR BatOk = 0)"
        End If

        ' CallKind "9" requires both batB2 and batB3 to be non-empty. Any other kind filters batZ7
        ' on that exact value.
        If SessionState.CallKind = "9" Then
            SqlText = SqlText & " and (batB2 <> '' and batB3 <> '')"
        Else
            SqlText = SqlText & "and (batZ7 = '" & Replace(SessionState.CallKind, "'", "''") & "')"
        End If

        SqlText = SqlText & " and batA6 <> '6666'"

        SqlText = SqlText & " and batB4 is NOT NULL"

        ' Only codes 1 to 599 are kept, and 560 is excluded even though a JJA column is selected
        ' for it.
        SqlText = SqlText & " and batB4 between 1 AND 599 "
        SqlText = SqlText & " and ( batB4 <> 560 ) "

        SqlText = SqlText & "  AND  C.batA6 >= '" & Replace(Call_StartDate, "'", "''") & "'"
        SqlText = SqlText & "  AND  C.batA6 <= '" & Replace(종료일자, "'", "''") & "'"
        ' Accepts received or dispatched calls, and completed calls only if batA8 is at or after
        ' the window start.
        SqlText = SqlText & " AND  ( C.batA7 = '접수'"
        SqlText = SqlText & "  OR  C.batA7 = '배차'"
        SqlText = SqlText & "  OR "
        SqlText = SqlText & "  (C.batA7 = '완료' AND C.batA8 >='" & Replace(Call_qDateStart, "'", "''") & "')"
        SqlText = SqlText & " )  "
        SqlText = SqlText & " and RiderCode1 <> '9999' "

        ' The company and rider filter applies only to single-day ranges. This always holds in the
        ' early-hours branch, because Call_StartDate is set to the end date there.
        If Call_StartDate = 종료일자 Then
            If aComCode <> "" Then
                If aRiderCode <> "" Then
                    SqlText = SqlText & " AND (batA1 = '" & Replace(aComCode, "'", "''") & "' OR batA23='" & Replace(aRiderCode, "'", "''") & "')"
                Else
                    SqlText = SqlText & " AND (batA1 = '" & Replace(aComCode, "'", "''") & "'  )"
                End If
            End If
        End If


        DB_로그인_확인한다23()

        SessionState.ReceivedCount = GetCount

        ' The counters are zeroed before the read, so a query that fails or returns no row leaves
        ' them at 0 and not at stale values.
        SessionState.TotalCallCount = 0
        SessionState.DirectCallCount = 0
        SessionState.CallCount3 = 0
        SessionState.CallCount4 = 0
        SessionState.CallCount5 = 0
        SessionState.KkcCallCount = 0
        SessionState.SmCallCount = 0
        SessionState.TkCallCount = 0
        SessionState.HeadOfficeCallCount = 0
        SessionState.CsCallCount = 0

        SqlConnections.Database.GetReader(conn, SqlText, SQLdr)

        ' The aggregate query without GROUP BY returns one row, so this loop runs once.
        Do While SQLdr.Read
            SessionState.TotalCallCount = CLng(SQLdr!maxCount) 'Server 전체콜
            SessionState.HeadOfficeCallCount = CLng(SQLdr!batB4) '본사직
            SessionState.CsCallCount = CLng(SQLdr!CS)
            SessionState.SmCallCount = CLng(SQLdr!SM)
            SessionState.TkCallCount = CLng(SQLdr!TK)
            SessionState.KkcCallCount = CLng(SQLdr!KKC)
        Loop

        SqlConnections.Database.CloseReader(conn, SQLdr)

        ' The direct-call count copies the head-office count, which is COUNT(batB4) from the
        ' query.
        SessionState.DirectCallCount = SessionState.HeadOfficeCallCount

        Exit Sub

오류처리:
        SqlConnections.Database.CloseReader(conn, SQLdr)
    End Sub

    Private Sub OnGridCellSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

    Private Sub OnColumnWidthChanged2(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles ItemsGrid.ColumnWidthChanged

        ' The new width is recorded in _cardGridColumnWidths at the column's index before the
        ' whole set is saved, so the saved sizes include this change.
        _cardGridColumnWidths(e.Column.Index) = ItemsGrid().Columns(e.Column.Index).Width


        Grid카드결제내역size저장하기()
    End Sub

    Private Sub OnRefreshTimerTick4(ByVal sender As Object, ByVal e As EventArgs)
        If _isLoading = True Then Exit Sub
        결제내역_카드_한달_통계내역보기_()
        일자별_카드사용_통계리스트()

    End Sub

    Public Sub 카드결재내역조회하기()
        결제내역_카드_한달_통계내역보기_()
        일자별_카드사용_통계리스트()
        ' The saved column sizes are applied after both statistics lists are reloaded, and the
        ' display order is fixed after that.
        dbg카드결제내역size조정()

        ItemsGrid().Columns("인수증번호").DisplayIndex = 2
        ItemsGrid().Columns("승인일시").DisplayIndex = 3
        ItemsGrid().Columns("구분").DisplayIndex = 4
    End Sub
    Private Sub OnGridCellActivated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)


    End Sub


    Private Sub OnPickDoubleClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' The flag is set before the selection routine runs, so that routine sees it.
        BookmarkMatched = 1

        DbG동선택후_지명_더블클릭선택()


    End Sub


    Private Sub OnFirstVisitAlert(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Runs at most once per form instance because of _alertShown, and only when no customer is
        ' loaded (_customerId = 0).
        If _alertShown = False And _customerId = 0 Then
            _alertShown = True
            MsgBox("리포트발행후 수정바랍니다")
            고객관리_항목초기화하기()
        End If

    End Sub
    ''' <summary>
    ''' Validating gets plain EventArgs here, so the focus is moved back but leaving the box is not
    ''' cancelled.
    ''' </summary>
    Private Sub OnPhoneFieldValidating(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContactPhoneBox.Validating

        ' Only an exactly empty string skips the check. The second phone box trims the text first.
        If GetContactPhoneBox().Text = "" Then
            Exit Sub
        End If

        If 전화번호_글자수_오류확인(GetContactPhoneBox().Text) = False Then
            _invalidPhoneAttempts = _invalidPhoneAttempts + 1
            ' The first bad entry warns and refocuses, and the second clears the box and resets
            ' the counter. The counter is not reset after a valid entry.
            If _invalidPhoneAttempts > 1 Then
                _invalidPhoneAttempts = 0
                GetContactPhoneBox().Text = ""
            Else
                MsgBox("전화번호 글자수가 틀립니다", MsgBoxStyle.Critical)
                GetContactPhoneBox().Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub OnSecondPhoneFieldValidating(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerPhoneBox.Validating

        If GetCustomerPhoneBox().Text.Trim = "" Then
            Exit Sub
        End If


        If 전화번호_글자수_오류확인(GetCustomerPhoneBox().Text) = False Then
            _invalidPhoneAttempts = _invalidPhoneAttempts + 1
            ' Shares _invalidPhoneAttempts with the contact phone box, so one failure there
            ' followed by one here clears this box without a warning.
            If _invalidPhoneAttempts > 1 Then
                _invalidPhoneAttempts = 0
                GetCustomerPhoneBox().Text = ""
            Else
                MsgBox("전화번호 글자수가 틀립니다", MsgBoxStyle.Critical)
                GetCustomerPhoneBox().Focus()
            End If

            Exit Sub
        End If
    End Sub

    Public Sub 요금제_고정요금제인경우_요금표시()
        SessionState.DisplayedFare = SessionState.FixedFare
    End Sub

    Private Sub OnFormLoadNoop(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Hides summary panel 6 and blanks the coordinates and the origin, destination, waypoint and
    ''' agent-branch fields, which are later read when a record is saved.
    ''' </summary>
    Public Sub 고객관리_변수_초기화()
        GetSummaryPanel6().Visible = False
        SessionState.StartLatitude = "" '출발위도
        SessionState.StartLongitude = "" '출발경도

        SessionState.EndLatitude = "" '도착위도
        SessionState.EndLongitude = "" '도착경도

        SessionState.Origin1 = "" '출발지1
        SessionState.Origin2 = "" '출발지2
        SessionState.Origin3 = "" '출발지3
        SessionState.Destination1 = "" '도착지1
        SessionState.Destination2 = "" '도착지2
        SessionState.Destination3 = "" '도착지3

        SessionState.Waypoint1 = "" '경유지1
        SessionState.Waypoint2 = "" '경유지2
        SessionState.Waypoint3 = "" '경유지3
        SessionState.Waypoint4 = "" '경유지4

        SessionState.ExtraWaypoint1 = ""
        SessionState.AgentBranchName1 = "" '대행지점상사명1
        SessionState.AgentBranchName2 = "" '대행지점상사명2
        SessionState.AgentBranchName3 = "" '대행지점상사명3
        SessionState.AgentBranchName4 = "" '대행지점상사명4
        SessionState.Waypoint5 = "" '경유지5
        SessionState.ExtraWaypoint2 = ""
    End Sub


    ''' <summary>
    ''' Moves the customer's row in cust_ko15da from state '1' to '2' and copies the route fields
    ''' from SessionState. A second call matches no row, because a0 is no longer '1'.
    ''' </summary>
    Public Sub 검색된내용을2번으로_변경저장한다()

        Dim SqlText As Object

        ' With Resume Next, errors while building or running the statement are ignored, and only a
        ' -1 result from ExecuteSQL is reported.
        On Error Resume Next

        SqlText = ""


        SqlText = SqlText & (" UPDATE cust_ko15da ")
        SqlText = SqlText & (" Set ")
        SqlText = SqlText & ("  a0 = '2' ")

        SqlText = SqlText & ("  ,a1 = '" & Replace(SessionState.Destination1, "'", "''") & "'")
        SqlText = SqlText & ("  ,a2 = '" & Replace(SessionState.Destination2, "'", "''") & "'")
        SqlText = SqlText & ("  ,a3 = '" & Replace(SessionState.Destination3, "'", "''") & "'")
        SqlText = SqlText & ("  ,a4 = '" & Replace(SessionState.Waypoint1, "'", "''") & "'")
        SqlText = SqlText & ("  ,a5 = '" & Replace(SessionState.Waypoint2, "'", "''") & "'")
        SqlText = SqlText & ("  ,a6 = '" & Replace(SessionState.Waypoint3, "'", "''") & "'")
        SqlText = SqlText & ("  ,a7 = '" & Replace(SessionState.ExtraWaypoint3, "'", "''") & "'")
        SqlText = SqlText & ("  ,a8 = ''")
        SqlText = SqlText & ("  ,a9 = '" & Replace(SessionState.ExtraWaypoint1, "'", "''") & "'")
        SqlText = SqlText & ("  ,a10 = '" & Replace(SessionState.AgentBranchName1, "'", "''") & "'")
        SqlText = SqlText & ("  ,a11 = '" & Replace(SessionState.AgentBranchName2, "'", "''") & "'")
        SqlText = SqlText & ("  ,a12 = '" & Replace(SessionState.AgentBranchName4, "'", "''") & "'")
        SqlText = SqlText & ("  ,a13 = '" & Replace(SessionState.Waypoint5, "'", "''") & "'")
        SqlText = SqlText & ("  ,a14 = '" & Replace(SessionState.EmployeeCode, "'", "''") & "'")
        SqlText = SqlText & ("  ,a15 = '" & Replace(SessionState.Title, "'", "''") & "'")
        SqlText = SqlText & ("  ,a16 = '" & Replace(SessionState.BranchCode, "'", "''") & "'")
        ' _customerId is inserted without quote escaping, and the same value is used as the row
        ' key in the WHERE clause.
        SqlText = SqlText & ("  ,a17 = '" & _customerId & "'")

        SqlText = SqlText & (" WHERE ")
        SqlText = SqlText & ("  (")
        SqlText = SqlText & ("  code = '" & _customerId & "' ")
        SqlText = SqlText & ("  and a0 = '1'")
        SqlText = SqlText & ("  )")


        If SqlConnections.Database.ExecuteSQL(SqlText) = -1 Then
            MsgBox("수정과정에서 오류가 발생했습니다", MsgBoxStyle.Critical)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Sets the customer view mode. Panels are hidden only in phone input mode 1, when the border
    ''' panel is hidden and the preview browser is showing.
    ''' </summary>
    Public Sub 고객관리_보이기_지도끄기_지도검색준비()
        SessionState.CustomerViewMode = 1

        If _phoneInputMode = 1 Then
            If GetBorderPanel().Visible = True Then

            Else
                If PreviewBrowser.Visible = True Then
                    GetProductPanel().Visible = False
                    PreviewBrowser.Visible = False
                    GetHeaderPanel3().Visible = False
                End If
            End If
        End If
    End Sub

End Class
End Namespace

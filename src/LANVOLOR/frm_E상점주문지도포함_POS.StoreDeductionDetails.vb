' Adds deduction-history, map and closing behaviour to the POS order form. The history routine
' turns one selected date into a start/end range and builds SQL in the shared
' SessionState.queryText. It filters by branch code or by shop name depending on
' Initializer.SecondCount, then binds and styles the grid. A helper matches typed place text
' against the dong names in the customer combo box, and another shows an embedded map browser. On
' shutdown, FormClosing may cancel the close after a logout prompt, and FormClosed then releases
' the connections.
Imports Monitoring
Imports Bootstrap
Imports DataAccess
Imports DataAccess.Connections
Imports ApplicationExit

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Filled by GetDatatable together with _deductionAdapter and bound directly to the history
    ''' grid.
    ''' </summary>
    Dim _orderTable As DataTable
    Dim _deductionAdapter As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Set once the user confirms logout, so a later FormClosing in the same session skips the
    ''' prompt.
    ''' </summary>
    Dim _discardConfirmed As Boolean

#Disable Warning BC42105 ' Function에서 값을 반환할 수 없기 때문에 함수에서 'Return <식>'을 사용할 수 없습니다.

    ''' <summary>
    ''' Shows the records for one selected date in the history grid. It returns without touching the
    ''' grid when there is no title or the query fails.
    ''' </summary>
    Public Sub 상점_차감상세내역보기(ByVal S_선택일자 As String)
        Dim idx As Integer

        Dim S_연결된접수일 As String
        Dim dt_To_date As Date
        Dim dt_From_date As Date
        Dim i_Diff As Integer

        ' From here a failing statement, such as converting an unparsable date string, is skipped
        ' and execution continues with the next line.
        On Error Resume Next

        '고객번호, 상호, 일자 입력한 후 조회하면 정산내역 보여주기
        If SessionState.Title = "" Then

            Exit Sub
        End If

        S_연결된접수일 = S_선택일자

        ' Both bounds come from the same selected string, so the range handed to the date
        ' calculation starts and ends on that day.
        dt_To_date = S_연결된접수일
        dt_From_date = S_연결된접수일

        i_Diff = DateDiff(DateInterval.Day, dt_To_date, dt_From_date)

        '차감내역조회일자가 31일 초과시 경고메세지 표시
        If i_Diff > 31 Then
            MsgBox("조회 기간은 31일을 넘을 수 없습니다.", vbCritical)
            dt_From_date = DateAdd("d", 1, dt_To_date)
        Else

        End If

        Dim S_시작년월일 As String = ""
        Dim S_종료년월일 As String = ""

        ' Produces the start and end strings that the query compares with style 120 (yyyy-mm-dd
        ' hh:mi:ss).
        Call P시작종료일자계산하기(dt_To_date, dt_From_date, S_시작년월일, S_종료년월일)

        On Error Resume Next
        ' When SecondCount is 1 the rows are filtered by jisa_code; otherwise they are filtered by
        ' the 상호 column. The select lists differ only in their second column.
        If Initializer.SecondCount = 1 Then

            SessionState.queryText = ""

            SessionState.queryText = " SELECT ISNULL(CONVERT(CHAR(4),jisa_code),'') AS 지사코드,"
            SessionState.queryText = SessionState.queryText & " ISNULL(CONVERT(CHAR(10),manager),'') AS 지사명, " & vbCrLf
            SessionState.queryText = SessionState.queryText & "  ISNULL(CONVERT(CHAR(10),code_name),'') AS 구분,"
            SessionState.queryText = SessionState.queryText & " ISNULL(CONVERT(CHAR(10),a.경유지점),'') AS 경유지점, "
            SessionState.queryText = SessionState.queryText & " ISNULL(CONVERT(CHAR(10),a.차량번호),'') AS 차량번호, "
            SessionState.queryText = SessionState.queryText & " ISNULL(CONVERT(CHAR(10),a.적립금),'') AS 적립금, "
            SessionState.queryText = SessionState.queryText & " ISNULL(CONVERT(CHAR(10),a.전화번호),'') AS 전화번호, "
            SessionState.queryText = SessionState.queryText & " a.상세사유, "
            SessionState.queryText = SessionState.queryText & " a.일자"
            SessionState.queryText = SessionState.queryText & " FROM " & vbCrLf
            SessionState.queryText = SessionState.queryText & "  ("
            SessionState.queryText = SessionState.queryText & " 적립금, A.사번,"
            SessionState.queryText = SessionState.queryText & " A.성명, A.부서, A.직급, CONVERT(CHAR(13), NULL, A.전화번호"
            SessionState.queryText = SessionState.queryText & ") AS A"
            ' Single quotes in the title are doubled so the value stays inside the SQL string
            ' literal.
            SessionState.queryText = SessionState.queryText & " WHERE jisa_code='" & SessionState.Title.Replace("'", "''") & "'"
            SessionState.queryText = SessionState.queryText & " AND 배차시간 BETWEEN Convert(datetime, '" & S_시작년월일 & "',120) AND Convert(datetime, '" & S_종료년월일 & "',120)"

        Else

            SessionState.queryText = ""

            SessionState.queryText = " SELECT ISNULL(CONVERT(CHAR(4),jisa_code),'') AS 지사코드,"
            SessionState.queryText = SessionState.queryText & " ISNULL(CONVERT(CHAR(10),상호),'') AS 지점, "
            SessionState.queryText = SessionState.queryText & "  ISNULL(CONVERT(CHAR(10),code_name),'') AS 구분,"
            SessionState.queryText = SessionState.queryText & " ISNULL(CONVERT(CHAR(10),a.경유지점),'') AS 경유지점, "
            SessionState.queryText = SessionState.queryText & " ISNULL(CONVERT(CHAR(10),a.차량번호),'') AS 차량번호, "
            SessionState.queryText = SessionState.queryText & " ISNULL(CONVERT(CHAR(10),a.적립금),'') AS 적립금, "
            SessionState.queryText = SessionState.queryText & " ISNULL(CONVERT(CHAR(10),a.전화번호),'') AS 전화번호, "
            SessionState.queryText = SessionState.queryText & " a.상세사유, "
            SessionState.queryText = SessionState.queryText & " a.일자"
            SessionState.queryText = SessionState.queryText & " FROM " & vbCrLf
            SessionState.queryText = SessionState.queryText & "  ("
            SessionState.queryText = SessionState.queryText & " 적립금, A.사번,"
            SessionState.queryText = SessionState.queryText & " A.성명, A.부서, A.직급, CONVERT(CHAR(13), NULL, A.전화번호"
            SessionState.queryText = SessionState.queryText & ") AS A"
            SessionState.queryText = SessionState.queryText & " WHERE 상호='" & SessionState.Title.Replace("'", "''") & "'"
            SessionState.queryText = SessionState.queryText & " AND 배차시간 BETWEEN Convert(datetime, '" & S_시작년월일 & "',120) AND Convert(datetime, '" & S_종료년월일 & "',120)"

        End If

        ' Appended after either branch so that rows always come back in ascending 일자 order.
        SessionState.queryText = SessionState.queryText & " ORDER BY 일자 ASC "

        If SqlConnections.Database.GetDatatable(SessionState.queryText, _deductionAdapter, _orderTable) = False Then
            Exit Sub
        End If

        GetHistoryGrid().DataSource = _orderTable

        idx = GetHistoryGrid().RowCount

        ' An empty result keeps the new binding but skips all column styling.
        If idx < 1 Then

        Else

            ' The thousands format applies only to numeric cell values; for example, 1234567
            ' displays as 1,234,567.
            GetHistoryGrid().Columns(3).DefaultCellStyle.Format = "##,##0"
            GetHistoryGrid().Columns(4).DefaultCellStyle.Format = "##,##0"
            GetHistoryGrid().Columns(5).DefaultCellStyle.Format = "##,##0"

            GetHistoryGrid().Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            GetHistoryGrid().Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            GetHistoryGrid().Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Dim i_r As Integer = 0
            Dim i_c As Integer = 0

            Dim idx_row As Integer = 0
            Dim idx_col As Integer = 0

            GetHistoryGrid().Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            If Initializer.SecondCount = 1 Then
                For idx_row = 0 To idx - 1

                    ' CHAR(10) values are padded with spaces, so "0         " must be trimmed
                    ' before it compares equal to "0". Convert.ToString turns DBNull into "", so
                    ' null cells are never highlighted.
                    If Convert.ToString(GetHistoryGrid().Rows(idx_row).Cells(3).Value).Trim() = "0" Then
                        For idx_col = 0 To GetHistoryGrid().ColumnCount - 1

                            GetHistoryGrid().Rows(idx_row).Cells(idx_col).Style.BackColor = Color.Yellow

                        Next
                    End If
                Next

            End If


            GetHistoryGrid().Columns(0).Width = 100
            GetHistoryGrid().Columns(1).Width = 120
            GetHistoryGrid().Columns(2).Width = 70
            GetHistoryGrid().Columns(3).Width = 100
            GetHistoryGrid().Columns(4).Width = 100
            GetHistoryGrid().Columns(5).Width = 300

            ' Clears the default selection so that no row appears selected after binding.
            GetHistoryGrid().ClearSelection()

        End If
    End Sub

    ''' <summary>
    ''' Puts the form in address-search mode 1 and shows the map panel on top. The browser is then
    ''' pointed at the local map page.
    ''' </summary>
    Public Sub 고객관리_지도검색창_열기()
        SessionState.AddressSearchMode = 1
        MapHostPanel.Visible = True
        MapHostPanel.BringToFront()

        Dim S_결제지점 As String = ""

        MapBrowser.ScrollBarsEnabled = False

        ' The address parameter is an empty string encoded with the system default encoding. The
        ' browser's current width and height are passed so the page can size itself to the
        ' control.
        MapBrowser.Navigate("http://127.0.0.1/gps?addr=" & System.Web.HttpUtility.UrlEncode(S_결제지점.Trim, System.Text.Encoding.Default) & "&w=" & MapBrowser.Width & "&h=" & MapBrowser.Height)

        MapBrowser.Visible = True
    End Sub

    ''' <summary>
    ''' Looks for the first combo box item that starts with the given text. On a match it writes the
    ''' item to both DongName and S_배달가능동; with no match, the ByRef output is left unchanged.
    ''' </summary>
    Public Sub POS_등록된_동이름존재여부_동이생략된경우_확인(ByVal S_비교문자 As String, ByRef S_배달가능동 As String)
        Dim i_결과 As Integer
        Dim S_목적배차지 As String
        Dim S_선택된동 As String

        If GetCustomerComboBox().Items.Count > 0 And S_비교문자.Trim.Length > 0 Then

            '받는곳이 회차지 인경우에는 회차지만 연관시키기
            If S_비교문자 = "강북구" Then S_비교문자 = "우이동"
            S_목적배차지 = SessionState.Title

            If S_목적배차지 = "회차지" Then

                Select Case S_비교문자
                    ' Only under the 회차지 title are these district and dong names folded into the
                    ' single entry 회차지.
                    Case "남동구", "부평구", "간석동", "부개동", "구월동", "도화동", "주안동", "과천시", "중화동"
                        S_비교문자 = "회차지"

                End Select
            Else

            End If

            '매칭되는동 찾기
            For i_결과 = 0 To GetCustomerComboBox().Items.Count - 1

                If GetCustomerComboBox().Items(i_결과).IndexOf(S_비교문자) = 0 Then
                    ' One-character input is accepted only when the item, with every 구 removed, is
                    ' that one character or two characters ending in 동, 로 or 리. For example, "중"
                    ' matches "중동" but not "중앙동", and in that case the search moves on to the next
                    ' item.
                    If S_비교문자.Length = 1 Then

                        S_선택된동 = GetCustomerComboBox().Items(i_결과)
                        S_선택된동 = S_선택된동.Replace("구", "")

                        '한글자인 경우에는 아래와 같이 진행
                        '배달가능경우 어떠한 동인지 알려준다.
                        If S_선택된동.Length = 1 Then
                            DongName = GetCustomerComboBox().Items(i_결과)
                            S_배달가능동 = DongName
                            Exit Sub
                        ElseIf S_선택된동.Length = 2 Then
                            If Mid(S_선택된동, 2, 1) = "동" Or Mid(S_선택된동, 2, 1) = "로" Or Mid(S_선택된동, 2, 1) = "리" Then
                                DongName = GetCustomerComboBox().Items(i_결과)
                                S_배달가능동 = DongName
                                Exit Sub
                            End If
                        End If

                    Else
                        '1글자가 아닌 2글자 이상인경우 같아도 '동'이라는 단어가 붙기때문에 길이가 틀림.
                        If GetCustomerComboBox().Items(i_결과).Trim.Length = S_비교문자.Length Then
                            DongName = S_비교문자
                            S_배달가능동 = DongName
                        Else
                            DongName = GetCustomerComboBox().Items(i_결과)
                            S_배달가능동 = DongName
                        End If
                        Exit Sub
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then

        Else

        End If

        ' The prompt is skipped once clearing is done or logout has already been confirmed.
        If SessionState.bFMS_ClearDone Or _discardConfirmed Then

        Else
            ' 종료시
            If MsgBox("로그아웃 하시겠습니까?", vbYesNo, "로그아웃") = MsgBoxResult.Yes Then
                ' A Yes answer deletes the local database file in the application folder before
                ' closing continues.
                System.IO.File.Delete(My.Application.Info.DirectoryPath & "\samsu.mdb")

                _discardConfirmed = True
            Else
                _discardConfirmed = False
                ' A No answer cancels the close and returns before the settings entry below is
                ' saved.
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' The _appExiting flag suppresses the save for a single close and is reset here; otherwise
        ' the title and branch code are saved with 5.
        If _appExiting Then
            _appExiting = False
        Else
            Call SettingsLoader.SaveEntry(SessionState.Title, SessionState.BranchCode, 5)
        End If

    End Sub

    ''' <summary>
    ''' Runs only after FormClosing has let the close go ahead. It closes every connection when a
    ''' manager exists, then always calls the release routine.
    ''' </summary>
    Private Sub HandleFormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        If SessionState.ConnectionManager Is Nothing Then

        Else
            SessionState.ConnectionManager.CloseAll()
        End If

        ValueConverter.fbs_Release_Remove()
    End Sub
End Class
End Namespace

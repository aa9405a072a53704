' Builds a quarterly summary of card slip totals for the chosen year on a WinForms form. Load
' fills the year list with the previous and current year. The query button works only while the
' warning box is ticked, and it walks the four quarter checkboxes in order. For each ticked
' quarter that has begun, it clamps the range to yesterday, calls the lookup method, and copies
' the counts and amounts that method leaves in four class fields into a new grid row. Because
' those fields are shared output, each row must be filled right after its own lookup call, and a
' yellow grand-total row closes the grid.
Imports System.Data.SqlClient
Imports DataAccess.Connections
Imports Monitoring
Namespace LANVOLOR
Public Class Frm_KOvan통합관리

    '0. 변수 및 개체선언
    Dim v_시작일자 As String = ""
    Dim da_papw As System.Data.SqlClient.SqlDataAdapter
    Dim dt_papw As DataTable

    Dim da_S00 As System.Data.SqlClient.SqlDataAdapter
    Dim dt_S00 As DataTable

    Dim da_S03 As System.Data.SqlClient.SqlDataAdapter
    Dim dt_S03 As DataTable


    ''' <summary>
    ''' Output of the last 해당_일자_카드전표_내역보기 call. That method zeroes and then sets all four fields,
    ''' and the click handler reads them straight afterwards.
    ''' </summary>
    Dim v_카드사용액 As Long = 0
    Dim v_카드건수 As Long = 0
    Dim v_직접입력액 As Long = 0
    Dim v_직접입력건수 As Long = 0

    ''' <summary>
    ''' v_row counts the rows written so far. Each row is added by setting RowCount to v_row and
    ''' filling index v_row - 1, so the first row written on a click sets RowCount to 1 and drops
    ''' the rows from the previous query.
    ''' </summary>
    Private Sub btn분기별검색_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QueryButton.Click
        Dim v_row As Integer = 0
        Me.Cursor = Cursors.WaitCursor

        Dim v_합계건수 As Long = 0
        Dim v_합계금액 As Long = 0
        Dim v_직접건수 As Long = 0
        Dim v_직접금액 As Long = 0
        Dim v_시작일자 As String = ""
        Dim v_종료일자 As String = ""
        Dim v_오늘일자 As String = ""

        ' Yesterday, in the same "yyyy년MM월dd일" shape as the quarter bounds. Every part is
        ' zero-padded and fixed width, so plain string comparison orders these values like dates.
        v_오늘일자 = Format(DateAdd("D", -1, Now), "yyyy년MM월dd일")
        v_오늘일자 = Replace(v_오늘일자, "일자", "")

        If Quarter1Check.Checked = True Then
            v_시작일자 = YearComboBox.Text & "년01월01일"
            v_종료일자 = YearComboBox.Text & "년03월31일"
            ' Keeps the range from running past yesterday. If the previous year is chosen,
            ' yesterday's string sorts after every quarter end of that year, so nothing is
            ' clamped.
            If v_종료일자 > v_오늘일자 Then
                v_종료일자 = v_오늘일자
            End If

            ' The empty branch skips a quarter whose start sorts after its clamped end, because
            ' that quarter has not begun. Example: if yesterday falls in February of the chosen
            ' year, quarter 1 ends at yesterday, and quarter 2 starts at 04월01일, which sorts after
            ' that end, so quarter 2 gets no row.
            If v_시작일자 > v_종료일자 Then
            Else
                v_row = v_row + 1
                StatementGrid.RowCount = v_row

                ' This call must come before the cell writes below, since it sets the four class
                ' fields they read.
                Call 해당_일자_카드전표_내역보기(v_시작일자, v_종료일자)

                StatementGrid.Rows(v_row - 1).Cells(0).Value = YearComboBox.Text & "년 1분기"
                StatementGrid.Rows(v_row - 1).Cells(1).Value = v_카드건수
                StatementGrid.Rows(v_row - 1).Cells(2).Value = v_카드사용액
                StatementGrid.Rows(v_row - 1).Cells(3).Value = v_직접입력건수
                StatementGrid.Rows(v_row - 1).Cells(4).Value = v_직접입력액
                ' Columns 1 to 4 hold card count, card amount, direct count and direct amount, and
                ' column 5 is the two amounts added.
                StatementGrid.Rows(v_row - 1).Cells(5).Value = v_직접입력액 + v_카드사용액

                ' Running totals for the grand-total row. Only quarters that got a row add to
                ' them.
                v_합계건수 = v_합계건수 + v_카드건수
                v_합계금액 = v_합계금액 + v_카드사용액
                v_직접건수 = v_직접건수 + v_직접입력건수
                v_직접금액 = v_직접금액 + v_직접입력액

            End If
        End If

        ' Quarters 2 to 4 repeat the quarter 1 steps with their own month bounds. Rows come out in
        ' quarter order with no gaps, because v_row grows only for quarters that run.
        If Quarter2Check.Checked = True Then
            v_시작일자 = YearComboBox.Text & "년04월01일"
            v_종료일자 = YearComboBox.Text & "년06월30일"
            If v_종료일자 > v_오늘일자 Then
                v_종료일자 = v_오늘일자
            End If
            If v_시작일자 > v_종료일자 Then
            Else
                v_row = v_row + 1
                StatementGrid.RowCount = v_row

                Call 해당_일자_카드전표_내역보기(v_시작일자, v_종료일자)

                StatementGrid.Rows(v_row - 1).Cells(0).Value = YearComboBox.Text & "년 2분기"
                StatementGrid.Rows(v_row - 1).Cells(1).Value = v_카드건수
                StatementGrid.Rows(v_row - 1).Cells(2).Value = v_카드사용액
                StatementGrid.Rows(v_row - 1).Cells(3).Value = v_직접입력건수
                StatementGrid.Rows(v_row - 1).Cells(4).Value = v_직접입력액
                StatementGrid.Rows(v_row - 1).Cells(5).Value = v_직접입력액 + v_카드사용액

                v_합계건수 = v_합계건수 + v_카드건수
                v_합계금액 = v_합계금액 + v_카드사용액
                v_직접건수 = v_직접건수 + v_직접입력건수
                v_직접금액 = v_직접금액 + v_직접입력액

            End If
        End If

        If Quarter3Check.Checked = True Then
            v_시작일자 = YearComboBox.Text & "년07월01일"
            v_종료일자 = YearComboBox.Text & "년09월30일"
            If v_종료일자 > v_오늘일자 Then
                v_종료일자 = v_오늘일자
            End If
            If v_시작일자 > v_종료일자 Then
            Else
                v_row = v_row + 1
                StatementGrid.RowCount = v_row

                Call 해당_일자_카드전표_내역보기(v_시작일자, v_종료일자)

                StatementGrid.Rows(v_row - 1).Cells(0).Value = YearComboBox.Text & "년 3분기"
                StatementGrid.Rows(v_row - 1).Cells(1).Value = v_카드건수
                StatementGrid.Rows(v_row - 1).Cells(2).Value = v_카드사용액
                StatementGrid.Rows(v_row - 1).Cells(3).Value = v_직접입력건수
                StatementGrid.Rows(v_row - 1).Cells(4).Value = v_직접입력액
                StatementGrid.Rows(v_row - 1).Cells(5).Value = v_직접입력액 + v_카드사용액

                v_합계건수 = v_합계건수 + v_카드건수
                v_합계금액 = v_합계금액 + v_카드사용액
                v_직접건수 = v_직접건수 + v_직접입력건수
                v_직접금액 = v_직접금액 + v_직접입력액

            End If
        End If

        If Quarter4Check.Checked = True Then
            v_시작일자 = YearComboBox.Text & "년10월01일"
            v_종료일자 = YearComboBox.Text & "년12월31일"
            If v_종료일자 > v_오늘일자 Then
                v_종료일자 = v_오늘일자
            End If
            If v_시작일자 > v_종료일자 Then
            Else
                v_row = v_row + 1
                StatementGrid.RowCount = v_row

                Call 해당_일자_카드전표_내역보기(v_시작일자, v_종료일자)

                StatementGrid.Rows(v_row - 1).Cells(0).Value = YearComboBox.Text & "년 4분기"
                StatementGrid.Rows(v_row - 1).Cells(1).Value = v_카드건수
                StatementGrid.Rows(v_row - 1).Cells(2).Value = v_카드사용액
                StatementGrid.Rows(v_row - 1).Cells(3).Value = v_직접입력건수
                StatementGrid.Rows(v_row - 1).Cells(4).Value = v_직접입력액
                StatementGrid.Rows(v_row - 1).Cells(5).Value = v_직접입력액 + v_카드사용액

                v_합계건수 = v_합계건수 + v_카드건수
                v_합계금액 = v_합계금액 + v_카드사용액
                v_직접건수 = v_직접건수 + v_직접입력건수
                v_직접금액 = v_직접금액 + v_직접입력액
            End If
        End If


        StatementGrid.ClearSelection()

        ' The total row is always appended. If no quarter was ticked or every quarter was skipped,
        ' it is the only row and shows zeros.
        v_row = v_row + 1
        StatementGrid.RowCount = v_row

        StatementGrid.Rows(v_row - 1).Cells(0).Value = "총합계액"
        StatementGrid.Rows(v_row - 1).Cells(1).Value = v_합계건수
        StatementGrid.Rows(v_row - 1).Cells(2).Value = v_합계금액
        StatementGrid.Rows(v_row - 1).Cells(3).Value = v_직접건수
        StatementGrid.Rows(v_row - 1).Cells(4).Value = v_직접금액
        ' Uses the same column layout as the quarter rows, built from the summed counters.
        StatementGrid.Rows(v_row - 1).Cells(5).Value = v_직접금액 + v_합계금액

        StatementGrid.Rows(v_row - 1).Cells(0).Style.BackColor = Color.Yellow
        StatementGrid.Rows(v_row - 1).Cells(1).Style.BackColor = Color.Yellow
        StatementGrid.Rows(v_row - 1).Cells(2).Style.BackColor = Color.Yellow
        StatementGrid.Rows(v_row - 1).Cells(3).Style.BackColor = Color.Yellow
        StatementGrid.Rows(v_row - 1).Cells(4).Style.BackColor = Color.Yellow
        StatementGrid.Rows(v_row - 1).Cells(5).Style.BackColor = Color.Yellow

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub chk주의내용_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WarningCheck.CheckedChanged
        ' The query is allowed only while the warning box is ticked, and unticking it disables the
        ' button again.
        If WarningCheck.Checked = True Then
            QueryButton.Enabled = True
        Else
            QueryButton.Enabled = False
        End If
        '검색을 허용 함 
    End Sub

    Private Sub Lab안내4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuidanceLabel4.Click

    End Sub

    ''' <summary>
    ''' In a year Y the list holds Y-1 and Y, with Y preselected, so only those two years can be
    ''' queried.
    ''' </summary>
    Private Sub Frm_KOvan통합관리_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nowyear = 0
        YearComboBox.Items.Clear()

        nowyear = Year(Now)

        YearComboBox.Items.Add(nowyear - 1)
        YearComboBox.Items.Add(nowyear)

        YearComboBox.Text = nowyear

        GuidanceLabel1.Text = "1. 반드시 4대보험에서 제시된 해당년도 국세청전송 파일을 먼저 업로드 해야합니다."
        GuidanceLabel2.Text = "2. KOVAN 에서 제시된 지출 카드 현황과 카드사에서 제시된 카드사용 현황이 다를 수 있음(비교분석 후 추정 선택)"
        GuidanceLabel3.Text = "3. 카드 결제 금액 중에 지출과 상관 없는 금액이 포함된 경우 직접 수정여부를 선택 해주면 됩니다."
        GuidanceLabel4.Text = "4. 반드시(최종)신고 전 모든처리가 마무리 된 경우 업무가 완료 되었습니다."
        WarningLabel1.Text = "Label1"   '①업로드 -> ②비교분석 -> ③최종확인 -> ④업무완료 순으로 클릭
        WarningLabel2.Text = "Label2"
        WarningLabel3.Text = "Label3"

        ' The grid starts empty, and rows appear only after a query.
        StatementGrid.RowCount = 0
    End Sub

    ''' <summary>
    ''' Fills the four shared fields with counts and sums of slips between two "yyyy년MM월dd일" dates,
    ''' both ends included through SQL BETWEEN. It runs two aggregate queries on the same table:
    ''' rows with [접속국세청]='0' give the card figures and rows with '1' give the direct-entry figures.
    ''' If either query throws, its pair of fields stays at zero and no error is raised.
    ''' </summary>
    Public Sub 해당_일자_카드전표_내역보기(ByVal S_시작일자 As String, ByVal S_종료일자 As String)

        Dim v1_카드건수 As Long = 0
        Dim v1_카드금액 As Long = 0
        Dim v1_직접건수 As Long = 0
        Dim v1_직접금액 As Long = 0
        Dim sDate As Date
        Dim eDate As Date
        Dim reader As SqlDataReader = Nothing
        Dim Cn As New SqlConnection
        ' Resetting first means a failed query never leaves the previous quarter's figures in the
        ' fields.
        v_직접입력액 = 0
        v_직접입력건수 = 0
        v_카드사용액 = 0
        v_카드건수 = 0

        ' Implicit String-to-Date conversion; a string that cannot be converted throws here,
        ' outside both Try blocks.
        sDate = S_시작일자
        ' Adding a day here and subtracting it on the next step leaves eDate equal to the original
        ' end date; for example, 03월31일 becomes 04월01일 and then 03월31일 again.
        S_종료일자 = Format(DateAdd("D", 1, S_종료일자), "yyyy년MM월dd일")

        eDate = Format(DateAdd("D", -1, S_종료일자), "yyyy년MM월dd일")

        ' In [카드사용구분], T marks card rows and A marks direct-entry rows. Each query sums both
        ' pairs, but the code reads only one pair from each.
        Dim v_Bill_TA As String = "T"
        Dim v_Bill_AA As String = "A"

        Dim strSQL = ""
        ' The table name comes from SessionState.App_DB and SessionState.Title. [사원번호] must equal
        ' SessionState.Title with single quotes doubled, and the dates are inserted as the string
        ' form of the Date values.
        strSQL = " Select " ＆
"        sum(case WHEN [카드사용구분]='" & v_Bill_TA & "' theN 1 ELSE 0 END ) as 카드총건수, " ＆
"        sum(case WHEN [카드사용구분]='" & v_Bill_TA & "' theN [합계] ELSE 0 END ) as 카드총금액, " ＆
"        sum(case WHEN [카드사용구분]='" & v_Bill_AA & "' theN 1 ELSE 0 END ) as 직접총건수, " ＆
"        sum(case WHEN [카드사용구분]='" & v_Bill_AA & "' theN [합계] ELSE 0 END ) as 직접총금액 " ＆
"From " & SessionState.App_DB & ".dbo." & SessionState.Title & "_TBL_KOVAN_CARD_PCL " & _
" Where [사원번호] ='" & Replace(SessionState.Title, "'", "''") & "'" &
" And [접속국세청]='0' And " &
"convert(datetime,[사용일자]) between '" & sDate & "' And '" & eDate & "'"

        Try
            SqlConnections.DbConnection1.GetReader(Cn, strSQL, reader)

            ' The aggregate yields one row. Val("" & ...) turns the NULL that SUM returns when no
            ' rows match into 0.
            Do Until reader.Read = False
                v1_카드금액 = Val("" & reader.Item("카드총금액"))   '21.카드사용금액
                v1_카드건수 = Val("" & reader.Item("카드총건수"))   '20.카드사용건수
            Loop

            SqlConnections.DbConnection1.CloseReader(Cn, reader)

        Catch ex As Exception
            ' On any exception the card pair falls back to zero.
            v1_카드금액 = 0
            v1_카드건수 = 0
        End Try

        v_카드사용액 = v1_카드금액
        v_카드건수 = v1_카드건수
        Dim strSQLa = ""
        ' Same aggregate as above, but over rows with [접속국세청]='1', and only its direct-entry
        ' columns are read.
        strSQLa = " Select " ＆
"        sum(case WHEN [카드사용구분]='" & v_Bill_TA & "' theN 1 ELSE 0 END ) as 카드총건수, " ＆
"        sum(case WHEN [카드사용구분]='" & v_Bill_TA & "' theN [합계] ELSE 0 END ) as 카드총금액, " ＆
"        sum(case WHEN [카드사용구분]='" & v_Bill_AA & "' theN 1 ELSE 0 END ) as 직접총건수, " ＆
"        sum(case WHEN [카드사용구분]='" & v_Bill_AA & "' theN [합계] ELSE 0 END ) as 직접총금액 " ＆
"From " & SessionState.App_DB & ".dbo." & SessionState.Title & "_TBL_KOVAN_CARD_PCL " & _
" Where [접속국세청]='1' And" &
" [사원번호] ='" & Replace(SessionState.Title, "'", "''") & "' " &
" And convert(datetime,[사용일자]) between '" & sDate & "' And '" & eDate & "'"

        Try
            SqlConnections.DbConnection1.GetReader(Cn, strSQLa, reader)
            Do Until reader.Read = False
                v1_직접금액 = Val("" & reader.Item("직접총금액"))
                v1_직접건수 = Val("" & reader.Item("직접총건수"))
            Loop
            SqlConnections.DbConnection1.CloseReader(Cn, reader)
        Catch ex As Exception
            v1_직접금액 = 0
            v1_직접건수 = 0
        End Try

        ' Copied only after both queries, so the caller gets card and direct figures for the same
        ' date range.
        v_직접입력액 = v1_직접금액
        v_직접입력건수 = v1_직접건수



    End Sub

    Private Sub Quarter4Check_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Quarter4Check.CheckedChanged

    End Sub
End Class
End Namespace

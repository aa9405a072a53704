' Builds a per-day summary of card payments for one month in a three-column grid, then opens the
' details of the most recent day. Each history row is counted toward its day, which is read from
' the row's date text, and toward the whole month. A day's totals are written whenever the day
' number changes, and the last day's totals are written once more after the loop. A grand-total
' row is then added on top. A second routine matches a destination text against landmark names and
' returns a landmark address with its dong through ByRef arguments. It uses the session title, and
' sometimes a dong name, to choose which landmark list to search.
Imports CefSharp
Imports Microsoft.Office.Interop
Imports Microsoft.Win32
Imports System.DirectoryServices.ActiveDirectory
Imports System.Management
Imports System.Net.Mail


Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Index of a HistoryGrid row whose first cell is read into the start date when the last day's
    ''' totals are written.
    ''' </summary>
    Private _selectedRowIndex As Integer

    ''' <summary>
    ''' HistoryGrid rows are read in order and must be grouped by day. A day that appears again
    ''' after another day overwrites its row with the later group's totals only, while the month
    ''' totals still add up every counted row.
    ''' </summary>
    Public Sub 일자별_카드사용_통계리스트()
        Dim bo_ChckMotn As Boolean = False

        Dim ds_시작일자 As Date
        Dim ds_다음일자 As String
        Dim ds_종료일자 As Date

        Dim di_리턴행수 As Integer = 0
        ' Clearing the grid drops the total row and day rows left by an earlier call before the
        ' new row count is set.
        SummaryGrid2().RowCount = 0
        Dim 현재시간 As String = Format(Now, "yyMMdd") '현재일이 종료일자에 포함되는지 확인
        Dim 현재일 As Integer = Format(Now, "dd")
        Dim di_전체건수 As Integer = 0
        Dim di_전체금액 As Long = 0
        Dim di_건수건수 As Integer = 0
        Dim di_건수감소 As Integer = 0
        Dim di_전체금액건수 As Long = 0
        Dim st_시작일시 As String = ""
        Dim st_종료일시 As String = ""
        Dim row_num As Integer
        Dim i_업체건수 As Integer = 0
        ' "01" is appended to the box text and the result is converted to the month's first date.
        ' The last date is the day before the first of the next month; for example, 2024-02-01
        ' gives 2024-03-01 and then 2024-02-29.
        ds_시작일자 = CategoryBox().Text + "01"
        ds_다음일자 = Format((DateAdd("m", 1, ds_시작일자)), "yyyy-MM-dd")
        ds_종료일자 = Format((DateAdd("d", -1, ds_다음일자)), "yyyy-MM-dd")
        st_시작일시 = Format(ds_시작일자, "yyyy-MM-dd") + " 00:00:00"
        st_종료일시 = Format(ds_종료일자, "yyyy-MM-dd") + " 23:59:59"
        row_num = 1
        Dim 검색년월일 As String
        Dim 검색행번호 As Integer
        Dim 행번호 As Integer
        Dim ROW금액 As Long
        Dim ROW상태구분 As Long

        ' When the box text equals today's date written as yyMMdd, the rows stop at today's day
        ' number. Otherwise there is one row per day up to the month's last day, for example 29
        ' for February 2024.
        If 현재시간 = CategoryBox().Text.Trim Then
            bo_ChckMotn = True
            di_리턴행수 = 현재일
        Else
            bo_ChckMotn = False
            di_리턴행수 = Format(ds_종료일자, "dd")
        End If
        SummaryGrid2().RowCount = di_리턴행수
        ' Each label is the box text, a dot and a two-digit day, taken from characters 2-3 of
        ' 100+day (day 7 gives "107", so "07"). Rows are filled in reverse so the latest day sits
        ' on row 0; with 29 rows, day 1 lands on row 28.
        For i As Integer = 0 To di_리턴행수 - 1
            검색년월일 = CategoryBox().Text + "." + Mid(Trim(Str(100 + i + 1)), 2, 2)
            SummaryGrid2().Rows(di_리턴행수 - 1 - i).Cells(0).Value = 검색년월일
            SummaryGrid2().Rows(di_리턴행수 - 1 - i).Cells(1).Value = 0
            SummaryGrid2().Rows(di_리턴행수 - 1 - i).Cells(2).Value = 0
            SummaryGrid2().Rows(di_리턴행수 - 1 - i).Cells(0).Style.BackColor = Color.White
            SummaryGrid2().Rows(di_리턴행수 - 1 - i).Cells(1).Style.BackColor = Color.White
            SummaryGrid2().Rows(di_리턴행수 - 1 - i).Cells(2).Style.BackColor = Color.White
        Next

        검색행번호 = 0

        ' The first row's day, from characters 9-10 of col_date, seeds the current group so that
        ' the first row is not treated as a day change.
        If HistoryGrid().RowCount > 0 Then

            검색행번호 = Val(Mid(HistoryGrid().Rows(0).Cells("col_date").Value.ToString, 9, 2))

            For i As Integer = 0 To HistoryGrid().RowCount - 1

                행번호 = Val(Mid(HistoryGrid().Rows(i).Cells("col_date").Value.ToString, 9, 2))

                ' Day d is written to row di_리턴행수-d, the same row the reverse fill gave it.
                ' A day with a count or an amount other than zero, negative too when its
                ' cancellations outweigh its payments, is written and its counters are reset.
                If 행번호 <> 검색행번호 Then
                    If di_건수건수 <> 0 Or di_전체금액건수 <> 0 Then
                        SummaryGrid2().Rows(di_리턴행수 - 검색행번호).Cells(1).Value = di_건수건수
                        SummaryGrid2().Rows(di_리턴행수 - 검색행번호).Cells(2).Value = di_전체금액건수

                        di_건수건수 = 0
                        di_전체금액건수 = 0
                        di_건수감소 = 0

                    End If
                    검색행번호 = 행번호
                End If

                ' Both cells are assigned to Long without checks, so they must hold values that
                ' convert to numbers.
                ROW금액 = HistoryGrid().Rows(i).Cells("col_pay_apprv").Value '금액
                ROW상태구분 = HistoryGrid().Rows(i).Cells("col_pay_state").Value

                ' Only states 1, 10 and 11 count; a positive amount adds a payment, while a zero
                ' or negative amount takes one off the day and month counts and lowers their
                ' amounts by its size.
                If (ROW상태구분 = 1) Or (ROW상태구분 = 10) Or (ROW상태구분 = 11) Then
                    ' For example, a state-1 row of 10000 and a state-10 row of -10000 on the same
                    ' day leave that day at count 0 and amount 0. The day is then not written, and
                    ' its row keeps the zeros from the fill.
                    If ROW금액 > 0 Then
                        di_건수건수 = di_건수건수 + 1
                        di_전체건수 = di_전체건수 + 1
                        di_전체금액건수 = di_전체금액건수 + ROW금액
                        di_전체금액 = di_전체금액 + ROW금액
                    Else
                        di_건수감소 = di_건수감소 + 1
                        di_건수건수 = di_건수건수 - 1
                        di_전체건수 = di_전체건수 - 1
                        di_전체금액건수 = di_전체금액건수 + ROW금액
                        di_전체금액 = di_전체금액 + ROW금액
                        i_업체건수 = i_업체건수 + 1
                    End If
                Else
                    ' Rows in any other state change neither the day nor the month count and
                    ' amount.
                    di_건수감소 = di_건수감소 + 1
                    i_업체건수 = i_업체건수 + 1
                End If
            Next '마지막 데이터 행에 해당하는 내역 출력

            ' The loop writes a day only when the next day starts, so the last group is written
            ' here. The index check skips a day number larger than the row count, such as a day
            ' after today.
            If (di_건수건수 <> 0 Or di_전체금액건수 <> 0) And (di_리턴행수 - 검색행번호) >= 0 Then
                SummaryGrid2().Rows(di_리턴행수 - 검색행번호).Cells(1).Value = di_건수건수
                SummaryGrid2().Rows(di_리턴행수 - 검색행번호).Cells(2).Value = di_전체금액건수

                row_num = row_num + 1 '일자별 루프
                di_건수건수 = 0
                di_전체금액건수 = 0
                ds_시작일자 = HistoryGrid().Rows(_selectedRowIndex).Cells(0).Value
                ds_종료일자 = Format(ds_시작일자, "yyyy-MM-dd") + " 00:00:00"
            End If

        End If

        ' Inserting the total row shifts every day row down by one, so the latest listed day is
        ' now row 1.
        SummaryGrid2().Rows.Insert(0, 1)
        SummaryGrid2().Rows(0).Cells(0).Style.BackColor = Color.FromArgb(255, 240, 240)
        SummaryGrid2().Rows(0).Cells(1).Style.BackColor = Color.FromArgb(255, 240, 240)
        SummaryGrid2().Rows(0).Cells(2).Style.BackColor = Color.FromArgb(255, 240, 240)
        SummaryGrid2().Rows(0).Cells(0).Value = "전체"
        ' These month totals include the counted rows of every group, even groups whose day row
        ' was later overwritten or skipped.
        SummaryGrid2().Rows(0).Cells(1).Value = di_전체건수
        SummaryGrid2().Rows(0).Cells(2).Value = di_전체금액
        Dim 자료_일자 As String = ""

        SummaryGrid2().ClearSelection() '적용이 안됨
        ' Row 1, the latest listed day after the insert, is selected and its label is passed to
        ' 선택한_일자_내역보기.
        If SummaryGrid2().RowCount > 0 Then '저장된 그리드의 첫번째 행에서 가장 최근 날자를 변수에 저장
            자료_일자 = SummaryGrid2().Rows(1).Cells(0).Value.ToString.Trim
            SummaryGrid2().Rows(1).Selected = True
        End If

        선택한_일자_내역보기(자료_일자)

    End Sub


    ''' <summary>
    ''' S_목적지 is searched for landmark names. On a match, S_리주소추가 receives "landmark, dong" and
    ''' B_리검색있는가 becomes True. The session title in s_관리동 picks the list, and for the second group
    ''' of titles so does s_구분동명. Any other title leaves both ByRef arguments untouched.
    ''' </summary>
    Public Sub 동이름_읍일경우_리포함주소인지_확인하기(ByVal S_목적지 As String, ByRef S_리주소추가 As String, ByRef B_리검색있는가 As Boolean, ByVal s_구분동명 As String)

        Dim s_관리동 As String = Monitoring.SessionState.Title

        ' The first group of titles produces only 대흥동 addresses. Names are tested in order and the
        ' first one contained wins. A destination containing "로터리 중학교" or "마포태양" also gets the
        ' 로터리교통회관 address.
        Select Case s_관리동
            Case "대흥동", "문창동", "목동"
                If S_목적지.IndexOf("공덕오거리") >= 0 Then
                    S_리주소추가 = "공덕오거리, 대흥동"
                    B_리검색있는가 = True

                ElseIf S_목적지.IndexOf("동일정형외과") >= 0 Then
                    S_리주소추가 = "동일정형외과, 대흥동"
                    B_리검색있는가 = True

                ElseIf S_목적지.IndexOf("대홍법당") >= 0 Then
                    S_리주소추가 = "대홍법당, 대흥동"
                    B_리검색있는가 = True

                ElseIf S_목적지.IndexOf("대흥교회") >= 0 Then
                    S_리주소추가 = "대흥교회, 대흥동"
                    B_리검색있는가 = True

                ElseIf S_목적지.IndexOf("동우당") >= 0 Then
                    S_리주소추가 = "동우당, 대흥동"
                    B_리검색있는가 = True

                ElseIf S_목적지.IndexOf("아트피아노") >= 0 Then
                    S_리주소추가 = "아트피아노, 대흥동"
                    B_리검색있는가 = True

                ElseIf S_목적지.IndexOf("로터리 중학교") >= 0 Then
                    S_리주소추가 = "로터리교통회관, 대흥동"
                    B_리검색있는가 = True

                ElseIf S_목적지.IndexOf("청량성결교회") >= 0 Then
                    S_리주소추가 = "청량성결교회, 대흥동"
                    B_리검색있는가 = True

                ElseIf S_목적지.IndexOf("태백태권도") >= 0 Then
                    S_리주소추가 = "태백태권도, 대흥동"
                    B_리검색있는가 = True

                ElseIf S_목적지.IndexOf("로터리교통회관") >= 0 Then
                    S_리주소추가 = "로터리교통회관, 대흥동"
                    B_리검색있는가 = True

                ElseIf S_목적지.IndexOf("피아기획") >= 0 Then
                    S_리주소추가 = "피아기획, 대흥동"
                    B_리검색있는가 = True

                ElseIf S_목적지.IndexOf("마포로터리") >= 0 Then
                    S_리주소추가 = "마포로터리, 대흥동"
                    B_리검색있는가 = True

                ElseIf S_목적지.IndexOf("마포태양") >= 0 Then
                    S_리주소추가 = "로터리교통회관, 대흥동"
                    B_리검색있는가 = True
                Else

                End If

            ' Here the list depends on s_구분동명. If nothing matches, or s_구분동명 is none of the three
            ' handled names, the flag keeps the caller's value, except in the 목동 branch.
            Case "서경동", "태동"
                If s_구분동명 = "대흥동" Then
                    If S_목적지.IndexOf("공덕오거리") >= 0 Then
                        S_리주소추가 = "공덕오거리, 대흥동"
                        B_리검색있는가 = True

                    ElseIf S_목적지.IndexOf("동일정형외과") >= 0 Then
                        S_리주소추가 = "동일정형외과, 대흥동"
                        B_리검색있는가 = True

                    ElseIf S_목적지.IndexOf("대홍법당") >= 0 Then
                        S_리주소추가 = "대홍법당, 대흥동"
                        B_리검색있는가 = True

                    ElseIf S_목적지.IndexOf("대흥교회") >= 0 Then
                        S_리주소추가 = "대흥교회, 대흥동"
                        B_리검색있는가 = True
                    Else

                    End If
                ElseIf s_구분동명 = "문창동" Then
                    If S_목적지.IndexOf("성문회관") >= 0 Then
                        S_리주소추가 = "성문회관, 문창동"
                        B_리검색있는가 = True

                    ElseIf S_목적지.IndexOf("마포세무서") >= 0 Then
                        S_리주소추가 = "마포세무서, 문창동"
                        B_리검색있는가 = True

                    ElseIf S_목적지.IndexOf("성문초교") >= 0 Then
                        S_리주소추가 = "성문초교, 문창동"
                        B_리검색있는가 = True

                    Else

                    End If
                ElseIf s_구분동명 = "목동" Then
                    ' Only the 목동 branch clears the flag first, so a miss there returns False.
                    ' Each later test is skipped once a match sets the flag, giving the same
                    ' first-match order as the ElseIf chains.
                    B_리검색있는가 = False
                    If S_목적지.IndexOf("금광초교") >= 0 Then
                        S_리주소추가 = "금광초교, 목동"
                        B_리검색있는가 = True

                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("더존상공회의소") >= 0) Then
                        S_리주소추가 = "더존상공회의소, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("부도센타") >= 0) Then
                        S_리주소추가 = "부도센타, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("사대부여고") >= 0) Then
                        S_리주소추가 = "사대부여고, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("양화초교") >= 0) Then
                        S_리주소추가 = "양화초교, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("원목고") >= 0) Then
                        S_리주소추가 = "원목고, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("한우리") >= 0) Then
                        S_리주소추가 = "한우리, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("대왕국민영구임대아파트") >= 0) Then
                        S_리주소추가 = "대왕국민영구임대아파트, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("동신빌딩") >= 0) Then
                        S_리주소추가 = "동신빌딩, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("목동9단지") >= 0) Then
                        S_리주소추가 = "목동9단지, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("목동백화점") >= 0) Then
                        S_리주소추가 = "목동백화점, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("우성1차") >= 0) Then
                        S_리주소추가 = "우성1차, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("우성아파트") >= 0) Then
                        S_리주소추가 = "우성아파트, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("잔디벤치") >= 0) Then
                        S_리주소추가 = "잔디벤치, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("홈플러스") >= 0) Then
                        S_리주소추가 = "홈플러스, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("입주자대표회의") >= 0) Then
                        S_리주소추가 = "입주자대표회의, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("동성트윈빌") >= 0) Then
                        S_리주소추가 = "동성트윈빌, 목동"
                        B_리검색있는가 = True
                    End If
                    If (B_리검색있는가 = False) And (S_목적지.IndexOf("베베리아") >= 0) Then
                        S_리주소추가 = "베베리아, 목동"
                        B_리검색있는가 = True
                    End If
                End If

            Case Else

        End Select
    End Sub


End Class
End Namespace

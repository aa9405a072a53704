' Fills a results grid with summary rows whose keyword cell contains a search word, and shows a
' fare for a chosen area. It also maps a Korean initial consonant to a selection index and clears
' the result grids. While IsDeferred is True, the search only sets HasPendingRefresh and returns.
' The fare display picks one of three fare routines, then passes CalculatedFee through
' ApplySurcharge into _orderFare. Both the search and the fare display read SurchargeActive and
' SurchargeAmount to choose red or black text.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Height given to each added result row; if it is never set it stays 0.
    ''' </summary>
    Private l_그리드_행높이 As Integer
    ''' <summary>
    ''' While True, the search method returns at once and lists nothing.
    ''' </summary>
    Private IsDeferred As Boolean
    ''' <summary>
    ''' Set to True when a search is skipped because IsDeferred is True.
    ''' </summary>
    Private HasPendingRefresh As Boolean

    ''' <summary>
    ''' Lists every summary row whose keyword cell contains the search word, with its fee. Because
    ''' of On Error Resume Next, a failing step does not stop the search; a row whose cells cannot
    ''' be read is not listed.
    ''' </summary>
    Sub 단어검색_가나다에서검색표시하기(ByVal S_검색단어 As String)
        ''이 단어가 포함된 데이타를 찾아서 표시한다.
        On Error Resume Next

        ' The search word is not kept when deferred, so a later refresh must supply the word
        ' again.
        If IsDeferred Then
            HasPendingRefresh = True
            Exit Sub
        End If

        Dim i, i_시작 As Integer
        Dim S_업소좌표X값 As String, S_법정동명 As String, S_지번주소 As String
        Dim l_주소번호 As Long = 0
        Dim l_건물번호본번 As Long = 0
        S_법정동명 = ""
        S_업소좌표X값 = ""
        ' BookmarkMatched is 0 when Index is 1 and 1 for any other Index.
        If Monitoring.SessionState.Index = 1 Then
            BookmarkMatched = 0
        Else
            BookmarkMatched = 1
        End If

        ' With the recommended-list option on, the layout is left as it is. Otherwise the lines
        ' grid takes ItemGrid3's top and height, and the other panels are hidden.
        If Monitoring.SessionState.AA030_권장검색리스트_사용 Then
        Else
            If GetSummaryPanel6().Visible Then
                GetLinesGrid().Top = GetItemGrid3().Top
                GetLinesGrid().Height = GetItemGrid3().Height
                GetItemGrid3().Visible = False
            Else
                If GetItemGrid3().Visible = True Then
                    GetLinesGrid().Top = GetItemGrid3().Top
                    GetLinesGrid().Height = GetItemGrid3().Height
                    GetItemGrid3().Visible = False
                End If
                가나다_즐겨찾기_사이즈조정_20170731()
            End If
            GetProductPanel().Visible = False
            PreviewBrowser.Visible = False
            GetHeaderPanel3().Visible = False
            GetLinesGrid().Visible = True
            If IsDefaultScreen = True Then
            Else
                GetBorderPanel().Visible = False
            End If

        End If
        ' Earlier results are cleared first. i_시작 is then the next free row in the lines grid,
        ' while i walks the summary rows.
        GetLinesGrid().RowCount = 0


        ' A grade above 100 widens column 1 to 90 and takes 10 more from column 0. For example,
        ' with ContentPanel3 at 500 wide, the columns are 405 and 90; otherwise they are 415 and
        ' 80.
        If Monitoring.SessionState.정식프로그램_등급 > 100 Then
            GetLinesGrid().Columns(0).Width = ContentPanel3.Width - 80 - 5 - 10
            GetLinesGrid().Columns(1).Width = 90
        Else
            GetLinesGrid().Columns(0).Width = ContentPanel3.Width - 80 - 5
            GetLinesGrid().Columns(1).Width = 80
        End If

        i = 0
        i_시작 = 0
        Dim i_검색시작 As Integer = 0
        Dim l_거리계산시간 As Integer
        Dim l_대표주소번호 As Long
        ' Scans summary rows 0 to _favoriteAddressCount - 1. If _favoriteAddressCount is 0 or less, no rows are
        ' listed.
        For i = i_검색시작 To _favoriteAddressCount - 1
            ' Clearing per row keeps an error from an earlier row from making this row be skipped.
            Err.Clear()
            ' Reset before each keyword test; its value after the call is not used here.
            l_거리계산시간 = 0
            If MatchHelpers.KeywordMatcher.ContainsKeyword(GetSummaryGrid().Rows(i).Cells(StringTable.GetString(392228)).Value.ToString(), S_검색단어, l_거리계산시간) = True Then
                S_지번주소 = GetSummaryGrid().Rows(i).Cells(StringTable.GetString(392236)).Value.ToString()
                l_건물번호본번 = CLng(GetSummaryGrid().Rows(i).Cells(StringTable.GetString(392244)).Value)
                l_대표주소번호 = CLng(GetSummaryGrid().Rows(i).Cells(StringTable.GetString(392252)).Value)
                ' Column 1 later receives l_주소번호. It starts at 0 and is not reset between rows.
                Accounting.PayCalculator.ApplySurcharge(Accounting.PayCalculator.FeeMode, l_주소번호, l_대표주소번호)
                S_법정동명 = GetSummaryGrid().Rows(i).Cells(StringTable.GetString(392260)).Value.ToString.Trim
                S_업소좌표X값 = GetSummaryGrid().Rows(i).Cells(StringTable.GetString(392280)).Value.ToString.Trim
                ' Any error from the cell reads or the surcharge call skips the row before a grid
                ' row is added, so i_시작 stays in step with the listed rows.
                If Err.Number <> 0 Then
                    Err.Clear()
                    Continue For
                End If


                ' The new row is addressed as i_시작 because the grid was emptied and exactly one
                ' row is added per listed match.
                GetLinesGrid().Rows.Add()
                GetLinesGrid().Rows(i_시작).Cells(0).Value = S_지번주소

                GetLinesGrid().Rows(i_시작).Cells(1).Value = l_주소번호

                GetLinesGrid().Rows(i_시작).Cells(2).Value = l_건물번호본번
                GetLinesGrid().Rows(i_시작).Cells(3).Value = S_법정동명



                GetLinesGrid().Rows(i_시작).Cells(4).Value = S_업소좌표X값

                ' The fee shows in red only when SurchargeActive is 1 and SurchargeAmount is positive.
                If Accounting.PayCalculator.SurchargeActive = 1 And Accounting.PayCalculator.SurchargeAmount > 0 Then
                    GetLinesGrid().Rows(i_시작).Cells(1).Style.ForeColor = System.Drawing.Color.Red
                Else
                    GetLinesGrid().Rows(i_시작).Cells(1).Style.ForeColor = System.Drawing.Color.Black
                End If
                GetLinesGrid().Rows(i_시작).Height = l_그리드_행높이
                i_시작 = i_시작 + 1


            End If
        Next

        ' Column styles are set once after the loop rather than per row.
        GetLinesGrid().Columns(StringTable.GetString(392300)).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GetLinesGrid().Columns(StringTable.GetString(392308)).DefaultCellStyle.Format = "N0"


        GetLinesGrid().ClearSelection()

        If IsDefaultScreen = True Then
        Else

        End If


    End Sub
    Sub 지도검색결과_동번지내_요금_표시하기20170413(ByVal s_검사동이름 As String)
        GetHeaderPanel3().Visible = False

        GetMapPanel().Visible = False

        선택된_동이름에_별표_추가할증이_있는지검사한다()

        ' Shows 공업지역_여부 with no decimals.
        AmountLabel.Text = Format$(Monitoring.SessionState.공업지역_여부, "0")


        ' The fare branch below must set CalculatedFee. If it is still 0 and the order is deferred, the
        ' warning is shown instead of a fare.
        Monitoring.SessionState.CalculatedFee = 0
        Dim l_비포장 As Long = 0, l_공시지가 As Long = 0

        Monitoring.SessionState.CalculatedFee = 0


        ' Index 1 takes the first routine whatever 거리요금구간설정 holds. Otherwise 0 selects the
        ' distance routine and any other value selects the zone routine.
        If Monitoring.SessionState.Index = 1 Then
            요금제_대리점_지정요금제인경우_거리계산_요금표시()
        ElseIf Monitoring.SessionState.거리요금구간설정 = 0 Then
            요금제_거리계산_계산방식인경우_요금제표시_GI_거리요금구간설정0_인경우()
        Else '구간요금제 인경우
            요금제_거리계산_구간요금제인경우_요금제표시_GI_거리요금구간설정1_인경우()
        End If

        '계산한 금액이 0인 경우에 처리하는 것임
        If Monitoring.SessionState.CalculatedFee = 0 And Monitoring.SessionState.후불_여부 = True Then
            tbx_요금.Text = ""
            ' The fare box is emptied, and the message caption puts 선택거리 between two table
            ' strings.
            MsgBox(StringTable.GetString(392374), MsgBoxStyle.Critical, Monitoring.SessionState.Title & StringTable.GetString(392402) & Monitoring.SessionState.선택거리 & StringTable.GetString(392408))
        Else
            ' Red when SurchargeActive times SurchargeAmount is positive.
            If Accounting.PayCalculator.SurchargeActive * Accounting.PayCalculator.SurchargeAmount > 0 Then
                GetMapLabel().ForeColor = System.Drawing.Color.Red
            Else
                GetMapLabel().ForeColor = System.Drawing.Color.Black
            End If
            ' The displayed amount comes from _orderFare after this call, not from CalculatedFee
            ' directly.
            Accounting.PayCalculator.ApplySurcharge(Accounting.PayCalculator.FeeMode, _orderFare, Monitoring.SessionState.CalculatedFee) ''최종 요금 취득하는 것이다.

            ' Shows _orderFare plus ExtraFee with group separators, for example 12000 +
            ' 3000 as "15,000".
            GetMapLabel().Text = Format$(_orderFare + ExtraFee, "#,###,##0")
        End If


    End Sub
    ''' <summary>
    ''' Maps ㄱ through ㅎ to 1 through 14. The single literal "[한자],[불용어]" maps to 16, and 15 is
    ''' never assigned. Any other input leaves i_선택순서 unchanged.
    ''' </summary>
    Sub 초성_한자_코드검색(ByVal S_초성 As String, ByRef i_선택순서 As Integer)
        Select Case S_초성
            Case "ㄱ"
                i_선택순서 = 1
            Case "ㄴ"
                i_선택순서 = 2
            Case "ㄷ"
                i_선택순서 = 3
            Case "ㄹ"
                i_선택순서 = 4
            Case "ㅁ"
                i_선택순서 = 5
            Case "ㅂ"
                i_선택순서 = 6
            Case "ㅅ"
                i_선택순서 = 7
            Case "ㅇ"
                i_선택순서 = 8
            Case "ㅈ"
                i_선택순서 = 9
            Case "ㅊ"
                i_선택순서 = 10
            Case "ㅋ"
                i_선택순서 = 11
            Case "ㅌ"
                i_선택순서 = 12
            Case "ㅍ"
                i_선택순서 = 13
            Case "ㅎ"
                i_선택순서 = 14
            Case "[한자],[불용어]"
                i_선택순서 = 16
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Both grids are emptied only when ConsonantSearchPanel is visible. DoEvents then lets pending
    ''' window messages, such as repaints, run.
    ''' </summary>
    Sub 즐겨찾기_초기화_2018()
        If ConsonantSearchPanel.Visible = True Then
            GetLinesGrid().RowCount = 0
            GetItemGrid3().RowCount = 0
        End If
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Opens the charge detail view with argument 0.
    ''' </summary>
    Private Sub OnDetailClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailButton.Click
        상점충전_세부내역_보기(0)
    End Sub

    Private Sub dtg_통합주소검색_목록_CurrentCellChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub
End Class
End Namespace

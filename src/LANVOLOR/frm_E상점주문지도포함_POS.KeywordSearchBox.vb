' Drives a search box that filters a summary grid of places into a result grid and can also
' resolve a typed address directly. Each key press restarts RefreshTimer2, and _searchText holds
' the last text seen at key-up. When the timer ticks while the area combo shows "(모두)",
' 문자검색_1초경과_검색하기 runs the word search. Enter, or the search button, skips the timer and goes
' straight to 지번_위치_직접검색. IsTimerPending, _skipNextKeyInput and SearchByPhoneRequested are shared
' between the handlers and decide which path a key takes. A leading "-" with all areas selected
' moves the input into the phone box instead of searching.
Namespace LANVOLOR
    Partial Public Class frm_E상점주문지도포함_POS
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Set to False by the search button before a direct search; nothing else in these handlers
        ''' reads it.
        ''' </summary>
        Dim POS_DbG선택후지명FLC_추가입력내용제거 As Boolean
        Dim _isKeyHandlingBusy As Boolean
        ''' <summary>
        ''' Set by KeyDown for a paste-like input and consumed by the next KeyUp, so that one key-up
        ''' neither stores the text nor restarts the timer.
        ''' </summary>
        Dim _skipNextKeyInput As Boolean
        ''' <summary>
        ''' Row height applied to every result row copied into the item grid.
        ''' </summary>
        Dim 지도정보표시_행높이 As Integer
        Dim IsSearchBusy As Boolean

        ''' <summary>
        ''' Copies each SummaryGrid row whose road name contains the search word into ItemGrid3,
        ''' writing matches by index matchCount, then sorts them and resets the surrounding panels.
        ''' On Error Resume Next makes any failing row or cell access skip to the next statement
        ''' rather than abort the search. The word is upper-cased and stripped of "(모두)", so "(모두)"
        ''' alone or a blank word returns before the grid is touched.
        ''' </summary>
        Sub 단어검색_동선택후_아파트즐겨찾기_DATA배치를_가나다로_변경하기(ByVal S_검색단어 As String)
            _searchStage = 1
            On Error Resume Next
            S_검색단어 = UCase(S_검색단어).Replace("(모두)", "")
            If S_검색단어.Trim = "" Then Exit Sub

            ' 문자열 포함 유무 저장 변수
            Dim intState As Integer
            ' matchCount is both the number of rows found so far and the next row index to write
            ' in ItemGrid3.
            Dim i, matchCount As Integer
            Dim roadName, LnTo_도로명 As String
            Dim 포함여부 As Boolean

            i = 0 : matchCount = 0
            If S_검색단어 = "판교과학기술정보단지" Then LnTo_도로명 = ""

            If _rowCount > 0 Then
                ' The grid is sized to the full source count first so rows can be written by index
                ' matchCount. It is cut back to the real match count after the loop.
                GetItemGrid3().RowCount = _rowCount
            Else
                ' With no source rows, the method leaves the grid and all panels exactly as they
                ' were.
                Exit Sub
            End If

            GetItemGrid3().SuspendLayout()
            For i = 0 To _rowCount - 1
                ' Road names are upper-cased and have 도로명_제외문자 removed so they compare on the same
                ' terms as the upper-cased search word.
                roadName = UCase(Convert.ToString(SummaryGrid.Rows(i).Cells("도로명").Value)).Replace(도로명_제외문자, "")
                ' Reset for every row because ContainsKeyword fills intState, and the value is
                ' later stored in 행선택_인덱스.
                intState = 0

                ' 문자열 포함 유무를 리턴
                If MatchHelpers.KeywordMatcher.ContainsKeyword(roadName, S_검색단어, intState) = True Then
                    포함여부 = True

                    ' With a specific area chosen, a keyword match also has to pass the area check
                    ' on the row's lot address; the row is copied only if 포함여부 is still True after
                    ' that call.
                    If Not GetCustomerComboBox().Text = "(모두)" And Not GetCustomerComboBox().Text = "" Then

                        Dim lotAddress As String
                        ' The fixed region prefix is removed with a binary, case-sensitive compare
                        ' before the lot address goes to the area check.
                        lotAddress = Replace(SummaryGrid.Rows(i).Cells("지번").Value.ToString.Trim, "(경기도성남시분당구)", "", , , CompareMethod.Binary)
                        해당동존재여부_검사하기_20180516(lotAddress, GetCustomerComboBox().Text, 포함여부)

                    Else
                    End If

                    If 포함여부 = True Then
                        GetItemGrid3().Rows(matchCount).Cells("아이디").Value = SummaryGrid.Rows(i).Cells("아이디").Value.ToString
                        GetItemGrid3().Rows(matchCount).Cells("명칭").Value = SummaryGrid.Rows(i).Cells("명칭").Value.ToString
                        GetItemGrid3().Rows(matchCount).Cells("명칭연관키").Value = SummaryGrid.Rows(i).Cells("명칭연관키").Value.ToString

                        GetItemGrid3().Rows(matchCount).Cells("전화번호").Value = SummaryGrid.Rows(i).Cells("전화번호").Value.ToString
                        GetItemGrid3().Rows(matchCount).Cells("추가전화번호").Value = SummaryGrid.Rows(i).Cells("추가전화번호").Value.ToString
                        GetItemGrid3().Rows(matchCount).Cells("도로명").Value = SummaryGrid.Rows(i).Cells("도로명").Value.ToString

                        GetItemGrid3().Rows(matchCount).Cells("지번").Value = SummaryGrid.Rows(i).Cells("지번").Value.ToString

                        Dim 지역명값 As String = Replace(SummaryGrid.Rows(i).Cells("지역명").Value.ToString.Trim, "(경기도성남시분당구)", "", , , CompareMethod.Binary)
                        GetItemGrid3().Rows(matchCount).Cells("지역명").Value = 지역명값
                        ' Position of the search word in the row's 명칭연관키, or -1 when it is absent;
                        ' that key is not upper-cased here, unlike the search word.
                        Dim x As Integer = SummaryGrid.Rows(i).Cells("명칭연관키").Value.ToString.Trim.IndexOf(S_검색단어)
                        ' Concatenated without separators: position 3, intState 0 and a 단순문자검색변수
                        ' value of "ab" give "30ab".
                        GetItemGrid3().Rows(matchCount).Cells("행선택_인덱스").Value = x & intState & SummaryGrid.Rows(i).Cells("단순문자검색변수").Value.ToString

                        GetItemGrid3().Rows(matchCount).Height = 지도정보표시_행높이

                        matchCount = matchCount + 1
                    End If

                Else
                End If

                ' In the limited result mode the loop stops once more than 35 rows are collected,
                ' so at most 36 matches are kept.
                If Monitoring.SessionState.ResultLimitMode = 설정문자열("받을때마다지번을받아오겠습니다.thTjghghj") Then
                    If matchCount > 35 Then
                        Exit For
                    End If
                Else
                End If
            Next

            ' Cuts the grid from the full source size down to the rows actually written, before
            ' sorting so empty rows are not sorted in.
            GetItemGrid3().RowCount = matchCount
            GetItemGrid3().Sort(GetItemGrid3().Columns(정렬칼럼명), System.ComponentModel.ListSortDirection.Ascending)
            GetItemGrid3().ClearSelection()
            GetItemGrid3().ResumeLayout()

            GetItemPanel().Visible = False
            GetButtonPanel5().Visible = False

            ' Clears the searching state so later keys and timer ticks are treated as new input.
            Monitoring.SessionState.IsSearching = False
            SearchMode = 0

            화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)

            txt_Reaserch.Enabled = True

            IsSearchActive = False

            ' In district fare mode only the edit button is restored, and only while summary panel
            ' 6 is hidden; otherwise the hint text depends on whether all areas are selected.
            If Monitoring.SessionState.DistrictFareMode = 1 Then
                If GetSummaryPanel6().Visible = True Then
                Else
                    btt_Edit.Visible = True
                End If
            Else
                If GetCustomerComboBox().Text = "(모두)" Then
                    txt_Reaserch.HintDetails.HintText = "영어명칭 입력 후 조회하세요"
                    If GetBorderPanel().Visible Then
                        ' The consonant panel takes the border panel's colour only while that
                        ' panel is showing.
                        ConsonantSearchPanel.BackColor = GetBorderPanel().BackColor
                    End If

                    ConsonantSearchPanel.BringToFront()

                    ConsonantSearchPanel.Visible = True
                Else
                    txt_Reaserch.HintDetails.HintText = "지역선택후 영어명칭입력 조회하세요"
                End If
            End If

            ' Processes pending window messages so the panel visibility changes above are painted
            ' before the grid is laid out.
            Application.DoEvents()

            FooterPanel.Visible = False
            IsSearchActive = False

            ' Display scales above 100 widen the first column from 300 to 360 pixels; the second
            ' stays at 100.
            If Monitoring.SessionState.DisplayScale > 100 Then
                GetItemGrid3().Columns(0).Width = 360
                GetItemGrid3().Columns(1).Width = 100
            Else
                GetItemGrid3().Columns(0).Width = 300
                GetItemGrid3().Columns(1).Width = 100
            End If

            If GetItemGrid3().Visible = True Then
            Else

                ' A hidden grid is placed first, full tab width minus 12 when the border panel is
                ' hidden, and then shown with its name and index columns hidden.
                If GetBorderPanel().Visible Then
                    동선택후_지명_TOP_LEFT_20170627(1)
                Else
                    GetItemGrid3().Width = SubTabs.Width - 12
                    동선택후_지명_TOP_LEFT_20170627(0)
                End If

                GetItemGrid3().Visible = True

                GetItemGrid3().Columns("명칭").Visible = True

                If Monitoring.SessionState.DisplayScale > 100 Then
                    GetItemGrid3().Columns(0).Width = 360
                    GetItemGrid3().Columns(1).Width = 100
                Else
                    GetItemGrid3().Columns(0).Width = 300
                    GetItemGrid3().Columns(1).Width = 100
                End If

                GetItemGrid3().Columns("명칭").Visible = False
                GetItemGrid3().Columns("행선택_인덱스").Visible = False

                GetPaymentPanel2().Visible = True

                GetProductPanel().Visible = False
                PreviewBrowser.Visible = False
                GetHeaderPanel3().Visible = False

            End If

        End Sub

        ''' <summary>
        ''' Each key press restarts the debounce timer through Stop and Start and clears both busy
        ''' flags, so a search waits until typing pauses.
        ''' </summary>
        Private Sub OnSearchBoxKeyDown(sender As Object, e As KeyEventArgs) Handles txt_Reaserch.KeyDown
            RefreshTimer2.Stop()
            RefreshTimer2.Start()

            IsTimerPending = False
            IsSearchBusy = False

            If e.KeyCode = Keys.Enter Then
                RefreshTimer2.Stop()
                ContentPanel.Visible = False
                IsTimerPending = False
            End If

            If e.KeyCode = Keys.Back Then
                ContentPanel.Visible = False
            End If


            ' Keys still being composed by the IME are ignored, so Hangul composition never
            ' reaches the paste or Enter handling.
            If e.KeyCode = Keys.ProcessKey Then
                Exit Sub
            End If


            If e.KeyCode = Keys.V And e.Control = True Then
                txt_Reaserch.Focus()
                txt_Reaserch.HintDetails.HintText = ""
                ConsonantSearchPanel.Visible = False

                _skipNextKeyInput = True

                Exit Sub

            ElseIf (txt_Reaserch.Text.Length - _searchText.Length > 2) Then

                txt_Reaserch.Focus()
                txt_Reaserch.HintDetails.HintText = ""
                ConsonantSearchPanel.Visible = False

                _skipNextKeyInput = True

                Exit Sub
            End If

            ' Enter stops the pending timer and runs the direct search at once instead of waiting
            ' for a tick.
            If e.KeyCode = Keys.Enter Then
                RefreshTimer2.Stop()
                IsTimerPending = False
                지번_위치_직접검색()
            End If


        End Sub

        Private Sub OnSearchBoxKeyUp(sender As Object, e As KeyEventArgs) Handles txt_Reaserch.KeyUp

            ' Consumes the flag set by a paste-like key-down, so exactly one key-up is skipped.
            If _skipNextKeyInput = True Then
                _skipNextKeyInput = False
                Exit Sub
            End If

            If e.KeyCode = Keys.ProcessKey Then
                Exit Sub
            End If

            ' Stored for the next KeyDown comparison and for the timer-driven search, which reads
            ' this field instead of the box.
            _searchText = txt_Reaserch.Text


            ' With no tick pending the timer is restarted and the handler ends; the rest runs only
            ' when IsTimerPending is True at key-up.
            If IsTimerPending Then
            Else
                IsTimerPending = False
                RefreshTimer2.Stop()
                RefreshTimer2.Start()
                Exit Sub
            End If

            If _searchText.Length > 2 Then
                ' A leading "-" with all areas selected moves the text into the phone input box
                ' and places the caret after it.
                If Mid(_searchText, 1, 1) = "-" And GetCustomerComboBox().Text = "(모두)" Then

                    SearchByPhoneRequested = True
                    GetPhoneInput2().Text = _searchText
                    GetPhoneInput2().Visible = True
                    txt_Reaserch.Visible = False

                    GetPhoneInput2().Focus()
                    GetPhoneInput2().SelectionStart = _searchText.Length

                    Exit Sub

                Else
                    SearchByPhoneRequested = False
                    IsAddressFixed = False

                    If _searchText.Length = 1 Then
                        초성_한자검색_인경우(_searchText)
                    Else
                    End If
                End If
            Else
                즐겨찾기_초기화_2018()
            End If

            _isKeyHandlingBusy = False

        End Sub

        ''' <summary>
        ''' Runs the timer-driven search using the text stored at the last key-up. Two or more
        ''' characters start a word search ("ab" is enough), a leading "-" with all areas selected
        ''' switches to phone input, and anything shorter resets favourites.
        ''' </summary>
        Sub 문자검색_1초경과_검색하기()
            IsTimerPending = False
            RefreshTimer2.Stop()

            If _searchText.Length > 1 Then


                If Mid(_searchText, 1, 1) = "-" And GetCustomerComboBox().Text = "(모두)" Then

                    SearchByPhoneRequested = True
                    GetPhoneInput2().Text = _searchText
                    GetPhoneInput2().Visible = True
                    txt_Reaserch.Visible = False

                    GetPhoneInput2().Focus()
                    GetPhoneInput2().SelectionStart = _searchText.Length

                    Exit Sub

                Else

                    SearchByPhoneRequested = False
                    IsAddressFixed = False

                    단어검색시작하기()

                End If
            Else
                즐겨찾기_초기화_2018()

            End If



        End Sub

        Private Sub HandleIdleEvent(sender As Object, e As EventArgs)

        End Sub


        Private Sub OnCloseButtonClick2(sender As Object, e As EventArgs)
            지명닫기_초기화_2024()
        End Sub

        ''' <summary>
        ''' Closes the place list: clears the extra input and the text box, hides the item panels,
        ''' then returns to the start screen. When RetryCount is not zero, header panel 3 is first
        ''' laid over the preview browser's bounds and shown in its place.
        ''' </summary>
        Sub 지명닫기_초기화_2024()


            p_요금제_추가입력_전화번호입력창_초기화_20180525()


            ContentPanel.Visible = False
            InputTextBox.Text = ""

            GetItemPanel().Visible = False
            GetButtonPanel5().Visible = False

            Application.DoEvents()


            If DeliveryConfig.ConnectionConfig.RetryCount = 0 Then
                초기화면버턴누른효과(0, 0)
            Else

                GetHeaderPanel3().Top = PreviewBrowser.Top
                GetHeaderPanel3().Left = PreviewBrowser.Left
                GetHeaderPanel3().Width = PreviewBrowser.Width
                GetHeaderPanel3().Height = PreviewBrowser.Height
                GetHeaderPanel3().Visible = True
                GetHeaderPanel3().BringToFront()

                GetProductPanel().Visible = False
                PreviewBrowser.Visible = False

                초기화면버턴누른효과(0, 1)

            End If

            화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)


        End Sub


        ''' <summary>
        ''' Ticks drive a search only while the area combo shows "(모두)"; for any specific area the
        ''' timer is stopped and nothing runs. IsTimerPending is set just before the search, which
        ''' clears it again.
        ''' </summary>
        Private Sub OnSearchDelayTick(sender As Object, e As EventArgs) Handles refreshTimer2.Tick
            If GetCustomerComboBox().Text = "(모두)" Then
            Else
                RefreshTimer2.Stop()
                IsTimerPending = False
                Exit Sub
            End If

            IsTimerPending = True


            RefreshTimer2.Stop()

            문자검색_1초경과_검색하기()


        End Sub

        ''' <summary>
        ''' Stops the timer when focus leaves the box so no search fires after the user has moved
        ''' away.
        ''' </summary>
        Private Sub OnSearchBoxLeave(sender As Object, e As EventArgs) Handles txt_Reaserch.Leave

            RefreshTimer2.Stop()
            IsTimerPending = False

        End Sub

        ''' <summary>
        ''' The button is disabled at once; the direct-search path is the only one in this handler
        ''' that enables it again. Phone mode or a fixed address sends the click to the phone-number
        ''' search.
        ''' </summary>
        Private Sub Btt_END_Click(sender As Object, e As EventArgs) Handles SearchButton3.Click
            GetSearchButton3().Enabled = False
            RefreshTimer2.Stop()
            IsTimerPending = False

            If SearchByPhoneRequested Or IsAddressFixed Then

                IsAddressFixed = False
                SearchByPhoneRequested = True
                주소검색에서_전화번호입력_검색하기()
                Exit Sub


            Else
                POS_DbG선택후지명FLC_추가입력내용제거 = False

                If GetCustomerComboBox().Text = "" Then
                    Exit Sub
                Else
                    Monitoring.SessionState.LookupCount = 0
                    지번_위치_직접검색()
                    GetSearchButton3().Enabled = True
                End If
            End If


        End Sub

        ''' <summary>
        ''' Resolves the typed text directly. Text starting with a Hangul syllable goes to the
        ''' region map search. Any other text is turned into an address query: an exact match in the
        ''' result grid is opened as if double-clicked, and anything else goes to a map name search.
        ''' </summary>
        Sub 지번_위치_직접검색()

            RefreshTimer2.Stop()
            IsTimerPending = False
            Monitoring.SessionState.IsDirectSearch = True
            Dim 검색주소, areaPrefix As String

            ' Empty text in district fare mode with a specific area shows that area's fare without
            ' a destination.
            If txt_Reaserch.Text.Trim = "" And Monitoring.SessionState.DistrictFareMode = 1 And GetCustomerComboBox().Text <> "(모두)" Then

                목적지없이_동요금제로표시하기_20190822()
                Exit Sub
            End If

            ' Compares the first character with the syllable range 가 to 힣; empty text gives "",
            ' which falls into the address branch.
            If Mid(txt_Reaserch.Text.Trim, 1, 1) >= "가" And Mid(txt_Reaserch.Text.Trim, 1, 1) <= "힣" Then

                If Monitoring.SessionState.NaviTradeFlag = 1 Or Monitoring.SessionState.NaviMeasureFlag = 1 Then

                    내비거래_측정중표시하기_20180515(1)

                End If


                지역설정_지도검색하기_20220601()


                If Monitoring.SessionState.AutoOpenExtraInput = 1 Then
                    추가내용_입력창_열리기()
                    InputTextBox.Focus()
                End If

            Else

                If GetCustomerComboBox().SelectedIndex = 0 Then
                    검색후_화면정리()
                End If

                areaPrefix = ""

                ' The selected area, minus the region prefix, is joined to the input with "+":
                ' area "정자동" and input "123" give "정자동+123".
                If GetCustomerComboBox().Text <> "(모두)" And GetCustomerComboBox().Text <> "" Then
                    areaPrefix = GetCustomerComboBox().Text.Replace("(경기도성남시분당구)", "")
                End If


                검색주소 = areaPrefix & "+" & txt_Reaserch.Text.Trim

                검색주소 = 검색주소.Trim

                MapX = ""
                MapY = ""

                ' Only in the "광역단위_설정중" mode is "경기도성남시" prepended, and only when the query lacks
                ' "성남시".
                If Monitoring.SessionState.Title = "광역단위_설정중" Then

                    If 검색주소.Trim <> "" Then
                        If 검색주소.IndexOf("성남시") >= 0 Then
                        Else
                            검색주소 = "경기도성남시" & 검색주소
                        End If
                    End If
                End If

                Dim builtAddress As String
                builtAddress = AddressService.AddressBuilder.BuildAddress(검색주소, "", "", "", "", "", "")

                ' When the builder reports no result, the map search is tried; the method stops
                ' here unless that search cleared SkipNextSearch.
                If builtAddress.IndexOf("해당검색결과없음") >= 0 Then
                    SkipNextSearch = True
                    지역설정_지도검색하기_20220601()
                    If SkipNextSearch Then
                        RefreshTimer2.Stop()
                        IsTimerPending = False
                        Exit Sub
                    End If
                Else
                End If

                Monitoring.SessionState.LastAddress = ""

                txt_Reaserch.HintDetails.HintText = ""
                ConsonantSearchPanel.Visible = False
                GetSummaryPanel6().Visible = False
                GetMapPanel().Visible = False
                PreviewBrowser.Visible = False
                GetProductPanel().Visible = False
                GetHeaderPanel3().Visible = False
                GetItemGrid3().Visible = False


                If Monitoring.SessionState.DisplayScale > 100 Then
                    GetReportBrowser().Height = ThirdTabPage.Height - 50
                Else
                    GetReportBrowser().Height = ThirdTabPage.Height - 38
                End If


                FooterPanel.Visible = False

                Dim 찾음여부 As Boolean = False
                Dim 선택한줄_인덱스번호 As Integer = -1

                If GetItemGrid3().RowCount >= 0 Then

                    Dim 입력단어 As String = txt_Reaserch.Text.Trim

                    If 입력단어 <> "" Then

                        ' Looks for a row whose first cell equals the trimmed input exactly; the
                        ' first such row is selected and its 지번 and 도로명 are stored in MapX and
                        ' MapY.
                        For i As Integer = 0 To GetItemGrid3().RowCount - 1
                            Dim 지명_입력칼럼정보 As String = GetItemGrid3().Rows(i).Cells(0).Value.ToString.Trim

                            If 입력단어.Trim = GetItemGrid3().Rows(i).Cells(0).Value.ToString.Trim Then

                                GetItemGrid3().ClearSelection()

                                GetItemGrid3().Rows(i).Selected = True
                                MapX = GetItemGrid3().Rows(i).Cells("지번").Value.ToString.Trim
                                MapY = GetItemGrid3().Rows(i).Cells("도로명").Value.ToString.Trim
                                찾음여부 = True
                                선택한줄_인덱스번호 = i
                                Exit For
                            Else
                            End If
                        Next i
                    End If
                End If


                ' The index of the exact match is passed to the double-click handler; without a
                ' match the map name search runs.
                If 찾음여부 = True Then
                    POS_DbG동선택후_지명_더블클릭선택_20170920(선택한줄_인덱스번호)
                Else

                    지도_명칭_검색하기_20240805()

                End If

            End If
            GetTotalLabel3().Visible = False
            Me.Cursor = Cursors.Default

        End Sub


    End Class
End Namespace

' Controls which panels of the order form are shown after a region or place name is picked from
' the customer combo box, and switches panel layouts by a numeric mode. It also changes the order
' grid font size, row height and column widths, and saves the width array to a text file.
' SessionState.GridFontSize and the _columnWidths2 array are shared by the font and width methods:
' the size is changed first, then 폰트설정하기 reads it, then the widths are adjusted. The two flags
' declared here are raised only while grid widths are being applied or saved.
Imports LANVOLOR.DS
Imports LANVOLOR.modJusoAPIMaps
Imports CefSharp
Imports LANVOLOR.JusoAPI
Imports Monitoring
Imports DataAccess

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' True only while GridSize저장하기_2018 is writing the width file; it is reset at the end even if
    ''' the write fails, because that method resumes on errors.
    ''' </summary>
    Private IsSuppressSizeSave As Boolean
    ''' <summary>
    ''' True only while dbg접수항목size조정 assigns column widths, so any code that reads it during those
    ''' assignments sees them as layout rather than user changes.
    ''' </summary>
    Private IsGridInitializing As Boolean

    Public Sub 동선택_후_배달가능지역선택표시하기2015(ByVal I_큰지도표시 As Integer)
        GetItemPanel().Visible = False
        GetButtonPanel5().Visible = False

        SessionState.SmallLetterSelected = False
        SearchMode = 0

        Dim bln지명목록보이기 As Boolean
        Dim I_동명칭長 As Integer
        Dim I_길이 As Integer
        Dim s동명칭 As String = ""
        I_길이 = 0

        ' From here on, any runtime error is skipped and the next statement runs, so a failure
        ' partway through still leaves later panels shown or hidden.
        On Error Resume Next

        If _isPhoneOrderMode Then
        Else
            InputTextBox.Text = ""
            GetFaxPhoneBox().Text = ""

        End If


        bln지명목록보이기 = False
        ' The place list is shown only for a real selection: not empty and not the "no region"
        ' sentinel text.
        If GetCustomerComboBox().Text <> "" And GetCustomerComboBox().Text <> 지역표시하지않음_선택해제 Then
            bln지명목록보이기 = True
            s동명칭 = Trim(GetCustomerComboBox().Text)
            I_동명칭長 = Len(Trim(GetCustomerComboBox().Text))
        End If
        '지명 목록보이기_20160127
        If GetCustomerComboBox().Text = 모든지역보기_모든지명보기 Then
            ' The "all regions" choice ends the method before the search length, grid or focus are
            ' touched.
            Exit Sub
        End If

        Dim str입력단어 As String = Replace(GetCustomerComboBox().Text, 모든지역보기_모든지명보기_새마을지역추가_20200924, "")

        ' Reset to 0 here so that a value of 1 below can only come from the search and apartment
        ' calls made in between.
        SearchMode = 0


        GetKeywordTextBox().HintDetails.HintText = "지역명(지명)을 선택해주세요"

        If bln지명목록보이기 = True Then
            If I_동명칭長 > 1 Then
                SessionState.SmallLetterSelected = False
                If I_동명칭長 > 0 Then
                    ' A trailing 소문자_선택 marker sets SmallLetterSelected and drops one from the
                    ' length, so the Mid checks below look at the last character of the name
                    ' without the marker.
                    If Mid(s동명칭, I_동명칭長, 1) = 소문자_선택 Then
                        SessionState.SmallLetterSelected = True
                        SettingsLoader.LoadNumericSetting(s동명칭, SessionState.FranchiseCode)
                        I_동명칭長 = I_동명칭長 - 1
                    End If
                End If
                s동명칭 = Replace(s동명칭, 소문자_선택, "")

                ' A trailing administrative suffix is cut off so the search uses only the stem,
                ' e.g. "역삼동" (length 3) ends in "동", so I_길이 = 2 and s동명칭 = "역삼".
                If Mid(s동명칭, I_동명칭長, 1) = "서" Or
                        Mid(s동명칭, I_동명칭長, 1) = "구" Or
                        Mid(s동명칭, I_동명칭長, 1) = "동" Or
                        Mid(s동명칭, I_동명칭長, 1) = "읍" Or
                        Mid(s동명칭, I_동명칭長, 1) = "면" Or
                        Mid(s동명칭, I_동명칭長, 1) = "리" Or
                        Mid(s동명칭, I_동명칭長, 1) = "로" Or
                        Mid(s동명칭, I_동명칭長, 1) = "길" Then
                    I_길이 = I_동명칭長 - 1
                    s동명칭 = Mid(s동명칭, 1, I_길이)
                End If
            Else
                ' A one-character name keeps its full length, since there is nothing to strip.
                I_길이 = I_동명칭長
            End If

            GetKeywordTextBox().Enabled = True

            _lastPlaceName = s동명칭
            IsLoaded = False

            ' When a longer name had no suffix, I_길이 is still 0 here; it becomes the full length,
            ' e.g. "강남" gives 2.
            If I_길이 = 0 And Len(s동명칭) <> 0 Then
                I_길이 = Len(s동명칭)
            End If

            _placeNameSearchLength = I_길이

            동선택후지명을_검색된_해당동의_지명에넣기_2016(s동명칭, I_길이, 0)

            ' When the check is not skipped, IsSearchActive is cleared first so only the apartment
            ' check can turn it back on.
            If _skipApartmentCheck Then
            Else
                IsSearchActive = False
                아파트카테고리있는지없는지검사(s동명칭, I_길이)
            End If

            FooterPanel.Visible = False

            If SearchMode = 1 Then
                IsSearchActive = False
            Else
                GetSummaryPanel6().BringToFront()
                GetSummaryPanel6().Visible = True
                ' Lets the summary panel paint at once; pending window messages, including user
                ' input, also run at this point.
                System.Windows.Forms.Application.DoEvents()
            End If

            ' A value of 1 leaves the product panel as it is; any other value hides it.
            If I_큰지도표시 = 1 Then
            Else

                GetProductPanel().Visible = False

            End If


            PreviewBrowser.Visible = False
            GetHeaderPanel3().Visible = False

            ' All three branches place the place list the same way; only an active search leaves
            ' the map panel visible.
            If IsSearchActive Then
                동선택후_지명_TOP_LEFT_20170627(0)
                GetMapPanel().Visible = True
                PreviewBrowser.Visible = False
                GetHeaderPanel3().Visible = False
            Else
                If SearchMode = 1 Then
                    GetMapPanel().Visible = False
                    동선택후_지명_TOP_LEFT_20170627(0)
                Else
                    GetMapPanel().Visible = False
                    동선택후_지명_TOP_LEFT_20170627(0)
                End If
            End If

            GetItemGrid3().Visible = True

            ' The fax column is stretched to the full grid width and the phone and search-number
            ' columns are hidden, so the grid reads as a single list.
            GetItemGrid3().Columns(DbgColumnsT.팩스Index).Width = GetItemGrid3().Width
            GetItemGrid3().Columns.Item(전화번호Index).Visible = False
            GetItemGrid3().Columns.Item(검색번호Index).Visible = False

            GetItemGrid3().ClearSelection()
            GetKeywordTextBox().Focus()

        Else
            GetItemGrid3().ClearSelection()
            GetKeywordTextBox().Focus()

        End If

    End Sub

    Public Sub 화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(ByVal I_할일 As Integer, ByVal B_현금카드 As Boolean)
        Dim I_중간 As Integer

        ' Only the values 0 to 6 and 10 do anything; any other value leaves every panel unchanged.
        Select Case I_할일
            Case 0
                If B_현금카드 Then
                    보이기_p_요금제_추가입력_전화번호입력창_20190117(1)
                Else
                    If FooterPanel.Visible Then
                        FooterPanel.Visible = False
                    End If
                End If
            Case 1

                ' Payment panel 2 is hidden only when a specific region is selected, not for "all
                ' regions" or an empty box.
                If GetCustomerComboBox().Text = 모든지역보기_모든지명보기 Or GetCustomerComboBox().Text = "" Then
                Else
                    GetPaymentPanel2().Visible = False
                    System.Windows.Forms.Application.DoEvents()

                End If
            Case 2
                p_요금제_추가입력_전화번호입력창_초기화_20180525()
                InputTextBox.Text = ""
                ' Reparenting moves FooterPanel inside payment panel 2, so it is shown and hidden
                ' together with that panel.
                FooterPanel.Parent = GetPaymentPanel2()
                FooterPanel.BringToFront()
                보이기_p_요금제_추가입력_전화번호입력창_20190117(0)

                GetPaymentPanel2().Visible = True
                GetRouteIconPanel().Visible = False

                GetKeywordTextBox().HintDetails.HintText = "동명 목록보기를 선택해주세요"

                ConsonantSearchPanel.Visible = False
                GetHeaderPanel3().Visible = False
            Case 3
                GetRouteIconPanel().Visible = False
                GetKeywordTextBox().HintDetails.HintText = "동명 목록보기를 선택해주세요"

                ConsonantSearchPanel.Visible = False
                GetHeaderPanel3().Visible = False

                p_요금제_추가입력_전화번호입력창_초기화_20180525()

                FooterPanel.Parent = GetPaymentPanel2()
                FooterPanel.BringToFront()
                FooterPanel.Visible = False
                GetPaymentPanel2().Visible = True

            Case 4
                p_요금제_추가입력_전화번호입력창_초기화_20180525()
                보이기_p_요금제_추가입력_전화번호입력창_20190117(0)

                ' The map position is recalculated unless SessionState.MapPositionFixed is 1.
                If SessionState.MapPositionFixed = 1 Then
                Else
                    wwwmap지도위치정하기(0)
                End If

                GetMapPanel().Visible = False

                GetPaymentPanel2().BringToFront()
                System.Windows.Forms.Application.DoEvents()

                ' While either navigation measurement mode is on, the measuring display replaces
                ' the preview browser.
                If SessionState.NaviMeasureMode1 = 1 Or SessionState.NaviMeasureMode2 = 1 Then
                    내비거래_측정중표시하기_20180515(0)
                Else
                    GetHeaderPanel3().Visible = False
                    PreviewBrowser.Visible = True

                End If

                GetRouteIconPanel().Visible = False
                ConsonantSearchPanel.Visible = False

                GetRouteIconPanel().Visible = False

                GetPaymentPanel2().Visible = True
                GetSummaryPanel6().Visible = False
                FooterPanel.BringToFront()

            Case 5
                GetItemGrid3().Visible = False
                GetLinesGrid().Visible = False
                GetSummaryPanel6().Visible = False
                GetMapPanel().Visible = False
                FooterPanel.Visible = False
                ConsonantSearchPanel.Visible = False
                GetRouteIconPanel().Visible = False
                GetPaymentPanel2().Visible = True
                보이기_p_요금제_추가입력_전화번호입력창_20190117(1)
                PreviewBrowser.Visible = True

            Case 6
                ' Same as case 5 except that the preview browser and the product panel are hidden
                ' instead of shown.
                GetItemGrid3().Visible = False
                GetLinesGrid().Visible = False
                GetSummaryPanel6().Visible = False
                GetMapPanel().Visible = False
                FooterPanel.Visible = False
                ConsonantSearchPanel.Visible = False
                GetRouteIconPanel().Visible = False
                GetPaymentPanel2().Visible = True
                보이기_p_요금제_추가입력_전화번호입력창_20190117(1)
                GetProductPanel().Visible = False
                PreviewBrowser.Visible = False
                GetProductPanel().Visible = False

            Case 10
                p_요금제_추가입력_전화번호입력창_초기화_20180525()
                보이기_p_요금제_추가입력_전화번호입력창_20190117(0)

                GetMapPanel().Visible = False
                GetPaymentPanel2().BringToFront()

                If SessionState.NaviMeasureMode1 = 1 Or SessionState.NaviMeasureMode2 = 1 Then
                    내비거래_측정중표시하기_20180515(0)
                Else
                    GetHeaderPanel3().Visible = False
                End If

                ' The scan picture goes to the vertical middle of the product panel and the save
                ' picture 77 pixels below it, e.g. a height of 401 gives tops 200 and 277.
                I_중간 = CInt(Int(GetProductPanel().Height / 2))
                GetScanPictureBox().Top = I_중간
                GetSavePictureBox().Top = GetScanPictureBox().Top + 77

                If SessionState.ProductPanelHidden = 1 Then
                    GetProductPanel().Visible = False
                Else
                    GetProductPanel().Visible = True
                    GetProductPanel().BringToFront()
                End If

                GetRouteIconPanel().Visible = False
                ConsonantSearchPanel.Visible = False
                GetRouteIconPanel().Visible = False

                GetPaymentPanel2().Visible = True
                GetSummaryPanel6().Visible = False
                FooterPanel.BringToFront()

        End Select
    End Sub


    Private Sub IncreaseGridFontSize(sender As Object, e As EventArgs)

        ' There is no upper limit; each click adds one point to the font and 11 pixels to each of
        ' columns 0 to 18, so the grid and _columnWidths2 must have at least 19 entries.
        SessionState.GridFontSize = SessionState.GridFontSize + 1
        totalLabel5.Font = New Font("맑은 고딕", CSng(SessionState.GridFontSize), FontStyle.Regular)
        ' The size number is converted implicitly to the label text.
        TitleLabel.Text = SessionState.GridFontSize
        폰트설정하기()

        Dim i As Integer = 0

        For i = 0 To 18
            _columnWidths2(i) = _columnWidths2(i) + 11
            GetOrderGrid().Columns(i).Width = _columnWidths2(i)
        Next


    End Sub
    Private Sub btn_글씨작게하기_Click(sender As Object, e As EventArgs)

        Dim I As Integer = 0

        SessionState.GridFontSize = SessionState.GridFontSize - 1
        Dim shrinkColumns As Boolean = False

        ' The size never goes below 9. Widths shrink only when the size really went down, e.g. 10
        ' becomes 9 and shrinks, but 9 goes to 8, is clamped back to 9 and keeps its widths, so
        ' repeated clicks cannot shrink the columns without limit.
        If SessionState.GridFontSize < 9 Then
            SessionState.GridFontSize = 9
        Else
            shrinkColumns = True
        End If

        totalLabel5.Font = New Font("맑은 고딕", CSng(SessionState.GridFontSize), FontStyle.Regular)
        TitleLabel.Text = SessionState.GridFontSize

        폰트설정하기()

        '20180222
        If shrinkColumns = True Then
            For I = 0 To 18
                _columnWidths2(I) = _columnWidths2(I) - 11
                GetOrderGrid().Columns(I).Width = _columnWidths2(I)
            Next
        End If

    End Sub

    Public Sub 폰트설정하기()
        ' A new style replaces the whole default cell style, so any earlier default settings for
        ' the order grid are dropped.
        Dim style As DataGridViewCellStyle = New DataGridViewCellStyle()
        style.Font = New Font("맑은 고딕", CSng(SessionState.GridFontSize), FontStyle.Regular)
        Me.GetOrderGrid().DefaultCellStyle = style

        Me.GetOrderGrid().DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Me.GetOrderGrid().RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True
        Dim int높이 As Integer = 0

        ' Rows are 60 pixels at size 10 and change by 10 per point, e.g. size 9 gives 50 and size
        ' 12 gives 80.
        int높이 = (SessionState.GridFontSize - 10) * 10

        GetOrderGrid().RowTemplate.Height = 60 + int높이


        ' RowTemplate applies only to rows added later, so existing rows keep their old height
        ' unless _addressPending is true; in that case the grid is emptied and the receipt history
        ' reloaded.
        If _addressPending = True Then
        Else
            Exit Sub

        End If

        GetOrderGrid().RowCount = 0

        전표_접수내역다시보기_20170720()
        Me.상태창표시()

    End Sub

    Public Sub dbg접수항목size조정()
        IsGridInitializing = True
        Dim I_번째 As Integer = 0

        ' Reads one _columnWidths2 entry per grid column, so the array must be at least as long as
        ' the column count. Column 0 and the other columns are treated the same way.
        For I_번째 = 0 To GetOrderGrid().ColumnCount - 1

            If I_번째 = 0 Then
                ' A stored width below 2 counts as unset and is replaced by DefaultColumnWidth,
                ' both in the array and on the column.
                If _columnWidths2(I_번째) < 2 Then
                    _columnWidths2(I_번째) = DefaultColumnWidth
                End If
                GetOrderGrid().Columns.Item(I_번째).Width = _columnWidths2(I_번째)
            Else
                If _columnWidths2(I_번째) < 2 Then
                    _columnWidths2(I_번째) = DefaultColumnWidth
                End If
                GetOrderGrid().Columns.Item(I_번째).Width = _columnWidths2(I_번째)


            End If

        Next
        IsGridInitializing = False


        ' Applied after the widths so these two columns stay hidden whatever width was stored for
        ' them.
        GetOrderGrid().Columns.Item(검색번호Index).Visible = False
        GetOrderGrid().Columns.Item(전화번호Index).Visible = False

    End Sub

    Public Sub GridSize저장하기_2018()
        IsSuppressSizeSave = True

        On Error Resume Next

        ' Output mode truncates Grid18_Size.Txt in the application directory. If opening fails,
        ' the writes and close below also fail silently because errors are resumed.
        FileOpen(1, My.Application.Info.DirectoryPath & "\Grid18_Size.Txt", OpenMode.Output)
        Dim A As Integer = 0

        ' Writes 53 entries (0 to 52), many more than the 19 columns the font buttons resize, so
        ' the array must hold at least 53 values.
        For A = 0 To 52
            Write(1, _columnWidths2(A))
        Next

        FileClose(1)
        IsSuppressSizeSave = False

    End Sub
End Class
End Namespace

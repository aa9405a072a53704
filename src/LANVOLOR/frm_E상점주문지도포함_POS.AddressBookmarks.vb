' Fills two grids with bookmarked place names whose first character falls in one alphabetical
' group, picked by a group code. 가나다_주소즐겨찾기_읽어오기 normalizes the code and checks the lock and defer
' flags. When no favourites are counted it hands off to the second method; otherwise it copies
' SummaryGrid rows with computed fares into the lines grid. The second method copies SummaryGrid
' rows into ItemGrid3, optionally filtered by a dong check, then resets search state and lays out
' panels. Both put matching customer-combo items on top and share CurrentGroup, GridRowHeight,
' ConsonantTable and SpecialInitials.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Indexed by group code; an entry lets a name whose first character equals it join that group,
    ''' alongside the ConsonantTable range test.
    ''' </summary>
    Dim SpecialInitials() As String
    ''' <summary>
    ''' Set to 35 or 27 only on the fare path of the first method; the second method reads it but
    ''' never sets it, so its rows get the height last stored here.
    ''' </summary>
    Dim GridRowHeight As Integer
    ''' <summary>
    ''' Rebuilds the lines grid for one group: SummaryGrid rows whose name starts in the group are
    ''' appended with fares, then matching combo items are inserted above them.
    ''' </summary>
    Public Sub 가나다_주소즐겨찾기_읽어오기(I_가나다_코드변환 As Integer)
        Dim 변환코드 As Integer = I_가나다_코드변환
        ' Codes above 100 are shifted down, so 103 and 3 both select group 3, while 100 stays 100;
        ' the unshifted value is still passed to the reset call below.
        If I_가나다_코드변환 > 100 Then 변환코드 = I_가나다_코드변환 - 100
        ' No error leaves this method. A failing statement is skipped and the next statement runs;
        ' in the fare loop a row whose read fails or whose name is empty is left out.
        On Error Resume Next
        If IsLoadingLocked = True Then Exit Sub
        ' A deferred call only records that a refresh is owed and returns, leaving both grids
        ' untouched.
        If IsDeferred = True Then
            HasPendingRefresh = True
            Exit Sub
        End If

        ' With _favoriteAddressCount at 0 the fare loop would add no rows, so the bookmark-address grid is
        ' rebuilt instead.
        If _favoriteAddressCount = 0 Then
            초기화시_도착지_금액_목적지_변수정리(I_가나다_코드변환)
            동선택후_아파트즐겨찾기_DATA배치를_가나다로_변경하기_201805(변환코드)
            Application.DoEvents()
            Exit Sub
        End If

        Dim hg As Integer
        Dim ff As Integer
        Dim ADD_PRICE As Long
        Dim TEMP_IPRICE As Long = 0
        Dim TEMP_SRARI As Long = 0
        Dim TEMP_ADD As String = ""
        Dim Mok_NAME As String
        Dim 지점코드 As String = ""

        ' BookmarkMatched becomes 0 when the session index is 1 and 1 for every other index.
        If Monitoring.SessionState.Index = 1 Then
            BookmarkMatched = 0
        Else
            BookmarkMatched = 1
        End If


        ' In search mode 1, unless the combo shows one particular entry, the work is redirected to
        ' the place-name search routine and the grid below is not rebuilt.
        If SearchMode = 1 And GetCustomerComboBox().Text.Trim <> StringTable.StringTable.GetString(509342) Then
            동선택후지명을_검색된_해당동의_지명에넣기_2016(_lastPlaceName, _placeNameSearchLength, 변환코드)
            Exit Sub
        End If

        ' With layout suppressed the panel visibility changes are skipped, but the grid is still
        ' cleared and refilled.
        If Monitoring.SessionState.SuppressLayout = True Then GoTo NEXT_STEP

        GetProductPanel().Visible = 0
        PreviewBrowser.Visible = 0
        GetHeaderPanel3().Visible = 0
        GetLinesGrid().Visible = 1
        If IsDefaultScreen = False Then

            GetBorderPanel().Visible = False


        End If


NEXT_STEP:
        ' Clearing first means each row added below lands at index ff, so ff doubles as the next
        ' row index.
        GetLinesGrid().RowCount = 0


        ' Both branches make the two columns sum to the panel width minus 5: for a 500-pixel
        ' panel, 405 + 90 above 100, otherwise 415 + 80.
        If Monitoring.SessionState.BranchCode > 100 Then
            GetLinesGrid().Columns.Item(0).Width = ContentPanel3.Width - 80 - 5 - 10 '그리드의 칼럼사이즈 조절.

            GetLinesGrid().Columns.Item(1).Width = 90 '그리드의 칼럼사이즈 조절.
        Else


            GetLinesGrid().Columns.Item(0).Width = ContentPanel3.Width - 80 - 5  '그리드의 칼럼사이즈 조절.
            GetLinesGrid().Columns.Item(1).Width = 80 '그리드의 칼럼사이즈 조절.

        End If
        CurrentGroup = 변환코드
        hg = 0
        ff = 0
        If Monitoring.SessionState.UseLargeRows = True Then
            GridRowHeight = 35
        Else
            GridRowHeight = 27 '상점에서 배차된 콜을 그리드에 보여주기..
        End If
        ' The bound is the smaller of the favourite count and the grid's row count, so rows past
        ' either limit are never read.
        For hg = 0 To Math.Min(_favoriteAddressCount, GetSummaryGrid().RowCount) - 1 '전체자료 불러오기.
            ' Without clearing, an error left from the previous row would make this row be skipped
            ' too.
            Err.Clear()
            Mok_NAME = Convert.ToString(GetSummaryGrid().Rows(hg).Cells(StringTable.StringTable.GetString(509354)).Value) '00시-00분
            TEMP_SRARI = CLng(GetSummaryGrid().Rows(hg).Cells(StringTable.StringTable.GetString(509362)).Value) '콜금액
            ' In price mode 2 the surcharge is a percentage of another column: base 3000, column
            ' value 10000, active 1, amount 10 gives 3000 + Int(10000*10/100) = 4000.
            If Accounting.PayCalculator.PriceMode = 2 Then
                TEMP_IPRICE = GetSummaryGrid().Rows(hg).Cells(StringTable.StringTable.GetString(509370)).Value + Int((GetSummaryGrid().Rows(hg).Cells(StringTable.StringTable.GetString(509378)).Value * (Accounting.PayCalculator.SurchargeActive * Accounting.PayCalculator.SurchargeAmount) / 100)) '지점 요금추가금액..1~99
            Else
                ' Other modes add a flat amount: base 3000 with active 1 and amount 500 gives
                ' 3500; with active 0 the fare is the base unchanged.
                TEMP_IPRICE = GetSummaryGrid().Rows(hg).Cells(StringTable.StringTable.GetString(509386)).Value + Accounting.PayCalculator.SurchargeActive * Accounting.PayCalculator.SurchargeAmount '지점 요금추가금액..1~99
            End If

            ADD_PRICE = GetSummaryGrid().Rows(hg).Cells(StringTable.StringTable.GetString(509394)).Value
            Accounting.PayCalculator.ApplySurcharge(Accounting.PayCalculator.PriceMode, TEMP_IPRICE, ADD_PRICE)
            TEMP_ADD = Convert.ToString(GetSummaryGrid().Rows(hg).Cells(StringTable.StringTable.GetString(509402)).Value).Trim() '캄보디아대학교 302(getOLDpointID(getTelnumber)+첨가지명)
            지점코드 = Convert.ToString(GetSummaryGrid().Rows(hg).Cells(StringTable.StringTable.GetString(509422)).Value).Trim() '지점코드(1)+절취전화번호
            ' The check comes after all reads, so a failure in any of the six cells drops the
            ' whole row.
            If Err.Number <> 0 Or Mok_NAME = "" Then Continue For

            ' Group 16 is the catch-all: it takes names whose first character lies above or below
            ' the range bounded by two table strings, compared as strings.
            If 변환코드 = 16 Then
                If Mok_NAME.Substring(0, 1) > StringTable.StringTable.GetString(509442) Or Mok_NAME.Substring(0, 1) < StringTable.StringTable.GetString(509448) Then
                    GetLinesGrid().Rows.Add()
                    GetLinesGrid().Rows(ff).Cells.Item(0).Value = Mok_NAME
                    GetLinesGrid().Rows(ff).Cells.Item(1).Value = TEMP_IPRICE
                    GetLinesGrid().Rows(ff).Cells.Item(2).Value = TEMP_SRARI
                    GetLinesGrid().Rows(ff).Cells.Item(3).Value = TEMP_ADD
                    GetLinesGrid().Rows(ff).Cells.Item(4).Value = 지점코드

                    ' The fare is shown red only while a surcharge is active with a positive
                    ' amount, matching the addition made above.
                    If Accounting.PayCalculator.SurchargeActive = 1 And Accounting.PayCalculator.SurchargeAmount > 0 Then
                        GetLinesGrid().Rows(ff).Cells.Item(1).Style.ForeColor = Color.Red
                    Else
                        GetLinesGrid().Rows(ff).Cells.Item(1).Style.ForeColor = Color.Black
                    End If

                    GetLinesGrid().Rows(ff).Height = GridRowHeight
                    ff = ff + 1
                End If
            Else
                ' Each other group is a half-open range, ConsonantTable(code) <= first character <
                ' ConsonantTable(code + 1), so the table needs an entry at code + 1.
                If Mok_NAME.Substring(0, 1) >= ConsonantTable(변환코드) And Mok_NAME.Substring(0, 1) < ConsonantTable(변환코드 + 1) Then
                    GetLinesGrid().Rows.Add()
                    GetLinesGrid().Rows(ff).Cells.Item(0).Value = Mok_NAME
                    GetLinesGrid().Rows(ff).Cells.Item(1).Value = TEMP_IPRICE
                    GetLinesGrid().Rows(ff).Cells.Item(2).Value = TEMP_SRARI
                    GetLinesGrid().Rows(ff).Cells.Item(3).Value = TEMP_ADD
                    GetLinesGrid().Rows(ff).Cells.Item(4).Value = 지점코드

                    If Accounting.PayCalculator.SurchargeActive = 1 And Accounting.PayCalculator.SurchargeAmount > 0 Then
                        GetLinesGrid().Rows(ff).Cells.Item(1).Style.ForeColor = Color.Red
                    Else
                        GetLinesGrid().Rows(ff).Cells.Item(1).Style.ForeColor = Color.Black
                    End If
                    GetLinesGrid().Rows(ff).Height = GridRowHeight
                    ff = ff + 1
                End If
            End If

            ' These column styles are set only inside the loop, so they take effect only if at
            ' least one summary row is read.
            GetLinesGrid().Columns.Item(StringTable.StringTable.GetString(509454)).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            GetLinesGrid().Columns.Item(StringTable.StringTable.GetString(509462)).DefaultCellStyle.Format = StringTable.StringTable.GetString(509470)
        Next hg
        hg = 0

        If GetCustomerComboBox().Items.Count > 0 Then
            ' Walking the combo from last to first and inserting each match at row 0 keeps combo
            ' order: matches A then B end up as A, B above the fare rows.
            For ff = GetCustomerComboBox().Items.Count - 1 To 0 Step -1

                ' One particular combo entry is never shown as a row.
                If GetCustomerComboBox().Items.Item(ff).ToString() = StringTable.StringTable.GetString(509502) Then Continue For
                ' A combo item joins when its first character is in the group's ConsonantTable
                ' range or equals the group's SpecialInitials entry.
                If (GetCustomerComboBox().Items.Item(ff).ToString().Substring(0, 1) >= ConsonantTable(변환코드) And GetCustomerComboBox().Items.Item(ff).ToString().Substring(0, 1) < ConsonantTable(변환코드 + 1)) Or GetCustomerComboBox().Items.Item(ff).ToString().Substring(0, 1) = SpecialInitials(변환코드) Then
                    GetLinesGrid().Rows.Insert(0, 1)
                    GetLinesGrid().Rows(0).Cells.Item(0).Value = Replace(GetCustomerComboBox().Items.Item(ff).ToString().Trim(), StringTable.StringTable.GetString(509514), "")
                    GetLinesGrid.Rows(0).Cells(StringTable.StringTable.GetString(509520)).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' Inserted combo rows get a fixed table string in this cell instead of a real
                    ' value.
                    GetLinesGrid.Rows(0).Cells(StringTable.StringTable.GetString(509528)).Value = StringTable.StringTable.GetString(509536) '전화번호 임시로 1234로 설정...
                    GetLinesGrid().Rows(0).Height = GridRowHeight
                    ' The light-yellow background on the first two cells marks combo rows apart
                    ' from the fare rows below them.
                    GetLinesGrid.Rows(0).Cells(0).Style.BackColor = Color.FromArgb(255, 255, 192)
                    GetLinesGrid.Rows(0).Cells(1).Style.BackColor = Color.FromArgb(255, 255, 192)
                End If
            Next ff
        End If
        GetLinesGrid().ClearSelection()
        ' On the default screen the search and notice boxes keep their text.
        If IsDefaultScreen = True Then Exit Sub
        GetSearchBox2().Text = "" 'notice clear.
        GetNoticeBox().Text = "" 'notice clear.
    End Sub
    ''' <summary>
    ''' Rebuilds ItemGrid3 from SummaryGrid for one group, then sorts it, inserts matching combo
    ''' items on top and, unless layout is suppressed, resets search state and shows the grid.
    ''' </summary>
    Public Sub 동선택후_아파트즐겨찾기_DATA배치를_가나다로_변경하기_201805(i_가나다_코드 As Integer)
        _searchStage = 1
        On Error Resume Next
        Dim tt, ff As Integer
        Dim OLD_MOK As String
        Dim MELD_TF As Boolean
        Dim LIKE_TF As Boolean
        Dim CHAJU_DONG As String

        tt = 0
        ff = 0
        ' The group is stored so later code can tell which group the grid now shows.
        CurrentGroup = i_가나다_코드
        GetItemGrid3().RowCount = 0
        ' Rows come from SummaryGrid directly, bounded by _rowCount rather than by the grid's own
        ' row count; a failed read is caught by the Err test below.
        For ff = 0 To _rowCount - 1
            Err.Clear()
            OLD_MOK = (SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509548)).Value.ToString())
            ' A row whose name cannot be read or is empty is left out, as in the fare loop above.
            If Err.Number <> 0 Or OLD_MOK = "" Then Continue For
            If i_가나다_코드 = 16 Then
                If OLD_MOK.Substring(0, 1) > StringTable.StringTable.GetString(509556) Or OLD_MOK.Substring(0, 1) < StringTable.StringTable.GetString(509562) Then
                    ' Raising RowCount by one per match appends a row at index tt.
                    GetItemGrid3().RowCount = tt + 1
                    GetItemGrid3().Rows(tt).Cells.Item(StringTable.StringTable.GetString(509568)).Value = SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509576)).Value.ToString 'name(1)
                    GetItemGrid3().Rows(tt).Cells.Item(StringTable.StringTable.GetString(509584)).Value = SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509596)).Value.ToString 'name(2)
                    GetItemGrid3().Rows(tt).Cells.Item(StringTable.StringTable.GetString(509608)).Value = SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509620)).Value.ToString '첨가지역
                    GetItemGrid3().Rows(tt).Cells.Item(StringTable.StringTable.GetString(509632)).Value = SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509644)).Value.ToString 'jijum_code
                    GetItemGrid3().Rows(tt).Cells.Item(StringTable.StringTable.GetString(509654)).Value = SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509666)).Value.ToString 'X2
                    GetItemGrid3().Rows(tt).Cells.Item(StringTable.StringTable.GetString(509678)).Value = Replace(SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509686)).Value.ToString().Trim, StringTable.StringTable.GetString(509694), "") 'OLD_POINT_ID
                    GetItemGrid3().Rows(tt).Height = GridRowHeight
                    tt = tt + 1
                End If
            Else
                ' And binds tighter than Or, so a name matches when it is in the range, or when
                ' its first character equals the group's SpecialInitials entry.
                If OLD_MOK.Substring(0, 1) >= ConsonantTable(i_가나다_코드) And OLD_MOK.Substring(0, 1) < ConsonantTable(i_가나다_코드 + 1) Or OLD_MOK.Substring(0, 1) = SpecialInitials(i_가나다_코드) Then
                    ' The row is kept by default; only with a non-empty combo text other than one
                    ' particular entry is the dong check run, and the row is added only if MELD_TF
                    ' is still True afterwards.
                    MELD_TF = True
                    If GetCustomerComboBox().Text <> StringTable.StringTable.GetString(509700) And GetCustomerComboBox().Text <> "" Then
                        LIKE_TF = True
                        CHAJU_DONG = Replace(SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509712)).Value.ToString.Trim(), StringTable.StringTable.GetString(509720), "")
                        해당동존재여부_검사하기_20180516(CHAJU_DONG, GetCustomerComboBox().Text, MELD_TF)
                    Else
                    End If

                    If MELD_TF = True Then
                        GetItemGrid3().RowCount = tt + 1
                        GetItemGrid3().Rows(tt).Cells.Item(StringTable.StringTable.GetString(509726)).Value = SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509734)).Value.ToString 'name(1)
                        GetItemGrid3().Rows(tt).Cells.Item(StringTable.StringTable.GetString(509742)).Value = SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509754)).Value.ToString 'name(2)
                        GetItemGrid3().Rows(tt).Cells.Item(StringTable.StringTable.GetString(509766)).Value = SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509778)).Value.ToString '첨가지역
                        GetItemGrid3().Rows(tt).Cells.Item(StringTable.StringTable.GetString(509790)).Value = SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509802)).Value.ToString 'jijum_code
                        GetItemGrid3().Rows(tt).Cells.Item(StringTable.StringTable.GetString(509812)).Value = SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509824)).Value.ToString 'X2
                        GetItemGrid3().Rows(tt).Cells.Item(StringTable.StringTable.GetString(509836)).Value = Replace(SummaryGrid.Rows(ff).Cells(StringTable.StringTable.GetString(509844)).Value.ToString.Trim(), StringTable.StringTable.GetString(509852), "") 'OLD_POINT_ID
                        GetItemGrid3().Rows(tt).Height = GridRowHeight
                        tt = tt + 1
                    End If
                End If
            End If
        Next ff

        ' Sorting before the combo rows are inserted keeps those rows at the top instead of mixing
        ' them into the sorted order.
        GetItemGrid3().Sort(GetItemGrid3().Columns(StringTable.StringTable.GetString(509858)), System.ComponentModel.ListSortDirection.Ascending)
        ff = 0
        If GetCustomerComboBox().Items.Count > 0 Then

            ' Same reverse walk as in the first method, so inserted rows keep the combo's order.
            For tt = GetCustomerComboBox().Items.Count - 1 To 0 Step -1
                If GetCustomerComboBox().Items.Item(tt).ToString() = StringTable.StringTable.GetString(509866) Then Continue For
                If (GetCustomerComboBox().Items.Item(tt).ToString().Substring(0, 1) >= ConsonantTable(i_가나다_코드) And GetCustomerComboBox().Items.Item(tt).ToString().Substring(0, 1) < ConsonantTable(i_가나다_코드 + 1)) Or GetCustomerComboBox().Items.Item(tt).ToString().Substring(0, 1) = SpecialInitials(i_가나다_코드) Then
                    GetItemGrid3().Rows.Insert(0, 1)
                    GetItemGrid3().Rows(0).Cells.Item(StringTable.StringTable.GetString(509878)).Value = Replace(GetCustomerComboBox().Items.Item(tt).ToString().Trim(), StringTable.StringTable.GetString(509886), "")
                    ' Inserted combo rows carry only a name, a fixed string and the highlight; the
                    ' other cells are blank.
                    GetItemGrid3().Rows(0).Cells.Item(StringTable.StringTable.GetString(509892)).Value = ""
                    GetItemGrid3().Rows(0).Cells.Item(StringTable.StringTable.GetString(509904)).Value = ""
                    GetItemGrid3().Rows(0).Cells.Item(StringTable.StringTable.GetString(509916)).Value = ""
                    GetItemGrid3().Rows(0).Cells.Item(StringTable.StringTable.GetString(509928)).Value = ""
                    GetItemGrid3().Rows(0).Cells.Item(StringTable.StringTable.GetString(509940)).Value = StringTable.StringTable.GetString(509948) '전화번호 임시로 1234로 설정...
                    GetItemGrid3().Rows(0).Height = GridRowHeight
                    GetItemGrid3().Rows(0).Cells.Item(StringTable.StringTable.GetString(509960)).Style.BackColor = Color.FromArgb(255, 255, 192)
                    GetItemGrid3().Rows(0).Cells.Item(StringTable.StringTable.GetString(509968)).Style.BackColor = Color.FromArgb(255, 255, 192)
                End If
            Next tt
        End If
        ' With layout suppressed the grid data stays filled, but selection, search state and
        ' panels are left as they were.
        If Monitoring.SessionState.SuppressLayout = True Then Exit Sub
        GetItemGrid3().ClearSelection()


        GetItemPanel().Visible = False
        GetButtonPanel5().Visible = False
        ' Clearing the dong flag and setting SearchMode to 0 keeps the next load from being
        ' redirected into the place-name search branch.
        Monitoring.SessionState.IsDongSelected = False
        SearchMode = 0
        InputTextBox.Text = "" '첨가지 clear.
        GetFaxPhoneBox().Text = "" '지점코드 clear.

        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)
        GetNoticeBox().Enabled = True
        IsSearchActive = False

        IsSearchActive = False
        GetMapPanel().Visible = False ' 2018-03-26...

        ' The grid is sized to the tab width less 12 before the placement call below.
        GetItemGrid3().Width = SubTabs.Width - 12
        동선택후_지명_TOP_LEFT_20170627(0)
        GetMapPanel().Visible = False
        GetItemGrid3().Visible = True
        GetItemGrid3().Columns(StringTable.StringTable.GetString(509976)).Visible = True
        ' Above branch code 100 the first named column is widened from 300 to 360; the second
        ' named column is 100 either way.
        If Monitoring.SessionState.BranchCode > 100 Then
            GetItemGrid3().Columns.Item(StringTable.StringTable.GetString(509984)).Width = 360    '이전콜 지명/전화번호 그리드에서 지명그리드사이즈 조정 (315)...
            GetItemGrid3().Columns.Item(StringTable.StringTable.GetString(509992)).Width = 100
        Else
            GetItemGrid3().Columns.Item(StringTable.StringTable.GetString(510000)).Width = 300    '이전콜 지명/전화번호 그리드에서 지명그리드사이즈 조정 (315)...
            GetItemGrid3().Columns.Item(StringTable.StringTable.GetString(510008)).Width = 100
        End If
        GetItemGrid3().Columns(StringTable.StringTable.GetString(510016)).Visible = False '2017-08-30
        GetItemGrid3().Columns(StringTable.StringTable.GetString(510028)).Visible = False
        ' The payment panel is shown only when summary panel 6 is hidden; otherwise visibility is
        ' left as it was.
        If GetSummaryPanel6().Visible = True Then
        Else
            GetPaymentPanel2().Visible = True
        End If
        PreviewBrowser.Visible = False
        GetHeaderPanel3().Visible = False
        GetProductPanel().Visible = False
    End Sub
End Class
End Namespace

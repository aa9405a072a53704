' Handles two jobs on the POS order form: matching a place name that has no GPS coordinates
' against the rows of the third item grid, and checking the clock against the shop's opening
' hours. The place search takes rd_Name and Address and picks a grid row by the longest matching
' name prefix and a cleaned building hint. For fixed orders it then selects that row
' automatically; otherwise it copies the name into DetailAddress3. The hours check turns the
' current time into a minute of the day and compares it with the opening and closing minutes,
' updating the title and the header label. _hadPreviousSelection carries the last open or closed
' result from one hours check to the next. A tab-change handler loads one of three views unless
' _isGridVisible tells it to skip once.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Const BlueLevel As Integer = 128

    ''' <summary>
    ''' Open state from the previous hours check; the next check compares against it so the delay
    ''' display runs only when the shop turns open.
    ''' </summary>
    Dim _hadPreviousSelection As Boolean
    Dim _isWithinHours As Boolean
    ''' <summary>
    ''' Set during the place search when the matched prefix is longer than five characters; for
    ''' fixed orders it triggers automatic selection.
    ''' </summary>
    Dim _isExactMatch As Boolean
    ''' <summary>
    ''' When True, the next tab change is ignored once and the flag is cleared.
    ''' </summary>
    Dim _isGridVisible As Boolean

    ''' <summary>
    ''' Place name for a location without coordinates; the grid search only runs when it is longer
    ''' than two characters.
    ''' </summary>
    Dim rd_Name As String
    ''' <summary>
    ''' Appended to the end of the form title in every hours message.
    ''' </summary>
    Dim _closingNote As String

    Public Sub POS_GPS_좌표가_검색되지_않은위치_2자표시하기()
        초기_모든_버턴_위치초기화_신규고객용()

        CustomerStatus = 1
        IsAddressPending = False
        POS_좌표검색되지안은_고객처리()
        ' Lets queued UI messages run so the reset controls repaint before the combo and button
        ' texts are set.
        System.Windows.Forms.Application.DoEvents()
        HasPendingInput = True
        GetCustomerComboBox().Text = AddressSearch
        GetSearchButton3().Text = CustSearch
        GetSearchButton3().BackColor = Color.White

        Dim dongmyoung As String = rd_Name
        Dim foundAddress As String = ""
        Dim buildingInfo As String = ""

        POS_동명_기존_등록된_동명존재여부_확인(dongmyoung, foundAddress, buildingInfo, 0)

        If rd_Name.Length > 2 Then
            txt_So_area.Text = rd_Name.Trim

            Dim strmoo As String
            strmoo = rd_Name.Trim

            POS_2단어검색_괄호제외하기(strmoo)

            Dim strdong As String
            Dim ddong As String
            ' Two-character prefix used to reorder the grid and for the fallback alphabetical
            ' search.
            ddong = Mid(strmoo.Trim, 1, 2)
            strdong = ""
            ' Builds a building hint from Address by removing building-type words, store-chain
            ' words, colons and hyphens; the hint is later searched for in the detail-name column.
            If Address.Trim.Length > 1 Then
                strdong = Address.Trim
                strdong = strdong.Replace("상가", "")
                strdong = strdong.Replace("아파트", "")
                strdong = strdong.Replace("빌라", "")
                strdong = strdong.Replace("건물하선택", "")
                strdong = strdong.Replace("공장", "")
                strdong = strdong.Replace("매장", "")
                strdong = strdong.Replace("공사장", "")
                strdong = strdong.Replace("시장", "")
                strdong = strdong.Replace(":", "")

                strdong = strdong.Trim
                strdong = strdong.Replace("-", "")

                strdong = strdong.Replace("HM", "")
                strdong = strdong.Replace("GS", "")
                strdong = strdong.Replace("이마트", "")
                strdong = strdong.Replace("홈플러스", "")
                strdong = strdong.Replace("롯데", "")
                strdong = strdong.Replace("메가", "")
                strdong = strdong.Replace("아울렛", "")
                strdong = strdong.Replace("물류창고", "")
                strdong = strdong.Replace("주차건물", "")

                Dim gijong_length As Integer
                gijong_length = strdong.Trim.Length

                ' A trailing 0, 1 or 2 is dropped from the hint, so "ABC2" becomes "ABC".
                If gijong_length > 1 Then
                    If Mid(strdong, gijong_length, 1) = "0" Or Mid(strdong, gijong_length, 1) = "1" Or Mid(strdong, gijong_length, 1) = "2" Then
                        strdong = Mid(strdong, 1, gijong_length - 1)
                    End If
                End If
            End If

            Dim 동명임시끝글자 As String

            Dim key_i As Integer
            ' With no favourite addresses, or with rows already in the grid, the grid is reordered
            ' and searched; otherwise only the alphabetical lookup by the two-character prefix
            ' runs.
            If _favoriteAddressCount = 0 Or GetItemGrid3().RowCount > 0 Then
                단어검색_동선택후_아파트즐겨찾기_DATA배치를_가나다로_변경하기(ddong)
                동선택후_지명_TOP_LEFT_20170627(1)

                Dim sameFindIndex As Integer = -1
                Dim i As Integer
                key_i = -1
                If GetItemGrid3().RowCount > 0 Then
                    ddong = strmoo.Replace("아파트", "").Trim
                    ' Tries prefixes of the name from longest down to two characters, and the
                    ' first length that matches any row ends the search. A six-character name
                    ' tries lengths 6, 5, 4, 3 and 2 in turn.
                    For i = ddong.Length To 2 Step -1
                        동명임시끝글자 = Mid(ddong, 1, i)
                        Dim aa As Integer
                        For aa = 0 To GetItemGrid3().RowCount - 1
                            If GetItemGrid3().Rows(aa).Cells(0).Value.ToString.Replace("아파트", "").IndexOf(동명임시끝글자) >= 0 Then

                                _isExactMatch = False

                                ' A match counts as exact only when the matched prefix is longer
                                ' than five characters.
                                If 동명임시끝글자.Length > 5 Then
                                    If ddong.IndexOf(동명임시끝글자) >= 0 Then
                                        _isExactMatch = True
                                    End If
                                End If

                                key_i = aa

                                ' The first matching row is kept as the default choice.
                                If sameFindIndex < 0 Then
                                    sameFindIndex = key_i
                                End If

                                ' 지명 동시모두 같은 경우
                                If strdong <> "" Then
                                    ' A row whose detail name also contains the building hint
                                    ' replaces the default and ends the row scan.
                                    If GetItemGrid3().Rows(aa).Cells(DtVW_상세명칭_index).Value.ToString.Replace("아파트", "").IndexOf(strdong) >= 0 Then
                                        sameFindIndex = key_i
                                        Exit For
                                    End If

                                End If


                            End If


                        Next

                        If key_i >= 0 Then
                            Exit For
                        End If
                    Next
                End If
                ' Selects and scrolls to sameFindIndex: either the first matching row or the row
                ' that also matched the hint.
                If key_i >= 0 Then
                    GetItemGrid3().Rows(sameFindIndex).Selected = True
                    GetItemGrid3().FirstDisplayedScrollingRowIndex = sameFindIndex

                End If

            Else
                단어검색_가나다에서검색표시하기(ddong)
            End If

        End If

        If GetBorderPanel().Visible Then
        Else

            GetBorderPanel().Visible = True
        End If
        ' For fixed orders an exact match is chosen automatically; otherwise a non-blank place
        ' name goes to DetailAddress3.
        If Monitoring.SessionState.FixValue = "고정주문" Then
            If _isExactMatch = True Then
                POS_DbG동선택후_지명_더블클릭선택_20170920(0)
            End If
        Else
            If rd_Name.Trim <> "" Then
                DetailAddress3 = rd_Name
            End If
        End If

    End Sub
    Public Sub 현재영업시간인지확인하기()
        Call 현재시간읽어오기()
        Dim 주황색메모내용 As String
        Dim 영업중아닐때메모내용 As String
        Dim time_now As Integer
        Dim sangho_open_time As Integer
        Dim sangho_colse_time As Integer
        주황색메모내용 = ""
        영업중아닐때메모내용 = ""

        time_now = 0
        sangho_open_time = 0
        sangho_colse_time = 0

        ' Text shown after the hours, with the holiday info placed first when soOn휴일 is set.
        If Monitoring.SessionState.soOn휴일.Trim = "" Then
            영업중아닐때메모내용 = "평일 영업시간:" & Monitoring.SessionState.Title & "  "
        Else
            영업중아닐때메모내용 = "휴무일:" & Monitoring.SessionState.soOn휴일 & "   평일 영업시간:" & Monitoring.SessionState.Title & "  "
        End If

        If _businessDayFlag = 1 Then
            ' The title is reassigned only when it differs, so repeated checks leave an unchanged
            ' title alone. Mid(Str(100 + n).Trim, 2, 2) zero-pads the number: n = 9 gives "109"
            ' and then "09".
            If Me.Text = 주황색메모내용 & "평일 영업시간:" & Mid(Str(100 + _openHour).Trim, 2, 2) & ":" & Mid(Str(100 + _openMinute).Trim, 2, 2) & " ~ " & Mid(Str(100 + _closeHour).Trim, 2, 2) & ":" & Mid(Str(100 + _closeMinute).Trim, 2, 2) & "  " & 영업중아닐때메모내용 & "  " & _closingNote Then
            Else
                Me.Text = 주황색메모내용 & "평일 영업시간:" & Mid(Str(100 + _openHour).Trim, 2, 2) & ":" & Mid(Str(100 + _openMinute).Trim, 2, 2) & " ~ " & Mid(Str(100 + _closeHour).Trim, 2, 2) & ":" & Mid(Str(100 + _closeMinute).Trim, 2, 2) & "  " & 영업중아닐때메모내용 & "  " & _closingNote
            End If
        Else
            ' On a non-business day the title shows the off-hours text, and the method ends
            ' without changing the open state or the labels.
            If Me.Text = 주황색메모내용 & "영업시간 외: " & 영업중아닐때메모내용 & "  " & _closingNote Then
            Else
                Me.Text = 주황색메모내용 & "영업시간 외: " & 영업중아닐때메모내용 & "  " & _closingNote
            End If
            Exit Sub

        End If


        Dim nowyeong As Integer

        nowyeong = 0

        Dim initial_ok As Boolean
        ' Open state before this check overwrites it.
        initial_ok = _hadPreviousSelection

        ' Minute of the day, taken from characters 12–13 (hour) and 15–16 (minute) of the time
        ' text; 14:30 gives 870.
        time_now = Val(Mid(_currentTimeText, 12, 2)) * 60 + Val(Mid(_currentTimeText, 15, 2))

        sangho_open_time = _openHour * 60 + _openMinute
        sangho_colse_time = _closeHour * 60 + _closeMinute

        ' A closing time earlier than the opening time means the hours cross midnight. With open
        ' 17:00 (1020) and close 02:00 (120), the shop is closed at 10:00 (600) because both
        ' conditions hold, and open at 01:00 (60) because 61 > 120 fails.
        If sangho_colse_time < sangho_open_time Then

            If (time_now < sangho_open_time) And (time_now + 1 > sangho_colse_time) Then

                _isWithinHours = False
                HeaderLabel.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)

                HeaderLabel.Text = "영업종료 " & Mid(Str(100 + _openHour).Trim, 2, 2) & ":" & Mid(Str(100 + _openMinute).Trim, 2, 2) & " ~ " & Mid(Str(100 + _closeHour).Trim, 2, 2) & ":" & Mid(Str(100 + _closeMinute).Trim, 2, 2)

                _hadPreviousSelection = False

            Else
                '영업중

                _isWithinHours = True
                _hadPreviousSelection = True
                GetLinesGrid().Enabled = True

            End If

        Else


            ' Same-day hours such as 10:00–22:00 (600–1320) count as closed before 600 or from
            ' 1320 on; the + 1 makes the closing minute itself count as closed.
            If (time_now < sangho_open_time) Or (time_now + 1 > sangho_colse_time) Then
                '영업중 종료 상태

                _isWithinHours = False
                HeaderLabel.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
                HeaderLabel.Text = "영업종료 " & Mid(Str(100 + _openHour).Trim, 2, 2) & ":" & Mid(Str(100 + _openMinute).Trim, 2, 2) & " ~ " & Mid(Str(100 + _closeHour).Trim, 2, 2) & ":" & Mid(Str(100 + _closeMinute).Trim, 2, 2)
                _hadPreviousSelection = False

            Else
                '영업중

                _isWithinHours = True
                _hadPreviousSelection = True
                GetLinesGrid().Enabled = True

            End If

        End If


        ' The delay display runs only when the state changes from closed to open. A closed result
        ' paints the header and info labels red and disables two buttons.
        If _hadPreviousSelection = True Then
            If initial_ok = True Then
            Else
                배달지연시간표시하기(True, True)
            End If
        Else
            HeaderLabel.BackColor = System.Drawing.Color.FromArgb(255, 128, 128)
            InfoLabel4.BackColor = System.Drawing.Color.FromArgb(255, 128, 128)
            InfoLabel3.BackColor = System.Drawing.Color.FromArgb(255, 128, 128)
            InfoLabel2.BackColor = System.Drawing.Color.FromArgb(255, 128, 128)
            InfoLabel1.BackColor = System.Drawing.Color.FromArgb(255, 128, 128)
            GetEighthButton().Enabled = False
            GetNinthButton2().Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Calls the loader for the selected tab, 0, 1 or 2; any other index does nothing.
    ''' </summary>
    Private Sub OnReportTypeChanged(ByVal sender As System.Object,
                                    ByVal e As System.EventArgs) Handles MainTabControl.SelectedIndexChanged
        If _isGridVisible = True Then
            _isGridVisible = False

        Else
            Select Case GetMainTabControl().SelectedIndex
                Case 0
                    t일별월별_정산내역보기()
                Case 1
                    상점_충전내역_보기_20180502(0)
                Case 2
                    상점_차감내역_보기_20180502(0)
            End Select


        End If

    End Sub


End Class
End Namespace

' Updates an order form's driver-wait display and builds its destination request memo. 배달지연시간표시하기
' reads shared SessionState counts, recolors the header and info labels and toggles two buttons.
' When ARS mode is on and the count has changed, it plays voice prompts through MciPlayer, and it
' re-runs the initial delivery-time selection only when the count or the immediate-use flag
' changes. 입력한동이있는지확인표시하기_20170726 filters the summary grid by the typed district text into the
' lines grid. The last method joins destination, phone and extra text into
' SessionState.RequestMemo, then reads agency state and applies a surcharge to the order fare.
Imports System.Drawing.Color
Imports Monitoring
Imports Media
Imports DataAccess
Imports Accounting
Imports DeliveryConfig

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Last driver count for which a voice prompt was handled; comparing against it stops the same
    ''' announcement from repeating on each refresh.
    ''' </summary>
    Dim _lastSelectedValue As Integer

    '목적지추가

    '배달지연시간
    Dim gi_before_wait_count As Integer

    ''' <summary>
    ''' pb_bk즉시사용 is the previous immediate-use state supplied by the caller; pb_즉시사용 is passed
    ''' ByVal, so the values assigned below only feed the change test at the end and never reach the
    ''' caller.
    ''' </summary>
    Public Sub 배달지연시간표시하기(ByVal pb_bk즉시사용 As Boolean, ByVal pb_즉시사용 As Boolean)

        '20150602
        Dim wait_count As Integer
        Dim ls_time1 As String
        Dim ls_time2 As String
        Dim j As Integer
        Dim i As Integer

        ' Nothing is shown until a previous selection exists.
        If Not (_hadPreviousSelection) Then Exit Sub

        '20160616
        wait_count = SessionState.ReadyDriverCount
        ' wait_count keeps the count from before this override, so the color choice below uses the
        ' original count while everything else uses the store's wait count when that is positive.
        If SessionState.StoreWaitCount > 0 Then
            SessionState.ReadyDriverCount = SessionState.StoreWaitCount
        End If

        ' More than one waiting driver takes the delay path; one or fewer takes the green arriving
        ' path.
        If SessionState.ReadyDriverCount > 1 Then
            ' At 5 or fewer the labels use a blue channel taken from BlueLevel; above 5 they turn
            ' a fixed pink.
            If wait_count <= 5 Then
                HeaderLabel.BackColor = FromArgb(255, 192, BlueLevel)
                InfoLabel4.BackColor = FromArgb(255, 192, BlueLevel)
                InfoLabel3.BackColor = FromArgb(255, 192, BlueLevel)
                InfoLabel2.BackColor = FromArgb(255, 192, BlueLevel)
                InfoLabel1.BackColor = FromArgb(255, 192, BlueLevel)
            Else
                HeaderLabel.BackColor = FromArgb(255, 147, 147)
                InfoLabel4.BackColor = FromArgb(255, 147, 147)
                InfoLabel3.BackColor = FromArgb(255, 147, 147)
                InfoLabel2.BackColor = FromArgb(255, 147, 147)
                InfoLabel1.BackColor = FromArgb(255, 147, 147)

            End If
            ' The two branches differ only in the voice clips: with nonzero ExtraWaitMinutes each
            ' spoken count gets the "이상" suffix.
            If SessionState.ExtraWaitMinutes = 0 Then

                ' A count above 99 is treated as the service having ended, so both buttons are
                ' disabled and no status notice is raised.
                If SessionState.ReadyDriverCount > 99 Then
                    HeaderLabel.Text = "현재서비스가 종료되었습니다."
                    GetEighthButton().Enabled = False
                    GetNinthButton2().Enabled = False
                Else
                    GetEighthButton().Enabled = True
                    GetNinthButton2().Enabled = True
                    현재기사도착상태알림()
                End If
                If SessionState.ArsMode = 1 And _lastSelectedValue <> SessionState.ReadyDriverCount Then
                    _lastSelectedValue = SessionState.ReadyDriverCount
                    ' The spoken number is the driver count plus ExtraWaitMinutes.
                    j = SessionState.ReadyDriverCount + SessionState.ExtraWaitMinutes
                    If j = 5 Then
                        MciPlayer.PlayIfNotBlocked("도착예정기사 5명", "도착예정기사 오명")
                    Else
                        If j >= 100 And j <= 2000 Then
                            MciPlayer.PlayIfNotBlocked("도착예정기사 다섯명 이상", _
                                "도착예정기사 다섯명 이상")
                        Else
                            ' Adding 100 forces at least three digits so Mid takes a two-digit,
                            ' zero-padded tail: a sum of 7 gives Str(107) = " 107", trimmed to
                            ' "107", yielding "07"; a sum of 42 yields "42". Sums from 100 to 2000
                            ' never reach here.
                            ls_time1 = Mid(Str(100 + SessionState.ReadyDriverCount + SessionState.ExtraWaitMinutes).Trim, 2, 2)
                            MciPlayer.PlayIfNotBlocked("도착예정기사 " & ls_time1 & "명", _
                                   "도착예정기사 " & ls_time1 & "명")
                        End If
                    End If
                End If

            Else
                If SessionState.ReadyDriverCount > 99 Then
                    HeaderLabel.Text = "현재서비스가 종료되었습니다."
                    GetEighthButton().Enabled = False
                    GetNinthButton2().Enabled = False
                Else
                    GetEighthButton().Enabled = True
                    GetNinthButton2().Enabled = True
                    현재기사도착상태알림()
                End If
                If SessionState.ArsMode = 1 And _lastSelectedValue <> SessionState.ReadyDriverCount Then
                    _lastSelectedValue = SessionState.ReadyDriverCount
                    i = SessionState.ReadyDriverCount + SessionState.ExtraWaitMinutes
                    If i = 5 Then
                        MciPlayer.PlayIfNotBlocked("도착예정기사 5명이상", _
                                    "도착예정기사 오명이상")
                    Else
                        If i >= 100 And i <= 2000 Then
                            MciPlayer.PlayIfNotBlocked("도착예정기사 다섯명 이상", _
                                    "도착예정기사 다섯명 이상")
                        Else
                            ' Same two-digit derivation as the zero-extra branch, with "이상"
                            ' appended to the clip name.
                            ls_time2 = Mid(Str(100 + SessionState.ReadyDriverCount + SessionState.ExtraWaitMinutes).Trim, 2, 2)
                            MciPlayer.PlayIfNotBlocked("도착예정기사 " & ls_time2 & "명이상", _
                                    "도착예정기사 " & ls_time2 & "명이상")

                        End If
                    End If
                End If

            End If
            pb_즉시사용 = False
        Else
            HeaderLabel.BackColor = FromArgb(117, 235, 148)
            InfoLabel4.BackColor = FromArgb(117, 235, 148)
            InfoLabel3.BackColor = FromArgb(117, 235, 148)
            InfoLabel2.BackColor = FromArgb(117, 235, 148)
            InfoLabel1.BackColor = FromArgb(117, 235, 148)
            GetNinthButton2().Enabled = True
            GetEighthButton().Enabled = True
            ' Exactly one driver is consumed: the count is reset to 0 in SessionState, so the next
            ' call takes the branch below unless StoreWaitCount is positive.
            If SessionState.ReadyDriverCount = 1 Then
                If _hadPreviousSelection = True And _lastSelectedValue <> SessionState.ReadyDriverCount Then
                    _lastSelectedValue = SessionState.ReadyDriverCount
                    If SessionState.ArsMode = 1 Then
                    End If
                End If
                SessionState.ReadyDriverCount = 0
                pb_즉시사용 = False
            Else
                ' Zero or fewer drivers means immediate use; a "driver arriving soon" prompt plays
                ' once per change when ARS mode is on.
                pb_즉시사용 = True
                HeaderLabel.BackColor = FromArgb(117, 235, 148)
                InfoLabel4.BackColor = FromArgb(117, 235, 148)
                If _hadPreviousSelection = True And _lastSelectedValue <> SessionState.ReadyDriverCount Then
                    _lastSelectedValue = SessionState.ReadyDriverCount

                    If SessionState.ArsMode = 1 Then
                        MciPlayer.PlayIfNotBlocked("기사님이 곧 도착할 예정입니다.", _
                            "기사님이 곧 도착할 예정입니다.")
                    End If
                End If

            End If

        End If
        ' Delivery-time selection and the delay display are refreshed only when the count differs
        ' from the last handled one or the immediate-use flag differs from the caller's previous
        ' value; _delaySeconds then holds ExtraWaitMinutes plus the count.
        If gi_before_wait_count <> SessionState.ReadyDriverCount Or Not (pb_bk즉시사용 = pb_즉시사용) Then
            gi_before_wait_count = SessionState.ReadyDriverCount
            초기배달시간선택(SessionState.ExtraWaitMinutes + SessionState.ReadyDriverCount)
            지연시간표시하기_20161014()
            _delaySeconds = SessionState.ExtraWaitMinutes + SessionState.ReadyDriverCount
        End If


    End Sub

    Public Sub 입력한동이있는지확인표시하기_20170726()

        Dim wa_amt_sum As Long
        Dim li_many As Long
        Dim wst_dong As String
        Dim wst_data As String
        Dim ls_chk_dong As String
        Dim i_cnt As Integer
        Dim summaryRow As Integer
        Dim ll_order_time As Long
        Dim wst_LineName As String
        Dim memoData As String
        wa_amt_sum = 0
        li_many = 0
        wst_dong = ""
        ls_chk_dong = ""
        wst_LineName = ""
        memoData = ""

        ' A pending focus-entry flag suppresses exactly one run and is cleared.
        If _hasFocusEntered Then
            _hasFocusEntered = False
            Exit Sub
        End If

        ls_chk_dong = _lastInputText
        ' The grid is rebuilt only when the input text differs from the last search, so repeated
        ' calls with the same text do nothing.
        If _lastSearchText <> ls_chk_dong Then
            _lastSearchText = ls_chk_dong
        Else
            Exit Sub
        End If
        ls_chk_dong = Replace(ls_chk_dong, "-", "")
        ' From here any runtime error skips to the next statement, so a missing column or a bad
        ' cell conversion leaves the grid partly filled rather than raising.
        On Error Resume Next

        GetLinesGrid().RowCount = 0
        GetLinesGrid().Columns(0).Width = 270
        GetLinesGrid().Columns(1).Width = 80
        ' The first column fills the panel width minus the 80-pixel second column and a 5-pixel
        ' margin; the 270 set just before is overwritten.
        GetLinesGrid().Columns(0).Width = ContentPanel3.Width - 80 - 5
        GetLinesGrid().Columns(1).Width = 80
        i_cnt = 0
        ' Only the first _favoriteAddressCount rows of the summary grid are scanned.
        For summaryRow = 0 To Math.Min(_favoriteAddressCount, GetSummaryGrid().RowCount) - 1
            wst_data = Convert.ToString(GetSummaryGrid().Rows(summaryRow).Cells("동").Value)
            If wst_data.Trim.Length > 0 Then
                ' Matching is a plain substring test on the hyphen-stripped text; if that text is
                ' empty, IndexOf returns 0 and every non-blank row matches.
                If wst_data.ToString.IndexOf(ls_chk_dong) >= 0 Then
                    li_many = 0
                    ll_order_time = 0
                    li_many = CLng(GetSummaryGrid().Rows(summaryRow).Cells("계산").Value)
                    ll_order_time = CLng(GetSummaryGrid().Rows(summaryRow).Cells("주문시간").Value)
                    ' wa_amt_sum is set to 0 only once, before the loop, so each row shows
                    ' whatever value it holds after this call.
                    PayCalculator.ApplySurcharge(PayCalculator.DateTimeKind, wa_amt_sum, ll_order_time)

                    wst_LineName = Convert.ToString(GetSummaryGrid().Rows(summaryRow).Cells("담당자").Value).Trim
                    memoData = Convert.ToString(GetSummaryGrid().Rows(summaryRow).Cells("메모").Value).Trim
                    ' Rows are added in order, so i_cnt indexes the row just added.
                    GetLinesGrid().Rows.Add()

                    GetLinesGrid().Rows(i_cnt).Cells(0).Value = wst_data
                    GetLinesGrid().Rows(i_cnt).Cells(1).Value = wa_amt_sum
                    GetLinesGrid().Rows(i_cnt).Cells(2).Value = li_many
                    GetLinesGrid().Rows(i_cnt).Cells(3).Value = wst_LineName
                    GetLinesGrid().Rows(i_cnt).Cells(4).Value = memoData
                    ' The amount turns red only while a surcharge is active with a positive
                    ' amount.
                    If PayCalculator.SurchargeActive = 1 And PayCalculator.SurchargeAmount > 0 Then
                        GetLinesGrid().Rows(i_cnt).Cells(1).Style.ForeColor = Color.Red
                    Else
                        GetLinesGrid().Rows(i_cnt).Cells(1).Style.ForeColor = Color.Black
                    End If

                    i_cnt = i_cnt + 1
                End If
            End If
            ' These formats are set inside the loop, so with _favoriteAddressCount 0 they are not applied.
            GetLinesGrid().Columns("사고금액").DefaultCellStyle.Format = "#,##0원"
            GetLinesGrid().Columns("계산").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            GetLinesGrid().Columns("주문시간").DefaultCellStyle.Format = "HH시mm분ss초"
        Next
    End Sub
    Public Sub 목적지추가내용_선결제_쿠폰결제_목적지추가확인_거리요금제()

        On Error Resume Next
        '목적지추가
        '글자제한이 있음 2016.05.11
        Dim ttl_memo2 As String = ""
        Dim i_tryed_sec As Boolean
        Dim wst_dest As String

        Dim ws_temp As String
        Dim ls_destination_add As String

        ' Fare and decision rate are reset before each build.
        _orderFare = 0
        SessionState.DestinationDecisionRate = 1


        '목적지추가
        wst_dest = ""
        ' OptionCheck3 takes priority over OptionCheck2; with neither checked no tag is appended.
        If OptionCheck3.Checked Then
            wst_dest = "  #1[근거리]"
        Else
            If OptionCheck2.Checked Then
                wst_dest = "  #2"
            End If
        End If


        ' On the default screen the stored destination value and the phone box are synced: an
        ' empty store takes a non-blank box value, otherwise the stored value overwrites the box.
        If IsDefaultScreen = True Then

            If SessionState.StoreDestinationAdd = "" Then
                If GetFaxPhoneBox().Text.Trim <> "" Then
                    SessionState.StoreDestinationAdd = GetFaxPhoneBox().Text
                End If
            Else
                GetFaxPhoneBox().Text = SessionState.StoreDestinationAdd
            End If
        End If
        ls_destination_add = ""
        If GetFaxPhoneBox().Text.Trim <> "" Then
            ws_temp = GetFaxPhoneBox().Text.Trim
            SettingsLoader.FormatPhoneNumber(ws_temp)
            GetFaxPhoneBox().Text = ws_temp
        End If

        ls_destination_add = GetAddressBox().Text

        ' The detail address is appended in brackets unless it is blank or already contained in
        ' the address text.
        If DetailAddress2.Trim = "" Or ls_destination_add.IndexOf(DetailAddress2.Trim) >= 0 Then
        Else
            ls_destination_add = ls_destination_add & "[" & DetailAddress2.Trim & "]"
        End If

        ' Parts are joined with two spaces: address "A", input "B", phone "P" and option 2 give "A
        ' B  P  #2" after trimming; a blank input or phone drops that part.
        If Trim(InputTextBox.Text) = "" Then
            If GetFaxPhoneBox().Text.Trim = "" Then
                ls_destination_add = ls_destination_add & wst_dest
            Else

                ls_destination_add = ls_destination_add & "  " & Trim(GetFaxPhoneBox().Text) & "  " & wst_dest

            End If
        Else
            If GetFaxPhoneBox().Text.Trim = "" Then
                ls_destination_add = ls_destination_add & "  " & Trim(InputTextBox.Text) & wst_dest
            Else
                ls_destination_add = ls_destination_add & "  " & Trim(InputTextBox.Text) _
                                                    & "  " & Trim(GetFaxPhoneBox().Text) & wst_dest
            End If

        End If
        ls_destination_add = ls_destination_add.Trim

        ttl_memo2 = GetCustomerComboBox().Text.Replace("-선결제-선입금-콜수수료-부가세-승인번호-입자추가수당-목적지추가수당-", "").Trim

        '2016.03.28 앱의 데이터를 제대로 입력
        If GetCustomerComboBox().Text = "" Then
            SessionState.RequestMemo = ls_destination_add
        Else
            ' A non-blank customer combo text is placed in front, separated by "-처리요청-".
            SessionState.RequestMemo = (GetCustomerComboBox().Text & "-처리요청-" & ls_destination_add)
        End If
        ' Memos over 290 characters are cut to 290 and a message box is shown; either way the
        ' destination is marked confirmed.
        If Len(SessionState.RequestMemo) > 290 Then
            SessionState.RequestMemo = Mid(SessionState.RequestMemo, 1, 290)
            MsgBox("입자요청사항 길이가 290자를 넘어가 40자 이내로 줄이십시요.", MsgBoxStyle.Critical)

            _destinationConfirmed = True

        Else
            _destinationConfirmed = True
        End If

        _orderFare = SessionState.DbDateValue
        ConnectionConfig.ActiveCount = 1

        대리점상태읽기_2021()

        ' The timer's prior Enabled value is saved and restored around Start, so a timer that was
        ' off ends off again.
        i_tryed_sec = GetAnimationTimer().Enabled
        GetAnimationTimer().Enabled = True
        GetAnimationTimer().Start()
        GetAnimationTimer().Enabled = i_tryed_sec

        ' The fare was set from DbDateValue above and is passed here with that same value as the
        ' time argument.
        PayCalculator.ApplySurcharge(PayCalculator.DateTimeKind, _orderFare, SessionState.DbDateValue)

    End Sub
End Class
End Namespace

' Handles a set of order-screen chores: loading today's notices into a colour-coded grid, polling
' for unread pushed messages with sound and tray pop-ups, saving and restoring grid column widths
' in text files beside the executable, swapping the logo image on hover, and showing distance and
' fare after a phone-customer lookup. The notice and message queries share the session's code
' values and push results into grids bound to form-level tables and adapters. Width arrays are
' read from file number 1, fixed up when a sentinel slot is off, written straight back, and
' rewritten after every user resize. Errors in most routines are skipped with On Error Resume
' Next, so failing steps leave earlier values in place.
Imports System.Convert
Imports System.Threading.Thread

Imports System.Data.SqlClient



Imports System.Management

Imports Monitoring
Imports Accounting
Imports Media
Imports DataAccess.Connections

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Dim NoticeTable As DataTable
    Dim DaE_Todayact As SqlClient.SqlDataAdapter

    Dim CurrentSenderName As String

    Dim PushMessageTable As DataTable
    Dim PushMessageAdapter As SqlDataAdapter

    Dim ReceptionColumnWidths() As Integer

    ''' <summary>
    ''' Builds a one-day window, joins the branch's notices with this user's read records, and binds
    ''' the result to OrderGrid4 with unread rows first (IFNULL(b_yn,0)) and newest numbers first
    ''' within each group.
    ''' </summary>
    Public Sub 공지사항일괄읽기()
        Dim ls_sql As String
        Dim ls_sql2 As String
        Dim ls_sql3 As String

        Dim i As Integer
        Dim li_tot As Integer

        Dim ls_today As String
        Dim ls_tomorrow As String
        Dim lbooks As Long

        On Error Resume Next
        ' Between 00:00 and 07:59 the window starts at 23:59:59.997 of the date in
        ' GetPhoneTextBox, otherwise at 00:00:00.000 of that date; quotes are doubled because the
        ' value goes inside a SQL string literal.
        If (Hour(Now) >= 0 And Hour(Now) <= 7) Then
            ls_today = Replace(Me.GetPhoneTextBox.Text, "'", "''") & " " & "23:59:59.997" '금일자 처리
        Else
            ls_today = Replace(Me.GetPhoneTextBox.Text, "'", "''") & " " & "00:00:00.000" '금일자 처리
        End If

        ' The upper bound comes from a different box: GetAmountTextBox2's date plus one day at
        ' midnight, used as an exclusive limit (<).
        ls_tomorrow = CStr(DateAdd("d", 1, Me.GetAmountTextBox2.Text)) & " " & "00:00:00.000" '익일자


        On Error Resume Next
        ls_sql = ""
        ls_sql = ls_sql & " select IFNULL(u_no,0) u_no ,IFNULL(u_id,'') u_id,IFNULL(u_date1,'')u_date1,IFNULL(u_code,'')u_code,IFNULL(u_message,'')u_message ,IFNULL(b_yn,'') b_yn,IFNULL(view_gubun,'') view_gubun " & vbCrLf

        ls_sql = ls_sql & "  from ( select * from notice "

        ls_sql = ls_sql & "  where u_date1>='" & ls_today & "' and u_date1< '" & ls_tomorrow & "' "
        ' Notices are matched on the code and title joined with a backslash, the same key used for
        ' notice_user below, so both sides of the join see the same branch.
        ls_sql = ls_sql & "  and u_code='" & Replace(SessionState.gTALMETRA_Code, "'", "''") & "\" & Replace(SessionState.Title, "'", "''") & "'  ) notice_a "

        ls_sql = ls_sql & "  LEFT OUTER JOIN ( "
        ls_sql = ls_sql & " SELECT U_NO8, U_ID8, U_DATE18, U_CODE8, U_MESSAGE8, B_YN8 FROM notice_user "
        ls_sql = ls_sql & "  where U_ID8='" & Replace(SessionState.UserId, "'", "''") & "' "
        ls_sql = ls_sql & "   and U_DATE18 >='" & ls_today & "' and U_DATE18< '" & ls_tomorrow & "' "
        ls_sql = ls_sql & "  and U_CODE8='" & Replace(SessionState.gTALMETRA_Code, "'", "''") & "\" & Replace(SessionState.Title, "'", "''") & "' "
        ls_sql = ls_sql & "  ) AS notice_b ON notice_a.u_no=notice_b.U_NO8 "

        ls_sql = ls_sql & " order by IFNULL(b_yn,0),u_no desc "
        ' On a failed read the grid keeps whatever it showed before.
        If SqlConnections.DbConnection1.GetDatatable(ls_sql, DaE_Todayact, NoticeTable) = False Then Exit Sub

        Me.OrderGrid4.DataSource = NoticeTable

        ' Used as the last row index for the loop; the hiding and colouring only run when it is
        ' not zero.
        li_tot = Me.OrderGrid4.RowCount - 1
        Call dbg공지size조정()
        If (li_tot <> 0) Then

            Me.OrderGrid4.Columns.Item("b_yn").Visible = False
            Me.OrderGrid4.Columns.Item("U_CODE").Visible = False
            Me.OrderGrid4.Columns.Item("u_id").Visible = False

            ' A first row numbered 0 with code 공지사항 is handed to 해당공지확인하기 and then stamped in the
            ' grid with the current time and "admin", which also gives it the yellow colour below.
            If Me.OrderGrid4.Rows(0).Cells("u_no").Value = 0 And Me.OrderGrid4.Rows(0).Cells("u_code").Value = "공지사항" Then
                On Error Resume Next
                lbooks = Me.OrderGrid4.Rows(0).Cells("u_no").Value

                Call 해당공지확인하기(lbooks)

                Me.OrderGrid4.Rows(0).Cells("u_date1").Value = Date.Now
                Me.OrderGrid4.Rows(0).Cells("u_id").Value = "admin"


            End If
            Dim ibx As Integer
            Dim ibc As Integer
            For ibx = 0 To li_tot
                ' Only the first six cells are painted: unread admin rows yellow, other unread
                ' rows light green (192,255,192), read rows white.
                If Me.OrderGrid4.Rows(ibx).Cells("b_yn").Value = 0 Then
                    If Me.OrderGrid4.Rows(ibx).Cells("u_id").Value = "admin" Then
                        For ibc = 0 To 5
                            Me.OrderGrid4.Rows(ibx).Cells(ibc).Style.BackColor = Color.Yellow
                        Next
                    Else
                        For ibc = 0 To 5
                            Me.OrderGrid4.Rows(ibx).Cells(ibc).Style.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
                        Next
                    End If
                Else
                    For ibc = 0 To 5
                        Me.OrderGrid4.Rows(ibx).Cells(ibc).Style.BackColor = Color.White
                    Next
                End If
            Next

        End If


    End Sub

    ''' <summary>
    ''' The timer is stopped first so a slow database read or the modal dialog below cannot be
    ''' re-entered by another tick.
    ''' </summary>
    Private Sub OnPollTimerTick(sender As Object, e As EventArgs)
        RefreshTimer.Stop()

        If SessionState.IsChatOpen = True Then
            CurrentSenderName = SessionState.ChatPartnerName
            Call MSG_선택기사_해당MSG읽어_Grid에저장하기()

            ' Lets the chat grid repaint before the push query runs on the same thread.
            System.Windows.Forms.Application.DoEvents()

            Call MSG_CHT_PUSH들어온_메세지_DB읽기()

            Call 현재메시지_갯수확인하기()
            Exit Sub

        End If

        ' A pending chat request marks the chat open in mode 1 and shows this form modally; the
        ' tick returns only after the dialog closes.
        If SessionState.IsChatOpenRequested = True Then
            SessionState.IsChatOpen = True
            SessionState.ChatMode = 1
            SessionState.IsChatOpen = True
            Me.ShowDialog()
            Exit Sub
        End If

        Call MSG_CHT_PUSH들어온_메세지_DB읽기()
        Call 현재메시지_갯수확인하기()
    End Sub
    Public Sub MSG_선택기사_해당MSG읽어_Grid에저장하기()

    End Sub

    ''' <summary>
    ''' Reads unread notices for the session code from gtoDay onward, oldest first, then alerts once
    ''' for each row.
    ''' </summary>
    Public Sub MSG_CHT_PUSH들어온_메세지_DB읽기()
        Dim ls_sql As String

        Dim i As Integer
        Dim j As Integer

        Dim li_tot As Integer

        Dim lm_index As Integer
        Dim gs_str As String

        Dim ch_index As String
        Dim lsFlag As String
        Dim lsBusok As String
        Dim lsMsg As String
        Dim lsMemo As String
        Dim lMsgIndex As Long

        ls_sql = ""

        On Error Resume Next
        ls_sql = ""
        ls_sql = "select U_NO,u_id,u_message ,u_code,u_date1 from notice "

        ' Unlike the notice list, the match here is on the code alone, without the title suffix;
        ' null b_yn counts as unread.
        ls_sql = ls_sql & " where u_code='" & Replace(SessionState.gTALMETRA_Code, "'", "''") & "' and U_DATE1 >= '" & Replace(gtoDay, "'", "''") & "' and (b_yn=0 or b_yn is NULL)"
        ls_sql = ls_sql & " order by u_date1  "
        If SqlConnections.DbConnection1.GetDatatable(ls_sql, PushMessageAdapter, PushMessageTable) = False Then
            MessageBox.Show("DB Read Error")
            Exit Sub
        End If
        Me.ItemsGrid2.DataSource = PushMessageTable
        li_tot = Me.ItemsGrid2.RowCount
        If li_tot < 1 Then Exit Sub

        lsBusok = ""
        lsMsg = ""
        lMsgIndex = 0

        ' Cells are read by position, so they rely on the SELECT order U_NO, u_id, u_message;
        ' after the loop LastMessageIndex holds the newest row's number.
        For i = 0 To Me.ItemsGrid2.RowCount - 1
            lsBusok = Me.ItemsGrid2.Rows(i).Cells(1).Value.ToString().Trim()
            lsMsg = Me.ItemsGrid2.Rows(i).Cells(2).Value.ToString().Trim()
            SessionState.LastMessageIndex = Me.ItemsGrid2.Rows(i).Cells(0).Value
            lMsgIndex = SessionState.LastMessageIndex


            ' A muted flag of 1 skips only the sound; any other value plays the reception sound
            ' for each message.
            If SessionState.IsSoundMuted = 1 Then

            Else
                Call MciPlayer.PlayIfNotBlocked(SessionState.SoundPath & "▣uNOTE 접수(배차)", "16") '접수
            End If

            ' With pop-ups disabled the sound has already played and the row is skipped.
            If SessionState.IsTrayPopupDisabled = 1 Then
                Continue For
            End If
            ' A message from the current chat partner refreshes the open chat window; any other
            ' sender gets its own TrayBoxForm, so three rows from others open three pop-ups.
            If SessionState.IsChatOpen = True And lsBusok = SessionState.ChatPartnerName Then

                Call My.Forms.frm_채팅창.채팅창_start()
            Else
                Dim frmA As New TrayBoxForm(0, lsBusok, lsMsg, lMsgIndex)
                frmA.Show()
                System.Windows.Forms.Application.DoEvents()
            End If


        Next
    End Sub
    Public Sub 현재메시지_갯수확인하기()

    End Sub

    ''' <summary>
    ''' Reads 53 values (slots 0 to 52) into ReceptionColumnWidths, resets defaults when the
    ''' sentinel is off, and rewrites the file.
    ''' </summary>
    Public Sub Grid접수내용Size읽어오기()
        Dim f As Integer
        On Error Resume Next
        FileOpen(1, My.Application.Info.DirectoryPath & "\Grid_E_Acceipt_Size.Txt", OpenMode.Input)
        For f = 0 To 52
            Input(1, ReceptionColumnWidths(f))
        Next

        ' Slot 17 equal to 1000 means the file's widths are kept; otherwise slots 0 to 15 get
        ' defaults, slot 17 becomes 1000, and slot 16 and slots 18 to 52 keep what was read.
        If ReceptionColumnWidths(17) = 1000 Then
        Else
            ReceptionColumnWidths(17) = 1000
            ReceptionColumnWidths(0) = 78
            ReceptionColumnWidths(1) = 78
            ReceptionColumnWidths(2) = 335
            ReceptionColumnWidths(3) = 84
            ReceptionColumnWidths(4) = 78
            ReceptionColumnWidths(5) = 78
            ReceptionColumnWidths(6) = 54
            ReceptionColumnWidths(7) = 54
            ReceptionColumnWidths(8) = 90

            ReceptionColumnWidths(9) = 78

            ReceptionColumnWidths(10) = DefaultColumnWidth
            ReceptionColumnWidths(11) = DefaultColumnWidth
            ReceptionColumnWidths(12) = DefaultColumnWidth
            ReceptionColumnWidths(13) = DefaultColumnWidth
            ReceptionColumnWidths(14) = DefaultColumnWidth
            ReceptionColumnWidths(15) = DefaultColumnWidth


        End If
        ' File number 1 is closed before the save routine reopens the same number for output.
        FileClose(1)

        Call Grid접수내용Size저장하기()

    End Sub

    ''' <summary>
    ''' Applies slots 0 to 16 to GetHistoryGrid2; a missing column raises an error that is skipped.
    ''' </summary>
    Public Sub dbg접수내용size조정()
        Dim lbg As Integer
        On Error Resume Next
        For lbg = 0 To 16
            Me.GetHistoryGrid2.Columns(lbg).Width = ReceptionColumnWidths(lbg)
        Next


    End Sub

    ''' <summary>
    ''' Each resize records the new width and rewrites the whole 53-value file immediately.
    ''' </summary>
    Private Sub OnReceptionColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles HistoryGrid2.ColumnWidthChanged
        ReceptionColumnWidths(e.Column.Index) = Me.GetHistoryGrid2.Columns(e.Column.Index).Width
        Call Grid접수내용Size저장하기()
    End Sub

    Public Sub Grid접수내용Size저장하기()
        Dim f As Integer
        On Error Resume Next
        ' Output mode truncates the file; Write emits comma-separated values that the matching
        ' Input loop reads back in the same order.
        FileOpen(1, My.Application.Info.DirectoryPath & "\Grid_E_Acceipt_Size.Txt", OpenMode.Output)
        For f = 0 To 52
            Write(1, ReceptionColumnWidths(f))
        Next
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Same load, check and save pattern as the reception widths, using Grid18_Size.Txt,
    ''' _columnWidths2 and slot 18 with value 413 as the sentinel.
    ''' </summary>
    Public Sub GridSize읽어오기()
        Dim f As Integer
        On Error Resume Next
        FileOpen(1, My.Application.Info.DirectoryPath & "\Grid18_Size.Txt", OpenMode.Input)
        For f = 0 To 52
            Input(1, _columnWidths2(f))
        Next


        If _columnWidths2(18) = 413 Then
        Else

            ' Either way the defaults set slots 0 to 16, 18 and 35; slot 16 ends as
            ' DefaultColumnWidth because that assignment follows the 63.
            If _columnWidths2(18) < 3 Then
                _columnWidths2(0) = 93
                _columnWidths2(1) = 69
                _columnWidths2(2) = 119
                _columnWidths2(3) = 127
                _columnWidths2(4) = 342
                _columnWidths2(5) = 82
                _columnWidths2(6) = 81
                _columnWidths2(7) = DefaultColumnWidth
                _columnWidths2(8) = 78
                _columnWidths2(9) = 78

                ''배차 관련 사이즈
                _columnWidths2(10) = 63
                _columnWidths2(11) = 63
                _columnWidths2(12) = 63
                _columnWidths2(13) = 63
                _columnWidths2(14) = 71
                _columnWidths2(15) = 63
                _columnWidths2(16) = 63

                _columnWidths2(16) = DefaultColumnWidth
                _columnWidths2(18) = 413
                _columnWidths2(35) = 75

            Else

                _columnWidths2(0) = 93
                _columnWidths2(1) = 69
                _columnWidths2(2) = 119
                _columnWidths2(3) = 127
                _columnWidths2(4) = 342
                _columnWidths2(5) = 82
                _columnWidths2(6) = 81
                _columnWidths2(7) = DefaultColumnWidth
                _columnWidths2(8) = 78
                _columnWidths2(9) = 78

                ''배차 관련 사이즈
                _columnWidths2(10) = 63
                _columnWidths2(11) = 63
                _columnWidths2(12) = 63
                _columnWidths2(13) = 63
                _columnWidths2(14) = 71
                _columnWidths2(15) = 63
                _columnWidths2(16) = 63

                _columnWidths2(16) = DefaultColumnWidth
                _columnWidths2(18) = 413
                _columnWidths2(35) = 75


            End If
        End If
        FileClose(1)
        ' Saving right after loading leaves the file with the fixed-up values, so a later load
        ' finds 413 in slot 18 and keeps them.
        Call GridSize저장하기_2018()

    End Sub

    ''' <summary>
    ''' During loading a width change is ignored entirely; during initialisation or while saving is
    ''' suppressed the width is still recorded in memory but the file is not rewritten.
    ''' </summary>
    Private Sub OnGridColumnWidthChanged2(sender As Object, e As DataGridViewColumnEventArgs) Handles dbg_E_Todayact.ColumnWidthChanged
        If IsGridLoading = True Then Exit Sub
        _columnWidths2(e.Column.Index) = Me.dbg_E_Todayact.Columns(e.Column.Index).Width
        If IsGridInitializing = True Then Exit Sub
        If IsSuppressSizeSave = True Then Exit Sub

        Call GridSize저장하기_2018()

    End Sub



    Private Sub OnCloseButtonClick(sender As Object, e As EventArgs)
        Call 상세_p상세위치_버턴_모음_닫기_20171205()
    End Sub

    ''' <summary>
    ''' Mouse enter and leave test the same three panel colours, grey (166,166,166), peach
    ''' (252,213,181) or anything else, so each colour toggles the logo between its own pair of
    ''' images.
    ''' </summary>
    Private Sub RefreshStatusIcon(sender As Object, e As EventArgs) Handles LogoPicture.MouseEnter
        If Me.GetItemPanel.BackColor = Color.FromArgb(166, 166, 166) Then
            Me.LogoPicture.Image = Me.GetThumbnailPictureBox.Image
        ElseIf Me.GetItemPanel.BackColor = Color.FromArgb(252, 213, 181) Then
            Me.LogoPicture.Image = Me.GetImagePictureBox.Image
        Else
            Me.LogoPicture.Image = Me.ProductPicture.Image
        End If

    End Sub

    Private Sub RefreshStatusIconSecondary(sender As Object, e As EventArgs) Handles LogoPicture.MouseLeave
        If Me.GetItemPanel.BackColor = Color.FromArgb(166, 166, 166) Then
            Me.LogoPicture.Image = Me.GetMapPictureBox.Image
        ElseIf Me.GetItemPanel.BackColor = Color.FromArgb(252, 213, 181) Then
            Me.LogoPicture.Image = Me.GetZoomPictureBox.Image
        Else
            Me.LogoPicture.Image = Me.BarcodePicture.Image
        End If


    End Sub

    ''' <summary>
    ''' Takes the looked-up customer's coordinates, computes distance, picks a fare routine by
    ''' session mode, and shows distance and fare or an address warning.
    ''' </summary>
    Public Sub ARS_고객검색후_거리_요금표시하기()
        MapX = SessionState.CustomerMapX
        MapY = SessionState.CustomerMapY
        If SessionState.CustomerGuideFlag = 0 Then
            ' A guide flag of 0 checks OptionCheck1; any other value clears it.
            Me.OptionCheck1.Checked = True
        Else
            Me.OptionCheck1.Checked = False
        End If

        AddressParsed = False


        ' Distance and fee are cleared before the calculation so an unchanged zero means nothing
        ' was found; Val returns 0 when DistanceText does not start with a number.
        SessionState.Distance = 0
        SessionState.CalculatedFee = 0
        Call TryCalculateDistance(AddressParsed)
        SessionState.Distance = Val(DistanceText)
        ' The fee is cleared again after the distance step so only the fare routine chosen below
        ' sets it.
        SessionState.CalculatedFee = 0


        Call 선택된_동이름에_별표_추가할증이_있는지검사한다()


        If SessionState.Index = 1 Then     ' 무조건 조회한 거리(위치)로 설정된다면 => 거리로 요금계산 하지 말라는 것...
            Call 요금제_대리점_지정요금제인경우_거리계산_요금표시()
        Else
            ' Outside index mode 1, fare mode 0 uses the calculated-distance routine and any other
            ' value uses the banded routine.
            If SessionState.FareCalcMode = 0 Then ' LM요금제
                Call 요금제_거리계산_계산방식인경우_요금제표시_GI_거리요금구간설정0_인경우()
            Else
                Call 요금제_거리계산_구간요금제인경우_요금제표시_GI_거리요금구간설정1_인경우()

            End If
        End If
        Dim ls_cha_fare_hap As Long
        ' The warning appears only when the fee stayed 0 and the address error flag is set; a zero
        ' fee without that flag still shows distance and fare.
        If SessionState.CalculatedFee = 0 And SessionState.AddressError Then

            Me.Ls_fare_ARS.Text = ""
            MsgBox("주소 및 거리 정보가 부정확  합니다!!!", MsgBoxStyle.Critical)

        Else
            ' Distance shows with one decimal and thousands separators, so 12.34 becomes "12.3".
            Me.AmountLabel.Text = Format(SessionState.Distance, "##,##0.0")
            ' The fare label turns red only when the surcharge amount times its active flag is
            ' positive, so an inactive flag of 0 keeps it black.
            If (PayCalculator.SurchargeAmount * PayCalculator.SurchargeActive) > 0 Then
                Me.GetMapLabel.ForeColor = Color.Red
            Else
                Me.GetMapLabel.ForeColor = Color.Black
            End If
            ls_cha_fare_hap = 0
            ' ls_cha_fare_hap is zeroed first and handed to ApplySurcharge with the fare rule and
            ' calculated fee; the label shows it plus ExtraFee, so 12000 and 500 read "12,500".
            Call PayCalculator.ApplySurcharge(PayCalculator.FareRule, ls_cha_fare_hap, SessionState.CalculatedFee)
            Me.GetMapLabel.Text = Format(ls_cha_fare_hap + ExtraFee, "##,##0")
        End If

    End Sub

End Class
End Namespace

' Handles the phone inputs, the setup for a caller who is already a customer, clicks on the order
' grid, and a row of picture buttons that switch the form between business modes 0 to 4. Each mode
' button is paired with the MainTabs page of the same index; selecting a mode stores it in
' _businessMode, calls 해당선택업무방식에따른버턴변경_2017 and switches the tab. While a button's mode is active,
' its enter, move and leave handlers leave its image alone, so only inactive buttons show hover
' feedback. Two sound panels flip their own flags and share n설정_소리종류, which they pass to
' P설정_소리_판넬_초기화_2017.
Option Explicit On

Imports Monitoring
Imports DeliveryConfig

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read from the "배차순번" cell of the discount grid's first row when an existing caller is set
    ''' up; nothing else in this file reads it.
    ''' </summary>
    Dim _firstCustomerNo As Integer
    ''' <summary>
    ''' Only read in this file: when positive, the mode-one hover handlers show it in lbl빈차갯수 and
    ''' use the pic기사대기 image set; otherwise they hide the label and use the other images.
    ''' </summary>
    Dim n빈차 As Integer
    ''' <summary>
    ''' On/off flag for the second sound panel: True sends sound kind 1 and False sends 0.
    ''' </summary>
    Dim b소리멈춤_선택중 As Boolean
    ''' <summary>
    ''' Last sound kind sent, shared by both sound panels: 3 from the first panel, 1 from the
    ''' second, and 0 when either is toggled off.
    ''' </summary>
    Dim n설정_소리종류 As Integer
    ''' <summary>
    ''' Coordinate text shown on CustomerLabel2 while the pointer is over it.
    ''' </summary>
    Dim _enterLabelText As String

    ''' <summary>
    ''' Only the Enter key (character 13) does anything; other keys are left to the control. The
    ''' number is read from the second input when SearchByPhoneRequested is set, otherwise from the
    ''' first, and the search runs only if the length check passes.
    ''' </summary>
    Private Sub OnPhoneKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PhoneInput.KeyPress, PhoneInput2.KeyPress
        Dim 전화번호 As String = ""


        ' Set when the number came from the second input.
        Dim b확인여부 As Boolean = False

        If e.KeyChar = Chr(13) Then
            If Me.SearchByPhoneRequested Then
                전화번호 = GetPhoneInput2().Text
                b확인여부 = True
            Else
                전화번호 = GetPhoneInput().Text
            End If


            ' A failed length check shows a message and returns focus without searching.
            If 전화번호_글자수_오류확인(전화번호) = False Then
                ' Bad entries are counted across key presses, so a bad number gets one chance to
                ' be corrected before the text is wiped.
                _invalidPhoneAttempts = _invalidPhoneAttempts + 1
                ' Example: first bad Enter raises the counter to 1 and keeps the text; second bad
                ' Enter raises it to 2, which is over 1, so the counter goes back to 0 and the
                ' input boxes are cleared.
                If _invalidPhoneAttempts > 1 Then
                    _invalidPhoneAttempts = 0
                    If Me.SearchByPhoneRequested Then
                        ' In second-input mode the masked box is cleared too, since both hold the
                        ' same number.
                        GetPhoneInput2().Text = ""
                        mskTXT등록전화_실시간취소.Text = ""
                    Else
                        GetPhoneInput().Text = ""
                    End If


                End If

                ' The message box shows on every failed check, including the one that clears the
                ' text.
                MsgBox("전화번호의 자릿수가 확인되지 않습니다.", MsgBoxStyle.Critical)

                ' Focus returns to the box the number was read from, so the user can retype at
                ' once.
                If SearchByPhoneRequested Then
                    GetPhoneInput2().Focus()
                Else
                    If b확인여부 = True Then
                        b확인여부 = False
                        mskTXT등록전화_실시간취소.Focus()
                    Else
                        GetPhoneInput().Focus()
                    End If

                End If
                Exit Sub
            End If


            ' Runs only after the length check passes.
            Call 고객전화번호_직접입력_검색하기()

        End If

    End Sub

    ''' <summary>
    ''' Prepares the form for a caller who is already a customer: sets mode flags and colours, runs
    ''' the base screen setup, then fills the address and phone fields. If RetryCount is non-zero
    ''' and the session holds app address or GPS data, the fields come from the session and the
    ''' saved destination list. Otherwise they come from the favourites grid, matched on the session
    ''' customer number.
    ''' </summary>
    Public Sub 고객전화_접속_기존고객처리() '--> 20150214 에 추가..
        CustomerPhoneMode = False
        CustomerStatus = 2
        GetBorderPanel().BackColor = Color.FromArgb(166, 166, 166)
        ' CurrentTimestamp is used here as the radius figure in the caption text.
        GetDetailCaption().Text = "주문자위치에서 반경 " & CurrentTimestamp & "Km 이내 지역만 지도에 표시합니다."
        GetDateLabel2().BackColor = Color.Black

        ' Set before the base screen setup runs so that the setup sees an address pending.
        Me.IsAddressPending = True
        Call 제일처음_기본화면설정하기_고객전화_20150515(CustomerPhoneMode)


        GetStatusLabel3().Image = GetTimeLabel2().Image
        GetItemPanel().BackColor = Color.FromArgb(166, 166, 166)

        GetBorderPanel().Visible = True

        SessionState.int배차상태 = 1
        _phoneInputMode = 2
        SessionState.int배차상태 = 1

        ' Requires at least one row in the discount grid; with no rows, Rows(0) throws.
        _firstCustomerNo = GetDiscountGrid().Rows(0).Cells("배차순번").Value
        IsMapSearchActive = False


        Call 고객전화번호_1개인경우_처리하기()
        Call 고객관리_보이기_지도끄기_지도검색준비()

        Call 검색후_화면정리()
        GetPaymentPanel2().Visible = True


        ' 1 selects the path that fills the fields from the app session data; 0 selects the path
        ' that fills them from the favourites grid.
        Dim n단계숫자 As Integer = 0
        If ConnectionConfig.RetryCount = 0 Then
            n단계숫자 = 0
        Else
            ' And binds tighter than Or, so this reads (address and detail both present) Or GPS
            ' present. Example: empty address but a GPS value still gives 1. VB's And/Or evaluate
            ' both sides.
            If SessionState.S어플_접속_주소 <> "" And SessionState.S어플_접속_상세주소 <> "" Or SessionState.S어플_접속_GPS좌표 <> "" Then
                n단계숫자 = 1
            Else
                n단계숫자 = 0
            End If
        End If


        If n단계숫자 = 1 Then
            p_요금제_추가입력_전화번호입력창_초기화_20180525()
            보이기_p_요금제_추가입력_전화번호입력창_20190117(0)
            FooterPanel.BringToFront()
            System.Windows.Forms.Application.DoEvents()

            pic진행콜_세로바.Visible = False
            mskTXT등록전화_실시간취소.HintDetails.HintText = "" '문자입력확인..
            ConsonantSearchPanel.Visible = False
            GetHeaderPanel3().Visible = False

            mskTXT등록전화_실시간취소.Text = SessionState.S어플_접속_고객번호
            ' The masked box stays editable only when there is no customer number to show, so a
            ' filled number can't be overtyped.
            If mskTXT등록전화_실시간취소.Text.Trim = "" Then
                mskTXT등록전화_실시간취소.Enabled = True
            Else
                mskTXT등록전화_실시간취소.Enabled = False
            End If

            GetSearchBox2().Text = SessionState.S어플_접속_고객번호
            MapX = SessionState.S어플_접속_주소
            MapY = SessionState.S어플_접속_상세주소

            HasPendingInput = True

            Dim s어플_접속_GPS좌표_임시 As String = SessionState.S어플_접속_GPS좌표
            ' Index of the last combo item; an empty combo gives -1 and the loop below does not
            ' run.
            Dim i도착지저장건수 As Integer = GetCustomerComboBox().Items.Count - 1

            For i As Integer = 0 To i도착지저장건수
                ' The "<color=red>" markup is stripped before matching, and an empty stripped
                ' value is skipped. IndexOf of an empty string returns 0, so without that check
                ' every item would match.
                If Replace(s어플_접속_GPS좌표_임시, "<color=red>", "") <> "" AndAlso GetCustomerComboBox().Items(i).ToString.IndexOf(Replace(s어플_접속_GPS좌표_임시, "<color=red>", "")) >= 0 Then
                    ' The first item containing the GPS text replaces it with the full item text,
                    ' so the combo and the session show the stored entry.
                    s어플_접속_GPS좌표_임시 = GetCustomerComboBox().Items(i).ToString
                    Exit For
                End If
            Next

            GetCustomerComboBox().Text = s어플_접속_GPS좌표_임시
            ' The session value is overwritten with the matched item text, or left as it was if
            ' nothing matched.
            SessionState.S어플_접속_GPS좌표 = s어플_접속_GPS좌표_임시


            Call 목적지위도경도_GPS_좌표를_가지고_위치표시하기()
            ' These boxes are filled after the position call, so they show whatever the session
            ' holds once that call returns.
            GetFaxPhoneBox().Text = SessionState.s도착지보관_위도
            InputTextBox.Text = SessionState.s도착지보관_경도
            InfoLabel5.Text = SessionState.s도착지보관_좌표
        Else '정보없음....
            Dim s지역_값 As String = ""
            ' With no customer number the region value stays empty, and the loop below leaves the
            ' region index at 0.
            If Len(SessionState.S어플_접속_고객번호.Trim) > 0 Then
                s지역_값 = SessionState.S어플_접속_고객번호.Substring(0, 1)
            Else
                s지역_값 = ""
            End If

            Dim n지역_구분값 As Integer = 0
            ' Finds the table slot i where the first character falls between ConsonantTable(i) and
            ' ConsonantTable(i+1), using string comparison, so the table is read up to index 17.
            ' If no range holds the character, the index stays 0.
            For i As Integer = 1 To 16
                '20171026
                If (s지역_값 >= ConsonantTable(i) And s지역_값 < ConsonantTable(i + 1)) Then
                    n지역_구분값 = i
                    Exit For
                End If
            Next


            Me.pic진행콜_세로바.Visible = False
            mskTXT등록전화_실시간취소.HintDetails.HintText = "검색주소입력" '문자입력확인..
            Me.ConsonantSearchPanel.Visible = False
            Me.GetHeaderPanel3().Visible = False

            InputTextBox.Text = SessionState.s도착지보관_경도
            GetFaxPhoneBox().Text = SessionState.s도착지보관_위도

            mskTXT등록전화_실시간취소.Text = SessionState.S어플_접속_고객번호
            If mskTXT등록전화_실시간취소.Text.Trim = "" Then
                mskTXT등록전화_실시간취소.Enabled = True
            Else
                mskTXT등록전화_실시간취소.Enabled = False
            End If

            GetSearchBox2().Text = SessionState.S어플_접속_고객번호

            ' The input panel is opened before favourites are read, so the grid below holds the
            ' favourites for the chosen region.
            Call 화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, True)

            Call 가나다_주소즐겨찾기_읽어오기(n지역_구분값)

            '20180715.화면 로드 될 경우.!!...
            Dim b존재여부 As Boolean = False
            ' Scans the favourites grid for a row whose first column equals the trimmed session
            ' customer number; the first match wins and the scan stops there.
            If GetLinesGrid().RowCount > 0 Then
                For i As Integer = 0 To GetLinesGrid().RowCount - 1
                    If GetLinesGrid().Rows(i).Cells(0).Value.ToString.Trim = SessionState.S어플_접속_고객번호.Trim Then
                        GetLinesGrid().Rows(i).Selected = True
                        BookmarkMatched = 1
                        GetSearchBox2().Text = GetLinesGrid().Rows(i).Cells(0).Value.ToString
                        mskTXT등록전화_실시간취소.Text = GetLinesGrid().Rows(i).Cells(0).Value.ToString
                        mskTXT등록전화_실시간취소.Enabled = False
                        ' Columns 1 to 4 give the fare, the direct-entry number, the address name
                        ' and the address detail. They are copied into the saved-fee, priority and
                        ' pending-address fields, and the address also goes to MapX and MapY.
                        _orderFare = (GetLinesGrid().Rows(i).Cells(1).Value)
                        SessionState.n고객번호_직접입력 = GetLinesGrid().Rows(i).Cells(2).Value
                        SavedFee = _orderFare
                        SavedPriority = SessionState.n고객번호_직접입력
                        PendingAddressName = GetLinesGrid().Rows(i).Cells(3).Value.ToString
                        PendingAddressDetail = GetLinesGrid().Rows(i).Cells(4).Value.ToString
                        MapX = PendingAddressName
                        MapY = PendingAddressDetail
                        b존재여부 = True
                        Exit For
                    End If
                Next
            End If

        End If


        ' When RetryCount is exactly 1 the layout is left alone; any other value brings the plain
        ' search box to the front and hides the masked box and its button.
        If ConnectionConfig.RetryCount = 1 Then
        Else
            GetSearchBox2().Visible = True
            GetSearchBox2().BringToFront()
            mskTXT등록전화_실시간취소.Visible = False
            GetSearchButton3().Visible = False
        End If

        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Loads the clicked order-grid row as the current call and hands it to the existing-customer
    ''' intake. The form is left in mode 0 on tab 0.
    ''' </summary>
    Private Sub OnCustomerGridCellClick(ByVal sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        ' Header clicks give a row or column index of -1 and are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
            Exit Sub
        End If

        ' Setting CurrentCell makes CurrentRow the clicked row, which the reads below depend on.
        OrderGrid.CurrentCell = OrderGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
        Dim n콜번호 As Long = OrderGrid.CurrentRow.Cells("배차순번").Value

        _isPhoneOrderMode = True
        Me.SuspendLayout()

        _hasPendingCall = True
        _isDirectPhoneSearch = True

        GetStatusLabel3().Image = GetTimeLabel2().Image
        GetBorderPanel().BackColor = Color.Transparent

        pic진행콜_세로바.Visible = False
        mskTXT등록전화_실시간취소.HintDetails.HintText = "" '문자입력확인..

        ConsonantSearchPanel.Visible = False
        Call 보이기_p_요금제_추가입력_전화번호입력창_20190117(0)
        IsAddressPending = True

        ' Column 2 text is stored both as the pending phone number and in SessionState.s도착지보관_위도.
        _pendingPhoneNumber = OrderGrid.CurrentRow.Cells(2).Value.ToString
        SelectedCustomerId = n콜번호

        HasValidAddress = True
        SessionState.s도착지보관_위도 = _pendingPhoneNumber

        _phoneInputMode = 4
        ' Column 1 is zero-padded to four digits, e.g. 7 becomes "0007".
        CurrentTimestamp = Format(OrderGrid.CurrentRow.Cells(1).Value, "0000")


        '콜리스트 선택시 이동 부분
        Call ARS_이미_있는고객_조회후_접수준비하기()

        Me.ResumeLayout()
        _isCardSelected = True


        ' Unlike the mode-zero button, this switches to mode 0 and tab 0 even when mode 0 is
        ' already active.
        _businessMode = 0
        해당선택업무방식에따른버턴변경_2017(_businessMode) '0
        MainTabs.SelectedIndex = 0


    End Sub

    Private Sub OnBlankPanelClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Shows the two-digit customer y value, then the x value; e.g. y=3, x=12 shows "0312".
    ''' </summary>
    Private Sub OnCoordinateLabelEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerLabel2.MouseEnter
        GetCustomerLabel2().BackColor = Color.FromArgb(192, 255, 255)
        _enterLabelText = Format(SessionState.n설정고객좌표y, "00") & Format(SessionState.n설정고객좌표x, "00")

        GetCustomerLabel2().Text = _enterLabelText
    End Sub

    ''' <summary>
    ''' On leave the label shows the GPS control point with X first, then Y; e.g. X=5, Y=40 shows
    ''' "0540".
    ''' </summary>
    Private Sub OnCoordinateLabelLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerLabel2.MouseLeave
        GetCustomerLabel2().BackColor = Color.White
        _leaveLabelText = Format(SessionState.n설정_GPS제어점좌표_X, "00") & Format(SessionState.n설정_GPS제어점좌표_Y, "00")

        GetCustomerLabel2().Text = _leaveLabelText
    End Sub


    '일반상태 기본....20150413 여기....
    Private Sub OnModeZeroEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveButtonPicture.MouseEnter
        ' No image change while mode 0 is active, so the selected look set elsewhere stays in
        ' place.
        If _businessMode = 0 Then
        Else
            GetSaveButtonPicture().BackgroundImage = GetCartBox().BackgroundImage
        End If
    End Sub

    Private Sub OnModeZeroHover(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles saveButtonPicture.MouseMove

        If _businessMode = 0 Then
        Else
            GetSaveButtonPicture().BackgroundImage = GetPrintBox().BackgroundImage
        End If
    End Sub

    Private Sub OnModeZeroLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveButtonPicture.MouseLeave

        If _businessMode = 0 Then
        Else
            GetSaveButtonPicture().BackgroundImage = GetMapBox().BackgroundImage
        End If
    End Sub

    Private Sub OnModeZeroClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' Acts only on a change of mode, so clicking the active button does not run the button refresh
    ''' again.
    ''' </summary>
    Private Sub OnModeZeroSelect(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveButtonPicture.Click
        If _businessMode = 0 Then
        Else
            _businessMode = 0
            해당선택업무방식에따른버턴변경_2017(_businessMode)
            MainTabs.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Mode 1 pairs with tab 1; a repeat click on the active mode does nothing.
    ''' </summary>
    Private Sub OnModeOneSelect(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic일반거리대기_선택.Click
        If _businessMode = 1 Then
        Else
            _businessMode = 1
            해당선택업무방식에따른버턴변경_2017(_businessMode)
            MainTabs.SelectedIndex = 1
        End If

    End Sub

    ''' <summary>
    ''' The image depends on two things: whether n빈차 is positive, and whether tab 1 is already
    ''' showing.
    ''' </summary>
    Private Sub OnModeOneEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic일반거리대기_선택.MouseEnter
        If _businessMode = 1 Then
        Else
            If n빈차 > 0 Then
                lbl빈차갯수.Visible = True
                ' The integer is converted to text implicitly.
                lbl빈차갯수.Text = n빈차

                If MainTabs.SelectedIndex = 1 Then
                    pic일반거리대기_선택.BackgroundImage = pic기사대기_선택.BackgroundImage
                Else
                    pic일반거리대기_선택.BackgroundImage = pic기사대기_기본.BackgroundImage
                End If
            Else

                lbl빈차갯수.Visible = False
                If MainTabs.SelectedIndex = 1 Then
                    pic일반거리대기_선택.BackgroundImage = GetSearchBox().BackgroundImage
                Else
                    pic일반거리대기_선택.BackgroundImage = GetProductBox().BackgroundImage
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' On move, both tab cases use the same image; only n빈차 decides which image is shown.
    ''' </summary>
    Private Sub OnModeOneHover(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic일반거리대기_선택.MouseMove

        If _businessMode = 1 Then
        Else
            If n빈차 > 0 Then
                lbl빈차갯수.Visible = True
                lbl빈차갯수.Text = n빈차
                If MainTabs.SelectedIndex = 1 Then
                    pic일반거리대기_선택.BackgroundImage = pic기사대기_오버.BackgroundImage
                Else
                    pic일반거리대기_선택.BackgroundImage = pic기사대기_오버.BackgroundImage
                End If

            Else

                lbl빈차갯수.Visible = False
                If MainTabs.SelectedIndex = 1 Then
                    pic일반거리대기_선택.BackgroundImage = GetCheckoutBox().BackgroundImage
                Else
                    pic일반거리대기_선택.BackgroundImage = GetCheckoutBox().BackgroundImage
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' On leave, the image set goes back to its selected or default look, depending on whether tab
    ''' 1 is showing.
    ''' </summary>
    Private Sub OnModeOneLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic일반거리대기_선택.MouseLeave

        If _businessMode = 1 Then
        Else
            If n빈차 > 0 Then
                lbl빈차갯수.Visible = True
                lbl빈차갯수.Text = n빈차

                If MainTabs.SelectedIndex = 1 Then
                    pic일반거리대기_선택.BackgroundImage = pic기사대기_선택.BackgroundImage
                Else
                    pic일반거리대기_선택.BackgroundImage = pic기사대기_해제.BackgroundImage
                End If

            Else

                lbl빈차갯수.Visible = False
                If MainTabs.SelectedIndex = 1 Then
                    pic일반거리대기_선택.BackgroundImage = GetSearchBox().BackgroundImage
                Else
                    pic일반거리대기_선택.BackgroundImage = GetLogoBox().BackgroundImage
                End If

            End If
        End If
    End Sub

    Private Sub lbl일반_선택부분_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' Mode 3 pairs with tab 3; it acts only when switching from another mode.
    ''' </summary>
    Private Sub OnModeThreeSelect(ByVal sender As Object, ByVal e As System.EventArgs) Handles clearButtonPicture.Click
        If _businessMode = 3 Then
        Else
            _businessMode = 3
            해당선택업무방식에따른버턴변경_2017(_businessMode)
            MainTabs.SelectedIndex = 3
        End If

    End Sub


    Private Sub OnModeThreeEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles clearButtonPicture.MouseEnter

        If _businessMode = 3 Then
        Else
            ' Enter, move and leave each set a different image, giving the inactive button three
            ' looks.
            GetClearButtonPicture().BackgroundImage = GetNextBox().BackgroundImage
        End If
    End Sub

    Private Sub OnModeThreeLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles clearButtonPicture.MouseLeave

        If _businessMode = 3 Then
        Else
            GetClearButtonPicture().BackgroundImage = GetHelpBox().BackgroundImage
        End If
    End Sub

    Private Sub OnModeThreeClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles clearButtonPicture.MouseClick

    End Sub

    Private Sub OnModeThreeHover(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles clearButtonPicture.MouseMove

        If _businessMode = 3 Then
        Else
            GetClearButtonPicture().BackgroundImage = GetSaveBox().BackgroundImage
        End If
    End Sub

    '적립탭 -----> 해당 거리 셋팅, 현재 GPS에 대한 거리부분 설정...
    Private Sub OnModeFourSelect(ByVal sender As Object, ByVal e As System.EventArgs) Handles searchButtonPicture.Click
        ' Mode 4 pairs with tab 4.
        If _businessMode = 4 Then
        Else
            _businessMode = 4
            해당선택업무방식에따른버턴변경_2017(_businessMode)
            MainTabs.SelectedIndex = 4
            ' Lets pending window messages, such as the tab repaint, be handled before the handler
            ' returns.
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    Private Sub OnModeFourEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles searchButtonPicture.MouseEnter

        If _businessMode = 4 Then
        Else
            GetSearchButtonPicture().BackgroundImage = GetTotalBox().BackgroundImage
        End If
    End Sub

    Private Sub OnModeFourLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles searchButtonPicture.MouseLeave
        If _businessMode = 4 Then
        Else
            GetSearchButtonPicture().BackgroundImage = pic적립기본.BackgroundImage
        End If

    End Sub

    Private Sub OnModeFourClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles searchButtonPicture.MouseClick

    End Sub

    Private Sub OnModeFourHover(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles searchButtonPicture.MouseMove

        If _businessMode = 4 Then
        Else
            GetSearchButtonPicture().BackgroundImage = pic적립오버.BackgroundImage
        End If
    End Sub

    ''' <summary>
    ''' A positive _noticeCount switches the mode-two button to the pic인기선택 image set in enter, move
    ''' and leave alike.
    ''' </summary>
    Private Sub OnModeTwoHover(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles closeButtonPicture.MouseMove

        If _businessMode = 2 Then
        Else
            If _noticeCount > 0 Then
                GetCloseButtonPicture().BackgroundImage = pic인기선택.BackgroundImage
            Else
                GetCloseButtonPicture().BackgroundImage = GetTaxBox().BackgroundImage
            End If
        End If
    End Sub

    Private Sub OnModeTwoEnter(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) Handles closeButtonPicture.MouseEnter
        If _businessMode = 2 Then
        Else
            If _noticeCount > 0 Then
                GetCloseButtonPicture().BackgroundImage = pic인기선택_진입.BackgroundImage
            Else
                GetCloseButtonPicture().BackgroundImage = GetZoomBox().BackgroundImage
            End If
        End If
    End Sub

    Private Sub OnModeTwoLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeButtonPicture.MouseLeave
        If _businessMode = 2 Then
        Else
            If _noticeCount > 0 Then
                GetCloseButtonPicture().BackgroundImage = pic인기선택_해제.BackgroundImage
            Else
                GetCloseButtonPicture().BackgroundImage = GetDiscountBox().BackgroundImage
            End If
        End If
    End Sub

    Private Sub OnModeTwoClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles closeButtonPicture.MouseClick

    End Sub

    Private Sub OnModeTwoSelect(ByVal sender As Object, ByVal e As System.EventArgs) Handles closeButtonPicture.Click
        ' Mode 2 pairs with tab 2; a repeat click on the active mode does nothing.
        If _businessMode = 2 Then
        Else
            _businessMode = 2
            해당선택업무방식에따른버턴변경_2017(_businessMode)
            MainTabs.SelectedIndex = 2
        End If
    End Sub

    ''' <summary>
    ''' The panel image is set before the toggle. Turning on sends sound kind 3, turning off sends
    ''' 0.
    ''' </summary>
    Private Sub OnSoundOneClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles contentPanel5.MouseClick
        GetContentPanel5().BackgroundImage = pic판넬_소리_다니엘_배경.BackgroundImage

        ' The flag is this panel's own, but the kind is shared. Example: panel one on sends 3,
        ' panel two on sends 1, then a second click on panel one turns its flag off and sends 0.
        If _isSoundOn = False Then
            _isSoundOn = True
            n설정_소리종류 = 3
        Else
            _isSoundOn = False
            n설정_소리종류 = 0
        End If
        P설정_소리_판넬_초기화_2017(n설정_소리종류)
    End Sub

    Private Sub OnSoundOneEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles contentPanel5.MouseEnter
        GetContentPanel5().BackgroundImage = pic판넬_소리_다니엘_배경.BackgroundImage
    End Sub

    Private Sub OnSoundOneLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles contentPanel5.MouseLeave
        GetContentPanel5().BackgroundImage = GetSidePanel3().BackgroundImage
    End Sub

    ''' <summary>
    ''' Second sound panel: turning on sends sound kind 1 and turning off sends 0, through the same
    ''' setup call as the first panel.
    ''' </summary>
    Private Sub OnSoundTwoClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mapPanel4.MouseClick
        GetMapPanel4().BackgroundImage = GetButtonPanel2().BackgroundImage

        If b소리멈춤_선택중 = False Then
            b소리멈춤_선택중 = True
            n설정_소리종류 = 1
        Else
            b소리멈춤_선택중 = False
            n설정_소리종류 = 0
        End If
        P설정_소리_판넬_초기화_2017(n설정_소리종류)
    End Sub

End Class

End Namespace

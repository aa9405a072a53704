' Loads the store's recent incoming calls into two display grids, keeps the call-list column
' widths in a file, and turns caller text or an address match into the order form's phone, address
' and map fields. Call rows flow from customer_PHONE through the hidden P_DataGridView1 into
' ItemGrid and GetItemsGrid. Column widths live in key컬럼저장 and round-trip through a text file,
' gated by P예약콜_확대_축소 and _isLoadingGrid. ShowMainScreen creates _overlayForm, which the
' incoming-data routine closes, so ShowMainScreen has to run first.
Imports System.Data.SqlClient
Imports System.Text


Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The pending phone number and selected customer are cleared before the query runs. If the
    ''' query fails, both stay cleared while the grids keep their old rows.
    ''' </summary>
    Public Sub 고객관리_수신전화_내역읽기()
        Dim DT연결 = New SqlConnection

        Dim MS_SQL As String
        Dim Sql_DR As SqlDataReader = Nothing
        Dim VS_View_Expand As String = ""

        _pendingPhoneNumber = ""
        SelectedCustomerId = 0

        Dim SS시작날짜 As String
        Dim SS끝날짜 As String

        SS시작날짜 = ApplicationExit.ValueConverter.GetNowText().Substring(0, 10)

        ' Between 00:00 and 07:59 the window starts at 07:00 on the day before CardNumberBox, so
        ' calls after midnight still fall in the previous business day. For example, at 03:00 it
        ' covers from 07:00 yesterday onward.
        If Hour(Now) >= 0 And Hour(Now) <= 7 Then
            SS시작날짜 = DateAdd("d", -1, CardNumberBox.Text) & " " & "07:00"
        Else
            SS시작날짜 = CardNumberBox.Text & " " & "07:00"
        End If

        ' The window ends at 23:59 on the day after the date in ZipCodeBox. For example, if the
        ' box holds day D, calls up to D+1 23:59 are included.
        SS끝날짜 = DateAdd("d", 1, ZipCodeBox.Text) & " " & "23:59"


        ' TOP 100, together with the descending order on phone_Date, keeps only the newest 100
        ' calls in the window.
        MS_SQL = "select TOP 100 phone_Date 전화시간, phone_number_Index 전화번호, CUSTOMER_INDEX 고객키, phone_number_virtual 가상_전화번호, "

        MS_SQL = MS_SQL & " convert(char, TO_NUMBER_SEQ, 108) as 순번 "

        MS_SQL = MS_SQL & "   from customer_PHONE "
        ' Single quotes in the store values and in the dates are doubled so they stay inside the
        ' SQL string literals.
        MS_SQL = MS_SQL & " where shop_code = '" & Replace(Monitoring.SessionState.StoreCode, "'", "''") & "' and shop_name = '" & Replace(Monitoring.SessionState.Title, "'", "''") & "' "
        MS_SQL = MS_SQL & " and phone_Date between '" & Replace(SS시작날짜, "'", "''") & "' and '" & Replace(SS끝날짜, "'", "''") & "' "


        MS_SQL = MS_SQL & " and line_gubun = '1' "

        MS_SQL = MS_SQL & " order by phone_DATE desc "



        ' When GetDatatable returns False, the routine shows a message and stops without touching
        ' either grid.
        If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(MS_SQL, DT_전화기록내역, DS_전화기록내역) = False Then

            MessageBox.Show("오류가 발생했습니다.")

            Exit Sub
        End If


        ' Every value shown in ItemGrid and GetItemsGrid is copied from this hidden grid by cell
        ' index. The index mapping below therefore depends on its column layout.
        P_DataGridView1.DataSource = DS_전화기록내역

        If P_DataGridView1.RowCount > 0 Then

            ' Both display grids get the same row count and identical values, so they always show
            ' the same list.
            ItemGrid.RowCount = P_DataGridView1.RowCount
            GetItemsGrid.RowCount = P_DataGridView1.RowCount

            ' When cell 5 of the row at _selectedRowIndex is zero, the newest call (row 0) becomes
            ' the pending phone number, and its cell 6 becomes the selected customer id.
            ' _selectedRowIndex must be a valid row here.
            If P_DataGridView1.Rows(_selectedRowIndex).Cells(5).Value = 0 Then

                _pendingPhoneNumber = P_DataGridView1.Rows(0).Cells(1).Value.ToString
                SelectedCustomerId = (P_DataGridView1.Rows(0).Cells(6).Value)


            End If

            Dim SS순번 As String



            For k = 0 To P_DataGridView1.RowCount - 1

                ' Column 0 counts down from the row count. For example, with 3 calls the newest (k
                ' = 0, because of the descending order) is numbered 3 and the oldest is numbered
                ' 1.
                ItemGrid().Rows(k).Cells(0).Value = P_DataGridView1.RowCount - k
                GetItemsGrid().Rows(k).Cells(0).Value = P_DataGridView1.RowCount - k

                ' Column 1 receives source cell 0, passed through Format with "00".
                SS순번 = Format(P_DataGridView1.Rows(k).Cells(0).Value, "00")
                ItemGrid().Rows(k).Cells(1).Value = SS순번
                GetItemsGrid().Rows(k).Cells(1).Value = SS순번
                ItemGrid().Rows(k).Cells(3).Value = P_DataGridView1.Rows(k).Cells(1).Value.ToString
                GetItemsGrid().Rows(k).Cells(3).Value = P_DataGridView1.Rows(k).Cells(1).Value.ToString
                ItemGrid().Rows(k).Cells(4).Value = P_DataGridView1.Rows(k).Cells(4).Value.ToString
                GetItemsGrid().Rows(k).Cells(4).Value = P_DataGridView1.Rows(k).Cells(4).Value.ToString

                ' A source cell 3 value above zero labels the row 신규 주문 in the default color. Any
                ' other value shows 기존 고객 in red.
                If P_DataGridView1.Rows(k).Cells(3).Value > 0 Then


                    ItemGrid().Rows(k).Cells(2).Value = "신규 주문"
                    GetItemsGrid().Rows(k).Cells(2).Value = "신규 주문"
                    ItemGrid().Rows(k).Cells(2).Style.ForeColor = Color.Empty
                    GetItemsGrid().Rows(k).Cells(2).Style.ForeColor = Color.Empty
                Else

                    ItemGrid().Rows(k).Cells(2).Value = "기존 고객"
                    GetItemsGrid().Rows(k).Cells(2).Value = "기존 고객"
                    ItemGrid().Rows(k).Cells(2).Style.ForeColor = Color.Red
                    GetItemsGrid().Rows(k).Cells(2).Style.ForeColor = Color.Red
                End If


                ' Source cells 5 and 6 go into display columns 6 and 5, swapped.
                ItemGrid().Rows(k).Cells(5).Value = P_DataGridView1.Rows(k).Cells(6).Value
                GetItemsGrid().Rows(k).Cells(5).Value = P_DataGridView1.Rows(k).Cells(6).Value
                ItemGrid().Rows(k).Cells(6).Value = P_DataGridView1.Rows(k).Cells(5).Value
                GetItemsGrid().Rows(k).Cells(6).Value = P_DataGridView1.Rows(k).Cells(5).Value
                ' Rows whose source cell 5 is zero get a yellow background on columns 0 to 4.
                ' Other rows are set back to white, so a row reused from an earlier load does not
                ' keep its yellow.
                If P_DataGridView1.Rows(k).Cells(5).Value = 0 Then
                    For II = 0 To 4
                        ItemGrid().Rows(k).Cells(II).Style.BackColor = Color.Yellow
                        GetItemsGrid().Rows(k).Cells(II).Style.BackColor = Color.Yellow
                    Next
                Else
                    For II = 0 To 4
                        ItemGrid().Rows(k).Cells(II).Style.BackColor = Color.White
                        GetItemsGrid().Rows(k).Cells(II).Style.BackColor = Color.White
                    Next
                End If

            Next
        Else
            ItemGrid.RowCount = 0
            GetItemsGrid.RowCount = 0

        End If
        ItemGrid.ClearSelection()
        GetItemsGrid.ClearSelection()

    End Sub

    ''' <summary>
    ''' Copies every per-slot value of a bundled call from slot I_no_bk into slot I_NO across all
    ''' the parallel arrays, leaving I_no_bk unchanged. Both indexes must be within the bounds of
    ''' every array.
    ''' </summary>
    Public Sub 묶음콜_해당번호에_내용넣기_20170809(ByVal I_NO As Integer, ByVal I_no_bk As Integer)
        BundleNumbers(I_NO) = BundleNumbers(I_no_bk)
        CustomerIds(I_NO) = CustomerIds(I_no_bk)
        CustomerPhones(I_NO) = CustomerPhones(I_no_bk)
        ReceiptTypes(I_NO) = ReceiptTypes(I_no_bk)
        ReceiptTimes(I_NO) = ReceiptTimes(I_no_bk)
        ItemCounts(I_NO) = ItemCounts(I_no_bk)
        OrderIds(I_NO) = OrderIds(I_no_bk)
        _menuNames(I_NO) = _menuNames(I_no_bk)
        StoreIds(I_NO) = StoreIds(I_no_bk)
        DeliveryTypes(I_NO) = DeliveryTypes(I_no_bk)
        _callFlags(I_NO) = _callFlags(I_no_bk)
        PaymentTypes(I_NO) = PaymentTypes(I_no_bk)
        IsSentFlags(I_NO) = IsSentFlags(I_no_bk)
        StoreIds(I_NO) = StoreIds(I_no_bk)
        AgencyIds(I_NO) = AgencyIds(I_no_bk)
        ReceiverNames(I_NO) = ReceiverNames(I_no_bk)
        ReceiverPhones(I_NO) = ReceiverPhones(I_no_bk)
        DriverNumbers(I_NO) = DriverNumbers(I_no_bk)
        ColorNumbers(I_NO) = ColorNumbers(I_no_bk)
        CustomerIds(I_NO) = CustomerIds(I_no_bk)
        DeliveryFees(I_NO) = DeliveryFees(I_no_bk)
        ExtraFees(I_NO) = ExtraFees(I_no_bk)
        CallModes(I_NO) = CallModes(I_no_bk)
        MemoTexts(I_NO) = MemoTexts(I_no_bk)
        RequestMemos(I_NO) = RequestMemos(I_no_bk)
        ButtonNumbers(I_NO) = ButtonNumbers(I_no_bk)
        _quantityFlags(I_NO) = _quantityFlags(I_no_bk)
        AddressLines(I_NO) = AddressLines(I_no_bk)
        SenderNames(I_NO) = SenderNames(I_no_bk)
        DetailAddresses(I_NO) = DetailAddresses(I_no_bk)
        AddressCodes(I_NO) = AddressCodes(I_no_bk)
        StorePhones(I_NO) = StorePhones(I_no_bk)
        AgencyNumbers(I_NO) = AgencyNumbers(I_no_bk)
        OrderTotals(I_NO) = OrderTotals(I_no_bk)
        AgencyNames(I_NO) = AgencyNames(I_no_bk)
        IsSentFlags(I_NO) = IsSentFlags(I_no_bk)
        StorePhones(I_NO) = StorePhones(I_no_bk)
        AgencyNumbers(I_NO) = AgencyNumbers(I_no_bk)
        _amounts(I_NO) = _amounts(I_no_bk)
    End Sub
    ''' <summary>
    ''' Sets slot I_No in every parallel array back to zero, an empty string or False. It then
    ''' redraws that slot through 묶음콜_내용표시하기_20170501 so the display matches the cleared data.
    ''' </summary>
    Public Sub 묶음콜_저장_취소(ByVal I_No As Integer)
        BundleNumbers(I_No) = 0
        CustomerIds(I_No) = 0
        CustomerPhones(I_No) = ""
        ReceiptTypes(I_No) = 0
        ReceiptTimes(I_No) = ""
        ItemCounts(I_No) = 0
        OrderIds(I_No) = 0
        _menuNames(I_No) = ""
        StoreIds(I_No) = 0
        DeliveryTypes(I_No) = 0
        _callFlags(I_No) = False
        PaymentTypes(I_No) = 0
        StoreIds(I_No) = 0
        AgencyIds(I_No) = 0
        ReceiverNames(I_No) = ""
        ReceiverPhones(I_No) = ""
        DriverNumbers(I_No) = 0
        ColorNumbers(I_No) = 0
        CustomerIds(I_No) = 0
        DeliveryFees(I_No) = 0
        ExtraFees(I_No) = 0
        CallModes(I_No) = 0
        MemoTexts(I_No) = ""
        RequestMemos(I_No) = ""
        ButtonNumbers(I_No) = 0
        _quantityFlags(I_No) = 0
        AddressLines(I_No) = ""
        SenderNames(I_No) = ""
        DetailAddresses(I_No) = ""
        AddressCodes(I_No) = 0
        StorePhones(I_No) = ""
        AgencyNumbers(I_No) = 0
        OrderTotals(I_No) = 0
        AgencyNames(I_No) = ""
        IsSentFlags(I_No) = False
        StorePhones(I_No) = ""
        AgencyNumbers(I_No) = 0
        _amounts(I_No) = 0

        묶음콜_내용표시하기_20170501(I_No)
    End Sub


    ''' <summary>
    ''' Records a changed itemGrid column width and saves all widths. A change is kept only while
    ''' the tab at index 1 is showing, or while Dbg_고객전화_수신목록_size조정 is applying widths.
    ''' </summary>
    Private Sub OnGridColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles itemGrid.ColumnWidthChanged
        On Error Resume Next
        If P예약콜_확대_축소 = False Then
            If MainTabs.SelectedIndex = 1 Then
            Else

                Exit Sub
            End If
        End If
        ' Widths are stored by column index, which is the same order the save routine writes them
        ' to the file.
        key컬럼저장(e.Column.Index) = ItemGrid.Columns(e.Column.Index).Width
        Dbg_고객전화_수신목록_GridSize저장하기()

    End Sub


    ''' <summary>
    ''' Applies the widths in key컬럼저장 to ItemGrid. P예약콜_확대_축소 is raised meanwhile, so each resulting
    ''' width change passes the tab check in OnGridColumnWidthChanged and is recorded and saved.
    ''' </summary>
    Public Sub Dbg_고객전화_수신목록_size조정()

        On Error Resume Next
        P예약콜_확대_축소 = True
        For k = 0 To ItemGrid.ColumnCount - 1
            ' Widths below 20 are treated as unusable and replaced with 100.
            If key컬럼저장(k) < 20 Then
                key컬럼저장(k) = 100
            End If
            ItemGrid.Columns(k).Width = key컬럼저장(k)
        Next
        ' For example, if the first two saved widths were 0, both became 100 above. The fixed
        ' widths 30, 75, 54, 145, 200 and DefaultColumnWidth are then applied instead.
        If key컬럼저장(0) = 100 And key컬럼저장(1) = 100 Then   '폭이 모두 100이면 기본폭 복원'
            ItemGrid.Columns(0).Width = 30
            ItemGrid.Columns(1).Width = 75
            ItemGrid.Columns(2).Width = 54
            ItemGrid.Columns(3).Width = 145
            ItemGrid.Columns(4).Width = 200
            ItemGrid.Columns(5).Width = DefaultColumnWidth
        End If


        P예약콜_확대_축소 = False
        ' DoEvents lets the grid repaint with its new widths before the routine returns.
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Reads one width per ItemGrid column, in column order, from INI_콜현황_변경폭.xnf in the
    ''' application folder. Because of On Error Resume Next, a missing or short file leaves the
    ''' unread entries unchanged apart from the floor of 100.
    ''' </summary>
    Public Sub Dbg_고객전화_수신목록_GridSize읽어오기()

        On Error Resume Next


        ' The save routine also uses file number 1, so the two routines must not run at the same
        ' time.
        FileOpen(1, My.Application.Info.DirectoryPath & "\INI_콜현황_변경폭.xnf", OpenMode.Input)

        For k = 0 To ItemGrid.ColumnCount - 1
            Input(1, key컬럼저장(k))
            If key컬럼저장(k) < 20 Then
                key컬럼저장(k) = 100
            End If

        Next

        FileClose(1)
    End Sub
    ''' <summary>
    ''' Overwrites the width file with one Write per column, which produces comma-separated values
    ''' that Input reads back in the same order. The file is not rewritten while _isLoadingGrid is
    ''' True.
    ''' </summary>
    Public Sub Dbg_고객전화_수신목록_GridSize저장하기()

        On Error Resume Next

        If _isLoadingGrid = True Then Exit Sub


        FileOpen(1, My.Application.Info.DirectoryPath & "\INI_콜현황_변경폭.xnf", OpenMode.Output)
        For k = 0 To ItemGrid.ColumnCount - 1
            Write(1, key컬럼저장(k))
        Next

        FileClose(1)

    End Sub

    ''' <summary>
    ''' Shows the form, maximized when the session marks a large screen, and then opens _overlayForm
    ''' owned by this form. DoEvents lets the form paint before the overlay appears.
    ''' </summary>
    Private Sub ShowMainScreen()
        Me.SuspendLayout()
        Me.Show()
        If Monitoring.SessionState.IsLargeScreen = True Then
            Me.WindowState = FormWindowState.Maximized
        Else

            Me.WindowState = FormWindowState.Normal
        End If

        Me.BringToFront()

        Me.ResumeLayout()

        System.Windows.Forms.Application.DoEvents()


        _overlayForm = New OverlayForms.OwnerOverlayForm(Me)

        _overlayForm.Show()


    End Sub
    ''' <summary>
    ''' Opens the Daum mobile map search for the trimmed Address2 in GetReportBrowser. The address
    ''' is URL-encoded with the default code page, and the browser's size is passed so the page
    ''' fits. Address2 must not be Nothing, or Trim throws.
    ''' </summary>
    Public Sub POS_지도_명칭_검색하기_20170823()

        Dim ADR As String = Address2

        GetReportBrowser.BringToFront()
        GetReportBrowser.ScrollBarsEnabled = False
        GetReportBrowser.Navigate("http://m.map.daum.net/mobile/#/search/" & System.Web.HttpUtility.UrlEncode(ADR.Trim, Encoding.Default) _
        & "&map_type=TYPE_MAP&service=placeset&w=" & GetReportBrowser.Width _
        & "&h=" & GetReportBrowser.Height)
        GetReportBrowser.Visible = True
        NeedsAddressSplit = True
    End Sub

    ''' <summary>
    ''' Puts the text that follows the AddressBox address inside ExtraNote into InputTextBox, or
    ''' clears that box when the address is not found. It also copies _orderSlipNo into
    ''' GetFaxPhoneBox.
    ''' </summary>
    Public Sub POS_연동_주소_추가입력사항_분리하기_20170823()

        Dim II As Integer

        Dim str주소 = AddressBox.Text

        II = ExtraNote.IndexOf(AddressBox.Text.Trim)

        Dim str추가주소 As String = ""
        If II >= 0 Then

            ' Mid is 1-based, so II + length + 1 points at the first character after the match.
            ' For example, ExtraNote "Main St 5 Apt 2" with address "Main St 5" gives II = 0 and
            ' start 10, yielding " Apt 2". A length that runs past the end is simply cut off by
            ' Mid.
            str추가주소 = Mid(ExtraNote, II + str주소.Length + 1, ExtraNote.Length - II - str주소.Length + 2)

            ' A fixed marker string is removed from the extracted text.
            str추가주소 = Replace(str추가주소, " '창원구구 '청'", "").Trim

        End If

        InputTextBox.Text = str추가주소.Trim


        GetFaxPhoneBox.Text = _orderSlipNo


    End Sub
    ''' <summary>
    ''' Pulls the caller's phone number and address out of the incoming text and reports through
    ''' isValid whether a caller lookup ran. Blank text, a repeated pair while GetBorderPanel is
    ''' visible, or both values empty all give False.
    ''' </summary>
    Private Sub ParseIncomingData(ByVal incomingText As String, ByRef isValid As Boolean)


        If incomingText.Trim.Equals(String.Empty) Then
            isValid = False
            Exit Sub
        End If
        ' The phone number follows the ★ marker and the address follows the ◆ marker. When either
        ' comes back empty, an alternate marker is tried.
        CallerPhoneNumber = ApplicationExit.ValueConverter.ExtractValue(incomingText, "★")

        Address2 = ApplicationExit.ValueConverter.ExtractValue(incomingText, "◆")
        If CallerPhoneNumber.Equals(String.Empty) Then CallerPhoneNumber = ApplicationExit.ValueConverter.ExtractValue(incomingText, "www.findmystore.co.kr:")

        If Address2.Equals(String.Empty) Then Address2 = ApplicationExit.ValueConverter.ExtractValue(incomingText, "Br① ")


        DataAccess.SettingsLoader.FormatPhoneNumber(CallerPhoneNumber)

        ' A repeat of the last phone and address while the panel is still visible sets
        ' DataUnchanged and returns before the labels are rewritten.
        If LastPhoneNumber = CallerPhoneNumber And LastAddress = Address2 And GetBorderPanel.Visible Then

            DataUnchanged = True
            isValid = False
            Exit Sub
        End If

        ' The values are stored and shown even when both are empty, so an empty pair becomes the
        ' new last pair.
        LastPhoneNumber = CallerPhoneNumber
        LastAddress = Address2
        GetTotalLabel9.Text = CallerPhoneNumber & " " & GetCountLabel.Text
        GetDateLabel4.Text = Address2

        If CallerPhoneNumber = "" And Address2 = "" Then
            isValid = False
            Exit Sub
        End If

        POS_전화번호_존재여부_확인_20170704()

        isValid = True
    End Sub
    ''' <summary>
    ''' Only "상점_전화주문_팝업" has an effect: it shows GetPaymentPanel2 and hides three other panels. Any
    ''' other value changes nothing.
    ''' </summary>
    Public Sub 호출버턴창_정리_20170824(ByVal S종류 As String)
        Select Case S종류

            Case Is = "상점_전화주문_팝업"


                GetItemGrid3.Visible = False
                GetPaymentPanel2.Visible = True
                GetSummaryPanel6.Visible = False

                GetMapPanel.Visible = False

        End Select

    End Sub
    ''' <summary>
    ''' Runs the address search first. When MatchStatus is above zero, the matched fields fill the
    ''' form and the position is mapped; otherwise sXml is parsed as caller text. Both paths close
    ''' _overlayForm.
    ''' </summary>
    Public Sub POS_선택_매장천사_방식으로_읽기_20170825(sXml As String)
        POS_선택_연동_전화_주소검색하기_신주소_구주소_구분을먼저한다_20190401()

        If MatchStatus > 0 Then

            HasPendingInput = True

            GetCustomerComboBox.Text = DongName
            AddressBox.Text = RemainderAddress
            InputTextBox.Text = DetailAddress
            Monitoring.SessionState.CurrentDongName = DongName
            GetFaxPhoneBox.Text = _orderSlipNo

            IsAddressEditing = True
            POS_목적지위도경도_GPS_좌표를_가지고_위치표시하기()

            InputTextBox.Text = DetailAddress

            InfoLabel5.Text = DetailAddress2
            ContentPanel2.Visible = False

            GetFaxPhoneBox.Visible = True
            GetNoteLabel.Visible = True

            _overlayForm.Close()
            System.Windows.Forms.Application.DoEvents()
            Exit Sub

        End If

        ' False is a literal passed to a ByRef parameter, so VB passes a temporary and the
        ' validity result is discarded.
        ParseIncomingData(sXml, False)
        _overlayForm.Close()
        System.Windows.Forms.Application.DoEvents()

    End Sub
    Private Sub OnSoundOffButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles confirmButton4.Click
        P설정_소리_판넬_초기화_2017(0)
    End Sub
    ''' <summary>
    ''' Runs on entering the map tab and always returns to the first tab. With MapMode above 2 the
    ''' Kakao map site opens; otherwise only screen code C4 opens the Naver map search.
    ''' </summary>
    Private Sub OnMapTabButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles MapTabPage.Enter
        If Monitoring.SessionState.MapMode > 2 Then

            Process.Start("https://map.kakao.com/")
            MainTabs.SelectedTab = MainTabs.TabPages(0)

        Else

            Select Case Monitoring.SessionState.ScreenCode
                Case Is = "C2"
                    MainTabs.SelectedTab = MainTabs.TabPages(0)
                Case Is = "C3"
                    MainTabs.SelectedTab = MainTabs.TabPages(0)
                Case Is = "C4"
                    '바로 네이버 지도 띄우기
                    Process.Start("https://map.naver.com/v5/search")

                    MainTabs.SelectedTab = MainTabs.TabPages(0)
                Case Else
                    MainTabs.SelectedTab = MainTabs.TabPages(0)

            End Select

        End If

        ' The summary panel is then hidden, and the business mode is reset to 0 with the buttons
        ' updated to match.
        GetSummaryPanel4.Visible = False

        _businessMode = 0

        해당선택업무방식에따른버턴변경_2017(_businessMode)




    End Sub

End Class

End Namespace

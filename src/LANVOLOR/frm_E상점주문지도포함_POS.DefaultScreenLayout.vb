' Sets up and resets the order-entry screen of this form. One routine copies coupon rows whose day
' matches into InvoiceGrid, and another moves most input controls into GetBorderPanel and places
' them relative to _contentTop and _contentLeft, with extra offsets when DisplayScale is above
' 100. The first-screen routine and the reset routine both branch on SessionState.Index = 1, then
' on RetryCount > 0. The first-screen routine records the chosen branch in ViewMode (3, 2 or 0),
' and the reset routine clears the search flags before handing off to that branch's screen
' routine.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Private Const BaseTopOffset As Integer = 32
    Private ViewMode As Integer
    Private _isDeliveryAreaEnabled As Boolean
    Private IsDefaultScreen As Boolean
    Private _contentTop As Integer
    Private _contentLeft As Integer
    Private HasValidAddress As Boolean
    Private HeaderOffset As Integer
    Private SearchByPhoneRequested As Boolean
    Private 화면표시_추가내용입력_입력폼선택 As Integer
    Private SearchMode As Integer
    Private IsLayoutInitialized As Boolean

    Public Sub 선택한_쿠폰_일자_내역보기(ByVal I_선택일자 As Integer)
        ' The grid is emptied first, so rows left from an earlier day never mix with the new
        ' result, and an empty source leaves InvoiceGrid with zero rows.
        Me.InvoiceGrid.RowCount = 0


        ' With errors resumed, a failing cell read or ToString on an empty cell skips only that
        ' statement. The row can be left partly filled, and the loop still goes on to the next
        ' source row.
        On Error Resume Next
        Dim matchCount As Integer = 0

        For i = 0 To Me.ShippingGrid.RowCount - 1

            Dim isDayMatch As Boolean = False
            ' A row matches when its Column_사용여부 value equals I_선택일자, so the day number is
            ' compared against that column as it stands.
            isDayMatch = (Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_사용여부).Value = I_선택일자)
            If (isDayMatch) Then
                ' The grid grows one row per match so that Rows(matchCount) exists before its
                ' cells are written. matchCount ends as the number of matching rows.
                Me.InvoiceGrid.RowCount = matchCount + 1
                ' Mid starts at the sixth character and takes up to eleven. For "12345678901234"
                ' it gives "678901234", because only nine characters remain, and a string of five
                ' characters or fewer gives "". The trimmed value is used here, while the next
                ' line cuts the untrimmed value.
                Me.InvoiceGrid.Rows(matchCount).Cells(e_grd_쿠폰내역리스트.Column_콜사인).Value = Mid(Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_전화번호).Value.ToString.Trim, 6, 11)
                Me.InvoiceGrid.Rows(matchCount).Cells(e_grd_쿠폰내역리스트.Column_출발지전화번호).Value = Mid(Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_업체명).Value.ToString, 6, 11)
                Me.InvoiceGrid.Rows(matchCount).Cells(e_grd_쿠폰내역리스트.Column_순번).Value = Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_순번).Value
                Me.InvoiceGrid.Rows(matchCount).Cells(e_grd_쿠폰내역리스트.Column_출력일자).Value = Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_출력일자).Value
                Me.InvoiceGrid.Rows(matchCount).Cells(e_grd_쿠폰내역리스트.Column_출력시간).Value = Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_출력시간).Value
                Me.InvoiceGrid.Rows(matchCount).Cells(e_grd_쿠폰내역리스트.Column_출발지).Value = Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_출발지).Value
                Me.InvoiceGrid.Rows(matchCount).Cells(e_grd_쿠폰내역리스트.Column_도착지).Value = Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_도착지).Value
                Me.InvoiceGrid.Rows(matchCount).Cells(e_grd_쿠폰내역리스트.Column_업체전화번호).Value = Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_전화번호).Value
                Me.InvoiceGrid.Rows(matchCount).Cells(e_grd_쿠폰내역리스트.Column_주문자전화번호).Value = Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_추가내용_반복횟수).Value
                Me.InvoiceGrid.Rows(matchCount).Cells(e_grd_쿠폰내역리스트.Column_요금).Value = Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_요금).Value
                Me.InvoiceGrid.Rows(matchCount).Cells(e_grd_쿠폰내역리스트.Column_주문건수).Value = Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_주문건수).Value
                Me.InvoiceGrid.Rows(matchCount).Cells(e_grd_쿠폰내역리스트.Column_기사메모).Value = Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_기사메모).Value
                Me.InvoiceGrid.Rows(matchCount).Cells(e_grd_쿠폰내역리스트.Column_접수방법).Value = Me.ShippingGrid.Rows(i).Cells(e_dgr_POS_쿠폰내역.Column_접수방법).Value
                matchCount += 1
            End If

        Next

        ' Formats are set after filling. "#,##0" shows a numeric 1234567 as "1,234,567".
        Me.InvoiceGrid.Columns(e_grd_쿠폰내역리스트.Column_요금).DefaultCellStyle.Format = "#,##0"
        Me.InvoiceGrid.Columns(e_grd_쿠폰내역리스트.Column_주문건수).DefaultCellStyle.Format = "#,##0"
        Me.InvoiceGrid.Columns(e_grd_쿠폰내역리스트.Column_순번).DefaultCellStyle.Format = "#,##0"
        Me.InvoiceGrid.Columns(e_grd_쿠폰내역리스트.Column_콜사인).DefaultCellStyle.Format = "0###-####"
        Me.InvoiceGrid.Columns(e_grd_쿠폰내역리스트.Column_출발지전화번호).DefaultCellStyle.Format = "0###-####"
        ' Column widths are fixed pixel values, set again on every call.
        Me.InvoiceGrid.Columns(e_grd_쿠폰내역리스트.Column_콜사인).Width = 77
        Me.InvoiceGrid.Columns(e_grd_쿠폰내역리스트.Column_출발지전화번호).Width = 77
        Me.InvoiceGrid.Columns(e_grd_쿠폰내역리스트.Column_출력시간).Width = 70
        Me.InvoiceGrid.Columns(e_grd_쿠폰내역리스트.Column_출력일자).Width = 70
        Me.InvoiceGrid.Columns(e_grd_쿠폰내역리스트.Column_도착지).Width = 362
        Me.InvoiceGrid.Columns(e_grd_쿠폰내역리스트.Column_주문건수).Width = 70
        ' Clearing the selection keeps the first filled row from showing as selected after the
        ' rebuild.
        Me.InvoiceGrid.ClearSelection()

    End Sub


    ''' <summary>
    ''' The selector is written before the opener is called, so it already holds 1 when that call
    ''' runs.
    ''' </summary>
    Private Sub OnAddInfoButtonClick(sender As Object, e As System.EventArgs)
        화면표시_추가내용입력_입력폼선택 = 1
        추가내용_입력창_열리기()
    End Sub


    Public Sub 초기_모든_버턴_위치초기화_신규고객용()

        ' The flag is lowered at the start of the layout pass and is not raised again within this
        ' routine.
        IsLayoutInitialized = False

        ' Anchors the canvas 405 px from the form's right edge, so a form 1280 px wide puts it at
        ' Left 875.
        Me.GetCanvasPanel.Left = Me.Width - 405
        Me.GetBorderPanel.BringToFront()

        ' III is the extra vertical shift for scaled displays: 7 when DisplayScale is above 100,
        ' else 0. With _contentTop = 0 the combo box lands at Top 10 scaled, or 3 unscaled.
        Dim III As Integer = 0

        If (Monitoring.SessionState.DisplayScale > 100) Then
            III = 7
            Me.GetBorderPanel.Top = 145
            ' The border panel grows with SubTabs. The scaled case adds 7 + 4 = 11 px and the
            ' unscaled case adds 6.
            Me.GetBorderPanel.Height = Me.SubTabs.Height + III + 4
        Else
            III = 0
            Me.GetBorderPanel.Top = 115
            Me.GetBorderPanel.Height = Me.SubTabs.Height + III + 6
        End If

        Me.GetBorderPanel.Left = 1

        ' After reparenting, Top and Left are measured inside GetBorderPanel rather than the form,
        ' which is why every position below is small and offset only by _contentTop and
        ' _contentLeft.
        Me.GetCustomerComboBox.Parent = GetBorderPanel
        Me.GetCustomerComboBox.Top = 3 + _contentTop + III
        Me.GetCustomerComboBox.Left = _contentLeft

        Me.txt_거리요금제_목적지_도로명_가나다요금제포함.Parent = GetBorderPanel
        Me.txt_거리요금제_목적지_도로명_가나다요금제포함.Top = 4 + _contentTop + III
        ' The address box starts 2 px to the right of the combo box's right edge, so the combo box
        ' must be placed first.
        Me.txt_거리요금제_목적지_도로명_가나다요금제포함.Left = Me.GetCustomerComboBox.Width + Me.GetCustomerComboBox.Left + 2

        Me.GetPhoneInput2.Parent = GetBorderPanel
        ' GetPhoneInput2 takes exactly the address box's spot. The two share the slot, and the
        ' reset routine hides the phone input.
        Me.GetPhoneInput2.Left = Me.txt_거리요금제_목적지_도로명_가나다요금제포함.Left
        Me.GetPhoneInput2.Top = Me.txt_거리요금제_목적지_도로명_가나다요금제포함.Top

        Me.GetSearchButton3.Parent = GetBorderPanel

        If (Monitoring.SessionState.DisplayScale > 100) Then
            Me.GetSearchButton3.Top = Me.GetCustomerComboBox.Top - 1
        Else
            Me.GetSearchButton3.Top = Me.GetCustomerComboBox.Top
        End If

        If (Monitoring.SessionState.DisplayScale > 100) Then
            ' The search button sits after the address box with a 4 px gap on scaled displays and
            ' a 2 px gap otherwise. Both sums repeat the address box's Left computation.
            Me.GetSearchButton3.Left = Me.GetCustomerComboBox.Width + Me.GetCustomerComboBox.Left + 2 + Me.txt_거리요금제_목적지_도로명_가나다요금제포함.Width + 4
        Else
            Me.GetSearchButton3.Left = Me.GetCustomerComboBox.Width + Me.GetCustomerComboBox.Left + 2 + Me.txt_거리요금제_목적지_도로명_가나다요금제포함.Width + 2
        End If

        GetPaymentPanel2.Parent = GetBorderPanel
        GetPaymentPanel2.BringToFront()
        GetPaymentPanel2.Left = -1 + _contentLeft

        If (Monitoring.SessionState.DisplayScale > 100) Then
            ' Scaled displays push the payment panel 12 px lower.
            GetPaymentPanel2.Top = 31 + _contentTop + 12
        Else
            GetPaymentPanel2.Top = 31 + _contentTop
        End If

        GetPrintButton3.Parent = GetBorderPanel
        GetPrintButton3.Top = 4 + _contentTop + III
        GetPrintButton3.Left = 0 + _contentLeft

        GetListPanel.Top = 118 + _contentTop + III
        GetListPanel.Left = 373 + _contentLeft
        GetListPanel.BringToFront()

        GetLinesGrid.Parent = GetBorderPanel
        GetLinesGrid.BringToFront()


        ' Called between placing the lines grid and placing the remaining grids and panels.
        Call 가나다_즐겨찾기_사이즈조정_20170731()


        GetItemGrid3.Parent = GetBorderPanel
        GetItemGrid3.BringToFront()
        GetItemGrid3.Left = 1 + _contentLeft

        GetSummaryPanel6.Parent = GetBorderPanel
        GetSummaryPanel6.BringToFront()
        GetSummaryPanel6.Left = 1 + _contentLeft

        If (Monitoring.SessionState.DisplayScale > 100) Then
            ' Summary panel sits below the 32 px base offset plus III, with 2 more px when scaled,
            ' so Top is 41 scaled and 32 unscaled when _contentTop is 0.
            GetSummaryPanel6.Top = BaseTopOffset + _contentTop + III + 2
        Else
            GetSummaryPanel6.Top = BaseTopOffset + _contentTop + III
        End If

        GetMapPanel.Parent = GetBorderPanel
        GetMapPanel.BringToFront()
        GetMapPanel.Left = 1 + _contentLeft
        GetMapPanel.Top = 125 + _contentTop + HeaderOffset

        GetItemPanel.Parent = GetBorderPanel
        GetItemPanel.BringToFront()
        GetItemPanel.Top = 159 + _contentTop + 26
        GetItemPanel.Left = 3 + _contentLeft
        GetItemPanel.BackColor = Color.FromArgb(252, 213, 181)

        ' FooterPanel lives inside GetPaymentPanel2, so its Top 2 and Left 1 are relative to that
        ' panel.
        FooterPanel.Parent = GetPaymentPanel2
        FooterPanel.Top = 2
        FooterPanel.Left = 1
        FooterPanel.BringToFront()

        GetHeaderLabel.Top = 0
        GetHeaderLabel.Left = 0

        GetFooterLabel.Top = 0

        If (Monitoring.SessionState.DisplayScale > 100) Then
            ' The footer label's Left jumps from 317 to 397 on scaled displays. This is a fixed
            ' value, not derived from the panel width.
            GetFooterLabel.Left = 397
        Else
            GetFooterLabel.Left = 317
        End If

        GetHeaderLabel.BringToFront()
        GetFooterLabel.BringToFront()

        ConsonantSearchPanel.BackColor = Color.FromArgb(252, 213, 181)
        pnl_거리요금제포함_가나다입력용_숫자키패드.Visible = False

        txt_거리요금제_목적지_도로명_가나다요금제포함.HintDetails.HintText = "건물이름,도로명,지번 주소입력"

        ConsonantSearchPanel.Visible = False
        GetReportBrowser.Parent = GetBorderPanel
        GetReportBrowser.BringToFront()

        If (Monitoring.SessionState.DisplayScale > 100) Then
            GetReportBrowser.Top = BaseTopOffset + _contentTop + 14
        Else
            GetReportBrowser.Top = BaseTopOffset + _contentTop
        End If

        ' Height follows ThirdTabPage minus 42 px, and width follows GetPaymentPanel2 minus 4 px.
        ' The payment panel's width therefore has to be settled before this runs.
        GetReportBrowser.Height = Me.ThirdTabPage.Height - 42
        GetReportBrowser.Left = 0 + _contentLeft
        GetReportBrowser.Width = GetPaymentPanel2.Width - 4


        GetHeaderPanel3.Parent = GetBorderPanel
        GetHeaderPanel3.BringToFront()

        ' The header panel always gets a 10 px extra offset, with no scale branch.
        GetHeaderPanel3.Top = BaseTopOffset + _contentTop + 10

        GetHeaderPanel3.Height = Me.ThirdTabPage.Height - 42

        GetHeaderPanel3.Left = 1 + _contentLeft

        GetSearchBox2.Parent = GetBorderPanel
        GetSearchBox2.Top = 3 + _contentTop
        GetSearchBox2.Left = 70 + _contentLeft
        GetSearchBox2.Width = 299
        InfoLabel6.BringToFront()


        GetPrintButton7.Top = 0 + _contentTop
        GetPrintButton7.Left = 317 + _contentLeft

        ' MapPanel4 uses absolute coordinates inside the border panel and ignores _contentTop and
        ' _contentLeft.
        MapPanel4.Parent = GetBorderPanel
        MapPanel4.Top = 198
        MapPanel4.Left = 6
        MapPanel4.Width = 368

        MapPanel4.Height = 304


        FooterPanel.Parent = GetPaymentPanel2
        FooterPanel.Top = 2
        FooterPanel.Left = 1
        FooterPanel.BringToFront()


        ' GetContentPanel3 is also placed at fixed coordinates, without the content offsets.
        GetContentPanel3.Parent = GetBorderPanel
        GetContentPanel3.Top = 35
        GetContentPanel3.Left = 3
        GetContentPanel3.BringToFront()

    End Sub


    Private Sub OnOverlayCloseClick(sender As Object, e As System.EventArgs)
        ShopPanel.Visible = False
    End Sub

    Public Sub 제일처음_기본화면설정하기20150515()

        ' Clears the per-order state (address, saved total, phone mode and stored prior order
        ' number) before any branch runs, so each branch starts from empty values.
        ShopPanel.Visible = False
        IsDefaultScreen = False
        IsLoaded = False
        Address = ""
        SavedTotal = 0

        Monitoring.SessionState.강제취소_승차지_변경전_기존주문번호 = ""
        _phoneInputMode = 0

        GetReportBrowser.Visible = False
        GetFaxPhoneBox.Enabled = True

        PhoneState = 0
        HasValidAddress = False

        GetListPanel.Visible = False
        MapHostPanel.Visible = False
        txt_거리요금제_목적지_도로명_가나다요금제포함.Text = ""
        GetItemGrid3.Visible = False
        GetSearchBox2.Text = ""

        ' Index 1 takes precedence over RetryCount. A positive RetryCount counts only when Index
        ' is not 1.
        If (Monitoring.SessionState.Index = 1) Then

            ViewMode = 3
            SubTabs.TabPages(0).Text = "가나다거리요금제_와_구간요금제_만보이기_pos"
            GetLinesGrid.Visible = False
            GetPrintButton3.Visible = False
            구역지정우선_거리요금제_읽은_가나다지역_있을경우_첫화면표시()


        Else

            If (DeliveryConfig.ConnectionConfig.RetryCount > 0) Then

                GetLinesGrid.Visible = False
                cmb_동선택_text를_동선택_으로표시하기()

                ' The tab caption depends on whether _favoriteAddressCount is positive.
                If (_favoriteAddressCount > 0) Then
                    SubTabs.TabPages(0).Text = "키비용_거리요금제"
                Else
                    SubTabs.TabPages(0).Text = "거리요금제"
                End If

                ViewMode = 2
                구역지정우선_거리요금제_읽은_가나다지역_있을경우_첫화면표시()

            Else

                ' ViewMode 0 is the only branch that shows the numeric keypad and the lines grid
                ' and hides the address box and the search button.
                SubTabs.TabPages(0).Text = "[+] 입력및조회"

                ViewMode = 0

                GetCustomerComboBox.Visible = False
                GetPrintButton3.Visible = True
                GetSearchBox2.Visible = True
                txt_거리요금제_목적지_도로명_가나다요금제포함.Visible = False
                GetSearchButton3.Visible = False

                GetPaymentPanel2.Visible = True

                txt_거리요금제_목적지_도로명_가나다요금제포함.HintDetails.HintText = "방법3에서 움직이는 막대그래프 조작후 클릭하면 입력박스 클리어 시킬것"

                ConsonantSearchPanel.Visible = False
                GetItemPanel.Visible = False
                GetButtonPanel5.Visible = False

                pnl_거리요금제포함_가나다입력용_숫자키패드.Visible = True
                pnl_거리요금제포함_가나다입력용_숫자키패드.BringToFront()

                GetLinesGrid.Visible = True
                GetLinesGrid.ClearSelection()

            End If

        End If

        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)

        ' Set last, after the screen-toggle call, so it is raised only once the whole setup has
        ' run.
        _isDeliveryAreaEnabled = True

    End Sub

    ''' <summary>
    ''' Both arguments are passed only to the combined-screen routine. The fixed-fee branch ignores
    ''' them.
    ''' </summary>
    Public Sub 초기화면버턴누른효과(ByVal i_고객관리끄기 As Integer, ByVal i_지도끄기 As Integer)

        GetMapPanel5.Visible = False
        ContentPanel.Visible = False
        GetContentPanel3.Visible = False

        ' Scaled displays get the pictures as BackgroundImage, and unscaled displays as Image.
        ' Each button is set through only one of the two properties.
        If (Monitoring.SessionState.DisplayScale > 100) Then

            ProductImage17.BackgroundImage = GetMapPicture.Image
            ConsonantBButton.BackgroundImage = GetPictureBox29.Image
            ConsonantQButton.BackgroundImage = GetImageSlot06.Image

        Else

            ProductImage17.Image = GetMapPicture.Image
            ConsonantBButton.Image = GetPictureBox29.Image
            ConsonantQButton.Image = GetImageSlot06.Image

        End If

        ' Receiving, bookmark-match, search-mode and phone-search flags are all cleared before the
        ' screen routine runs, so it sees a fresh search state.
        _isReceiving = False

        BookmarkMatched = 0
        SearchMode = 0

        txt_거리요금제_목적지_도로명_가나다요금제포함.Visible = True


        ' Hiding the phone input leaves the address box alone in the slot they share.
        GetPhoneInput2.Visible = False

        SearchByPhoneRequested = False

        txt_거리요금제_목적지_도로명_가나다요금제포함.Enabled = True

        초기화시_도착지_금액_목적지_변수정리(0)

        GetReportBrowser.Visible = False

        ' Same test order as the first-screen routine: Index 1 first, then RetryCount. The chosen
        ' branch matches the ViewMode set there, as long as neither value has changed since.
        If (Monitoring.SessionState.Index = 1) Then

            초기화면_거리요금제_가나다방식_병용화면_화면선택(i_고객관리끄기, i_지도끄기)


        Else

            If (DeliveryConfig.ConnectionConfig.RetryCount > 0) Then

                GetPrintButton3.Visible = False
                GetSearchBox2.Visible = False

                GetCustomerComboBox.Visible = True
                txt_거리요금제_목적지_도로명_가나다요금제포함.Visible = True

                초기화면_거리요금제_가나다방식_병용화면_화면선택(i_고객관리끄기, i_지도끄기)
            Else

                초기화면_고정요금제_전용방식_화면선택()
            End If
        End If
        ' Hidden after whichever screen routine ran, so it ends hidden on every path.
        GetTotalLabel3.Visible = False

    End Sub

End Class
End Namespace

' Restores default images on a set of consonant buttons and picture boxes, lays out an order
' status label and a lines grid, and sends clicks on three summary grids to per-day detail views.
' Restoring images is keyed by a two-character string and is reached from the shared MouseUp
' handler, which derives the key from the clicked control's Name. The session value
' Monitoring.SessionState.gUSE_BLACK_BTN is read by several methods. Above 100 it switches the
' restored pictures to BackgroundImage and moves the label and grid further down. The three grid
' handlers share one sequence: skip header clicks, move the current cell, read column zero, and
' pass it on either whole or reduced to a day number.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    '***************************************************************************************************************
    '***************************************************************************************************************
    Sub 가나다_기본버턴_으로설정_20170801(ByVal S_버턴 As String)


        ' Both branches map the same keys to the same control pairs and differ only in the
        ' property they write, so a key added or changed in one branch must be matched in the
        ' other. A key that matches no case leaves every control as it was.
        If Monitoring.SessionState.gUSE_BLACK_BTN > 100 Then
            ' Each case copies the picture held by one control onto another, so the source
            ' controls act as the store of default pictures. The last three keys update a single
            ' control instead of two.
            Select Case S_버턴
                Case Chr(213) + Chr(76)
                    GetPicture06.BackgroundImage = ProductImage15.Image
                    GetSlipPictureBox.BackgroundImage = GetImageSlot09.Image
                Case Chr(213) + Chr(82)
                    GetPicture04.BackgroundImage = ProductImage13.Image
                    ConsonantNaButton.BackgroundImage = GetImageSlot02.Image
                Case Chr(213) + Chr(88)
                    GetPicture02.BackgroundImage = ProductImage11.Image
                    GetMapPictureBox3.BackgroundImage = GetImageSlot08.Image
                Case Chr(213) + Chr(94)
                    ProductImage25.BackgroundImage = ProductImage09.Image
                    ConsonantRaButton.BackgroundImage = GetPictureBox322.Image
                Case Chr(213) + Chr(100)
                    ProductImage23.BackgroundImage = ProductImage07.Image
                    ConsonantMaButton.BackgroundImage = btn_F11_Black.Image
                Case Chr(213) + Chr(106)
                    ProductImage21.BackgroundImage = ProductImage05.Image
                    ConsonantBaButton.BackgroundImage = GetImageSlot04.Image
                Case Chr(214) + Chr(20)
                    ProductImage20.BackgroundImage = ProductImage04.Image
                    ConsonantSaButton.BackgroundImage = GetPictureBox30.Image
                Case Chr(214) + Chr(26)
                    GetPicture05.BackgroundImage = ProductImage14.Image
                    ConsonantAButton.BackgroundImage = GetImageSlot07.Image
                Case Chr(214) + Chr(32)
                    GetPicture03.BackgroundImage = ProductImage12.Image
                    ConsonantJaButton.BackgroundImage = GetImageSlot01.Image
                Case Chr(214) + Chr(38)
                    BTN_중앙아래.BackgroundImage = ProductImage10.Image
                    ConsonantChaButton.BackgroundImage = GetImageSlot05.Image
                Case Chr(214) + Chr(44)
                    ProductImage24.BackgroundImage = ProductImage08.Image
                    ConsonantKaButton.BackgroundImage = GetPictureBox31.Image
                Case Chr(214) + Chr(50)
                    ProductImage22.BackgroundImage = ProductImage06.Image
                    ConsonantTaButton.BackgroundImage = GetPictureBox33.Image
                Case Chr(214) + Chr(56)
                    ProductImage19.BackgroundImage = ProductImage03.Image
                    ConsonantPaButton.BackgroundImage = GetImageSlot03.Image
                Case Chr(214) + Chr(62)
                    ProductImage18.BackgroundImage = ProductImage02.Image
                    ConsonantHaButton.BackgroundImage = GetPictureBox28.Image
                Case Chr(214) + Chr(68)
                    ProductImage17.BackgroundImage = GetMapPicture.Image
                Case Chr(214) + Chr(74)
                    ConsonantBButton.BackgroundImage = GetPictureBox29.Image
                Case Chr(214) + Chr(80)
                    ConsonantQButton.BackgroundImage = GetImageSlot06.Image
            End Select
        Else
            ' At or below 100 the pictures go to Image, and any BackgroundImage already set is
            ' left untouched.
            Select Case S_버턴
                Case Chr(213) + Chr(76)
                    GetPicture06.Image = ProductImage15.Image
                    GetSlipPictureBox.Image = GetImageSlot09.Image
                Case Chr(213) + Chr(82)
                    GetPicture04.Image = ProductImage13.Image
                    ConsonantNaButton.Image = GetImageSlot02.Image
                Case Chr(213) + Chr(88)
                    GetPicture02.Image = ProductImage11.Image
                    GetMapPictureBox3.Image = GetImageSlot08.Image
                Case Chr(213) + Chr(94)
                    ProductImage25.Image = ProductImage09.Image
                    ConsonantRaButton.Image = GetPictureBox322.Image
                Case Chr(213) + Chr(100)
                    ProductImage23.Image = ProductImage07.Image
                    ConsonantMaButton.Image = btn_F11_Black.Image
                Case Chr(213) + Chr(106)
                    ProductImage21.Image = ProductImage05.Image
                    ConsonantBaButton.Image = GetImageSlot04.Image
                Case Chr(214) + Chr(20)
                    ProductImage20.Image = ProductImage04.Image
                    ConsonantSaButton.Image = GetPictureBox30.Image
                Case Chr(214) + Chr(26)
                    GetPicture05.Image = ProductImage14.Image
                    ConsonantAButton.Image = GetImageSlot07.Image
                Case Chr(214) + Chr(32)
                    GetPicture03.Image = ProductImage12.Image
                    ConsonantJaButton.Image = GetImageSlot01.Image
                Case Chr(214) + Chr(38)
                    BTN_중앙아래.Image = ProductImage10.Image
                    ConsonantChaButton.Image = GetImageSlot05.Image
                Case Chr(214) + Chr(44)
                    ProductImage24.Image = ProductImage08.Image
                    ConsonantKaButton.Image = GetPictureBox31.Image
                Case Chr(214) + Chr(50)
                    ProductImage22.Image = ProductImage06.Image
                    ConsonantTaButton.Image = GetPictureBox33.Image
                Case Chr(214) + Chr(56)
                    ProductImage19.Image = ProductImage03.Image
                    ConsonantPaButton.Image = GetImageSlot03.Image
                Case Chr(214) + Chr(62)
                    ProductImage18.Image = ProductImage02.Image
                    ConsonantHaButton.Image = GetPictureBox28.Image
                Case Chr(214) + Chr(68)
                    ProductImage17.Image = GetMapPicture.Image
                Case Chr(214) + Chr(74)
                    ConsonantBButton.Image = GetPictureBox29.Image
                Case Chr(214) + Chr(80)
                    ConsonantQButton.Image = GetImageSlot06.Image
            End Select
        End If

    End Sub

    ''' <summary>
    ''' One handler serves every consonant button and the two picture boxes. Because sender is
    ''' Object, reading Name and Text is late-bound and needs Option Strict off, and a sender
    ''' without those members fails at run time.
    ''' </summary>
    Private Sub OnButtonMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles slipPictureBox.MouseUp, ConsonantNaButton.MouseUp, MapPictureBox3.MouseUp, ConsonantRaButton.MouseUp, ConsonantMaButton.MouseUp, ConsonantBaButton.MouseUp, ConsonantSaButton.MouseUp, ConsonantAButton.MouseUp, ConsonantJaButton.MouseUp, ConsonantChaButton.MouseUp, ConsonantKaButton.MouseUp, ConsonantTaButton.MouseUp, ConsonantPaButton.MouseUp, ConsonantHaButton.MouseUp, ConsonantBButton.MouseUp, ConsonantQButton.MouseUp

        ' The key is the single character at position 4 of the control's Name. Mid returns an
        ' empty string when the name is shorter than four characters.
        Dim Str버턴 As String = Mid(sender.Name, 4, 1)
        Dim Str버턴확장 As String = Mid(sender.Text, 6, 2)

        Dim strBTN_Style As String = ""

        Dim Int버턴번호 As Integer = 0

        ' e is never inspected, so this runs on every mouse-up, whichever mouse button was
        ' released.
        Call 가나다_기본버턴_으로설정_20170801(Str버턴)

    End Sub

    ''' <summary>
    ''' The first argument picks the mode. Mode 1 sets one of two picture boxes according to the
    ''' name key, mode 3 resets both boxes whatever the name, and any other value changes nothing.
    ''' </summary>
    Public Sub 버턴_요금제_수신목록_기본설정(ByVal I_1enter_2Leave As Integer, ByVal S_버턴이름 As String)

        Select Case I_1enter_2Leave
            Case 1
                Select Case S_버턴이름
                    Case Chr(213) + Chr(184)
                        GetPictureBox26.Image = GetPictureBox12.Image
                    Case Chr(213) + Chr(202)
                        GetPictureBox27.Image = GetPictureBox132.Image
                    Case Else
                End Select
            Case 2
                Select Case S_버턴이름
                    Case Chr(213) + Chr(208), Chr(213) + Chr(228), ""
                    Case Else
                End Select
            Case 3
                ' Mode 3 fills GetPictureBox27 from GetPictureBox8, not from GetPictureBox132 as
                ' mode 1 does, so the two modes can leave that box with different pictures.
                GetPictureBox26.Image = GetPictureBox12.Image
                GetPictureBox27.Image = GetPictureBox8.Image
        End Select

    End Sub

    Sub 계좌정보최종위치_표시하기_20160529()

        ' The left offset simplifies to Me.Width - 368. A 1024-pixel-wide form puts the label at x
        ' = 656, and with its width of 344 the label ends at 1000, 24 pixels short of the form's
        ' outer width.
        Dim 로딩패널_height As Integer
        Dim 로딩패널_width As Integer

        로딩패널_width = Me.Width - 414 - 10 + 86 - 20 - 10
        로딩패널_height = Me.Height - 62

        ' Font cannot be changed in place, so a new Font is built. Only the size becomes 9 points,
        ' and the family and style are kept.
        GetOrderStatusLabel.Font = New Font(GetOrderStatusLabel.Font.Name, 9,
                       GetOrderStatusLabel.Font.Style)


        GetOrderStatusLabel.Width = 344
        GetOrderStatusLabel.Height = 21
        GetOrderStatusLabel.Left = 로딩패널_width
        ' The label's Top is taken from MainTabs.Height rather than from its Top. It sits 21
        ' pixels below that height when the value is above 100, and 13 pixels below otherwise.
        If Monitoring.SessionState.gUSE_BLACK_BTN > 100 Then
            GetOrderStatusLabel.Top = MainTabs.Height + 21
        Else
            GetOrderStatusLabel.Top = MainTabs.Height + 13
        End If
    End Sub
    ''' <summary>
    ''' Both layouts put the grid's bottom edge at SubTabs.Height - 29. With SubTabs 600 high the
    ''' grid spans 201 to 571 (height 370) or 163 to 571 (height 408), so the value above 100 only
    ''' moves the top edge down by 38 pixels.
    ''' </summary>
    Sub 가나다_즐겨찾기_사이즈조정_20170731()
        If Monitoring.SessionState.gUSE_BLACK_BTN > 100 Then
            GetLinesGrid.Top = 201
            GetLinesGrid.Height = SubTabs.Height - 192 - 38
        Else
            GetLinesGrid.Top = 163
            GetLinesGrid.Height = SubTabs.Height - 192
        End If

    End Sub

    '3차 분할 정산-------------------------------------------------------------------------------------
    '***************************************************************************************************************
    '***************************************************************************************************************
    '***************************************************************************************************************
    Private Sub OnHistoryGridCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles SummaryGrid2.CellMouseClick

        Dim int_Select_X_ As Integer
        Dim int_Select_Y_ As Integer
        Dim Str선택된_일자 As String

        ' Header clicks report RowIndex or ColumnIndex -1, and indexing -1 would throw, so they stop here.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return


        int_Select_X_ = e.ColumnIndex
        int_Select_Y_ = e.RowIndex


        ' Setting CurrentCell makes the clicked row the CurrentRow that the next line reads.
        ' Column 0 of that row is what gets passed on, whichever column was clicked.
        SummaryGrid2.CurrentCell = SummaryGrid2.Rows(int_Select_Y_).Cells(int_Select_X_)
        Str선택된_일자 = Convert.ToString(SummaryGrid2.CurrentRow.Cells(0).Value)

        ' Convert.ToString turns a null or DBNull cell into an empty string, so rows with no first
        ' value end here.
        If Str선택된_일자 = "" Then Return

        ' Unlike the cash and coupon grids, this grid passes the whole string on rather than a day
        ' number.
        Call 선택한_일자_내역보기(Str선택된_일자)
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the summary grid, but reduces the first cell to a number before
    ''' calling the cash detail view.
    ''' </summary>
    Private Sub OnCashGridCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles ProductGrid.CellMouseClick

        Dim int_Select_X_ As Integer
        Dim int_Select_Y_ As Integer
        Dim Str선택된_일자 As String = ""
        Dim Int일 As Integer

        ' Same header guard as the summary grid.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return

        int_Select_X_ = e.ColumnIndex
        int_Select_Y_ = e.RowIndex


        ProductGrid.CurrentCell = ProductGrid.Rows(int_Select_Y_).Cells(int_Select_X_)
        Str선택된_일자 = Convert.ToString(ProductGrid.CurrentRow.Cells(0).Value)

        If Str선택된_일자 = "" Then Return

        Int일 = 0
        ' Characters 9 and 10 become the number, so a value whose 9th and 10th characters are "15"
        ' gives 15. A value shorter than 9 characters gives an empty piece, Val returns 0, and 0
        ' is passed on. Val stops at the first non-numeric character, so "7x" gives 7.
        Int일 = CInt(Val(Mid(Str선택된_일자, 9, 2)))

        선택한_현금_일자_내역보기(Int일)

    End Sub
    ''' <summary>
    ''' Mirrors the cash grid handler for CouponSummaryGrid and ends in the coupon detail view. The
    ''' day number is extracted the same way, so a short or non-numeric value again yields 0.
    ''' </summary>
    Private Sub OnCouponGridCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles CouponSummaryGrid.CellMouseClick

        Dim int_Select_X_ As Integer
        Dim int_Select_Y_ As Integer
        Dim Str선택된_일자 As String = ""
        Dim Int일 As Integer

        ' Same header guard as the summary grid.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return

        int_Select_X_ = e.ColumnIndex
        int_Select_Y_ = e.RowIndex


        CouponSummaryGrid.CurrentCell = CouponSummaryGrid.Rows(int_Select_Y_).Cells(int_Select_X_)
        Str선택된_일자 = Convert.ToString(CouponSummaryGrid.CurrentRow.Cells(0).Value)

        If Str선택된_일자 = "" Then Return

        Int일 = 0
        Int일 = CInt(Val(Mid(Str선택된_일자, 9, 2)))

        선택한_쿠폰_일자_내역보기(Int일)
    End Sub

End Class
End Namespace

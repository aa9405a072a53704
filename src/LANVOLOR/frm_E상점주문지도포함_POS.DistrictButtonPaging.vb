' Pages a row of district buttons through the entries of the payment combo box, showing up to 24
' entries from a shared start offset. Clicks move the offset forward by 12 or 3. A long press on
' either end button tints it pink, and on release the view jumps to the first or the last page.
' Every move ends in the same redraw routine. Entering and leaving the third panel grows and
' shrinks a group of controls by 25 pixels.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form


    '지도에 글씨로 표시되는 동의 개수 : 20241021

    Dim _firstIndex As Integer '상점주문지도포함에 있는 동을 23줄로 순서대로 표시하는데, 1페이지에는 0부터 22개, 2페이지에는 3부터 최대 22개 , 3페이지는 6부터 최대 22개 ...
    ''' <summary>
    ''' Only forward paging reads _lastIndex, as a stop condition; the redraw uses _firstIndex
    ''' alone.
    ''' </summary>
    Dim _lastIndex As Integer '상점주문지도포함에 있는 동을 23줄로 순서대로 표시하는데, 1페이지에는 0부터 22개, 2페이지에는 3부터 최대 22개 , 3페이지는 6부터 최대 22개 ...

    ''' <summary>
    ''' Taken from the pressed button's AccessibleName on mouse down; the tick handler reads it to
    ''' pick which button to tint.
    ''' </summary>
    Dim _pressedPagingButtonName As String
    ''' <summary>
    ''' Timer ticks since the last mouse down; mouse up resets it.
    ''' </summary>
    Dim _elapsedTicks As Integer

    Private Sub PageDistrictButtons(sender As Object, e As EventArgs) Handles TenthButton.Click
        Dim namStr1 As String

        Dim iDong번호_20241021 As Integer = 0


        namStr1 = sender.Name ''E1 ==> 동들이 이름


        iDong번호_20241021 = GetPaymentCombo().Items.Count


        ' Lists with fewer than 12 entries never page.
        If iDong번호_20241021 < 12 Then Exit Sub
        ' With 40 entries starting at 0/23, E1 moves to 12/35, then 24/47, and the next press
        ' exits because 47 > 40. Any other sender steps by 3 and stops once fewer than six entries
        ' would remain past the new start, e.g. 24 to 27 passes since 30 <= 40.
        If namStr1 = "E1" Then '상점주문 지도 포함 ( 2줄 ) 오른쪽 버튼이다
            If _lastIndex > iDong번호_20241021 Then Exit Sub
            _firstIndex = _firstIndex + 12
            _lastIndex = _firstIndex + 23
        Else
            If _firstIndex > iDong번호_20241021 Then Exit Sub
            If _firstIndex + 3 + 3 > iDong번호_20241021 Then Exit Sub
            _firstIndex = _firstIndex + 3
            _lastIndex = _firstIndex + 23
        End If

        해당갯수만큼_동표시하기_20241021()

    End Sub

    ''' <summary>
    ''' Fills slots 0 to 23 (24 buttons) with entries from _firstIndex on and hides slots past the
    ''' end of the list. Each shown district goes to the delivery check with its slot number.
    ''' </summary>
    Public Sub 해당갯수만큼_동표시하기_20241021()

        Dim slot As Integer = 0
        For slot = 0 To 23
#Disable Warning BC42016 ' 암시적 변환: 'Object' 형식에서 'String' 형식(으)로 변환합니다.
            If slot + _firstIndex < GetPaymentCombo().Items.Count Then

                _districtButtons(slot).Visible = True
                _districtButtons(slot).Text = GetPaymentCombo().Items(_firstIndex + slot)
                Dim districtName As String = _districtButtons(slot).Text


                해당동_배달불가설정_확인하기_20241018(False, districtName, slot)

            Else
                _districtButtons(slot).Visible = False
            End If

            ' Lets the form repaint and handle input between slots, so other handlers can run
            ' while the loop is still filling buttons.
            Application.DoEvents()
#Enable Warning BC42016 ' 암시적 변환: 'Object' 형식에서 'String' 형식(으)로 변환합니다.
        Next

    End Sub


    Private Sub ExpandPanels(sender As Object, e As EventArgs) Handles ThirdPanel.MouseEnter
        ' Moving Top up by the same 25 pixels the height grows keeps the panel's bottom edge
        ' fixed.
        GetThirdPanel().Top = GetThirdPanel().Top - 25
        GetThirdPanel().Height = GetThirdPanel().Height + 25
        GetSeventhButton().Height = GetSeventhButton().Height + 25

        GetSixthButton2().Height = GetSixthButton2().Height + 25
        GetItemButton().Height = GetItemButton().Height + 25

        GetTenthButton().Height = GetTenthButton().Height + 25
    End Sub

    Private Sub CollapsePanels(sender As Object, e As EventArgs) Handles ThirdPanel.MouseLeave
        ' Exact reverse of ExpandPanels; both need the same amounts or the layout drifts on each
        ' hover.
        GetThirdPanel().Top = GetThirdPanel().Top + 25
        GetThirdPanel().Height = GetThirdPanel().Height - 25

        GetSeventhButton().Height = GetSeventhButton().Height - 25
        GetSixthButton2().Height = GetSixthButton2().Height - 25
        GetItemButton().Height = GetItemButton().Height - 25
        GetTenthButton().Height = GetTenthButton().Height - 25
    End Sub

    Public Sub 보이기_p_요금제_추가입력_전화번호입력창_20190117(ByVal I_bring As Integer)

        FooterPanel.Visible = True
        InputTextBox.Focus()
        ' Only 1 brings the panel to the front; any other value just shows it and focuses the
        ' input.
        If I_bring = 1 Then
            FooterPanel.BringToFront()
        End If

    End Sub

    Private Sub JumpToMiddle(sender As Object, e As EventArgs)

        If GetPaymentCombo().Items.Count <= 20 Then Exit Sub

        Dim iDong번호_20241021 As Integer = 0

        iDong번호_20241021 = GetPaymentCombo().Items.Count

        ' Starts about a third into the list: 30 entries gives Int(10) - 1 = 9.
        _firstIndex = Int(iDong번호_20241021 / 3) - 1
        _lastIndex = _firstIndex + 23

        해당갯수만큼_동표시하기_20241021()
    End Sub

    Private Sub HandleFirstButtonClick(sender As Object, e As MouseEventArgs) Handles SixthButton2.MouseUp
        GetRefreshTimer3().Stop()
        _elapsedTicks = 0
        Dim Is_down_중복클릭_배경색_회색으로_표시_취소 As Boolean = False
        ' Only the hold timer sets pink, so pink marks a long press; a short press only resets the
        ' color.
        If GetSixthButton2().BackColor = Color.FromArgb(255, 192, 192) Then Is_down_중복클릭_배경색_회색으로_표시_취소 = True

        GetSixthButton2().BackColor = Color.White
        If Is_down_중복클릭_배경색_회색으로_표시_취소 = True Then
            _firstIndex = 0
            _lastIndex = 23
            해당갯수만큼_동표시하기_20241021()
        End If

    End Sub

    Private Sub HandleLastButtonClick(sender As Object, e As MouseEventArgs) Handles SeventhButton.MouseUp
        GetRefreshTimer3().Stop()
        _elapsedTicks = 0
        Dim Is_down_중복클릭_배경색_회색으로_표시_취소 As Boolean = False
        If GetSeventhButton().BackColor = Color.FromArgb(255, 192, 192) Then Is_down_중복클릭_배경색_회색으로_표시_취소 = True

        GetSeventhButton().BackColor = Color.White
        If Is_down_중복클릭_배경색_회색으로_표시_취소 = True Then

            ' Rounds the count down to a multiple of 3 to match the 3-step paging: 50 entries
            ' gives 48 and a start of 28, while 15 entries falls back to 0.
            Dim roundedCount As Double = Int(GetPaymentCombo().Items.Count / 3) * 3 '1)번호*3 => %3을 곱해준다.

            If roundedCount - 20 > 0 Then
                _firstIndex = roundedCount - 20
            Else
                _firstIndex = 0
            End If

            _lastIndex = _firstIndex + 23
            해당갯수만큼_동표시하기_20241021()

        End If

    End Sub

    Private Sub HandleItemPress(sender As Object, e As MouseEventArgs) Handles SixthButton2.MouseDown, SeventhButton.MouseDown

        ' Set before the timer starts because the tick handler reads it.
        _pressedPagingButtonName = sender.AccessibleName

        _elapsedTicks = 0

        GetRefreshTimer3().Start()

    End Sub

    Private Sub OnHoldTimerTick(sender As Object, e As EventArgs) Handles RefreshTimer3.Tick
        _elapsedTicks = _elapsedTicks + 1
        ' The third tick counts as a long press; stopping the timer sets the color once.
        If _elapsedTicks > 2 Then
            GetRefreshTimer3().Stop()


            ' This AccessibleName tints SeventhButton; any other name tints SixthButton2.
            If _pressedPagingButtonName = "btndong20_두줄용_POS" Then
                GetSeventhButton().BackColor = Color.FromArgb(255, 192, 192)
            Else
                GetSixthButton2().BackColor = Color.FromArgb(255, 192, 192)
            End If


        End If
    End Sub
End Class
End Namespace

' Drives a grid of district buttons on the order form, loads the store's delivery areas, and opens
' the bundled-call map. A press on any district button records its Y position and time. On
' release, a vertical drag scrolls the window `_firstIndex`..`_lastIndex` over the payment combo's
' entries in steps of three. A click counts only when it ends within 0.22 s of the press; it then
' selects the matching district in the customer combo. `배달가능지역넣기_거리요금제_2023` must run first,
' because it fills both combos, the product grid and the shared fields that the other methods
' read. The map handler copies qualifying calls into the item grid and sets up the browser map
' once.
Imports System.Web
Imports CefSharp
Imports CefSharp.WinForms
Imports System.Threading
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by the rate query at the end of `배달가능지역넣기_거리요금제_2023` and then bound to
    ''' `GetDataGridView3`.
    ''' </summary>
    Private _deliveryAreaTable As DataTable
    Private _deliveryAreaAdapter As System.Data.SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Shared, so every instance of the form sees the combo assigned by whichever instance ran the
    ''' area load most recently.
    ''' </summary>
    Public Shared cmb배달가능지역_지정요금제_2020 As ComboBox

    ''' <summary>
    ''' Compares each customer-combo item, with its "(지정)" and "(변경)" markers removed, against
    ''' `S_지정동명`; on the first exact match it sets the combo text to the unstripped item, so
    ''' "A동(지정)" matches "A동". `B_결과` is only ever set to True, so the caller must pass False in.
    ''' `HasPendingInput` and `_itemSelected` are set whether or not anything matched.
    ''' </summary>
    Public Sub cmb배달가능지역_지정요금제_동확인하기(ByVal S_지정동명 As String, ByRef B_결과 As Boolean)

        HasPendingInput = False

        For n = 0 To GetCustomerComboBox().Items.Count - 1
            Dim C_이름 As String = GetCustomerComboBox().Items.Item(n).ToString
            C_이름 = C_이름.Replace("(지정)", "")
            C_이름 = C_이름.Replace("(변경)", "")

            If C_이름 = S_지정동명 Then
                GetCustomerComboBox().Text = GetCustomerComboBox().Items(n).ToString
                B_결과 = True
                Exit For
            End If
        Next
        _itemSelected = True


    End Sub

    ''' <summary>
    ''' True from mouse down until mouse up on a district button.
    ''' </summary>
    Dim _mouseClickActive As Boolean '마우스 클릭크 이벤등록 처리
    Private _mouseDownLocation As System.Drawing.Point '마우스클릭 좌표

    ''' <summary>
    ''' Both values come from `Now.Ticks` (100 ns units); the click handler compares them to tell a
    ''' tap from a long press or drag.
    ''' </summary>
    Private _mouseDownTime As Long
    Private _lastTickTime As Long

    ''' <summary>
    ''' One handler shared by all the district buttons; it stores the press position and time that
    ''' the mouse-up and click handlers read.
    ''' </summary>
    Private Sub OnDistrictListMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles returnButton2.MouseDown, secondaryButton2.MouseDown, HoldButton.MouseDown, clearButton5.MouseDown, confirmButton.MouseDown, ReceiptButton.MouseDown, removeItemButton.MouseDown, PrintButton4.MouseDown, DiscountButton3.MouseDown, cancelButton2.MouseDown, BackButton.MouseDown, RefundButton2.MouseDown, saveButton11.MouseDown, SaveButton8.MouseDown, TotalButton.MouseDown, addItemButton2.MouseDown, ClearButton6.MouseDown, customerButton.MouseDown, confirmButton6.MouseDown, NextButton4.MouseDown, VoidButton.MouseDown, printButton6.MouseDown, CancelButton8.MouseDown, PaymentButton.MouseDown, secondaryButton.MouseDown, actionButton4.MouseDown, BTN_동이름27.MouseDown, TenthButton2.MouseDown, actionButton12.MouseDown, BTN_동이름30.MouseDown, SixthButton.MouseDown, actionButton8.MouseDown, BTN_동이름33.MouseDown, actionButton15.MouseDown, actionButton1.MouseDown, BTN_동이름36.MouseDown, PrimaryButton.MouseDown, actionButton3.MouseDown, BTN_동이름39.MouseDown, EighthButton2.MouseDown, actionButton10.MouseDown, BTN_동이름42.MouseDown, FourthButton.MouseDown, actionButton6.MouseDown, BTN_동이름45.MouseDown, actionButton13.MouseDown, BTN_동이름47.MouseDown, BTN_동이름48.MouseDown, NinthButton.MouseDown, actionButton11.MouseDown, BTN_동이름51.MouseDown, FifthButton.MouseDown, ShortcutButton52.MouseDown, BTN_동이름54.MouseDown, actionButton14.MouseDown, BTN_동이름56.MouseDown, BTN_동이름57.MouseDown, actionButton16.MouseDown, actionButton2.MouseDown, BTN_동이름60.MouseDown, SeventhButton2.MouseDown, actionButton9.MouseDown, BTN_동이름63.MouseDown, ThirdButton2.MouseDown, actionButton5.MouseDown, BTN_동이름66.MouseDown
        _mouseDownY = e.Y
        _isMouseDown = True
        _mouseDownTime = Now.Ticks

        _mouseClickActive = True
        _mouseDownLocation = e.Location
        _lastMouseLocation = e.Location
        ' The integer Y is implicitly converted to text for display.
        GetFifthButton2().Text = _lastMouseLocation.Y
    End Sub
    Private Sub OnDistrictListMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles returnButton2.MouseMove, secondaryButton2.MouseMove, HoldButton.MouseMove, clearButton5.MouseMove, confirmButton.MouseMove, ReceiptButton.MouseMove, removeItemButton.MouseMove, PrintButton4.MouseMove, DiscountButton3.MouseMove, cancelButton2.MouseMove, BackButton.MouseMove, RefundButton2.MouseMove, saveButton11.MouseMove, SaveButton8.MouseMove, TotalButton.MouseMove, addItemButton2.MouseMove, ClearButton6.MouseMove, customerButton.MouseMove, confirmButton6.MouseMove, NextButton4.MouseMove, VoidButton.MouseMove, printButton6.MouseMove, CancelButton8.MouseMove, PaymentButton.MouseMove, secondaryButton.MouseMove, actionButton4.MouseMove, BTN_동이름27.MouseMove, TenthButton2.MouseMove, actionButton12.MouseMove, BTN_동이름30.MouseMove, SixthButton.MouseMove, actionButton8.MouseMove, BTN_동이름33.MouseMove, actionButton15.MouseMove, actionButton1.MouseMove, BTN_동이름36.MouseMove, PrimaryButton.MouseMove, actionButton3.MouseMove, BTN_동이름39.MouseMove, EighthButton2.MouseMove, actionButton10.MouseMove, BTN_동이름42.MouseMove, FourthButton.MouseMove, actionButton6.MouseMove, BTN_동이름45.MouseMove, actionButton13.MouseMove, BTN_동이름47.MouseMove, BTN_동이름48.MouseMove, NinthButton.MouseMove, actionButton11.MouseMove, BTN_동이름51.MouseMove, FifthButton.MouseMove, ShortcutButton52.MouseMove, BTN_동이름54.MouseMove, actionButton14.MouseMove, BTN_동이름56.MouseMove, BTN_동이름57.MouseMove, actionButton16.MouseMove, actionButton2.MouseMove, BTN_동이름60.MouseMove, SeventhButton2.MouseMove, actionButton9.MouseMove, BTN_동이름63.MouseMove, ThirdButton2.MouseMove, actionButton5.MouseMove, BTN_동이름66.MouseMove

    End Sub
    ''' <summary>
    ''' Turns a vertical drag into scrolling: each loop pass moves the visible window by three
    ''' entries and redraws through `해당갯수만큼_동표시하기_20241021`.
    ''' </summary>
    Private Sub OnDistrictListMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles returnButton2.MouseUp, secondaryButton2.MouseUp, HoldButton.MouseUp, clearButton5.MouseUp, confirmButton.MouseUp, ReceiptButton.MouseUp, removeItemButton.MouseUp, PrintButton4.MouseUp, DiscountButton3.MouseUp, cancelButton2.MouseUp, BackButton.MouseUp, RefundButton2.MouseUp, saveButton11.MouseUp, SaveButton8.MouseUp, TotalButton.MouseUp, addItemButton2.MouseUp, ClearButton6.MouseUp, customerButton.MouseUp, confirmButton6.MouseUp, NextButton4.MouseUp, VoidButton.MouseUp, printButton6.MouseUp, CancelButton8.MouseUp, PaymentButton.MouseUp, secondaryButton.MouseUp, actionButton4.MouseUp, BTN_동이름27.MouseUp, TenthButton2.MouseUp, actionButton12.MouseUp, BTN_동이름30.MouseUp, SixthButton.MouseUp, actionButton8.MouseUp, BTN_동이름33.MouseUp, actionButton15.MouseUp, actionButton1.MouseUp, BTN_동이름36.MouseUp, PrimaryButton.MouseUp, actionButton3.MouseUp, BTN_동이름39.MouseUp, EighthButton2.MouseUp, actionButton10.MouseUp, BTN_동이름42.MouseUp, FourthButton.MouseUp, actionButton6.MouseUp, BTN_동이름45.MouseUp, actionButton13.MouseUp, BTN_동이름47.MouseUp, BTN_동이름48.MouseUp, NinthButton.MouseUp, actionButton11.MouseUp, BTN_동이름51.MouseUp, FifthButton.MouseUp, ShortcutButton52.MouseUp, BTN_동이름54.MouseUp, actionButton14.MouseUp, BTN_동이름56.MouseUp, BTN_동이름57.MouseUp, actionButton16.MouseUp, actionButton2.MouseUp, BTN_동이름60.MouseUp, SeventhButton2.MouseUp, actionButton9.MouseUp, BTN_동이름63.MouseUp, ThirdButton2.MouseUp, actionButton5.MouseUp, BTN_동이름66.MouseUp
        _mouseUpY = e.Y
        _lastTickTime = Now.Ticks

        Dim N_이동XY좌표 As Integer
        _mouseClickActive = False
        _isMouseDown = False
        ' Positive when the pointer was released above where it was pressed, which scrolls
        ' forward.
        N_이동XY좌표 = _mouseDownY - _mouseUpY
        ' No vertical movement means a plain click, which is left to the Click handler.
        If N_이동XY좌표 = 0 Then Exit Sub

        ' `Int` floors, and the loops run from 0 to N inclusive. A 130 px upward drag gives
        ' `Int(2.09)` = 2, which is three forward steps. A 10 px upward drag gives 0, which is one
        ' step. A 10 px downward drag gives `Int(-0.16)` = -1, which is two backward steps.
        N_이동XY좌표 = Int(N_이동XY좌표 / 62)

        If N_이동XY좌표 > 0 Then
            For i = 0 To N_이동XY좌표

                Dim m As Integer = GetPaymentCombo().Items.Count

                ' With fewer than 12 entries in the payment combo, no scrolling happens.
                If m < 12 Then Exit Sub
                If _firstIndex > m Then Exit Sub

                ' Steps forward by three; if the new start plus three passes the count, the step
                ' is undone and scrolling stops. For example, with 30 entries and a start of 27,
                ' the start becomes 30, 33 > 30, so it returns to 27.
                _firstIndex += 3

                If _firstIndex + 3 > m Then
                    _firstIndex -= 3
                    Exit Sub
                End If

                ' A forward step always sets the end 23 past the start, whatever the entry count.
                _lastIndex = _firstIndex + 23

                해당갯수만큼_동표시하기_20241021()

            Next

        Else

            ' Turns the negative drag into a positive step count for the backward loop.
            N_이동XY좌표 = N_이동XY좌표 * -1

            For i = 0 To N_이동XY좌표

                Dim m As Integer = GetPaymentCombo().Items.Count
                If m < 12 Then Exit Sub

                ' Already at the top, so there is nothing to scroll back.
                If _firstIndex = 0 Then Exit Sub
                ' A step that would go below zero snaps the window to 0..23.
                If _firstIndex - 3 < 0 Then
                    _firstIndex = 0
                    _lastIndex = 23
                Else
                    _firstIndex = _firstIndex - 3
                    If _firstIndex < 0 Then
                        _firstIndex = 0
                        _lastIndex = 23
                    Else
                        ' A backward step widens the end to 35 past the start, clamped to the last
                        ' entry; with 40 entries and a start of 9 the end is 44, which is clamped
                        ' to 39.
                        _lastIndex = _firstIndex + 35
                        If _lastIndex > GetPaymentCombo().Items.Count - 1 Then _lastIndex = GetPaymentCombo().Items.Count - 1
                    End If

                End If

                If _firstIndex < 0 Then Exit Sub

                해당갯수만큼_동표시하기_20241021()

            Next

        End If

    End Sub
    ''' <summary>
    ''' Applies a tap on a district button to the customer combo and refreshes the rate-mode label
    ''' on the search button.
    ''' </summary>
    Private Sub OnDistrictButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles returnButton2.Click, secondaryButton2.Click, HoldButton.Click, clearButton5.Click, confirmButton.Click, ReceiptButton.Click, removeItemButton.Click, PrintButton4.Click, DiscountButton3.Click, cancelButton2.Click, BackButton.Click, RefundButton2.Click, saveButton11.Click, SaveButton8.Click, TotalButton.Click, addItemButton2.Click, ClearButton6.Click, customerButton.Click, confirmButton6.Click, NextButton4.Click, VoidButton.Click, printButton6.Click, CancelButton8.Click, PaymentButton.Click, secondaryButton.Click, actionButton4.Click, BTN_동이름27.Click, TenthButton2.Click, actionButton12.Click, BTN_동이름30.Click, SixthButton.Click, actionButton8.Click, BTN_동이름33.Click, actionButton15.Click, actionButton1.Click, BTN_동이름36.Click, PrimaryButton.Click, actionButton3.Click, BTN_동이름39.Click, EighthButton2.Click, actionButton10.Click, BTN_동이름42.Click, FourthButton.Click, actionButton6.Click, BTN_동이름45.Click, actionButton13.Click, BTN_동이름47.Click, BTN_동이름48.Click, NinthButton.Click, actionButton11.Click, BTN_동이름51.Click, FifthButton.Click, ShortcutButton52.Click, BTN_동이름54.Click, actionButton14.Click, BTN_동이름56.Click, BTN_동이름57.Click, actionButton16.Click, actionButton2.Click, BTN_동이름60.Click, SeventhButton2.Click, actionButton9.Click, BTN_동이름63.Click, ThirdButton2.Click, actionButton5.Click, BTN_동이름66.Click

        _lastTickTime = Now.Ticks

        ' 2,200,000 ticks is 0.22 s; a longer press is treated as a drag or hold and ignored.
        If _lastTickTime - _mouseDownTime > 2200000 Then Exit Sub


        ' The button number is read from characters 8–9 of the control name. For "BTN_동이름27" that
        ' is "27", which reads `_districtButtons(26)`.
        Dim i As Integer = Val(Mid(sender.name, 8, 2))
        Dim S_동이름 As String
        S_동이름 = _districtButtons(i - 1).Text

        ' Dashes shown on the button are removed before comparing with the grid names.
        S_동이름 = S_동이름.Replace("-", "")


        ' Compares the first column of `GetGridOne`, trimmed and with "3km." removed, against the
        ' button's name. The first match puts the full cell text, prefix included, into the
        ' customer combo.
        If GetGridOne().RowCount > 0 Then

            Dim c_텍스트, D_텍스트 As String
            c_텍스트 = ""

            For n = 0 To GetGridOne().RowCount - 1

                c_텍스트 = GetGridOne().Rows(n).Cells(0).Value.ToString.Trim
                D_텍스트 = c_텍스트.Replace("3km.", "")

                If D_텍스트.Trim = S_동이름.Trim Then
                    GetCustomerComboBox().Text = c_텍스트
                    Exit For
                End If
            Next

        End If

        ' A `DesignatedRateMode` of 1 shows the designated-rate label in yellow; any other value
        ' shows the change-plan label in white.
        If Monitoring.SessionState.DesignatedRateMode = 1 Then
            GetSearchButton3().Text = "지정요금적용됨."
            GetSearchButton3().BackColor = Color.Yellow
        Else
            GetSearchButton3().Text = "요금제변경하기"
            GetSearchButton3().BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the delivery-area lists from the session's comma-separated area string. It marks
    ''' entries found in `GetItemsGrid3`, fills both combos and the product grid, builds the marquee
    ''' texts, loads apartments for the joined names, and finally queries the store's rate rows.
    ''' </summary>
    Public Sub 배달가능지역넣기_거리요금제_2023()
        Dim areaList As String = Trim(Monitoring.SessionState.DeliveryAreas)

        Dim S_TEMP, S_동이름, S_동이름324 As String
        Dim ss() As String

        S_동이름 = ""
        S_TEMP = ""


        Dim nCount As Integer
        ' `Split` on an empty string returns one empty entry, so `nCount` is at least 1 and the
        ' grid always gets at least one row.
        ss = areaList.Split(",")

        S_동이름324 = ""

        nCount = ss.Length

        If nCount > 0 Then

            GetProductGrid().RowCount = nCount

        End If


        GetCustomerComboBox().Items.Clear()
        GetPaymentCombo().Items.Clear()

        ' Publishes the grid and combo through shared fields for code outside this instance.
        dbg_동이름비교BF_2020 = GetProductGrid()
        cmb배달가능지역_지정요금제_2020 = GetCustomerComboBox()
        Dim K_아파트있음 As Boolean = False
        Dim designatedList As String = ""
        _selectedAreasSummary = ""
        Dim c_아파트명 As String = ""
        Dim summarySeparator As String = ""


        ' Reset before the loop recounts the designated entries.
        Monitoring.SessionState.DesignatedAreaCount = 0

        Dim nCount3 As Integer = 0
        For n = 0 To nCount - 1
            Dim C_DATA1 As String
            K_아파트있음 = False
            ' The entry is compared with any existing marker removed, and "(지정)" is appended to it
            ' when it equals a first-column value in `GetItemsGrid3`.
            C_DATA1 = ss(n).Replace("(지정)", "")
            If GetItemsGrid3().RowCount > 0 Then
                For 아파트 = 0 To GetItemsGrid3().RowCount - 1
                    If C_DATA1 = GetItemsGrid3().Rows(아파트).Cells(0).Value.ToString Then
                        ss(n) += "(지정)"
                        K_아파트있음 = True
                        Exit For
                    End If
                Next
            Else

            End If


            ' Designated names are tab-joined into `designatedList`. The summary puts three names
            ' per line, each followed by a tab, "0" and two tabs. For A, B, C, D the summary is
            ' "A\t0\t\tB\t0\t\tC", then a newline, then "D".
            If K_아파트있음 = True Then
                Monitoring.SessionState.DesignatedAreaCount = Monitoring.SessionState.DesignatedAreaCount + 1
                designatedList += c_아파트명 + C_DATA1
                _selectedAreasSummary += summarySeparator + C_DATA1
                nCount3 = nCount3 + 1
                c_아파트명 = vbTab

                summarySeparator = vbTab + "0" + vbTab + vbTab
                If nCount3 = 3 Then
                    summarySeparator = ""
                    nCount3 = 0
                    _selectedAreasSummary += vbNewLine
                End If

            Else

            End If

            ' Each entry, marker included, goes into both combos and the grid; column 1 holds the
            ' trimmed length, which the later sort uses.
            GetCustomerComboBox().Items.Add(ss(n))
            GetPaymentCombo().Items.Add(ss(n))
            S_TEMP = ss(n)

            GetProductGrid().Rows(n).Cells(0).Value = S_TEMP
            GetProductGrid().Rows(n).Cells(1).Value = S_TEMP.Trim.Length

            ' Strips "아파트" and the marker. If the last character (after one trailing-space step
            ' back) is 1 to 4, that digit is dropped, so "A동2" becomes "A동". Entries one character
            ' long are left as they are.
            Dim C_데이타 As String = Replace(S_TEMP, "아파트", "")
            C_데이타 = Replace(C_데이타, "(지정)", "")
            Dim D_비교 As Integer = 0
            Dim C_동이름 As String = ""
            Dim cutLength As Integer = 0
            D_비교 = Len(Trim(C_데이타))
            If D_비교 > 0 Then
                If Mid(C_데이타, D_비교, 1) = " " Then
                    D_비교 = D_비교 - 1
                End If
            End If

            If D_비교 > 1 Then
                C_동이름 = Mid(C_데이타, D_비교, 1)
                If Mid(C_데이타, D_비교, 1) = "1" Or Mid(C_데이타, D_비교, 1) = "2" _
               Or Mid(C_데이타, D_비교, 1) = "3" Or Mid(C_데이타, D_비교, 1) = "4" Then
                    cutLength = D_비교 - 1
                    C_데이타 = Mid(C_데이타, 1, cutLength)
                End If
            Else
                cutLength = D_비교
            End If
            ' The comma is chosen by loop position rather than by what has already been appended,
            ' so an empty first entry does not add a comma but later entries still start with one.
            If n = 0 Then
                S_동이름324 = ""
            Else
                S_동이름324 = ","
            End If
            If C_데이타 = "" Then

            Else

                S_동이름 = S_동이름 + S_동이름324 + "" + C_데이타 + ""

            End If

        Next

        ' With designated areas, the marquee timer is stopped, both labels get the new texts, the
        ' summary panel is shown and the refresh timer started; otherwise all of these are cleared
        ' or stopped.
        If Monitoring.SessionState.DesignatedAreaCount > 0 Then
            If Not _marqueeTimer Is Nothing Then
                _marqueeTimer.Stop()
            End If
            GetMarqueeLabel().Text = designatedList
            GetHoverLabel().Text = vbTab + _selectedAreasSummary

            MarqueeText = designatedList
            GetSummaryPanel5().Visible = True
            GetRefreshTimer().Start()
        Else
            GetSummaryPanel5().Visible = False
            Monitoring.SessionState.DesignatedAreaCount = 0
            MarqueeText = ""
            GetRefreshTimer().Stop()
        End If


        ' After the trailing comma is added the string is never empty, so `아파트읽어오기` always runs
        ' with the joined names and the entry count.
        S_동이름 = S_동이름 + ","
        If S_동이름 <> "" Then

            아파트읽어오기(S_동이름, nCount)

        End If

        If nCount > 0 Then
            ' Sorting on the length column puts the longest area names first.
            GetProductGrid().Sort(GetProductGrid().Columns(1), ComponentModel.ListSortDirection.Descending)
        End If

        Dim S_기타주소_확인쿼리 As String

        ' Selects the store's distance and price rows; single quotes in the title are doubled so
        ' it stays inside the SQL string literal.
        S_기타주소_확인쿼리 = "SELECT mode_, 동, 코드, 요금지불금액 , dist1, dist2, dist3, price1 , price2,price3 , fee1 , fee2 , fee3,  "
        S_기타주소_확인쿼리 += " price1b , price2b ,  price3b , " & _
        " Take_out , Cur, max_fee, max_dist, basic_dist, 적용동, 옵션 FROM 동이름_S_w_202304 WHERE S_ID ='" & Replace(Monitoring.SessionState.Title, "'", "''") & "'"
        S_기타주소_확인쿼리 += ""

        ' On a read failure a message is shown, but the grid is still bound to whatever
        ' `_deliveryAreaTable` holds.
        If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(S_기타주소_확인쿼리, _deliveryAreaAdapter, _deliveryAreaTable) = False Then
            MessageBox.Show("배달지역 데이타 읽기 오류입니다.")

        End If

        GetDataGridView3().DataSource = _deliveryAreaTable


    End Sub
    ''' <summary>
    ''' Disables button `I_버턴NO` when its name, stripped of "(지정)", "동" and "-", equals a
    ''' `GetItemsGrid3` name stripped of "(지정)" and "동". The check runs only when
    ''' `DesignatedAreaCount` is above zero. `B_불가` is only set True, so a True passed in disables
    ''' the button regardless.
    ''' </summary>
    Public Sub 해당동_배달불가설정_확인하기_20241018(ByRef B_불가 As Boolean, ByVal S_동이름 As String, ByVal I_버턴NO As Integer)
        Dim S_이름 = S_동이름.Replace("(지정)", "")
        S_이름 = S_이름.Replace("동", "")
        S_이름 = S_이름.Replace("-", "")
        If Monitoring.SessionState.DesignatedAreaCount > 0 Then

            Dim A_이름 As String
            For n = 0 To GetItemsGrid3().RowCount - 1
                A_이름 = GetItemsGrid3().Rows(n).Cells(0).Value.ToString
                A_이름 = A_이름.Replace("(지정)", "")
                A_이름 = A_이름.Replace("동", "")
                If S_이름 = A_이름 Then
                    B_불가 = True
                    Exit For
                End If
            Next
        End If

        ' A disabled button is greyed but keeps its previous text; only an enabled button gets
        ' `S_동이름` as its text.
        If B_불가 = True Then
            _districtButtons(I_버턴NO).BackColor = Color.FromArgb(210, 210, 210)
            _districtButtons(I_버턴NO).ForeColor = Color.FromArgb(10, 0, 0)
            _districtButtons(I_버턴NO).Enabled = False
        Else
            _districtButtons(I_버턴NO).Text = S_동이름
            _districtButtons(I_버턴NO).BackColor = System.Drawing.Color.White

            _districtButtons(I_버턴NO).ForeColor = System.Drawing.Color.Black
            _districtButtons(I_버턴NO).Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Last press position, set on mouse down alongside `_mouseDownLocation`.
    ''' </summary>
    Private _lastMouseLocation As System.Drawing.Point
    Private _mouseDownY As Integer
    Private _isMouseDown As Boolean
    Private _mouseUpY As Integer

    ''' <summary>
    ''' Built during the area load as tab-separated rows of three and shown on the hover label.
    ''' </summary>
    Private _selectedAreasSummary As String
    ''' <summary>
    ''' Shows the bundled-call map: it copies qualifying calls from the call grid into the item grid
    ''' and, when more than one was copied, shows the panel and draws them.
    ''' </summary>
    Private Sub OnShowMapClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BundleCallCheckBox.Click
        Dim i As Integer = 0

        ' At least two call rows are required before anything is changed.
        If GetCallGrid().RowCount < 2 Then


            MsgBox("배달상태상황에서 멈춤콜, 배달콜, 주문중, 완료만 선택 할수 잇습니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        DragPanel().Parent = GetBottomPanel()


        ' Cleared so that `묶음콜_지도그리기` draws the map again.
        MapDrawn = False
        MapBrowser().Visible = True
        ' The drag panel fills what the browser leaves of the bottom panel, less 20 px.
        DragPanel().Height = GetBottomPanel().Height - MapBrowser().Height - 20

        MainPanel().Visible = True
        SearchButton().Visible = True
        ClearButton().Visible = False
        For v = 0 To GetCallGrid().RowCount - 1
            ' `And` binds tighter than `Or`, so a row qualifies when it is a "배달콜" with status 2,
            ' or has status 6 in any state. VB's `Or` evaluates both sides.
            If GetCallGrid().Rows(v).Cells("접수상태").Value.ToString.Trim = "배달콜" And Val(GetCallGrid().Rows(v).Cells("배달상태_완료_취소").Value.ToString) = 2 _
            Or GetCallGrid().Rows(v).Cells("배달상태_완료_취소").Value = 6 Then '콜이취소면
                If GetCallGrid().Rows(v).Cells("주문번호").Value.ToString <> "" Then
                    If GetCallGrid().Rows(v).Cells("주문번호").Value.ToString <> "" Then
                        ' The item grid grows one row per copied call, and `i` counts the rows
                        ' copied.
                        GetItemGrid().RowCount = i + 1
                        GetItemGrid().Rows(i).Cells("선택").Value = False
                        GetItemGrid().Rows(i).Cells("콜번호").Value = GetCallGrid().Rows(v).Cells("주문번호").Value
                        GetItemGrid().Rows(i).Cells("업체명").Value = GetCallGrid().Rows(v).Cells("업체명").Value
                        GetItemGrid().Rows(i).Cells("지번주소").Value = GetCallGrid().Rows(v).Cells("배달지").Value
                        GetItemGrid().Rows(i).Cells("상세주소").Value = GetCallGrid().Rows(v).Cells("배달상세").Value
                        GetItemGrid().Rows(i).Cells("전화번호").Value = GetCallGrid().Rows(v).Cells("전화번호2").Value
                        GetItemGrid().Rows(i).Cells("기사번호").Value = GetCallGrid().Rows(v).Cells("기사번호").Value
                        GetItemGrid().Rows(i).Cells("기사이름").Value = GetCallGrid().Rows(v).Cells("기사이름").Value
                        GetItemGrid().Rows(i).Cells("접수상태").Value = GetCallGrid().Rows(v).Cells("배달상태_완료_취소").Value
                        GetItemGrid().Rows(i).Cells("거리").Value = GetCallGrid().Rows(v).Cells("거리").Value
                        GetItemGrid().Rows(i).Cells("출발시간").Value = GetCallGrid().Rows(v).Cells("출발지").Value.ToString.Trim
                        GetItemGrid().Rows(i).Cells("완료보고시간").Value = GetCallGrid().Rows(v).Cells("도착지").Value.ToString.Trim
                        i = i + 1
                    End If
                End If
            End If
        Next

        ' Bundling needs at least two copied calls; otherwise an error box is shown.
        If i > 1 Then
            GetItemGrid().ClearSelection()
            묶음콜_판넬_초기화_20241118()
            GetBottomPanel().Visible = True
            GetBottomPanel().Parent = mapPanel

            GetBottomPanel().BringToFront()


            If GetCallGrid().RowCount > 0 Then
                ' The browser map is set up only on the first use. That call disables navigation
                ' sounds, sets the script bridge, and runs `INITMAP_R2` with the normalized
                ' customer and store coordinates and the browser size less 10 and 15 px.
                If BrowserInitialized = True Then
                Else
                    BrowserInitialized = True

                    CoInternetSetFeatureEnabled(FEATURE_DISABLE_NAVIGATION_SOUNDS, 2, True)
                    MapBrowser().ObjectForScripting = New ScriptInterface
                    MapBrowser().Navigate("javascript: INITMAP_R2(" & MAPNormalizeCoordinates(CustomerToken) & "," & MAPNormalizeCoordinates(_storeCode) & "," & (MapBrowser().Width - 10) & "," & (MapBrowser().Height - 15) & ")")
                End If

                묶음콜_지도그리기()
            End If


            ' Pumps pending window messages so the panel and map appear before the handler
            ' returns.
            Application.DoEvents()


        Else
            MsgBox("선택X", MsgBoxStyle.Critical)

        End If


    End Sub


End Class
End Namespace

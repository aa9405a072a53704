' Handles delivery-district selection and one-time screen layout for an order-entry form.
' Selecting a district in CustomerComboBox resets the pending order and input controls. A fixed
' list of blocked districts, minus the session's Title and SubTitle, is loaded into
' DeliveryBlockTable and bound to GetItemsGrid3. 배달불가지역설정_검사 then scans that grid, so the list
' must be loaded before a district is checked. 초기_모든_버턴_위치초기화 reparents and positions many
' controls once, guarded by IsLayoutInitialized, and uses DisplayScale to choose between computed
' and fixed pixel offsets.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Security
Imports AxSPSNIFFERLib

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Blocked-district names filled by 배달불가동_읽어오기_20241001 and bound to GetItemsGrid3. 배달불가지역설정_검사
    ''' reads them back from column 0 of that grid, not from this table.
    ''' </summary>
    Private DeliveryBlockTable As DataTable
    ''' <summary>
    ''' Passed with DeliveryBlockTable to GetDatatable each time the list is reloaded.
    ''' </summary>
    Private DeliveryBlockAdapter As SqlDataAdapter

    ''' <summary>
    ''' Owner-draws one combo item. The parameter named e carries the combo box that raised the
    ''' event, and g carries the drawing arguments. It paints the background, then the item text,
    ''' then the focus rectangle, in that order so the text is not painted over.
    ''' </summary>
    Private Sub OnComboBoxDrawItem(e As Object, g As DrawItemEventArgs)
        ' Index is -1 when there is no item to draw, for example while the list is empty; reading
        ' Items(-1) would throw.
        If g.Index < 0 Then Exit Sub


        Dim combo As ComboBox = CType(e, ComboBox)


        ' State is a flag set that can combine Selected with Focus and other bits, so the Selected
        ' bit is masked out rather than compared directly.
        Dim selected As Boolean = (g.State And DrawItemState.Selected) = DrawItemState.Selected
        Dim itemForeColor As System.Drawing.Color = If(selected, SystemColors.HighlightText, combo.ForeColor)
        Dim itemBackColor As System.Drawing.Color = If(selected, SystemColors.Highlight, combo.BackColor)


        ' The brush is a GDI resource; Using disposes it once the fill is done.
        Using backBrush As New SolidBrush(itemBackColor)
            g.Graphics.FillRectangle(backBrush, g.Bounds)
        End Using


        Dim itemText As String = combo.Items(g.Index).ToString()
        TextRenderer.DrawText(g.Graphics, itemText, combo.Font, g.Bounds, itemForeColor, TextFormatFlags.VerticalCenter)

        ' DrawFocusRectangle draws only when the state includes Focus, so unfocused items get no
        ' rectangle.
        g.DrawFocusRectangle()

    End Sub

    ''' <summary>
    ''' Switches the form to buffered, fully user-painted drawing as its handle is created.
    ''' UpdateStyles pushes the new style bits to the handle that now exists, and the base call
    ''' still runs so HandleCreated is raised.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ondel As EventArgs)

        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        UpdateStyles()
        MyBase.OnHandleCreated(ondel)
    End Sub

    ''' <summary>
    ''' Cleared at the start of every district change; nothing in this file sets it back to True.
    ''' </summary>
    Dim _regionConfirmed As Boolean
    ''' <summary>
    ''' Runs on every CustomerComboBox selection change. Three early exits come first: RetryCount 0
    ''' disables the combo, a pending-input flag swallows the change, and entries containing ▒ are
    ''' rejected. Otherwise the order fields, search state, panels and phone input are reset, and
    ''' the deliverable-area display is refreshed.
    ''' </summary>
    Private Sub OnOrderFormReset(sendder As Object, ondel As EventArgs) Handles CustomerComboBox.SelectedIndexChanged
        _regionConfirmed = False

        ' With RetryCount 0 the combo is locked and none of the reset below runs; only
        ' _regionConfirmed has been cleared.
        If DeliveryConfig.ConnectionConfig.RetryCount = 0 Then
            GetCustomerComboBox().Enabled = False
            Exit Sub
        End If

        ' One-shot suppression: a set HasPendingInput skips exactly one change and clears itself,
        ' so the next selection resets normally.
        If HasPendingInput = True Then
            HasPendingInput = False
            Exit Sub
        End If

        ' Items marked with ▒ cannot be chosen. The text is blanked after the message and the
        ' reset is skipped.
        If GetCustomerComboBox().Text.Contains("▒") = True Then
            MsgBox("선택한 지역은 더이상 사용할 수 없습니다.", MsgBoxStyle.Critical)
            GetCustomerComboBox().Text = ""
            Exit Sub
        End If

        ' Captured from DetailAddress3 only when KeepPreviousDong was set for this change.
        Dim S_이전동명 As String = ""

        If Monitoring.SessionState.KeepPreviousDong = True Then
            S_이전동명 = DetailAddress3
        End If

        ' Cleared unconditionally, so keeping the previous dong lasts for a single selection only.
        Monitoring.SessionState.KeepPreviousDong = False


        If Monitoring.SessionState.ShopPanelMode = 1 Then
            ShopPanel().Visible = True
            ShopPanel().BringToFront()
        End If

        MapPanel4.Visible = False
        ' Restarts any in-progress search from stage 0 with no text.
        _searchText = ""
        _searchStage = 0

        '주문지 초기화
        초기화시_도착지_금액_목적지_변수정리(0)

        Dim i_도착지_금액_목적지_변수정리_옵션 As Integer = 5

        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)

        Monitoring.SessionState.SelectedFareType = 0

        If _phoneInputMode = 1 Then
        Else
            GetPhoneInput().Text = ""
        End If


        ' Both an empty text and the prompt entry count as no address. Any other text marks the
        ' address as valid but not yet fixed.
        If GetCustomerComboBox().Text = "" Or GetCustomerComboBox().Text = "▲ 읍면 선택해주세요" Then
            HasValidAddress = False

        Else
            HasValidAddress = True
            IsAddressFixed = False

        End If

        GetReportBrowser().Visible = False

        GetCancelButton5().Visible = True

        GetLinesGrid().Visible = False

        ContentPanel.Visible = False

        지역선택버턴자동조절(40)
        GetPhoneInput().Visible = True
        GetPhoneInput().Text = ""
        ChoiceRadio6.Checked = True
        _skipApartmentCheck = False

        동선택_후_배달가능지역선택표시하기2015(0)

        ' Lets queued messages, such as repaints from the visibility changes above, run before the
        ' grid selections are cleared.
        System.Windows.Forms.Application.DoEvents()
        GetItemGrid3().ClearSelection()
        GetLinesGrid().ClearSelection()

        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(1, False)

    End Sub

    ''' <summary>
    ''' Builds a fixed UNION ALL list of district names as a derived table and filters out the
    ''' session Title and SubTitle. The result is sorted and bound to GetItemsGrid3, replacing any
    ''' earlier list.
    ''' </summary>
    Public Sub 배달불가동_읽어오기_20241001()

        Dim strSql As String = ""

        strSql = "Select oo from " & "(" & vbCrLf &
            " select '1동' as oo union all " & vbCrLf &
            " select '2동' union all " & vbCrLf &
            " select '3동' union all " & vbCrLf &
            " select '4동' union all " & vbCrLf &
            " select '5동' union all " & vbCrLf &
            " select '6동' union all " & vbCrLf &
            " select '7동' union all " & vbCrLf &
            " select '8동' union all " & vbCrLf &
            " select '9동' union all " & vbCrLf &
            " select '10동' union all " & vbCrLf &
            " select '11동' union all " & vbCrLf &
            " select '12동' union all " & vbCrLf &
            " select '13동' union all " & vbCrLf &
            " select '14동' union all " & vbCrLf &
            " select '15동' union all " & vbCrLf &
            " select '18동' union all " & vbCrLf &
            " select '사암동' union all " & vbCrLf &
            " select '대촌동' union all " & vbCrLf &
            " select '현대아파트' union all " & vbCrLf &
            " select '서리울아파트' union all " & vbCrLf &
            " select '반곡금성아파트' union all " & vbCrLf &
            " select '호수놈마을아파트' union all " & vbCrLf &
            " select '주거형' union all " & vbCrLf &
            " select '한솔 빌라' union all " & vbCrLf &
            " select '비장내리' union all " & vbCrLf &
            " select '금광' union all " & vbCrLf &
            " select '대장간마을' union all " & vbCrLf &
            " select '맷돌마을' union all " & vbCrLf &
            " select '북일' union all " & vbCrLf &
            " select '대평' union all " & vbCrLf &
            " select '사암' union all " & vbCrLf &
            " select '비장' union all " & vbCrLf &
            " select '순양' union all " & vbCrLf &
            " select '태평' union all " & vbCrLf &
            " select '가남' union all " & vbCrLf &
            " select '노은' union all " & vbCrLf &
            " select '기탄' union all " & vbCrLf &
            " select '사곡' union all " & vbCrLf &
            " select '을지' union all " & vbCrLf &
            " select '중앙' union all " & vbCrLf &
            " select '학성' union all " & vbCrLf &
            " select '강남' union all " & vbCrLf &
            " select '월평' union all " & vbCrLf &
            " select '중화' union all " & vbCrLf &
            " select '신화' union all " & vbCrLf &
            " select '복화' union all " & vbCrLf &
            " select '정수' union all " & vbCrLf &
            " select '복대'  " & vbCrLf &
            ") aa" & vbCrLf

        ' Each value has its single quotes doubled, so a title containing an apostrophe stays
        ' inside the SQL literal.
        strSql = strSql & " where oo != '" & Replace(Monitoring.SessionState.Title, "'", "''") & "'" & vbCrLf &
            " and oo != '" & Replace(Monitoring.SessionState.Title, "'", "''") & "'" & vbCrLf &
            " and oo != '" & Replace(Monitoring.SessionState.Title, "'", "''") & "'" & vbCrLf &
            " and oo != '" & Replace(Monitoring.SessionState.SubTitle, "'", "''") & "'" & vbCrLf

        ' First sort key: names matching '_dong', with exactly one character before 동 such as '1동'
        ' to '9동', get '0' and come first. '10동' has two characters before 동, so it gets '1' and
        ' falls into the second group.
        strSql = strSql & " order by " & " (CASE WHEN oo like '_동' Then '0' else '1' end)   asc  " & vbCrLf
        ' Second key: ' 동' and '동' are stripped and trimmed. If what remains is all digits, *1
        ' turns it into a number ('15동' becomes 15); otherwise it is NULL ('사암동' gives NULL). SQL
        ' Server sorts NULL first in ascending order, so named places come before 10동 to 18동, and
        ' oo breaks the remaining ties.
        strSql = strSql & " ,(CASE WHEN rtrim(ltrim( replace(replace(oo, ' 동', ''), '동', ''))) NOT LIKE '%[^0-9]%' THEN rtrim(ltrim( replace(replace(oo, ' 동', ''), '동', '')))*1 END)  asc  " & vbCrLf &
            " ,oo asc  " & vbCrLf


        With DataAccess.Connections.SqlConnections.DbConnection1
            If .GetDatatable(strSql, DeliveryBlockAdapter, DeliveryBlockTable) = False Then

            End If

            ' Bound after the fill, whatever GetDatatable returned, so the grid shows whatever the
            ' table holds at that point.
            GetItemsGrid3().DataSource = DeliveryBlockTable
        End With

    End Sub
    ''' <summary>
    ''' Each tick stops the refresh timer, shows the toolbar, hides the hover label and narrows the
    ''' summary panel to 118. The marquee is started only when MarqueeText has non-blank content.
    ''' </summary>
    Private Sub OnMarqueeTick(sender As Object, e As EventArgs) Handles MarqueeTickTimer.Tick
        GetRefreshTimer().Stop()
        GetToolbarPanel().Visible = True
        GetHoverLabel().Visible = False
        GetSummaryPanel5().Width = 118

        If MarqueeText.Trim = "" Then Exit Sub

        Call LabelMarqueeShow(GetMarqueeLabel(), MarqueeText)

    End Sub
    ''' <summary>
    ''' Text shown by OnMarqueeTick; whitespace-only text shows nothing.
    ''' </summary>
    Dim MarqueeText As String

    ''' <summary>
    ''' Accepts the current reservation row at once. IsReservationInProgress blocks re-entry and is
    ''' True during the call only when COLUMN_A or COLUMN_B has a value. IsModified is cleared
    ''' before POS_접수클릭하기_20200623, so a True value afterwards comes from that call. Blocked
    ''' delivery takes precedence over "not modified", and the order button is pressed only when
    ''' neither applies. Every path ends with the flag False.
    ''' </summary>
    Public Sub 예약콜_바로접수하기()
        Dim S_버튼명 As String

        If IsReservationInProgress = True Then Exit Sub

        ' Both columns empty leaves the flag False during the call; either one filled sets it
        ' True.
        If GetReservationGrid().CurrentRow.Cells("COLUMN_A").Value.ToString() = "" And GetReservationGrid().CurrentRow.Cells("COLUMN_B").Value.ToString() = "" Then
            IsReservationInProgress = False
        Else
            IsReservationInProgress = True
        End If

        IsModified = False

        POS_접수클릭하기_20200623()

        If IsDeliveryBlocked = True Then
            IsReservationInProgress = False
            MsgBox("MESSAGE_A", MsgBoxStyle.Critical)
        ElseIf IsModified = False Then
            IsReservationInProgress = False
            MsgBox("MESSAGE_B", MsgBoxStyle.Critical)
        Else
            S_버튼명 = "BUTTON_A"
            주문버턴_누른상태로_만들기(S_버튼명)
            IsReservationInProgress = False
        End If

    End Sub

    ''' <summary>
    ''' Checks whether S_지정동명 matches a combo item once MARK_A and MARK_B are removed from the item.
    ''' B_결과 is only ever set to True, on the first exact match, so the caller must set it False
    ''' beforehand.
    ''' </summary>
    Public Sub cmb배달가능지역_확인하기(S_지정동명 As String, ByRef B_결과 As Boolean)

        For i As Integer = 0 To GetCustomerComboBox().Items.Count - 1
            Dim S_동명 As String = GetCustomerComboBox().Items(i).ToString().Replace("MARK_A", "")
            S_동명 = S_동명.Replace("MARK_B", "")

            If S_동명 = S_지정동명 Then
                B_결과 = True
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sets IsDeliveryBlocked when the trimmed name, stripped of MARK_C and MARK_D, equals the
    ''' first cell of any GetItemsGrid3 row. The first match shows a message and stops. For example,
    ''' if the session Title is '사암', that row was filtered out when the list was loaded, so '사암'
    ''' passes.
    ''' </summary>
    Public Sub 배달불가지역설정_검사(S_비교동 As String)
        IsDeliveryBlocked = False

        ' Markers are stripped only from non-blank input; a blank name is still compared and
        ' matches only a blank cell.
        If S_비교동.Trim() <> "" Then
            S_비교동 = S_비교동.Replace("MARK_C", "")
            S_비교동 = S_비교동.Replace("MARK_D", "")
        End If

        For i As Integer = 0 To GetItemsGrid3().RowCount - 1
            If GetItemsGrid3().Rows(i).Cells(0).Value.ToString().Trim() = S_비교동.Trim() Then
                IsDeliveryBlocked = True
                MsgBox("PREFIX_A" & S_비교동 & "SUFFIX_A", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Next

    End Sub

    Private Sub ShowLayoutDebugInfo(sender As Object, e As EventArgs)
        ' Shows four layout sizes joined by separators on a label, for inspecting panel geometry.
        GetSecondLabel().Text = CStr(GetBottomPanel().Height) & "SEP_A" & CStr(DragPanel().Height) & "SEP_B" & CStr(MainPanel().Top) & "SEP_C" & CStr(MainPanel().Height)
    End Sub

    ''' <summary>
    ''' Each tick moves the amount label one pixel right and echoes its Left on a button. DoEvents
    ''' repaints both before the next tick.
    ''' </summary>
    Private Sub OnSlideTimerTick(sender As Object, e As EventArgs)
        GetAmountLabel2().Left = GetAmountLabel2().Left + 1
        GetSecondButton().Text = CStr(GetAmountLabel2().Left)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Resets the sub-tab and a few visibility flags on every call. The large reparenting and
    ''' positioning block runs only on the first call. Many positions are chained off controls
    ''' placed earlier in the method, so reordering these steps changes the results.
    ''' </summary>
    Public Sub 초기_모든_버턴_위치초기화()
        SubTabs.SelectedIndex = 0

        ContentPanel2.Visible = False

        GetNoteLabel().Visible = True
        GetFaxPhoneBox().Visible = True


        ' Guard for the one-time block; everything after this point runs once per form instance.
        If IsLayoutInitialized = True Then Exit Sub
        IsLayoutInitialized = True


        GetQrCodePicture().Top = 0
        GetQrCodePicture().Left = 0

        GetSaveButtonPicture().Top = 0
        GetSaveButtonPicture().Left = 0

        Dim tabWidth As Integer

        ' Above 100 scale, the buttons are laid edge to edge from actual picture widths. For
        ' example, with a save width of 130 and an order width of 125, order starts at 130 and
        ' close at 255. At other scales the lefts are fixed at 126, 252, 377 and 502.
        If Monitoring.SessionState.DisplayScale > 100 Then
            tabWidth = GetSaveButtonPicture().Width
            GetOrderButtonPicture().Left = tabWidth
            GetCloseButtonPicture().Left = tabWidth + GetOrderButtonPicture().Width
            GetClearButtonPicture().Left = tabWidth + GetOrderButtonPicture().Width + GetCloseButtonPicture().Width
            GetSearchButtonPicture().Left = tabWidth + GetOrderButtonPicture().Width + GetCloseButtonPicture().Width + GetClearButtonPicture().Width
        Else
            GetOrderButtonPicture().Left = 126
            GetCloseButtonPicture().Left = 252
            GetClearButtonPicture().Left = 377
            GetSearchButtonPicture().Left = 502
        End If

        GetBorderPanel().Parent = MainTabs.TabPages.Item(0)

        ActionButton1.Top = 0
        ActionButton1.Left = 0

        GetBorderPanel().BringToFront()

        GetListPanel().Top = 118
        GetListPanel().Left = 373
        GetListPanel().BringToFront()

        IsDefaultScreen = False
        GetCustomerComboBox().Parent = ThirdTabPage
        GetCustomerComboBox().Top = 3
        GetCustomerComboBox().Left = 0

        GetPhoneInput().Parent = ThirdTabPage
        GetPhoneInput().Top = 4
        ' The phone input sits 2 px right of the combo's right edge, and PhoneInput2 is stacked
        ' exactly on top of it.
        GetPhoneInput().Left = GetCustomerComboBox().Width + GetCustomerComboBox().Left + 2

        GetPhoneInput2().Parent = ThirdTabPage
        GetPhoneInput2().Left = GetPhoneInput().Left
        GetPhoneInput2().Top = GetPhoneInput().Top

        GetSearchButton3().Parent = ThirdTabPage
        GetSearchButton3().Top = GetCustomerComboBox().Top
        If Monitoring.SessionState.DisplayScale > 100 Then
            GetSearchButton3().Left = GetCustomerComboBox().Width + GetCustomerComboBox().Left + 2 + GetPhoneInput().Width + 2
        Else
            GetSearchButton3().Left = GetCustomerComboBox().Width + GetCustomerComboBox().Left + 2 + GetPhoneInput().Width + 2
        End If

        GetPrintButton3().Parent = ThirdTabPage
        GetPrintButton3().Top = 3
        GetPrintButton3().Left = 0

        GetPaymentPanel2().Parent = ThirdTabPage
        GetPaymentPanel2().BringToFront()
        GetPaymentPanel2().Left = -1
        ' The payment panel starts 7 px below the phone input's height, plus 2 px more above 100
        ' scale.
        If Monitoring.SessionState.DisplayScale > 100 Then
            GetPaymentPanel2().Top = GetPhoneInput().Height + 7 + 2
        Else
            GetPaymentPanel2().Top = GetPhoneInput().Height + 7
        End If

        ' HeaderOffset is set here and used below for the map panel top, which becomes 154 above
        ' 100 scale and 126 otherwise.
        If Monitoring.SessionState.DisplayScale > 100 Then
            SubTabs.Height = Me.Height - 284
            HeaderOffset = 22 + 6
        Else
            SubTabs.Height = Me.Height - 238
            HeaderOffset = 0
        End If


        InfoLabel8.Left = GetUserLabel().Left + 7
        ' MapPanel is placed 21 px below the SubTabs top and sized from SubTabs, so SubTabs.Height
        ' must be set first.
        MapPanel.Top = SubTabs.Top + 21
        MapPanel.Left = InfoLabel8.Left
        MapPanel.Height = SubTabs.Height - 20

        GetReservationGrid().Height = SubTabs.Height - 22
        GetReservationGrid().Top = 0
        GetReservationGrid().Left = 1


        ' Reparented into the payment panel, so the coordinates 2,2 are relative to that panel.
        FooterPanel.Parent = GetPaymentPanel2()
        FooterPanel.Top = 2
        FooterPanel.Left = 2
        FooterPanel.BringToFront()

        GetItemGrid3().Parent = ThirdTabPage
        GetTotalLabel3().Parent = ThirdTabPage
        GetItemGrid3().BringToFront()
        GetItemGrid3().Left = 1


        GetSummaryPanel6().Parent = ThirdTabPage
        GetSummaryPanel6().BringToFront()
        GetSummaryPanel6().Left = 1

        If Monitoring.SessionState.DisplayScale > 100 Then
            GetSummaryPanel6().Top = GetPaymentPanel2().Top + 2 + 1
        Else
            GetSummaryPanel6().Top = GetPaymentPanel2().Top + 1
        End If

        GetMapPanel().Parent = ThirdTabPage
        GetMapPanel().BringToFront()
        GetMapPanel().Left = 1
        GetMapPanel().Top = 126 + HeaderOffset


        GetItemPanel().Parent = ThirdTabPage
        GetItemPanel().BringToFront()
        GetItemPanel().Top = 186
        GetItemPanel().Left = 1
        GetItemPanel().BackColor = Color.FromArgb(255, 255, 220)


        GetSearchBarPanel().Parent = GetPaymentPanel2()
        GetSearchBarPanel().Top = -1
        GetSearchBarPanel().Left = 1
        GetSearchBarPanel().BringToFront()
        GetSearchBarPanel().Visible = True


        ' The consonant search panel takes the search bar's position inside the payment panel and
        ' is brought in front of it.
        ConsonantSearchPanel.BackColor = System.Drawing.Color.White
        ConsonantSearchPanel.Parent = GetPaymentPanel2()
        ConsonantSearchPanel.Top = GetSearchBarPanel().Top
        ConsonantSearchPanel.Left = GetSearchBarPanel().Left

        ConsonantSearchPanel.BringToFront()


        GetReportBrowser().Parent = ThirdTabPage
        GetReportBrowser().BringToFront()

        ' Above 100 scale the report browser sits 5 px below the search bar; otherwise it takes
        ' BaseTopOffset. Its size comes from the tab page and the payment panel.
        If Monitoring.SessionState.DisplayScale > 100 Then
            GetReportBrowser().Top = GetSearchBarPanel().Top + 5
        Else
            GetReportBrowser().Top = BaseTopOffset
        End If


        GetReportBrowser().Height = ThirdTabPage.Height - 45
        GetReportBrowser().Width = GetPaymentPanel2().Width - 4
        GetReportBrowser().Left = 0


        GetHeaderPanel3().Parent = ThirdTabPage
        GetHeaderPanel3().BringToFront()

        GetHeaderPanel3().Top = GetSearchBarPanel().Height + 3
        GetHeaderPanel3().Height = ThirdTabPage.Height - 42
        GetHeaderPanel3().Left = 1

        ' SimpleMode 1 hides the report browser and header panel after positioning them.
        If Monitoring.SessionState.SimpleMode = 1 Then
            GetReportBrowser().Visible = False
            GetHeaderPanel3().Visible = False

        End If

        GetSearchBox2().Parent = ThirdTabPage
        GetSearchBox2().Top = 3

        If Monitoring.SessionState.DisplayScale > 100 Then
            GetSearchBox2().Left = 89
        Else
            GetSearchBox2().Left = 70
        End If

        InfoLabel6.BringToFront()

        GetPrintButton7().Top = 0
        GetPrintButton7().Left = 317

        GetSearchButton3().BringToFront()

        GetLinesGrid().Parent = ThirdTabPage
        GetLinesGrid().BringToFront()
        GetLinesGrid().Left = 1

        가나다_즐겨찾기_사이즈조정_20170731()
        ' Lets pending layout and paint messages run before controls are moved onto the form
        ' itself.
        System.Windows.Forms.Application.DoEvents()


        ' Both panels are reparented to the form and share one spot, 425 px in from its right edge
        ' at y 51.
        GetButtonPanel7().Parent = Me
        GetCanvasPanel().Parent = Me

        GetButtonPanel7().BringToFront()
        GetCanvasPanel().BringToFront()

        GetButtonPanel7().Top = 51
        GetButtonPanel7().Left = Me.Width - 425

        GetCanvasPanel().Top = 51
        GetCanvasPanel().Left = Me.Width - 425

        GetSummaryPanel4().Parent = Me
        GetSummaryPanel4().Top = 81
        GetSummaryPanel4().Left = ActionButton3.Left - 150

        GetLinesGrid().Visible = False

        GetMapPanel4().BringToFront()
        InfoLabel6.BringToFront()

        ' Badge labels are parented to their picture boxes, so Top 10 and Left 94 are offsets
        ' inside each picture.
        GetCloseBadgeLabel().Parent = GetCloseButtonPicture()
        GetCloseBadgeLabel().Top = 10
        GetCloseBadgeLabel().Left = 94
        GetCloseBadgeLabel().BringToFront()

        GetOrderBadgeLabel().Parent = GetOrderButtonPicture()
        GetOrderBadgeLabel().Top = 10
        GetOrderBadgeLabel().Left = 94
        GetOrderBadgeLabel().BringToFront()

        ' Both grids go on the second sub-tab at y 49 with wrapping rows.
        GetOrderGrid2().Parent = SubTabs.TabPages.Item(1)
        GetOrderGrid2().BringToFront()
        GetOrderGrid2().Top = 49 + 0
        GetOrderGrid2().Left = 2
        GetOrderGrid2.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.[True]
        GetItemsGrid().Parent = SubTabs.TabPages.Item(1)
        GetItemsGrid().BringToFront()
        GetItemsGrid().Top = 49 + 0
        GetItemsGrid().Left = 2
        GetItemsGrid.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.[True]

        ItemGrid.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.[True]

        GetBottomPanel().Visible = False

        ' The product panel overlays MapPanel, 7 px narrower and 1 px shorter.
        GetProductPanel().Top = MapPanel.Top
        GetProductPanel().Left = MapPanel.Left
        GetProductPanel().Width = MapPanel.Width - 7
        GetProductPanel().Height = MapPanel.Height - 1
        GetProductPanel().BringToFront()


        GetTitleLabel3().Top = GetOrderDateLabel().Top
        GetTitleLabel3().Left = GetOrderDateLabel().Left


        GetOrderPanel().Parent = GetMousePanel()
        GetOrderPanel().Left = -1
        GetOrderPanel().Top = -1

        GetFifthLabel().Parent = GetMousePanel()
        GetFourthLabel().Parent = GetMousePanel()
        GetFifthLabel().BringToFront()
        GetFourthLabel().BringToFront()

        GetButtonPanel5().Parent = MainTabs.TabPages.Item(0)
        GetButtonPanel5().BringToFront()
        GetButtonPanel5().Top = SubTabs.Top + 55
        GetButtonPanel5().Left = SubTabs.Width + 2

        추가입력_내용_읽어오기()

        ShopPanel().Parent = MainTabs.TabPages.Item(0)
        ShopPanel().BringToFront()
        ShopPanel().Top = 185
        ShopPanel().Left = 400


        GetSidePanel().Parent = Me
        GetSidePanel().BringToFront()
        GetSidePanel().Top = 100
        GetSidePanel().Left = 200

        If Monitoring.SessionState.SimpleMode = 1 Then GetListPanel().Visible = False

        ContentPanel.Left = 1
        ContentPanel.BringToFront()
        ContentPanel.Parent = ThirdTabPage
        ContentPanel.Visible = False


        Dim dgvCellStyle As DataGridViewCellStyle = New DataGridViewCellStyle()
        ' Font applied as OrderGrid3's default cell style; the 60 px row template affects rows
        ' created after this.
        dgvCellStyle.Font = New Font("맑은 고딕", 11, FontStyle.Regular)


        OrderGrid3.DefaultCellStyle = dgvCellStyle
        OrderGrid3.DefaultCellStyle = dgvCellStyle
        OrderGrid3.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
        OrderGrid3.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.[True]
        OrderGrid3.RowTemplate.Height = 60 '행 사이즈 조절


        FooterPanel2.Top = GetContentPanel5().Top

        ' FooterPanel2, PaintPanel and ContentPanel5 are chained leftward from MapPanel4, each
        ' ending where the next begins, with a 5 px gap before PaintPanel. PaintPanel takes
        ' ContentPanel5's Top before ContentPanel5 itself is moved to MapPanel4's top.
        FooterPanel2.Top = GetMapPanel4().Top
        FooterPanel2.Left = GetMapPanel4().Left - FooterPanel2.Width

        PaintPanel().Top = GetContentPanel5().Top
        PaintPanel().Left = FooterPanel2.Left - PaintPanel().Width - 5


        GetContentPanel5().Top = GetMapPanel4().Top
        GetContentPanel5().Left = PaintPanel().Left - GetContentPanel5().Width

        GetStatusLabel6().Parent = GetToolbarPanel()
        GetMarqueeLabel().Parent = GetToolbarPanel()
        GetMarqueeLabel().BringToFront()
        ' The cart panel starts hidden, 12 px below the QR picture's top. Because that picture's
        ' Left is 0, Left ends up 400 px in from its right edge, and the panel is 204 px wide.
        GetCartPanel().Parent = Me
        GetCartPanel().Visible = False
        GetCartPanel().BringToFront()
        GetCartPanel().Top = GetQrCodePicture().Top + 12
        GetCartPanel().Left = GetQrCodePicture().Width - 400
        GetCartPanel().Width = 204
        GetCartPanel().BringToFront()
        GetNoticeLabel().Parent = GetPaymentPanel()
        GetNoticeLabel().Top = 0
        GetNoticeLabel().Left = 0

    End Sub
End Class
End Namespace

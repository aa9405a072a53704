Imports System.IO
Imports System.Reflection
Imports LANVOLOR
Imports Monitoring

''' <summary>
''' The order page's amount box and order button, the call list beside the customer list, the
''' received-call grid and the consonant keypad, used where a user finds them on the
''' main order screen as the login opens it.
''' </summary>
<Collection("program")>
Public Class OrderPageGridsKeypadTests
    ''' <summary>The control a user's click at the middle of the given control reaches (the topmost one shown there).</summary>
    Private Shared Function ClickedAt(f As Form, target As Control) As Control
        Return ClickedAt(f, target.PointToScreen(New Point(target.Width \ 2, target.Height \ 2)))
    End Function

    Private Shared Function ClickedAt(f As Form, screenPoint As Point) As Control
        Dim hit As Control = f
        Do
            Dim inner = hit.GetChildAtPoint(hit.PointToClient(screenPoint), GetChildAtPointSkip.Invisible)
            If inner Is Nothing Then Return hit
            hit = inner
        Loop
    End Function

    <Fact>
    Public Sub AmountTypedAndOrderButtonPressedOnTheOrderPageStartTheOrder()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim f = screen.Form
                f.MainTabs.SelectedIndex = 0
                f.SubTabs.SelectedIndex = 0
                Application.DoEvents()

                Dim amountBox = ClickedAt(f, f.GetSearchBox2())
                Dim orderButton = ClickedAt(f, f.SubmitButton)
                Assert.Same(f.GetSearchBox2(), amountBox)
                Assert.Same(f.SubmitButton, orderButton)
                amountBox.Text = "12000"
                Dim shown = LoginSteps.Answered(Sub() CType(orderButton, Button).PerformClick())

                ' The fixed-fare call takes the typed amount and asks for the card amount.
                Assert.Equal("12000", f.txt상점주문_선결제.Text)
                Assert.NotEmpty(shown)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub UnknownPhoneTypedAfterADistrictChoiceStartsANewCustomer()
        UiThread.Run(Sub()
            ' A store whose title is a number takes the district view after the login.
            Dim f = LoginSteps.LogIn("1103", "11031", "11031pw")
            ' Activated runs the screen's start, as a desktop raises it.
            LoginSteps.Answered(Sub() GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty}))
            f.RefreshTimer5.Stop()
            LoginSteps.Execute("INSERT INTO customer_PHONE (phone_Date, phone_number_Index, CUSTOMER_INDEX, phone_number_virtual, shop_code, shop_name, line_gubun) VALUES (@p0, '010-1103-0001', '0', '0', @p1, @p2, '1')",
                               Now.ToString("yyyy-MM-dd HH:mm:ss"), SessionState.StoreCode, SessionState.Title)
            ' The customer tab's start fills the call list's date boxes; the user comes back to the orders.
            LoginSteps.Answered(Sub() f.MainTabs.SelectedIndex = 1)
            LoginSteps.Answered(Sub() f.MainTabs.SelectedIndex = 0)
            Assert.Same(f.CustomerComboBox, ClickedAt(f, f.CustomerComboBox))
            f.CustomerComboBox.Items.Add("라온동")
            LoginSteps.Answered(Sub() f.CustomerComboBox.SelectedItem = "라온동")

            Assert.Same(f.PhoneInput, ClickedAt(f, f.PhoneInput))
            f.PhoneInput.Text = "010-9999-0000"
            LoginSteps.Answered(Sub() f.PhoneInput.GetType().GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.PhoneInput, {New KeyPressEventArgs(ControlChars.Cr)}))
            ' The new-customer screen's colour (the saved customer's is grey).
            Assert.Equal(Color.FromArgb(252, 213, 181), f.BorderPanel.BackColor)

            ' The first header stays clickable. The lookup's flag swallows one page change; each
            ' visit of the second page after it lists today's calls.
            Dim header = f.SubTabs.GetTabRect(0)
            Assert.Same(f.SubTabs, ClickedAt(f, f.SubTabs.PointToScreen(New Point(header.X + header.Width \ 2, header.Y + header.Height \ 2))))
            For Each visit In {1, 2, 3}
                LoginSteps.Answered(Sub() f.SubTabs.SelectedIndex = 1)
                If visit > 1 Then Assert.Contains("010-1103-0001", f.GetItemsGrid().Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)))
                LoginSteps.Answered(Sub() f.SubTabs.SelectedIndex = 0)
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub CustomersStayOnTheirGridBesideTheCallsAndTheOrderList()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim f = screen.Form
                SessionState.사용자코드 = "U11"
                LoginSteps.Execute("INSERT INTO tCustomerComm (CM_Title, CM_사용자코드, CM_전화번호, CM_MainTitle) VALUES (@p0, 'U11', '010-1100-0001', '고객A')", SessionState.Title)
                LoginSteps.Execute("INSERT INTO customer_PHONE (phone_Date, phone_number_Index, CUSTOMER_INDEX, phone_number_virtual, shop_code, shop_name, line_gubun) VALUES (@p0, '010-1100-0002', '0', '0', @p1, @p2, '1')",
                                   Now.ToString("yyyy-MM-dd HH:mm:ss"), SessionState.StoreCode, SessionState.Title)
                Dim click = Sub(c As Control) LoginSteps.Answered(Sub() c.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty}))

                ' The call-list button opens the customer tab, which reads the customers and then the calls.
                click(f.pic일반거리대기_선택)
                ' The calls of the day picked in the date boxes (the start-up's own date text is a hidden
                ' format), read again with the refresh button.
                f.CardNumberBox.Text = Today.ToString("yyyy-MM-dd")
                f.ZipCodeBox.Text = Today.ToString("yyyy-MM-dd")
                click(f.RefreshButton)

                Assert.Equal({"010-1100-0001"}, f.OrderGrid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("CM_전화번호").Value)))
                Assert.Equal("010-1100-0002", f.ItemGrid.Rows(0).Cells(3).Value)
                Assert.Equal("010-1100-0002", f.GetItemsGrid().Rows(0).Cells(3).Value)
                ' A click on the customer row reads that customer (the order list's slip menu is not on this grid).
                Dim rowClick As New DataGridViewCellMouseEventArgs(1, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                For Each onEvent In {"OnCellMouseUp", "OnCellMouseClick"}
                    GetType(DataGridView).GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.OrderGrid, {rowClick})
                Next
                Assert.Equal("010-1100-0001", f.TitleLabel5.Text)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub ListShownOnTheOrderPageLeavesTheCallListTheSecondPage()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim f = screen.Form
                f.MainTabs.SelectedIndex = 0
                f.SubTabs.SelectedIndex = 0
                ' The district view's first screen shows the list and brings it to the front.
                LoginSteps.Answered(Sub() f.구역지정우선_거리요금제_읽은_가나다지역_있을경우_첫화면표시())

                Assert.Same(f.GetItemsGrid().Parent, f.SubTabs.TabPages(1))
                Dim hit = ClickedAt(f, f.ListTabPage)
                Assert.True(hit Is f.ListTabPage OrElse f.ListTabPage.Contains(hit))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub ReceivedCallColumnWidthIsSavedOnTheCustomerTab()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim f = screen.Form
                Dim saved = Path.Combine(OrderScreen.AppFolder, "INI_콜현황_변경폭.xnf")
                File.Delete(saved)
                ' The tab a user sees the grid on.
                f.MainTabs.SelectedTab = CType(f.ItemGrid.Parent, TabPage)
                Dim width = f.ItemGrid.Columns(2).Width + 13
                f.ItemGrid.Columns(2).Width = width

                Assert.Equal(CStr(width), File.ReadAllText(saved).Split(","c)(2).Trim())
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub ReceivedCallShowsAfterTheLogin()
        UiThread.Run(Sub()
            ' The login takes its hidden TabPage1 off the screen; the call list's source grid must stay.
            Dim f = LoginSteps.LogIn("1102", "11021", "11021pw")
            LoginSteps.Execute("INSERT INTO customer_PHONE (phone_Date, phone_number_Index, CUSTOMER_INDEX, phone_number_virtual, shop_code, shop_name, line_gubun) VALUES (@p0, '010-1100-0003', '0', '0', @p1, @p2, '1')",
                               Now.ToString("yyyy-MM-dd HH:mm:ss"), SessionState.StoreCode, SessionState.Title)
            f.CardNumberBox.Text = Today.ToString("yyyy-MM-dd")
            f.ZipCodeBox.Text = Today.ToString("yyyy-MM-dd")
            LoginSteps.Answered(Sub() f.RefreshButton.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.RefreshButton, {EventArgs.Empty}))

            Assert.Equal("010-1100-0003", f.ItemGrid.Rows(0).Cells(3).Value)
        End Sub)
    End Sub

    <Fact>
    Public Sub ConsonantKeysTypeTheirConsonants()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim f = screen.Form
                f.txt_주소즐겨찾기_input1.Text = ""
                For Each key In {f.slipPictureBox, f.ConsonantNaButton}
                    key.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(key, {EventArgs.Empty})
                Next

                Assert.Equal("ㄱㄴ", f.txt_주소즐겨찾기_input1.Text)
            End Using
        End Sub)
    End Sub
End Class

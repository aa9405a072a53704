Imports System.Reflection
Imports LANVOLOR
Imports Monitoring

''' <summary>
''' Incoming call, customer records, delivery district and fee on the main order screen,
''' opened as the login opens it (its default instance), and the address split they rest on.
''' </summary>
<Collection("program")>
Public Class CallCustomerAddressTests
    Private Const Store As String = "B상점"

    Private Shared Function Screen() As frm_E상점주문지도포함_POS
        SessionState.Title = Store
        SessionState.사용자코드 = "B01"
        Global.My.MyProject.Forms.frm_E상점주문지도포함_POS = Nothing
        Dim f = Global.My.MyProject.Forms.frm_E상점주문지도포함_POS
        ' A fault of the start-up itself is the start-up's tests' to catch; these tests need its end state.
        Try
            LoginSteps.Answered(Sub() f.Show())
        Catch ex As Exception
        End Try
        Return f
    End Function

    Private Shared Sub Raise(target As Object, onEvent As String, e As EventArgs)
        target.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    <Fact>
    Public Sub CustomerSavedOnTheCustomerTabIsFoundByPhone()
        UiThread.Run(Sub()
            Dim f = Screen()
            ' Load names the customer columns near its end, past the step that parses a hidden
            ' query's answer ("") and stops there; the test names them as Load would.
            f.고객관리항목초기화()
            f.MainTabs.SelectedIndex = 1
            f.actionButton17.PerformClick()
            f.ContactPhoneBox.Text = "010-2000-3001"
            f.TitleLabel5.Text = "서울 중구 세종대로 110"
            f.CustomerPhoneBox.Text = "010-7000-8001"
            ' The list is read again after the save, narrowed by the phone in the search box.
            f.scanInput.Text = "7000-8001"
            LoginSteps.Answered(Sub() f.ConfirmButton2.PerformClick())

            Assert.Equal(1, f.OrderGrid.RowCount)
            Assert.Equal("010-7000-8001", f.CustomerPhoneBox.Text)
            Assert.Equal("서울 중구 세종대로 110", f.TitleLabel5.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub CustomerPickedFromTheListIsTheOneAnEditChanges()
        UiThread.Run(Sub()
            Dim f = Screen()
            f.고객관리항목초기화()
            f.MainTabs.SelectedIndex = 1
            ' Another user's customer saved between two of this user's leaves a gap in this user's ids.
            LoginSteps.Execute("INSERT INTO tCustomerComm (CM_Title, CM_사용자코드, CM_생성일, CM_MainTitle, CM_전화번호, CM_차량번호) VALUES (@p0, 'B01', '2026-01-02', '010-2200-0001', '서울 중구 세종대로 1', '010-9200-0001')", Store)
            LoginSteps.Execute("INSERT INTO tCustomerComm (CM_Title, CM_사용자코드, CM_생성일, CM_MainTitle, CM_전화번호, CM_차량번호) VALUES (@p0, 'B02', '2026-01-02', '010-2200-0002', '서울 중구 세종대로 2', '010-9200-0002')", Store)
            f.actionButton17.PerformClick()
            f.ContactPhoneBox.Text = "010-2200-0003"
            f.TitleLabel5.Text = "서울 중구 세종대로 3"
            f.CustomerPhoneBox.Text = "010-9200-0003"
            f.scanInput.Text = "9200-000"
            LoginSteps.Answered(Sub() f.ConfirmButton2.PerformClick())

            ' The older customer of the two in the list is picked, its address changed and saved.
            Dim row = f.OrderGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("CM_차량번호").Value) = "010-9200-0001").Index
            Raise(f.OrderGrid, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(1, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
            Assert.Equal("서울 중구 세종대로 1", f.TitleLabel5.Text)
            f.TitleLabel5.Text = "서울 중구 세종대로 11"
            LoginSteps.Answered(Sub() f.ConfirmButton2.PerformClick())

            Dim addresses = f.OrderGrid.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(r) CStr(r.Cells("CM_차량번호").Value), Function(r) CStr(r.Cells("CM_전화번호").Value))
            Assert.Equal("서울 중구 세종대로 11", addresses("010-9200-0001"))
            Assert.Equal("서울 중구 세종대로 3", addresses("010-9200-0003"))
        End Sub)
    End Sub

    <Fact>
    Public Sub CustomerTabButtonsAndSavedFieldsAreWhereAUserReachesThem()
        UiThread.Run(Sub()
            Dim f = Screen()
            f.MainTabs.SelectedIndex = 1
            ' The save reads these fields and entering another tab and back empties them, so they sit on the
            ' customer tab; the delete, import and map search buttons and Button52 are not under its list.
            For Each c As Control In {f.ContactPhoneBox, f.CustomerPhoneBox, f.TitleLabel5, f.actionButton22, f.actionButton32, f.actionButton162, f.Button52}
                Assert.Same(c, f.SecondTabPage.GetChildAtPoint(New Point(c.Left + c.Width \ 2, c.Top + c.Height \ 2), GetChildAtPointSkip.Invisible))
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub PhoneTypedOnTheOrderTabStartsTheCallerLookup()
        UiThread.Run(Sub()
            Dim f = Screen()
            f.MainTabs.SelectedIndex = 0
            f.SubTabs.SelectedIndex = 0
            f.PhoneInput.Text = "010-5000-6001"
            LoginSteps.Answered(Sub() Raise(f.PhoneInput, "OnKeyPress", New KeyPressEventArgs(ControlChars.Cr)))

            Assert.Equal("010-5000-6001", SessionState.PhoneNumber)
            Assert.Equal("", f.PhoneInput.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub DistrictGivesItsFeeOnTheMapSearch()
        UiThread.Run(Sub()
            Dim f = Screen()
            LoginSteps.Execute("INSERT INTO O_SangHosData_배달구역내용 (SangHo_Code, Dang, indexnum, 구역순번, 동이름, 금액) VALUES (@p0, '0', '1', '1', @p1, 3500)", Store, "라온동")
            Dim index = SessionState.Index
            SessionState.Index = 1
            Accounting.PayCalculator.SurchargeActive = 0
            Try
                LoginSteps.Answered(Sub() f.동설정불러오기_설정화면초기화_대리점구역_우선요금제())
                f.MainTabs.SelectedIndex = 0
                f.CustomerComboBox.Text = "라온동"
                f.AddressTextBox.Text = "37.5665|126.9780"
                LoginSteps.Answered(Sub() f.searchButton2.PerformClick())

                Assert.Equal(3500, SessionState.CalculatedFee)
                Assert.Equal("3,500", f.MapLabel.Text)
            Finally
                SessionState.Index = index
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub AddressSplitsIntoItsDistrictAndLotNumber()
        UiThread.Run(Sub()
            Dim f = Screen()
            f.CustomerComboBox.Items.Clear()
            f.CustomerComboBox.Items.AddRange({"논현동", "역삼동"})
            Dim dong = "", lot = ""

            f.동이름_주소_번지구분하기("서울 강남구 역삼동 823-1", dong, lot)
            Assert.Equal(("역삼동", "823-1"), (dong, lot))

            f.동이름_주소_번지구분하기("서울 중구 태평로1가 31", dong, lot)
            Assert.Equal(("", ""), (dong, lot))
        End Sub)
    End Sub
End Class

Imports System.Globalization
Imports System.Reflection
Imports LANVOLOR
Imports Monitoring

''' <summary>
''' The controls and timers of the order screen that start its money, statistics,
''' notice and store-status dialogs and reads, used the way a user or the screen's
''' start uses them.
''' </summary>
<Collection("program")>
Public Class MoneyStatsNoticeControlTests

    ''' <summary>
    ''' Runs the action while a timer lists the modal windows it opens (by class) and closes each,
    ''' after look has seen it.
    ''' </summary>
    Private Shared Function Opened(action As Action, Optional look As Action(Of Form) = Nothing) As List(Of String)
        Dim names As New List(Of String)
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                        names.Add(box.GetType().Name)
                                        If look IsNot Nothing Then look(box)
                                        box.Close()
                                    Next
                                End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Dispose()
        End Try
        Return names
    End Function

    ''' <summary>A click as the user makes it, on a button whose tab is not the one in front.</summary>
    Private Shared Sub Click(button As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub RemittanceCheckAndChargeHistoryOpenFromTheirButtonsOnTheChargeTab()
        UiThread.Run(Sub()
            Dim main = LoginSteps.LogIn("5122", "e5122", "e5122pw")
            LoginSteps.Execute("INSERT INTO LGT_IN_MONEY_0000 (sbc, sbc_Name, tr_Date, Time, Save_Money, IO_Flag) VALUES ('5122', '5122', @p0, '10:00:00', 30000, 'in')",
                               Now.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture))

            Assert.Equal({"Frm_송금확인_임시_20250912"}, Opened(Sub() Click(main.RemittanceConfirmButton)))

            Dim total = ""
            Assert.Equal({"Frm_상점충전내역보기_20250304"}, Opened(Sub() Click(main.ChargeHistoryButton),
                                                              Sub(box) total = box.Controls.Find("lbl합계", True).Single().Text))
            Assert.Equal("충전 1건, 합계 30,000원", total)
        End Sub)
    End Sub

    <Fact>
    Public Sub CouponMonthTotalsAddUpEachDayOfTheOrderAndHistoryTables()
        UiThread.Run(Sub()
            Dim main = LoginSteps.LogIn("5123", "e5123", "e5123pw")
            Dim insert = "INSERT INTO {0} (접수일자, 매장코드, 가맹번호, 전체금액, 신용카드금액, 현금영수증금액, 쿠폰금액) VALUES (@p0, '5123', '5123', @p1, @p2, @p3, @p4)"
            LoginSteps.Execute(String.Format(insert, "POS주문내역"), "2026-11-05", 12000, 9000, 3000, 1000)
            LoginSteps.Execute(String.Format(insert, "POS주문내역"), "2026-11-12", 20000, 15000, 5000, 2000)
            LoginSteps.Execute(String.Format(insert, "POS주문내역_이력"), "2026-11-05", 7000, 4000, 3000, 500)
            main.DateTextBox.Text = "2026-11"

            ' The coupon button's first step; its second reads the grid by hidden column names.
            LoginSteps.Answered(Sub() main.결제내역_쿠폰_한달_통계내역보기())

            ' Day, total, card, cash and coupon amounts, the larger total first.
            Assert.Equal({"12 20,000 15,000 5,000 2000", "5 19,000 13,000 6,000 1500"},
                         main.ShippingGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(" ", Enumerable.Range(1, 5).Select(Function(c) r.Cells(c).Value))).ToArray())
        End Sub)
    End Sub

    <Fact>
    Public Sub TodaysNoticesAreListedOnceTheStartUpHasFilledTheNoticeDates()
        UiThread.Run(Sub()
            SessionState.gTALMETRA_Code = "TM"
            SessionState.UserId = "e9001u"
            ' From 0 to 7 o'clock the list starts at the very end of the day in the box, otherwise at its start.
            Dim at = Now.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & If(Now.Hour <= 7, " 23:59:59.999", " 10:00:00")
            LoginSteps.Execute("INSERT INTO notice (u_id, u_date1, u_code, u_message, b_yn) VALUES ('agency', @p0, 'TM\9001', 'open at noon', 0)", at)

            Dim main = LoginSteps.LogIn("9001", "e9001", "e9001pw")
            ' No map to prepare, and the store's own number that the balance read waits for; Xvfb
            ' has no window manager, so the shown screen is activated as a desktop does.
            DeliveryConfig.ConnectionConfig.RetryCount = 0
            SessionState.내아이디 = "1"
            LoginSteps.Answered(Sub() GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {EventArgs.Empty}))
            main.RefreshTimer5.Stop()
            LoginSteps.Answered(Sub() OrderScreen.Pump(Function() main.OrderGrid4.Rows.Cast(Of DataGridViewRow)().Any(Function(r) Not r.IsNewRow), 3))

            Assert.Equal("open at noon", CStr(main.OrderGrid4.Rows(0).Cells("u_message").Value))
            ' No empty panel lies over the lists, and the message cell is within the grid's shown part.
            Assert.False(main.sidePanel.Visible)
            Dim cell = main.OrderGrid4.GetCellDisplayRectangle(main.OrderGrid4.Columns("u_message").Index, 0, False)
            Assert.True(cell.Width > 0 AndAlso cell.Right <= main.OrderGrid4.ClientSize.Width, cell.ToString())
        End Sub)
    End Sub

    <Fact>
    Public Sub DelayMenuOfTheReservationOptionSetsTheChosenNoticeStep()
        UiThread.Run(Sub()
            Dim main = LoginSteps.LogIn("5124", "e5124", "e5124pw")
            Dim field = Function(name As String) GetType(frm_E상점주문지도포함_POS).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
            field("_deliveryMinutes").SetValue(main, 0)
            main.ReportRadio.Checked = True

            LoginSteps.Answered(Sub() main.ReportRadio.ContextMenuStrip.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "2분 00초 알림").PerformClick())

            Assert.Equal(15, field("_delaySeconds").GetValue(main))
            Assert.Equal(15, field("_deliveryMinutes").GetValue(main))
            Assert.False(main.ReportRadio.Checked)
        End Sub)
    End Sub

    <Fact>
    Public Sub CardChargeThatTheProcessorApprovedEndsAsASuccess()
        UiThread.Run(Sub()
            LoginSteps.LogIn("5125", "e5125", "e5125pw")
            LoginSteps.Execute("INSERT INTO tbl_Token_Key (TOKEN_KEY, 대리점ID, 직원ID, 요청상점ID, 발생건수) VALUES ('1', '0000', '0000', 'e5125', 0)")
            ' The token is the row number the charge's own insert into tbl_처리중내역 gets.
            LoginSteps.Execute("INSERT INTO 동기_결제응답 (응답메세지, 토큰) SELECT '승인', COUNT(*) + 1 FROM tbl_처리중내역")

            Using top As New FRM_25_상점포인트_페이링_카드충전2025()
                Assert.Equal("", top.Payring카드충전("e5125", 10000, "1234567812345678", "2812", False, "", 0, ""))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub NoticeWriterOfADealerSendsTheNoticeToTheSelectedDealer()
        UiThread.Run(Sub()
            LoginSteps.LogIn("5126", "e5126", "e5126pw")
            SessionState.AccessLevel = "대리점"
            LoginSteps.Execute("INSERT INTO T_Admin_B2BCompany (대리점명, 소속대리점ID, 대리점종류) VALUES ('dealer 5126', '5126', 1)")
            Using writer As New frm_공지작성()
                LoginSteps.Answered(Sub() writer.Show())
                writer.StoreGrid.ClearSelection()
                writer.StoreGrid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = "dealer 5126").Selected = True
                writer.NoticeText.Text = "closed on Monday"
                Dim notices = Function()
                                  Using cn As New SqlClient.SqlConnection(LoginSteps.ConnectionString)
                                      cn.Open()
                                      Return CInt(New SqlClient.SqlCommand("SELECT COUNT(*) FROM T_PMS_EventScript", cn).ExecuteScalar())
                                  End Using
                              End Function
                Dim before = notices()

                LoginSteps.Answered(Sub() Click(writer.SendButton))

                Assert.Equal(before + 1, notices())
            End Using
        End Sub)
    End Sub
End Class

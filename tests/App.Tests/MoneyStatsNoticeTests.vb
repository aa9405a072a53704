Imports System.Globalization
Imports System.Reflection
Imports LANVOLOR
Imports Monitoring

''' <summary>
''' The order screen's jobs of prepaid money, payment statistics and notices, each
''' started at the control or timer the screen wires, on the main screen the login shows. The
''' program writes and reads its date texts the way the Korean Windows it runs on formats them, so
''' these tests run under ko-KR and put the thread's culture back afterwards.
''' </summary>
<Collection("program")>
Public Class MoneyStatsNoticeTests
    Implements IDisposable

    Const Title As String = "5120"
    Private _culture As CultureInfo
    Private _main As frm_E상점주문지도포함_POS

    Public Sub New()
        UiThread.Run(Sub()
            _culture = Threading.Thread.CurrentThread.CurrentCulture
            Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.GetCultureInfo("ko-KR")
            _main = LoginSteps.LogIn(Title, "e5120", "e5120pw")
            SessionState.Title = Title
            Bootstrap.Initializer.SecondCount = 0
        End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        UiThread.Run(Sub() Threading.Thread.CurrentThread.CurrentCulture = _culture)
    End Sub

    ''' <summary>Raises a control's or timer's event the way a click or tick does.</summary>
    Private Shared Sub Raise(target As Object, onEvent As String, Optional args As EventArgs = Nothing)
        args = If(args, EventArgs.Empty)
        target.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>
    ''' Runs the action and lists the modal windows it opened (a message box as its text, any other
    ''' window by its class); each is closed, or handed to answer first when answer takes it.
    ''' </summary>
    Private Shared Function Dialogs(action As Action, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim opened As New List(Of String)
        Dim closer As New Timer With {.Interval = 100}
        Dim seen As New HashSet(Of Form)
        AddHandler closer.Tick, Sub()
                                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                        Dim isMessage = box.GetType().Name = "MessageBoxForm"
                                        If seen.Add(box) Then opened.Add(If(isMessage, "message: " & LoginSteps.BoxText(box), box.GetType().Name))
                                        If isMessage OrElse answer Is Nothing OrElse Not answer(box) Then box.Close()
                                    Next
                                End Sub
        closer.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            closer.Dispose()
        End Try
        Return opened
    End Function

    Private Shared Function Today(Optional format As String = "yyyy-MM-dd") As String
        Return Now.ToString(format, CultureInfo.InvariantCulture)
    End Function

    ' ---- prepaid money ----

    <Fact>
    Public Sub TopUpFromTheBalanceLabelShowsTheAccountBalanceLessTheCountedUse()
        UiThread.Run(Sub()
            Bootstrap.Initializer.SecondCount = 1
            SessionState.AccountCode = "E5120ACC"
            LoginSteps.Execute("INSERT INTO LGT_IN_MONEY_0000 (sbc, Save_Money) VALUES ('E5120ACC', 50000)")
            ' Only use of kind Y03 sent as 1 or 4 counts, booked to the account or to the store title.
            For Each use In {({"E5120ACC", "12000", "Y03", "1"}), ({"5120", "4000", "Y03", "4"}), ({"E5120ACC", "7000", "Y03", "2"}), ({"E5120ACC", "9000", "Y01", "1"}), ({"OTHER", "5000", "Y03", "1"})}
                LoginSteps.Execute("INSERT INTO LGT_OUT_MONEY_0000 (sbc, out_Money, use_div, a_pay_send) VALUES (@p0, @p1, @p2, @p3)", use(0), CInt(use(1)), use(2), use(3))
            Next

            Dim opened = Dialogs(Sub() Raise(_main.OrderDateLabel, "OnClick"))

            Assert.Equal({"FRM_25_상점포인트_페이링_카드충전2025"}, opened)
            Assert.Equal("34,000", _main.TitleLabel3.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub ChargeLabelWithoutPosLinkOrForANewCardOpensNoTopUp()
        UiThread.Run(Sub()
            ' Not linked to the POS: only the contact message, no charge dialog.
            Dim opened = Dialogs(Sub() Raise(_main.OrderDateLabel, "OnClick"))
            Assert.Single(opened)
            Assert.Contains("포스(pos) 연결이 안되어있는 상태입니다", opened(0))

            ' Adding a card in the top-up dialog leads to the card application; left unfinished, a message follows.
            Bootstrap.Initializer.SecondCount = 1
            opened = Dialogs(Sub() Raise(_main.OrderDateLabel, "OnClick"),
                             Function(box)
                                 If box.GetType().Name <> "FRM_25_상점포인트_페이링_카드충전2025" Then Return False
                                 CType(box.Controls.Find("Btn_카드추가등록2", True).Single(), Button).PerformClick()
                                 Return True
                             End Function)
            Assert.Equal(3, opened.Count)
            Assert.Equal("FRM_25_상점포인트_페이링_카드충전2025", opened(0))
            Assert.Equal("Frm_25_상점카드충전_페이링_신청작성", opened(1))
            Assert.StartsWith("message: ", opened(2))
        End Sub)
    End Sub

    <Fact>
    Public Sub StoreBalanceOutsideTheVirtualAccountIsTheLatestRemainderRead()
        UiThread.Run(Sub()
            SessionState.내아이디 = "77"
            LoginSteps.Execute("INSERT INTO 업체잔액내역 (업체남은금액, 업체랜번호, 업체구분, 순번) VALUES ('40000', 77, 5120, '1'), ('52000', 77, 5120, '2'), ('99000', 78, 5120, '3')")

            _main.상점잔액보기(0, 0)

            Assert.Equal("52,000", _main.OrderDateLabel.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub RemittanceCheckIsStoredWithTheBankAmountAndNote()
        UiThread.Run(Sub()
            Dim box = Global.My.MyProject.Forms.Frm_송금확인_임시_20250912
            box.Show()
            box.HolderTextBox.Text = "국민은행"
            box.AmountInput.Text = "30000"
            box.MemoTextBox.Text = "월말 송금"
            box.PhoneTextBox.Text = "1234"

            Assert.Equal({"확인 완료"}, LoginSteps.Answered(Sub() box.SubmitButton.PerformClick()))
            Assert.Equal("30000 국민은행 월말 송금", Scalar("SELECT msg_subject || ' ' || msg_context || ' ' || user_info FROM SMS_TR WHERE msg_to = @p0", Title))
        End Sub)
    End Sub

    ' ---- payment statistics ----

    <Fact>
    Public Sub KovanTotalsOpenFromTheStatisticsTabAndTheScreenReturnsToOrders()
        UiThread.Run(Sub()
            Dim opened = Dialogs(Sub() Raise(_main.IntegratedManagerButton, "OnClick"))

            Assert.True(opened.Contains("Frm_KOvan통합관리"), String.Join(", ", opened))
            Assert.Equal(0, _main.MainTabs.SelectedIndex)
        End Sub)
    End Sub

    <Fact>
    Public Sub KovanQuarterSearchOfLastYearListsEveryTickedQuarterAndTheTotal()
        UiThread.Run(Sub()
            Dim year = CStr(Now.Year - 1)
            Dim listed As New List(Of String)
            Dialogs(Sub() Raise(_main.IntegratedManagerButton, "OnClick"),
                    Function(box)
                        Dim kovan = TryCast(box, Frm_KOvan통합관리)
                        If kovan Is Nothing Then Return False
                        kovan.YearComboBox.Text = year
                        For Each quarter In {kovan.Quarter1Check, kovan.Quarter2Check, kovan.Quarter3Check, kovan.Quarter4Check}
                            quarter.Checked = True
                        Next
                        kovan.WarningCheck.Checked = True
                        Try
                            kovan.QueryButton.PerformClick()
                        Catch ex As Exception
                            listed.Add("exception: " & ex.Message)
                        End Try
                        listed.AddRange(kovan.StatementGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
                        Return False
                    End Function)

            ' Every quarter of last year has ended, so each gets its row before the total.
            Assert.Equal({year & "년 1분기", year & "년 2분기", year & "년 3분기", year & "년 4분기", "총합계액"}, listed)
        End Sub)
    End Sub

    <Fact>
    Public Sub PastMonthPickedForTheDailyStatisticsGetsARowForEachOfItsDays()
        UiThread.Run(Sub()
            Dim month = Now.AddMonths(-1)
            ' The settlement read after the day rows cannot turn its month text into a date and stops the step there.
            Try
                _main.ProductComboBox.Text = month.ToString("yyyy-MM", CultureInfo.InvariantCulture)
            Catch ex As InvalidCastException
            End Try

            Dim days = Date.DaysInMonth(month.Year, month.Month)
            Assert.Equal(days, _main.ItemsGrid2.RowCount)
            Assert.Equal(month.ToString("yyyy-MM-", CultureInfo.InvariantCulture) & days, _main.ItemsGrid2.Rows(0).Cells(0).Value)
        End Sub)
    End Sub

    <Fact>
    Public Sub CardDailyStatisticsOfAPastMonthGetARowForEachOfItsDaysUnderTheTotal()
        UiThread.Run(Sub()
            ' The month's text takes the "01" of its first day. The card month step that a change of
            ' the box starts stops at its own date text, so the daily list is built here as its
            ' button does next.
            Try
                _main.CategoryBox.Text = "2025-02-"
            Catch ex As InvalidCastException
            End Try

            _main.일자별_카드사용_통계리스트()

            ' The 28 days of February 2025 below the total row.
            Assert.Equal(29, _main.SummaryGrid2.RowCount)
            Assert.Equal("전체", _main.SummaryGrid2.Rows(0).Cells(0).Value)
        End Sub)
    End Sub

    <Fact>
    Public Sub DayPickedInTheMonthlyStatisticsOpensThoughItsSummaryReadFails()
        UiThread.Run(Sub()
            ' The summary read fails here, so its grid is left without columns to format.
            _main.T일별월별통계내역화면보기("2025-02-15")

            Assert.Equal(0, _main.GetPaymentGrid2.ColumnCount)
        End Sub)
    End Sub

    <Fact>
    Public Sub ChargeHistoryOfAnotherKindThanDepositsReadsWithdrawalsAndFees()
        UiThread.Run(Sub()
            ' The card month step that a change of the box starts stops at its own date text.
            Try
                _main.customerComboBox2.Text = "2025년2"
            Catch ex As InvalidCastException
            End Try

            _main.상점_충전내역_보기_20180502(1)

            Assert.Equal({"STORE_ID", "출금금", "지웅관리비"}, _main.GetPaymentGrid().Columns.Cast(Of DataGridViewColumn)().Take(3).Select(Function(c) c.Name))
        End Sub)
    End Sub

    ' ---- notices ----

    <Fact>
    Public Sub TodaysNoticesOfTheStoreAreListedUnreadFirstAndAClickMarksOneRead()
        UiThread.Run(Sub()
            SessionState.gTALMETRA_Code = "TM"
            SessionState.UserId = "e5120u"
            Dim code = "TM\" & Title
            ' From 0 to 7 o'clock the list starts at the very end of the box's date, otherwise at its start.
            Dim at = Today() & If(Now.Hour <= 7, " 23:59:59.999", " 10:00:00")
            LoginSteps.Execute("INSERT INTO notice (u_id, u_date1, u_code, u_message, b_yn) VALUES ('agency', @p0, @p1, 'read one', 1), ('agency', @p0, @p1, 'new one', 0), ('agency', @p0, 'TM\9999', 'other store', 0), ('agency', @p2, @p1, 'yesterday', 0)",
                               at, code, Now.AddDays(-1).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & " 10:00:00")
            ' The notice window is the date the start-up put into these boxes.
            _main.PhoneTextBox.Text = Today()
            _main.AmountTextBox2.Text = Today()

            Dialogs(Sub() Raise(_main.IdleTimer, "OnTick"))

            Dim listed = _main.OrderGrid4.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("u_message").Value)).ToList()
            Assert.Equal({"new one", "read one"}, listed)
            Assert.Equal(Color.FromArgb(192, 255, 192), _main.OrderGrid4.Rows(0).Cells(0).Style.BackColor)
            Assert.Equal(Color.White, _main.OrderGrid4.Rows(1).Cells(0).Style.BackColor)

            ' The list sits on the notice tab, and a click on an unread notice marks it read.
            Assert.Same(_main.MainTabs.TabPages(2), _main.OrderGrid4.Parent)
            Dim marks = CInt(Scalar("SELECT COUNT(*) FROM T_상점 WHERE 상점코드 = @p0 AND 이름 = '공지확인'", Title))
            _main.OrderGrid4.CurrentCell = _main.OrderGrid4.Rows(0).Cells(0)
            Dialogs(Sub() Raise(_main.OrderGrid4, "OnClick"))
            Assert.Equal(marks + 1, CInt(Scalar("SELECT COUNT(*) FROM T_상점 WHERE 상점코드 = @p0 AND 이름 = '공지확인'", Title)))
            Assert.Equal(Color.White, _main.OrderGrid4.Rows(0).Cells(0).Style.BackColor)
        End Sub)
    End Sub

    <Fact>
    Public Sub NoticeBadgeShowsTheStoreNoticeMarksItReadAndCounts()
        UiThread.Run(Sub()
            SessionState.GBN_WebSmsSend = "G5120"
            LoginSteps.Execute("INSERT INTO tblSangpumConnectInfo (GUBUN, readgubun, senddate, memo) VALUES ('G5120', @p0, @p1, 'closing early today')", Title, Today() & " 09:00:00")
            LoginSteps.Execute("INSERT INTO OD_전화주문서 (처리상태명령) VALUES ('e5120')")
            Dim noticeRows = CStr(Scalar("SELECT COUNT(*) FROM OD_전화주문서"))
            Dim marks = CInt(Scalar("SELECT COUNT(*) FROM T_상점 WHERE 상점코드 = @p0 AND 이름 = '공지확인'", Title))
            _main.CodeMaskBox.Text = Today()
            ' No notice counted yet, so the badge reads the notice here instead of switching to the notice tab.
            GetType(frm_E상점주문지도포함_POS).GetField("_noticeCount", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(_main, 0)

            Dialogs(Sub() Raise(_main.lbl_공지사항온갯수, "OnClick"))

            Assert.Equal("closing early today", _main.NoticeTextBox.Text)
            Assert.Equal(marks + 1, CInt(Scalar("SELECT COUNT(*) FROM T_상점 WHERE 상점코드 = @p0 AND 이름 = '공지확인'", Title)))
            ' The count shown is the number of notice rows read.
            Assert.Equal(noticeRows, _main.lbl_공지사항온갯수.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub NoticeWriterOpensFromTheMenuForTheBranchOnly()
        UiThread.Run(Sub()
            Dim item = Global.My.MyProject.Forms.MDIMenu.대리점공지사항발송ToolStripMenuItem
            SessionState.AccessLevel = "대리점"
            Assert.Equal({"message: 접근 권한이 없습니다."}, Dialogs(Sub() item.PerformClick()))
            SessionState.AccessLevel = "지사"
            Assert.Equal({"frm_공지작성"}, Dialogs(Sub() item.PerformClick()))
        End Sub)
    End Sub

    Private Shared Function Scalar(sql As String, ParamArray values As Object()) As Object
        Using cn As New SqlClient.SqlConnection(LoginSteps.ConnectionString)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand(sql, cn)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Class

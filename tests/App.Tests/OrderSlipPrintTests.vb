Imports System.Data.SqlClient
Imports System.Reflection
Imports LANVOLOR
Imports Monitoring

''' <summary>
''' Placing an order, changing a slip, bundled calls and printing on the main order screen, each
''' started from the control its handler is wired to.
''' </summary>
<Collection("program")>
Public Class OrderSlipPrintTests
    Private Const Db As String = "Data Source=127.0.0.1,1433;User ID=sa;Password="

    ''' <summary>
    ''' Answers the modal windows the screen opens: message boxes are read and closed, a dialog of
    ''' the program gets the answer the test registered for its type, any other is closed.
    ''' </summary>
    Private NotInheritable Class Dialogs
        Implements IDisposable
        Public ReadOnly Messages As New List(Of String)
        Public ReadOnly Opened As New List(Of String)
        Private ReadOnly _answers As New Dictionary(Of Type, Action(Of Form))
        Private ReadOnly _timer As New Timer With {.Interval = 100}

        Public Sub New()
            AddHandler _timer.Tick, AddressOf OnTick
            _timer.Start()
        End Sub

        Public Sub Answer(Of T As Form)(action As Action(Of T))
            _answers(GetType(T)) = Sub(f) action(CType(f, T))
        End Sub

        Private Sub OnTick(sender As Object, e As EventArgs)
            For Each fm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                If Not fm.Visible Then Continue For
                If fm.GetType().Name = "MessageBoxForm" Then
                    Messages.Add(CStr(fm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fm)))
                    fm.Close()
                ElseIf _answers.ContainsKey(fm.GetType()) Then
                    Opened.Add(fm.GetType().Name)
                    Dim answer = _answers(fm.GetType())
                    _answers.Remove(fm.GetType())
                    answer(fm)
                ElseIf fm.Modal Then
                    Opened.Add(fm.GetType().Name)
                    fm.Close()
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
        End Sub
    End Class

    ''' <summary>Errors the screen's own events raised in the message loop (its Load among them).</summary>
    Private Shared ReadOnly LoopErrors As New List(Of Exception)

    Shared Sub New()
        AddHandler Application.ThreadException, Sub(s, e) LoopErrors.Add(e.Exception)
    End Sub

    ''' <summary>
    ''' The order screen as the login shows it: a new default instance. Its start-up is tested
    ''' elsewhere; an error it raises is kept with the others, and the screen is used as shown.
    ''' </summary>
    Private Shared Function Screen() As frm_E상점주문지도포함_POS
        Global.My.MyProject.Forms.frm_E상점주문지도포함_POS = Nothing
        Dim f = Global.My.MyProject.Forms.frm_E상점주문지도포함_POS
        Try
            f.Show()
        Catch ex As Exception
            LoopErrors.Add(ex)
        End Try
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Raises a control's event the way a user's action does (OnClick, OnCellMouseUp …).</summary>
    Private Shared Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    Private Shared Function Sql(text As String, ParamArray values As Object()) As Object
        Using cn As New SqlConnection(Db), cmd As New SqlCommand(text, cn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Today's slip list as the screen shows it after loading (its SQL is hidden, so the test
    ''' binds the rows): the refresh that follows every slip change works on these columns.
    ''' </summary>
    Private Shared Sub TodaysList(f As frm_E상점주문지도포함_POS)
        Dim t As New DataTable
        For Each c In {"번호", "상태", "시간", "지연", "자동접수"}
            t.Columns.Add(c)
        Next
        f.OrderListGrid.DataSource = t
        Application.DoEvents()
    End Sub

    ''' <summary>A right click on a slip row of the order grid, as the slip list binds it.</summary>
    Private Shared Sub RightClickSlip(f As frm_E상점주문지도포함_POS, slipNo As Long, price As String)
        Dim t As New DataTable
        For Each c In {"접수_주문번호", "접수_상점번호", "접수_품목", "접수_주소1", "접수_주소2", "접수_POS_마커번지수", "POS_출발지순번",
                       "접수_화물관리번호", "접수_운송장틀자동발행", "최종상태", "reqbetaserverip", "Call_Number", "Bill_Price"}
            t.Columns.Add(c)
        Next
        t.Rows.Add(slipNo, "", "", "", "", "", "", "", "", "", "", slipNo, price)
        f.OrderListGrid.DataSource = t
        Application.DoEvents()
        f.OrderListGrid.CurrentCell = f.OrderListGrid.Rows(0).Cells(0)
        Raise(f.OrderListGrid, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
        f.GetGridMenu().Close()
    End Sub

    ' The call button with a prepaid amount asks the card amount; only a confirmed amount
    ' starts the slip save, which takes the request memo the fare step builds and runs until the
    ' store-type check that the hidden column names of 상점정보 stop.
    <Fact>
    Public Sub OrderButtonSavesTheSlipOnlyAfterTheCardAmountIsConfirmed()
        UiThread.Run(Sub()
            Using d As New Dialogs
                Dim f = Screen()
                SessionState.Title = "test-지사"
                SessionState.ContractType = "test-상점"
                SessionState.IsVoucherEnabled = True
                Bootstrap.Initializer.SecondCount = 1
                Sql("insert into 상점정보 (지사, 상호, 결제방식_선불후불) values (@p0, @p1, '후불')", SessionState.Title, SessionState.ContractType)

                For Each confirmed As Boolean In {False, True}
                    ' The screen's start and its reset after a save start its one-second timer; from
                    ' 08:10 on, a tick inside the amount dialog shows a box that no answer reaches.
                    f.RefreshTimer5.Stop()
                    d.Messages.Clear()
                    f.GetSearchBox2().Text = "12000"
                    Dim cutBackEnabled As Boolean = True
                    d.Answer(Of frm_카드결제금액입력)(Sub(w)
                                                     ' An amount cut back to 100 or less counts as not entered.
                                                     w.AmountInput.Text = "15000"
                                                     w.AmountInput.Text = "100"
                                                     cutBackEnabled = w.ConfirmButton.Enabled
                                                     w.AmountInput.Text = "15000"
                                                     If confirmed Then w.ConfirmButton.PerformClick() Else w.CancelButton.PerformClick()
                                                 End Sub)
                    Raise(f.SubmitButton, "OnClick", EventArgs.Empty)

                    Assert.Contains("frm_카드결제금액입력", d.Opened)
                    Assert.False(cutBackEnabled)
                    Assert.Equal(confirmed, d.Messages.Contains("상점 성격 정보 읽기에 실패하였습니다. 관리자에게 문의하십시요."))
                    If confirmed Then Assert.Equal(15000L, SessionState.CardPayAmount)
                Next
            End Using
        End Sub)
    End Sub

    ' 요금변경 on a slip's menu opens the amount dialog and writes the new price, with the
    ' change noted in the slip's state.
    <Fact>
    Public Sub ChangingTheAmountFromTheSlipMenuUpdatesTheSlip()
        UiThread.Run(Sub()
            Using d As New Dialogs
                Dim f = Screen()
                Sql("insert into Call_Slip (Bill_Price, Call_State, Call_Number) values ('12,000', '접수', 7701)")
                TodaysList(f)
                RightClickSlip(f, 7701, "12,000")
                d.Answer(Of frm_카드결제요청금액변경_201512)(Sub(w)
                                                           w.txt변경금액.Text = "15000"
                                                           w.btn확인.PerformClick()
                                                       End Sub)
                Raise(f.saveMenuItem, "OnClick", EventArgs.Empty)

                Assert.Equal("15000|접수(12000颺15000)", Sql("select Bill_Price + '|' + Call_State from Call_Slip where Call_Number = 7701"))
            End Using
        End Sub)
    End Sub

    ' 추가요금 on a slip's menu adds the fee chosen in Frm_배달요금_추가 to that slip.
    <Fact>
    Public Sub AddingADeliveryFeeFromTheSlipMenuChargesTheSlip()
        UiThread.Run(Sub()
            Using d As New Dialogs
                Dim f = Screen()
                TodaysList(f)
                Dim slip = CLng(Sql("insert into TERMINAL_TIME_ (DK_report_Number, Bank_code) values ('0', 0); select max(Number_) from TERMINAL_TIME_"))
                RightClickSlip(f, slip, "0")
                d.Answer(Of Frm_배달요금_추가)(Sub(w)
                                              w.PlusThousandButton.PerformClick()
                                              w.PlusFiveHundredButton.PerformClick()
                                              w.ConfirmButton.PerformClick()
                                          End Sub)
                Raise(f.FifthMenuItem, "OnClick", EventArgs.Empty)

                Assert.Equal("1500|1500", Sql("select cast(Bank_code as nvarchar) + '|' + DK_report_Number from TERMINAL_TIME_ where Number_ = @p0", slip))
            End Using
        End Sub)
    End Sub

    ' The bundle check needs at least two delivery calls; the hide button closes the panel.
    <Fact>
    Public Sub BundleNeedsTwoDeliveryCallsAndItsPanelCloses()
        UiThread.Run(Sub()
            Using d As New Dialogs
                Dim f = Screen()
                Raise(f.BundleCallCheckBox, "OnClick", EventArgs.Empty)
                Assert.Equal({"배달상태상황에서 멈춤콜, 배달콜, 주문중, 완료만 선택 할수 잇습니다."}, d.Messages)

                f.GetBottomPanel().Visible = True
                Raise(f.hideOverlayButton, "OnClick", EventArgs.Empty)
                Assert.False(f.GetBottomPanel().Visible)
            End Using
        End Sub)
    End Sub

    ' The test print of each printer slot sends an ESC/POS job to the USB printer named in
    ' that slot's own boxes.
    <Fact>
    Public Sub UsbTestPrintSendsAnEscPosJobToThatSlotsPrinter()
        UiThread.Run(Sub()
            Dim file = IO.Path.GetTempFileName()
            Environment.SetEnvironmentVariable("USB_PRINTER_RAW_PATH", file)
            Try
                Using d As New Dialogs
                    Dim f = Screen()
                    f.GetProductComboBox2().Text = "USB 프린트"
                    f.GetPaymentComboBox().Text = "영수증프린터"
                    f.GetRegionComboBox().Text = "USB 프린트"
                    f.GetCategoryComboBox().Text = "주방프린터"
                    Raise(f.PrintButton, "OnClick", EventArgs.Empty)
                    Raise(f.CloseButton4, "OnClick", EventArgs.Empty)
                End Using
                ' The job is in code page 949, the Korean receipt printer's.
                Dim job = Text.Encoding.GetEncoding(949).GetString(IO.File.ReadAllBytes(file))
                Assert.StartsWith(Chr(27) & "@", job)
                Assert.Contains("USB 프린트" & vbCrLf & "영수증프린터" & vbCrLf, job)
                Assert.Contains("USB 프린트" & vbCrLf & "주방프린터" & vbCrLf, job)
                Assert.EndsWith(Chr(27) & "d" & Chr(14), job)
            Finally
                Environment.SetEnvironmentVariable("USB_PRINTER_RAW_PATH", Nothing)
                IO.File.Delete(file)
            End Try
        End Sub)
    End Sub

    ' Turning the receipt printer slot on shows that slot's boxes with their test-print button.
    <Fact>
    Public Sub ReceiptPrinterSlotShowsItsTestPrintButton()
        UiThread.Run(Sub()
            Using d As New Dialogs
                Dim f = Screen()
                Dim page As Control = f.GetDetailPanel2()
                Do Until TypeOf page Is TabPage
                    page = page.Parent
                Loop
                CType(page.Parent, TabControl).SelectedTab = CType(page, TabPage)
                ' Saved as off, the start-up hides the slot's panel; its switch stays in reach.
                Monitoring.SessionState.i_기존저장된_고객콜번호 = 0
                f.나머지_세팅_자료읽어오기()
                Application.DoEvents()
                Assert.True(f.GetCreditRadioButton().Visible)
                f.GetCreditRadioButton().Checked = True
                Application.DoEvents()
                Assert.True(f.PrintButton.Visible)
            End Using
        End Sub)
    End Sub

    ' A serial test print on a port the system does not have says so and sends nothing.
    <Fact>
    Public Sub SerialTestPrintOnAMissingPortSaysSo()
        UiThread.Run(Sub()
            Using d As New Dialogs
                Dim f = Screen()
                f.GetProductComboBox2().Text = "/dev/test-no-port"
                f.GetPaymentComboBox().Text = "9600"
                Raise(f.PrintButton, "OnClick", EventArgs.Empty)
                Assert.Single(d.Messages)
                Assert.StartsWith("현재 시스템이 인식하고 있는 COM포트번호가 아닙니다.", d.Messages(0))
                Assert.False(f.GetScalePort().IsOpen)
            End Using
        End Sub)
    End Sub

    ' Switching the receipt printer on stores its port in Table_main and writes the six
    ' printer fields, in order, to the settings file.
    <Fact>
    Public Sub ReceiptPrinterChoiceIsStoredInTableMainAndTheSettingsFile()
        UiThread.Run(Sub()
            Using d As New Dialogs
                Dim f = Screen()
                SessionState.Title = "test-프린트"
                SessionState.strCallType = "영수증"
                Sql("insert into Table_main (P_Data, p_subumu, p_main, p_name) values ('', @p0, 'something', @p1)", SessionState.Title, SessionState.strCallType)
                f.나머지_세팅_자료읽어오기()
                f.GetChequeRadioButton().Checked = True
                f.GetFirstRadioButton().Checked = False
                f.GetProductComboBox2().Text = "COM3"
                f.GetPaymentComboBox().Text = "19200"
                f.GetCreditRadioButton().Checked = True

                Assert.Equal("COM3", Sql("select P_Data from Table_main where p_subumu = @p0", SessionState.Title))
                Dim settings = IO.File.ReadAllText(IO.Path.Combine(Global.My.MyProject.Application.Info.DirectoryPath, "Default_RCPT_KICH_Print.Txt"))
                Assert.StartsWith("1,""COM3"",""19200"",0,", settings)
            End Using
        End Sub)
    End Sub
End Class

Imports System.IO
Imports System.Reflection
Imports LANVOLOR

''' <summary>
''' The main order screen as the login opens it: its default instance, shown. Message boxes the
''' screen raises (the hidden strings make most of its queries fail) are answered by a timer, and
''' an exception that leaves Show through the screen's own handlers is kept for the test to see.
''' </summary>
Friend NotInheritable Class OrderScreen
    Implements IDisposable

    ' The program's own folder (My.Application.Info.DirectoryPath inside the program).
    Public Shared ReadOnly AppFolder As String = Path.GetDirectoryName(GetType(frm_E상점주문지도포함_POS).Assembly.Location)
    Public ReadOnly Form As frm_E상점주문지도포함_POS
    Public ReadOnly Dialogs As New List(Of String)
    Public ShowError As Exception
    ' Exceptions the screen's handlers let escape to the message loop (with no handler there, Mono
    ' asks the user and may quit the application).
    Public ReadOnly ThreadErrors As New List(Of Exception)
    Public Answer As DialogResult = DialogResult.Yes
    Private ReadOnly _answerer As New Timer With {.Interval = 200}

    Public Sub New()
        Monitoring.SessionState.Title = "9001"
        Monitoring.SessionState.StoreCode = "S9001"
        Monitoring.SessionState.BranchCode = "B1"
        Monitoring.SessionState.내아이디 = "1"
        Monitoring.SessionState.Description = ""
        Monitoring.SessionState.bFMS_ClearDone = False
        AddHandler _answerer.Tick, AddressOf AnswerDialogs
        AddHandler Application.ThreadException, AddressOf OnThreadError
        _answerer.Start()
        Global.My.MyProject.Forms.frm_E상점주문지도포함_POS = Nothing
        Form = Global.My.MyProject.Forms.frm_E상점주문지도포함_POS
        Try
            Form.Show()
        Catch ex As Exception
            ShowError = ex
        End Try
        ' Xvfb has no window manager, so nothing activates the window: raise Activated as a
        ' desktop would.
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, {EventArgs.Empty})
        ' Its start starts the one-second timer again, whose ticks from 08:10 on write the settings
        ' (see the README); no test here is of that tick.
        Form.RefreshTimer5.Stop()
        Pump(Function() Not Form.loadWorker.IsBusy AndAlso Not Form.saveWorker.IsBusy)
    End Sub

    Private Sub OnThreadError(sender As Object, e As Threading.ThreadExceptionEventArgs)
        ThreadErrors.Add(e.Exception)
    End Sub

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.GetType().Name.Contains("MessageBox") Then Continue For
            Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dialogs.Add(f.Text & "|" & If(text Is Nothing, "", CStr(text.GetValue(f))))
            ' A box with only OK (MsgBox's default) keeps itself open for any other answer.
            Dim buttons = f.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance)
            f.DialogResult = If(buttons IsNot Nothing AndAlso CType(buttons.GetValue(f), MessageBoxButtons) = MessageBoxButtons.OK, DialogResult.OK, Answer)
        Next
    End Sub

    Public Shared Sub Pump(done As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim until = Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop Until done() OrElse Now > until
        Application.DoEvents()
    End Sub

    Public Shared Sub Tick(timer As Timer)
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})
    End Sub

    Public Function Field(Of T)(name As String) As T
        Return CType(GetType(frm_E상점주문지도포함_POS).GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static).GetValue(Form), T)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Form.IsDisposed Then
            Monitoring.SessionState.bFMS_ClearDone = True
            Form.Close()
            Pump(Function() Form.IsDisposed, 5)
            Monitoring.SessionState.bFMS_ClearDone = False
        End If
        _answerer.Dispose()
        RemoveHandler Application.ThreadException, AddressOf OnThreadError
    End Sub
End Class

<Collection("program")>
Public Class StartupTests
    ' The login's Show of the default instance runs Load (start-up sequence, clock and business
    ' hours), starts both background workers and their progress steps, and Shown.
    <Fact>
    Public Sub ShowRunsTheStartupSequenceAndItsWorkers()
        UiThread.Run(Sub()
            Monitoring.SessionState.NewCheckFlag = 1
            Monitoring.SessionState.GridHeightSetting = 50
            Monitoring.SessionState.PosLinkMode = 3
            Monitoring.SessionState.PosNumber = 1000
            Monitoring.SessionState.SettlementMode = 1
            Monitoring.SessionState.LoadTimeLog = ""
            frm_E상점주문지도포함_POS.dbg_주소직접검색2019_2020 = Nothing
            Using screen As New OrderScreen()
                Assert.True(screen.Form.Visible)
                Assert.Equal(0, Monitoring.SessionState.NewCheckFlag)
                ' The surcharge lookup's query and its stored value are both hidden (""), so they match
                ' and the POS fee is raised by 10 %.
                Assert.Equal(1100, screen.Field(Of Integer)("ExtraFee"))
                Assert.Equal(300, Monitoring.SessionState.GridHeightSetting)
                ' saveWorker's DoWork stamps each stage; loadWorker's progress step 1 takes the address grid.
                Assert.NotEqual("", Monitoring.SessionState.LoadTimeLog)
                Assert.Same(screen.Form.GetDataGridView1(), frm_E상점주문지도포함_POS.dbg_주소직접검색2019_2020)
                ' Load also reads the server clock and shows the business-hours state in the title.
                Assert.Contains(Monitoring.SessionState.Title, screen.Form.Text)
            End Using
        End Sub)
    End Sub
End Class

<Collection("program")>
Public Class OrderListTests
    ' A search check box saves the five search conditions to their file and reloads the list
    ' with the condition it stands for: the list is rebuilt from the order query, which its hidden
    ' WHERE keeps from answering, so rows shown before are gone.
    <Fact>
    Public Sub SearchCheckBoxIsSavedAndNarrowsTheOrderSearch()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim box = screen.Form.Main_CheckBox01
                box.Checked = False
                screen.Form.OrderListGrid.RowCount = 2
                GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
                Assert.True(box.Checked)
                Dim saved = File.ReadAllText(Path.Combine(OrderScreen.AppFolder, "311_E_SearchCONDIISON"))
                Assert.StartsWith("#TRUE#,#FALSE#", saved)
                Assert.Contains("V.c_regi2016", screen.Field(Of String)("_searchConditions"))
                Assert.Equal(1, screen.Field(Of Integer)("_orderMode"))
                Assert.Equal(0, screen.Form.OrderListGrid.RowCount)

                box.Checked = False
                screen.Form.전표_검색조건_변경_불러오기_170905()
                Assert.True(box.Checked)
            End Using
        End Sub)
    End Sub

    ' Two source boxes checked give both conditions, joined by Or.
    <Fact>
    Public Sub TwoSearchCheckBoxesJoinTheirConditionsWithOr()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                screen.Form.Main_CheckBox01.Checked = True
                screen.Form.Main_CheckBox02.Checked = False
                screen.Form.Main_CheckBox03.Checked = False
                screen.Form.Main_CheckBox04.Checked = False
                GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(screen.Form.Main_CheckBox02, {EventArgs.Empty})
                Assert.Equal(" V.c_regi2016 = 'OPERATOR' Or   V.c_regi2016 = 'CALLCENTER'", screen.Field(Of String)("_searchConditions"))
            End Using
        End Sub)
    End Sub

    ' The widths of today's list are written to the file that the next start reads them from.
    <Fact>
    Public Sub WidenedColumnIsReadBackAtTheNextStart()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                screen.Form.dbg_E_Todayact.Columns(0).Width = 157
            End Using
            Using other As New frm_E상점주문지도포함_POS()
                other.GridSize읽어오기()
                Dim widths = CType(GetType(frm_E상점주문지도포함_POS).GetField("_columnWidths2", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(other), Integer())
                Assert.Equal(157, widths(0))
            End Using
        End Sub)
    End Sub
End Class

<Collection("program")>
Public Class StoreStatusTests
    ' The status refresh tick reads the store's row: P_State 1 takes the store out of use.
    <Fact>
    Public Sub StatusTickReadsTheStoreState()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                LoginSteps.Execute("DELETE FROM Store WHERE Store_no = @p0", "9001")
                LoginSteps.Execute("INSERT INTO Store (Store_no, Store_Code, P_State, JijumNo) VALUES (@p0, @p1, @p2, @p3)", "9001", "S9001", "1", "77")
                OrderScreen.Tick(screen.Form.GetAnimationTimer())
                Assert.False(Monitoring.SessionState.StoreEnabled)
                Assert.Equal("77", Monitoring.SessionState.BranchNo)
                Assert.True(screen.Form.GetAnimationTimer().Enabled)

                LoginSteps.Execute("UPDATE Store SET P_State = @p1 WHERE Store_no = @p0", "9001", "0")
                OrderScreen.Tick(screen.Form.GetAnimationTimer())
                Assert.True(Monitoring.SessionState.StoreEnabled)
            End Using
        End Sub)
    End Sub

    ' Load reads the branch's business hours; with no row the title tells the store is outside them.
    <Fact>
    Public Sub LoadShowsTheBusinessHoursOfTheBranch()
        UiThread.Run(Sub()
            LoginSteps.Execute("DELETE FROM TB_지점정보 WHERE 국세청사업자등록번호 = @p0", "9001")
            Using screen As New OrderScreen()
                Assert.StartsWith("영업시간 외: ", screen.Form.Text)
            End Using
            LoginSteps.Execute("INSERT INTO TB_지점정보 (국세청사업자등록번호, Nint_영업시간_사용, Nint_영업시작_시간, Nint_영업시작_분, Nint_영업마감_시간, Nint_영업마감_분) VALUES (@p0, '1', '9', '30', '21', '5')", "9001")
            Try
                Using screen As New OrderScreen()
                    Assert.StartsWith("평일 영업시간:09:30 ~ 21:05", screen.Form.Text)
                End Using
            Finally
                ' The other screens of store 9001 open without business hours.
                LoginSteps.Execute("DELETE FROM TB_지점정보 WHERE 국세청사업자등록번호 = @p0", "9001")
            End Try
        End Sub)
    End Sub
End Class

<Collection("program")>
Public Class LogoutTests
    Private Shared ReadOnly Samsu As String = Path.Combine(OrderScreen.AppFolder, "samsu.mdb")

    ' Closing asks to log out; Yes removes the local data file, sends the logout record and
    ' closes the screen and its capture.
    <Fact>
    Public Sub ClosingWithYesLogsOut()
        UiThread.Run(Sub()
            File.WriteAllText(Samsu, "")
            Using screen As New OrderScreen()
                screen.Form.Close()
                OrderScreen.Pump(Function() screen.Form.IsDisposed)
                Assert.True(screen.Form.IsDisposed)
                Assert.False(File.Exists(Samsu))
                ' The logout record's statement is hidden; its values are what reach the server.
                Assert.Contains(screen.Dialogs, Function(d) d.Contains("9001B1"))
            End Using
        End Sub)
    End Sub

    ' No keeps the screen open and the data file in place.
    <Fact>
    Public Sub ClosingWithNoKeepsTheScreen()
        UiThread.Run(Sub()
            File.WriteAllText(Samsu, "")
            Using screen As New OrderScreen()
                screen.Answer = DialogResult.No
                screen.Dialogs.Clear()
                screen.Form.Close()
                OrderScreen.Pump(Function() screen.Dialogs.Count > 0, 5)
                Assert.Contains("로그아웃|로그아웃 하시겠습니까?", screen.Dialogs)
                Assert.True(screen.Form.Visible)
                Assert.True(File.Exists(Samsu))
                screen.Answer = DialogResult.Yes
            End Using
        End Sub)
    End Sub
End Class

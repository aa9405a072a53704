Imports LANVOLOR
Imports Monitoring

''' <summary>
''' Login, the MDI menu by access level and the settings screen, through the forms'
''' own code against the SQL Server stand-in, with the rules they rest on.
''' </summary>
<Collection("program")>
Public Class LoginTests
    Implements IDisposable

    ''' <summary>
    ''' The main screen a login leaves is disposed, so that its timers, whose ticks show boxes from
    ''' 08:10 on (see the README), stand in no later test's list of boxes.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        UiThread.Run(Sub() Global.My.MyProject.Forms.frm_E상점주문지도포함_POS = Nothing)
    End Sub

    <Fact>
    Public Sub RightPasswordShowsTheMainScreenOfTheStore()
        UiThread.Run(Sub()
            Dim main = LoginSteps.LogIn("L상점", "L01", "L01암호")

            Assert.True(main.Visible)
            Assert.Equal("L상점", SessionState.Title)
        End Sub)
    End Sub

    <Fact>
    Public Sub TheSettingsWriteErrorBoxAtTheLoginShowsTheServerErrorWithoutAStrayNumber()
        UiThread.Run(Sub()
            LoginSteps.InsertStore("520", "5201", "5201pw")
            Global.My.MyProject.Forms.frm_E상점주문지도포함_POS = Nothing
            Dim login = LoginSteps.OpenLogin()
            Dim shown = LoginSteps.Answered(Sub() LoginSteps.Confirm(login, "5201", "5201pw"))

            ' The settings write (SettingsLoader.SaveEntry) fails on the stand-in and shows the
            ' server's error; its box style (16, critical) is no part of the text.
            Dim saveError = shown.Where(Function(t) t.Contains("'520'")).ToList()
            Assert.NotEmpty(saveError)
            Assert.All(saveError, Sub(t) Assert.False(t.EndsWith("16"), t))
        End Sub)
    End Sub

    <Fact>
    Public Sub WrongPasswordsGiveTheFailureMessageTheFourthAWarningAndTheNextTryStillLogsIn()
        UiThread.Run(Sub()
            LoginSteps.InsertStore("W상점", "W01", "")
            LoginSteps.InsertStore("V상점", "V01", "V01암호")
            Global.My.MyProject.Forms.frm_E상점주문지도포함_POS = Nothing
            Dim login = LoginSteps.OpenLogin()
            Const Failure As String = "접속 코드 혹은 암호가 맞지않습니다"

            ' An empty password never logs in, not even for a store whose password is empty.
            Assert.Equal({Failure}, LoginSteps.Answered(Sub() LoginSteps.Confirm(login, "W01", "")))
            Assert.Equal({Failure}, LoginSteps.Answered(Sub() LoginSteps.Confirm(login, "V01", "V01틀림")))
            Assert.Equal({Failure}, LoginSteps.Answered(Sub() LoginSteps.Confirm(login, "V01", "V01틀림")))
            Assert.Equal({"현재 Server DB에 잘못된 접근이 시도되었습니다.", Failure}, LoginSteps.Answered(Sub() LoginSteps.Confirm(login, "V01", "V01틀림")))
            Assert.Equal("", login.PasswordTextBox.Text)
            Assert.True(login.ConfirmButton.Enabled)

            LoginSteps.Answered(Sub() LoginSteps.Confirm(login, "V01", "V01암호"))
            Assert.True(Global.My.MyProject.Forms.frm_E상점주문지도포함_POS.Visible)
            Assert.Equal("V상점", SessionState.Title)
        End Sub)
    End Sub

    <Fact>
    Public Sub MdiMenuShowsTheMenusOfTheAccessLevelTheStoreRowGives()
        UiThread.Run(Sub()
            LoginSteps.InsertStore("M상점", "M01", "M01암호", "대리점")
            Dim found As String = ""
            DataAccess.SettingsLoader.LoadSettings(found, "M01", "M01암호")
            ' Checked before the menu opens: its Load ends the program at a level it does not know.
            Assert.Equal("대리점", SessionState.AccessLevel)
            Dim shown As Boolean, levelMenu, userMenu As Boolean
            InMenu(Sub(menu)
                       shown = menu.Visible
                       levelMenu = menu.ToolStripMenuItem1.Available
                       userMenu = menu.사용자권한설정ToolStripMenuItem.Available
                   End Sub)

            Assert.Equal("M01암호", found)
            Assert.True(shown)
            Assert.True(levelMenu)
            Assert.False(userMenu)
        End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSavedFromTheMenuAreReadWhenTheScreenOpensAgain()
        UiThread.Run(Sub()
            Dim userName = ""
            SessionState.AccessLevel = "대리점"
            InMenu(Sub(menu)
                       InSettings(menu, Sub(f)
                                            f.UserNameBox.Text = "S설정사용자"
                                            f.PasswordBox.Text = "설정암호"
                                            Raise(f.SavePanel, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                        End Sub)
                       Global.My.MyProject.Forms.frm_환경설정 = Nothing
                       InSettings(menu, Sub(f)
                                            userName = f.UserNameBox.Text
                                            Raise(f.CancelPanel, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                        End Sub)
                   End Sub)

            Assert.Equal("S설정사용자", userName)
        End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAreNotSavedWithoutTheSettingsPassword()
        UiThread.Run(Sub()
            Dim before = SessionState.UserName
            Dim shown As List(Of String) = Nothing
            SessionState.AccessLevel = "대리점"
            InMenu(Sub(menu)
                       shown = InSettings(menu, Sub(f)
                                                    f.UserNameBox.Text = before & "X"
                                                    f.PasswordBox.Text = ""
                                                    Raise(f.SavePanel, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                                    Raise(f.CancelPanel, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                                End Sub)
                   End Sub)

            Assert.Equal({"환경설정 암호는 필수 입력입니다."}, shown)
            Assert.Equal(before, SessionState.UserName)
        End Sub)
    End Sub

    <Fact>
    Public Sub GoodLoginClosesTheLoginEvenWhenAMainScreenTimerFailsBehindItsMessageBox()
        UiThread.Run(Sub()
            LoginSteps.InsertStore("400", "4001", "4001pw")
            Global.My.MyProject.Forms.frm_E상점주문지도포함_POS = Nothing
            Dim login = LoginSteps.OpenLogin()
            ' The main screen's next tick refreshes the call counts, which fails here (their SQL is
            ' hidden); the login's first message box stays open 1.5 s, so that tick comes behind it.
            Dim main = Global.My.MyProject.Forms.frm_E상점주문지도포함_POS
            main.GetType().GetField("_refreshTickCounter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(main, 20)
            Dim first As Form = Nothing, shownAt As Date
            Dim closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                            If first Is Nothing Then first = box : shownAt = Now
                                            If box IsNot first OrElse Now - shownAt > TimeSpan.FromSeconds(1.5) Then box.Close()
                                        Next
                                    End Sub
            Dim failed As Threading.ThreadExceptionEventHandler = Sub(s, e)
                                                                  End Sub
            AddHandler Application.ThreadException, failed
            closer.Start()
            Try
                LoginSteps.Confirm(login, "4001", "4001pw")
            Finally
                closer.Dispose()
                RemoveHandler Application.ThreadException, failed
            End Try

            Assert.True(login.IsDisposed)
            Assert.True(main.Visible)
        End Sub)
    End Sub

    ''' <summary>Shows the MDI menu as the login does, and disposes it afterwards.</summary>
    Private Shared Sub InMenu(action As Action(Of MDIMenu))
        Dim menu = Global.My.MyProject.Forms.MDIMenu
        Try
            LoginSteps.Answered(Sub() menu.Show())
            action(menu)
        Finally
            ' Disposed, not closed: closing the menu ends the program.
            Global.My.MyProject.Forms.MDIMenu = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Clicks the menu's settings item and acts on the settings screen it opens; message boxes on
    ''' the way are closed and their texts returned.
    ''' </summary>
    Private Shared Function InSettings(menu As MDIMenu, act As Action(Of frm_환경설정)) As List(Of String)
        Dim shown As New List(Of String)
        Dim acted = False
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                       Dim settings = TryCast(box, frm_환경설정)
                                       If settings Is Nothing Then
                                           shown.Add(LoginSteps.BoxText(box))
                                           box.Close()
                                       ElseIf Not acted Then
                                           acted = True
                                           ' After this tick, so the timer can close the boxes the action opens.
                                           settings.BeginInvoke(New Action(Sub() act(settings)))
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            menu.환경설정ToolStripMenuItem.PerformClick()
        Finally
            timer.Dispose()
        End Try
        Return shown
    End Function

    Private Shared Sub Raise(target As Control, onEvent As String, e As EventArgs)
        GetType(Control).GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub
End Class

Imports System.Reflection
Imports LANVOLOR

''' <summary>
''' The order screen's store statistics button, its order-list refresh timer (Timer1) with the
''' one-shot timer that refresh restarts (RefreshTimer4), and the marquee timer that the hover
''' label of the marquee panel starts, used the way the user or the screen uses them.
''' </summary>
<Collection("program")>
Public Class StatisticsTimersTests

    ''' <summary>Raises a control's or a timer's protected event method, as the user or the timer does.</summary>
    Private Shared Sub Raise(target As Object, method As String)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub StatisticsButtonShowsTheStoreTotals()
        UiThread.Run(Sub()
            Dim main = LoginSteps.LogIn("5131", "e5131", "e5131pw")

            LoginSteps.Answered(Sub() Raise(main.StatisticsButton, "OnClick"))

            ' The store's totals for the chosen dates (no order, so nothing) in their labels.
            Assert.Equal({"0", "0", "0", "0", "0", "0"},
                         {main.TaxLabel2.Text, main.DiscountLabel.Text, main.SubtotalLabel.Text, main.SummaryLabel.Text, main.DateLabel3.Text, main.TotalLabel7.Text})
        End Sub)
    End Sub

    <Fact>
    Public Sub OrderListRefreshRestartsTheOneShotCallCheckTimer()
        UiThread.Run(Sub()
            Dim main = LoginSteps.LogIn("5132", "e5132", "e5132pw")
            ' The first tick finds the store changed and rereads the list, which stops at a date
            ' built of hidden strings (called straight here: a timer whose tick failed ticks no more).
            Try
                main.GetType().GetMethod("Timer1_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {main.Timer1, EventArgs.Empty})
            Catch ex As TargetInvocationException
            End Try

            Raise(main.Timer1, "OnTick")
            Assert.True(main.RefreshTimer4.Enabled)

            ' Its tick checks the received calls (none here) and stops it.
            OrderScreen.Pump(Function() Not main.RefreshTimer4.Enabled, 3)
            Assert.False(main.RefreshTimer4.Enabled)
        End Sub)
    End Sub

    <Fact>
    Public Sub LeavingTheHoverLabelStartsTheMarqueeWhoseTickFoldsItsPanel()
        UiThread.Run(Sub()
            Dim main = LoginSteps.LogIn("5133", "e5133", "e5133pw")
            ' The tab's own start stops at the card statistics' date, built of hidden strings.
            Try
                LoginSteps.Answered(Sub() main.MainTabs.SelectedIndex = 5)
            Catch ex As InvalidCastException
            End Try

            Raise(main.ToolbarPanel, "OnMouseEnter")
            Assert.True(main.HoverLabel.Visible)

            Raise(main.HoverLabel, "OnMouseLeave")
            Assert.Equal(119, main.SummaryPanel5.Width)
            OrderScreen.Pump(Function() main.SummaryPanel5.Width = 118, 3)

            Assert.Equal(118, main.SummaryPanel5.Width)
            Assert.False(main.HoverLabel.Visible)
            Assert.True(main.ToolbarPanel.Visible)
        End Sub)
    End Sub
End Class

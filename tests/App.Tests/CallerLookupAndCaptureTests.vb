Imports System.Reflection
Imports LANVOLOR
Imports Monitoring

''' <summary>
''' The caller lookup by phone and the hand-on of captured order text, on the main
''' order screen as the login shows it.
''' </summary>
<Collection("program")>
Public Class CallerLookupAndCaptureTests

    Private Shared Sub Raise(target As Object, onEvent As String, e As EventArgs)
        target.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
        OrderScreen.Pump(Function() False, 1)
    End Sub

    ' A number typed on the order tab is looked up among the store's saved customers; a match
    ' prepares the order as an existing customer's.
    <Fact>
    Public Sub PhoneTypedOnTheOrderTabFindsTheCustomerSavedWithIt()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim f = screen.Form
                LoginSteps.Execute("INSERT INTO tCustomerComm (CM_Title, CM_생성일, CM_MainTitle, CM_전화번호, CM_차량번호) VALUES (@p0, '2026-01-02', '라온상회', '서울 중구 세종대로 110', '010-4000-5001')", SessionState.Title)
                f.MainTabs.SelectedIndex = 0
                f.SubTabs.SelectedIndex = 0
                f.PhoneInput.Text = "010-4000-5001"
                Raise(f.PhoneInput, "OnKeyPress", New KeyPressEventArgs(ControlChars.Cr))

                Assert.Equal(1, f.DiscountGrid.RowCount)
                Assert.Equal("라온상회", f.DiscountGrid.Rows(0).Cells("CUST_CO").Value)
                Assert.Equal(Color.FromArgb(166, 166, 166), f.BorderPanel.BackColor)
            End Using
        End Sub)
    End Sub

    ' Captured text waits until the serial port is chosen; then the print check hands it on.
    <Fact>
    Public Sub CapturedTextIsHandedOnOnceTheSerialPortIsChosen()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim f = screen.Form
                Dim capture = SessionState.ConnectionManager
                While capture.CheckDataCount() > 0
                    capture.GetDataXml()
                End While
                capture.SetDataWmcopydata("배달 010-9876-5432 서울시 중구 세종대로 110")

                f.POS_프린트내용이_있는지검사()
                Assert.Equal(1, capture.CheckDataCount())

                f.cardRadioButton.Checked = True
                Raise(f.cardRadioButton, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                f.POS_프린트내용이_있는지검사()
                Assert.Equal(0, capture.CheckDataCount())
            End Using
        End Sub)
    End Sub
End Class

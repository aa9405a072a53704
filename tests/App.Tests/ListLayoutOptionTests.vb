Imports System.IO
Imports System.Reflection

<Collection("program")>
Public Class ListLayoutOptionTests
    ' A width dragged in the notice grid is written at once to the file its widths are read from.
    <Fact>
    Public Sub NoticeGridWidthIsSavedWhenItChanges()
        UiThread.Run(Sub()
            Dim saved = Path.Combine(OrderScreen.AppFolder, "공지화면비율.talmetra")
            Using screen As New OrderScreen()
                File.Delete(saved)
                ' A width other than the one the screen may have read back from an earlier run's file.
                Dim width = screen.Form.OrderGrid4.Columns(2).Width + 7
                screen.Form.OrderGrid4.Columns(2).Width = width
                Assert.Equal(CStr(width), File.ReadAllText(saved).Split({","c, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)(2))
            End Using
        End Sub)
    End Sub

    ' The two order-type options exclude each other: clicking one on clears the other.
    <Fact>
    Public Sub ClickingOneOrderOptionClearsTheOther()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim click = GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance)
                screen.Form.OptionCheck2.Checked = True
                screen.Form.OptionCheck3.Checked = True
                click.Invoke(screen.Form.OptionCheck3, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                Assert.False(screen.Form.OptionCheck2.Checked)
                screen.Form.OptionCheck2.Checked = True
                click.Invoke(screen.Form.OptionCheck2, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                Assert.False(screen.Form.OptionCheck3.Checked)
            End Using
        End Sub)
    End Sub
End Class

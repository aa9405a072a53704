Namespace CalendarInput
''' <summary>
''' Date entry for the date boxes: a small calendar opens under the box, and the chosen day is
''' written back into the box as yyyy-MM-dd.
''' </summary>
Module CalendarInputHelper
    ''' <summary>
    ''' Opens the calendar for the box and waits until a day is chosen or the calendar is closed.
    ''' The day in the box (if it holds one) is selected at the start; the caption is the window
    ''' title. Closing without choosing leaves the box as it was.
    ''' </summary>
    Public Sub ShowDatePicker(ByVal box As Control, ByVal caption As String)
        Dim calendar As New MonthCalendar
        calendar.MaxSelectionCount = 1
        calendar.Location = New Point(0, 0)
        If IsDate(box.Text) Then
            calendar.SetDate(CDate(box.Text))
        End If

        Dim picker As New Form
        picker.Text = caption
        picker.FormBorderStyle = FormBorderStyle.FixedToolWindow
        picker.StartPosition = FormStartPosition.Manual
        picker.ShowInTaskbar = False
        picker.MinimizeBox = False
        picker.MaximizeBox = False
        picker.Controls.Add(calendar)
        picker.ClientSize = calendar.Size
        picker.Location = box.PointToScreen(New Point(0, box.Height))

        Dim chosen As Boolean = False
        AddHandler calendar.DateSelected, Sub(sender As Object, e As DateRangeEventArgs)
                                              chosen = True
                                              picker.Close()
                                          End Sub
        picker.ShowDialog(box.FindForm())
        If chosen Then
            box.Text = Format(calendar.SelectionStart, "yyyy-MM-dd")
        End If
        picker.Dispose()
    End Sub
End Module
End Namespace

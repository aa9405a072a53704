Imports System.Reflection
Imports LANVOLOR

''' <summary>
''' The phrase list of the extra input on the main order screen, opened as the login opens it: a
''' click on a phrase adds it to the note and a second click on it takes it out again.
''' </summary>
<Collection("program")>
Public Class OrderNoteTests

    <Fact>
    Public Sub PhraseClickedInTheListIsAddedToTheNoteAndTakenOutOnTheNextClick()
        UiThread.Run(Sub()
            Dim f = LoginSteps.LogIn("A상점", "a01", "a01pw")
            f.OrderGrid5.Rows.Clear()
            f.OrderGrid5.Rows.Add("하차비")
            f.OrderGrid5.Rows.Add("식약비")
            f.InputTextBox.Text = "문앞 "
            Dim click = Sub(row As Integer) GetType(DataGridView).GetMethod("OnCellMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.OrderGrid5, {New DataGridViewCellMouseEventArgs(0, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})

            click(1)
            Assert.Equal("문앞 식약비", f.InputTextBox.Text)
            click(1)
            Assert.Equal("문앞", f.InputTextBox.Text)
        End Sub)
    End Sub
End Class

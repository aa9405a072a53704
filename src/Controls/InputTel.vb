Namespace LANVOLOR
''' <summary>
''' A TextBox for telephone numbers: it takes digits and hyphens only.
''' </summary>
Public Class InputTel
    Inherits TextBox

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        If Not (Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "-"c OrElse Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
        MyBase.OnKeyPress(e)
    End Sub
End Class
End Namespace

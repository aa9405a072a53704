Namespace NumberInputControl
''' <summary>
''' A TextBox for amounts: it takes digits (and, where allowed, a minus sign and a decimal point)
''' and can show thousands commas. TextNoComma is the number without the commas.
''' </summary>
Public Class NumberInput
    Inherits TextBox

    Private _formatting As Boolean

    Public Property Use1000Comma As Boolean = True
    Public Property UseEnterKey As Boolean = True
    Public Property UseFloatInput As Boolean = False
    Public Property UseMinusInput As Boolean = False
    Public Property UseFloatBelowZeroSize As Integer = 0

    Public Property TextNoComma() As String
        Get
            Return Text.Replace(",", "")
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            If UseEnterKey Then
                e.Handled = True
                SelectNextControl(Me, True, True, True, True)
            End If
        ElseIf Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then
        ElseIf e.KeyChar = "-"c AndAlso UseMinusInput AndAlso SelectionStart = 0 AndAlso Not TextNoComma.Contains("-") Then
        ElseIf e.KeyChar = "."c AndAlso UseFloatInput AndAlso Not TextNoComma.Contains(".") Then
        Else
            e.Handled = True
        End If
        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        If Not _formatting AndAlso Use1000Comma Then
            Dim raw As String = TextNoComma
            Dim sign As String = If(raw.StartsWith("-"), "-", "")
            Dim digits As String = raw.TrimStart("-"c)
            Dim fraction As String = ""
            Dim dot As Integer = digits.IndexOf("."c)
            If dot >= 0 Then
                fraction = digits.Substring(dot)
                digits = digits.Substring(0, dot)
                If UseFloatBelowZeroSize > 0 AndAlso fraction.Length > UseFloatBelowZeroSize + 1 Then
                    fraction = fraction.Substring(0, UseFloatBelowZeroSize + 1)
                End If
            End If
            Dim value As Decimal
            If digits <> "" AndAlso Decimal.TryParse(digits, value) Then
                Dim formatted As String = sign & value.ToString("#,##0") & fraction
                If formatted <> Text Then
                    _formatting = True
                    Text = formatted
                    SelectionStart = Text.Length
                    _formatting = False
                End If
            End If
        End If
        MyBase.OnTextChanged(e)
    End Sub
End Class
End Namespace

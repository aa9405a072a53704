Namespace LANVOLOR
''' <summary>
''' A TextBox that shows a grey hint while it is empty and not focused. The hint is set
''' through HintDetails.HintText.
''' </summary>
Public Class TextBoxHint
    Inherits TextBox

    Public Class HintSettings
        Private ReadOnly _owner As TextBoxHint
        Private _hintText As String = ""

        Public Sub New(ByVal owner As TextBoxHint)
            _owner = owner
        End Sub

        Public Property HintText() As String
            Get
                Return _hintText
            End Get
            Set(ByVal value As String)
                _hintText = value
                _owner.Invalidate()
            End Set
        End Property
    End Class

    Private ReadOnly _hintDetails As HintSettings

    Public Sub New()
        _hintDetails = New HintSettings(Me)
    End Sub

    Public ReadOnly Property HintDetails() As HintSettings
        Get
            Return _hintDetails
        End Get
    End Property

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        Const WM_PAINT As Integer = &HF
        If m.Msg = WM_PAINT AndAlso Text = "" AndAlso Not Focused AndAlso _hintDetails.HintText <> "" Then
            Using g As Graphics = CreateGraphics()
                TextRenderer.DrawText(g, _hintDetails.HintText, Font, ClientRectangle, Color.Gray, BackColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
            End Using
        End If
    End Sub
End Class
End Namespace

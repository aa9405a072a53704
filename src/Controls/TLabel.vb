Imports System.Drawing.Drawing2D

Namespace LANVOLOR
''' <summary>
''' A Label that draws a border of its own colour, dash style and width inside its bounds.
''' </summary>
Public Class TLabel
    Inherits Label

    Private _borderColor As Color = Color.Black
    Private _borderDashStyle As DashStyle = DashStyle.Solid
    Private _borderWidth As Integer = 0

    Public Property BorderColor() As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal value As Color)
            _borderColor = value
            Invalidate()
        End Set
    End Property

    Public Property BorderDashStyle() As DashStyle
        Get
            Return _borderDashStyle
        End Get
        Set(ByVal value As DashStyle)
            _borderDashStyle = value
            Invalidate()
        End Set
    End Property

    Public Property BorderWidth() As Integer
        Get
            Return _borderWidth
        End Get
        Set(ByVal value As Integer)
            _borderWidth = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If _borderWidth <= 0 Then Exit Sub
        Using pen As New Pen(_borderColor, _borderWidth)
            pen.DashStyle = _borderDashStyle
            Dim half As Integer = _borderWidth \ 2
            e.Graphics.DrawRectangle(pen, half, half, Width - _borderWidth, Height - _borderWidth)
        End Using
    End Sub
End Class
End Namespace

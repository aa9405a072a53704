Namespace OverlayForms
''' <summary>
''' A dimmed, borderless form laid over its owner while the owner works, following the owner when
''' it moves or is resized. Closing it shows the owner as before.
''' </summary>
Public Class OwnerOverlayForm
    Inherits Form

    Private ReadOnly _owner As Form

    Public Sub New(ByVal owner As Form)
        _owner = owner
        Me.Owner = owner
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.Manual
        Me.ShowInTaskbar = False
        Me.ControlBox = False
        Me.BackColor = Color.Black
        Me.Opacity = 0.4
        Me.Bounds = owner.Bounds
        AddHandler owner.Move, AddressOf FollowOwner
        AddHandler owner.Resize, AddressOf FollowOwner
    End Sub

    Private Sub FollowOwner(ByVal sender As Object, ByVal e As EventArgs)
        Me.Bounds = _owner.Bounds
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        RemoveHandler _owner.Move, AddressOf FollowOwner
        RemoveHandler _owner.Resize, AddressOf FollowOwner
        MyBase.OnFormClosed(e)
    End Sub
End Class
End Namespace

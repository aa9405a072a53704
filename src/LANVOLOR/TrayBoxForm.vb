Namespace LANVOLOR
''' <summary>
''' A message popup above the tray corner of the screen: who sent it and what. Popups stack
''' upwards while open; all those with one sender (the tag) close together when that sender's chat
''' is opened.
''' </summary>
Public Class TrayBoxForm

    Private Shared ReadOnly 열린알림 As New List(Of TrayBoxForm)

    Private ReadOnly _kind As Integer
    Private ReadOnly _tag As String
    Private ReadOnly _msgIndex As Long

    Public Sub New(ByVal kind As Integer, ByVal sTag As String, ByVal sMessage As String, ByVal lMsgIndex As Long)
        InitializeComponent()
        _kind = kind
        _tag = sTag
        _msgIndex = lMsgIndex
        lab보낸이.Text = sTag
        lab내용.Text = sMessage
    End Sub

    ''' <summary>
    ''' Closes every open popup whose tag is sTag.
    ''' </summary>
    Public Shared Sub _CloseSameTag(ByVal sTag As String)
        For Each f As TrayBoxForm In 열린알림.ToArray()
            If f._tag = sTag Then f.Close()
        Next
    End Sub

    Private Sub TrayBoxForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Dim top As Integer = area.Bottom - Me.Height
        For Each f As TrayBoxForm In 열린알림
            top = Math.Min(top, f.Top - Me.Height)
        Next
        Me.Location = New Point(area.Right - Me.Width, Math.Max(area.Top, top))
        열린알림.Add(Me)
    End Sub

    Private Sub TrayBoxForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        열린알림.Remove(Me)
    End Sub

    Private Sub lab닫기_Click(sender As Object, e As EventArgs) Handles lab닫기.Click, lab내용.Click, lab보낸이.Click
        Me.Close()
    End Sub
End Class
End Namespace

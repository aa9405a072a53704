Imports Monitoring

Namespace LANVOLOR
''' <summary>
''' Shows a notice that carries a page: the notice text (SessionState.pubUpdate_urlCase) and the
''' notice's HTML (SessionState.PubNew_Version_url). The page is shown as it came; links out of it
''' are not followed.
''' </summary>
Public Class FRM_0_Url공지전달

    Private Sub FRM_0_Url공지전달_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl공지내용.Text = SessionState.pubUpdate_urlCase
        web공지.DocumentText = SessionState.PubNew_Version_url
    End Sub

    Private Sub web공지_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles web공지.Navigating
        ' Only the notice's own document (about:blank) is shown; navigation away is cancelled.
        If e.Url IsNot Nothing AndAlso e.Url.ToString() <> "about:blank" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub btn닫기_Click(sender As Object, e As EventArgs) Handles btn닫기.Click
        Me.Close()
    End Sub

End Class
End Namespace

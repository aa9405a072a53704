Namespace LANVOLOR
''' <summary>
''' Sets the access level of this session (SessionState.AccessLevel), the level MDIMenu shows its
''' menus by. MDIMenu opens it for administrators only.
''' </summary>
Public Class frm_사용권한설정

    Private Sub frm_사용권한설정_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmb접속등급.SelectedItem = Monitoring.SessionState.AccessLevel
    End Sub

    Private Sub btn확인_Click(sender As Object, e As EventArgs) Handles btn확인.Click
        If cmb접속등급.Text <> "" Then
            Monitoring.SessionState.AccessLevel = cmb접속등급.Text
        End If
        Me.Close()
    End Sub

    Private Sub btn취소_Click(sender As Object, e As EventArgs) Handles btn취소.Click
        Me.Close()
    End Sub
End Class
End Namespace

Imports System.Data.SqlClient
Imports DataAccess
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
''' <summary>
''' Changes the store's login password. The current password must match the one this session
''' logged in with (SessionState.마스터암호). The new one is stored for the store in TB_지점정보 and,
''' when the login form keeps the password (저장암호 = 1), in the saved login settings too.
''' </summary>
Public Class Frm_1_암호변경_2021

    Private Sub Frm_1_암호변경_2021_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txt현재암호.Text = ""
        txt새암호.Text = ""
        txt새암호확인.Text = ""
        txt현재암호.Focus()
    End Sub

    Private Sub btn변경_Click(sender As Object, e As EventArgs) Handles btn변경.Click
        If txt현재암호.Text <> SessionState.마스터암호 Then
            MsgBox("현재 암호가 맞지 않습니다.", MsgBoxStyle.Critical)
            txt현재암호.Focus()
            Exit Sub
        End If
        If txt새암호.Text.Trim = "" Then
            MsgBox("새 암호를 입력하세요.", MsgBoxStyle.Critical)
            txt새암호.Focus()
            Exit Sub
        End If
        If txt새암호.Text <> txt새암호확인.Text Then
            MsgBox("새 암호와 확인 암호가 다릅니다.", MsgBoxStyle.Critical)
            txt새암호확인.Focus()
            Exit Sub
        End If

        Dim conn As New SqlConnection()
        If SqlConnections.DbConnection1.Connect(conn) = False Then
            MsgBox("DB처리에서 문제가 발생했습니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim n변경 As Integer = 0
        Try
            Using cmd As New SqlCommand("update TB_지점정보 set 지점암호 = @암호 where 국세청사업자등록번호 = @상점", conn)
                cmd.Parameters.AddWithValue("@암호", txt새암호.Text)
                cmd.Parameters.AddWithValue("@상점", SessionState.Title)
                n변경 = cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("DB처리에서 문제가 발생했습니다." & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            SqlConnections.DbConnection1.Disconnect(conn)
        End Try

        If n변경 < 1 Then
            MsgBox("암호를 변경할 상점 정보가 없습니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        SessionState.마스터암호 = txt새암호.Text
        If SessionState.저장암호 = 1 Then
            SessionState.전국지사암호 = txt새암호.Text
            SettingsLoader.WriteSettingsFiles()
        End If
        MsgBox("암호가 변경되었습니다.", MsgBoxStyle.Information)
        Me.Close()
    End Sub

    Private Sub btn취소_Click(sender As Object, e As EventArgs) Handles btn취소.Click
        Me.Close()
    End Sub

End Class
End Namespace

Imports System.Data.SqlClient
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
''' <summary>
''' Shows the managing company's record for this store (t_회사정보 by c_지사ID), one field per row.
''' </summary>
Public Class Frm_E_관리자정보

    Private Sub Frm_E_관리자정보_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgv관리자정보.Columns.Clear()
        dgv관리자정보.Columns.Add("항목", "항목")
        dgv관리자정보.Columns.Add("내용", "내용")

        Dim conn As New SqlConnection()
        If SqlConnections.DbConnection1.Connect(conn) = False Then Exit Sub
        Try
            Using cmd As New SqlCommand("select * from t_회사정보 where c_지사ID = @지사ID", conn)
                cmd.Parameters.AddWithValue("@지사ID", SessionState.Title)
                Using rs As SqlDataReader = cmd.ExecuteReader()
                    If rs.Read() Then
                        For i As Integer = 0 To rs.FieldCount - 1
                            dgv관리자정보.Rows.Add(rs.GetName(i), "" & rs.GetValue(i).ToString())
                        Next
                    End If
                End Using
            End Using
        Catch ex As Exception
            MsgBox("관리자 정보를 읽지 못했습니다." & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            SqlConnections.DbConnection1.Disconnect(conn)
        End Try
        dgv관리자정보.ClearSelection()
    End Sub

    Private Sub btn닫기_Click(sender As Object, e As EventArgs) Handles btn닫기.Click
        Me.Close()
    End Sub

End Class
End Namespace

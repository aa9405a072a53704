Imports System.Data.SqlClient
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
''' <summary>
''' Registers the expense proof for a delivery fee: the business registration (or phone) number
''' the cash receipt is issued to and the amount, stored per store with the call type that was
''' active when the dialog opened (SessionState.strLastCallType). Today's entries are listed.
''' </summary>
Public Class Frm_배달료지출증빙

    Private Sub Frm_배달료지출증빙_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txt증빙번호.Text = ""
        txt금액.Text = ""
        오늘내역읽기()
    End Sub

    Private Sub 오늘내역읽기()
        Dim conn As New SqlConnection()
        If SqlConnections.DbConnection1.Connect(conn) = False Then Exit Sub
        Try
            Using cmd As New SqlCommand("select 등록일시, 구분, 증빙번호, 금액 from 배달료지출증빙 where 매장코드 = @매장코드 and 등록일시 >= @오늘 order by 등록일시 desc", conn)
                cmd.Parameters.AddWithValue("@매장코드", SessionState.Title)
                cmd.Parameters.AddWithValue("@오늘", Format(Now, "yyyy-MM-dd"))
                Dim dt As New DataTable()
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
                dgv내역.DataSource = dt
            End Using
            dgv내역.ClearSelection()
        Catch ex As Exception
            MsgBox("지출증빙 내역을 읽지 못했습니다." & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            SqlConnections.DbConnection1.Disconnect(conn)
        End Try
    End Sub

    Private Sub btn등록_Click(sender As Object, e As EventArgs) Handles btn등록.Click
        Dim s증빙번호 As String = txt증빙번호.Text.Replace("-", "").Trim
        ' Thousands separators are removed first because Val stops at the first comma.
        Dim l금액 As Long = CLng(Val(txt금액.Text.Replace(",", "").Trim))
        If s증빙번호 = "" Then
            MsgBox("사업자번호 또는 전화번호를 입력하세요.", MsgBoxStyle.Critical)
            txt증빙번호.Focus()
            Exit Sub
        End If
        If l금액 <= 0 Then
            MsgBox("금액을 입력하세요.", MsgBoxStyle.Critical)
            txt금액.Focus()
            Exit Sub
        End If

        Dim conn As New SqlConnection()
        If SqlConnections.DbConnection1.Connect(conn) = False Then
            MsgBox("DB처리에서 문제가 발생했습니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            Using cmd As New SqlCommand("insert into 배달료지출증빙 (매장코드, 구분, 증빙번호, 금액, 등록일시) values (@매장코드, @구분, @증빙번호, @금액, @등록일시)", conn)
                cmd.Parameters.AddWithValue("@매장코드", SessionState.Title)
                cmd.Parameters.AddWithValue("@구분", SessionState.strLastCallType)
                cmd.Parameters.AddWithValue("@증빙번호", s증빙번호)
                cmd.Parameters.AddWithValue("@금액", l금액)
                cmd.Parameters.AddWithValue("@등록일시", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("DB처리에서 문제가 발생했습니다." & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            SqlConnections.DbConnection1.Disconnect(conn)
        End Try

        txt증빙번호.Text = ""
        txt금액.Text = ""
        오늘내역읽기()
    End Sub

    Private Sub btn닫기_Click(sender As Object, e As EventArgs) Handles btn닫기.Click
        Me.Close()
    End Sub

End Class
End Namespace

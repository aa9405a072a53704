Imports System.Data.SqlClient
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
''' <summary>
''' Lists the store's prepaid charges (LGT_IN_MONEY_0000) between two dates, newest first, with
''' their total. The store is matched on its account code or its own code, as the balance query
''' does.
''' </summary>
Public Class Frm_상점충전내역보기_20250304

    Private Sub Frm_상점충전내역보기_20250304_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtp시작.Value = New Date(Now.Year, Now.Month, 1)
        dtp종료.Value = Now.Date
        충전내역조회()
    End Sub

    Private Sub btn조회_Click(sender As Object, e As EventArgs) Handles btn조회.Click
        충전내역조회()
    End Sub

    Private Sub 충전내역조회()
        Dim conn As New SqlConnection()
        If SqlConnections.DbConnection1.Connect(conn) = False Then Exit Sub
        Dim dt As New DataTable()
        Try
            Using cmd As New SqlCommand("select tr_Date as 일자, Time as 시간, sbc_Name as 상점명, Save_Money as 충전금액, IO_Flag as 구분 " &
                                        "from LGT_IN_MONEY_0000 where sbc in (@계좌코드, @상점) and tr_Date >= @시작 and tr_Date <= @종료 " &
                                        "order by tr_Date desc, Time desc", conn)
                cmd.Parameters.AddWithValue("@계좌코드", SessionState.AccountCode)
                cmd.Parameters.AddWithValue("@상점", SessionState.Title)
                cmd.Parameters.AddWithValue("@시작", Format(dtp시작.Value, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@종료", Format(dtp종료.Value, "yyyy-MM-dd"))
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
        Catch ex As Exception
            MsgBox("충전내역을 읽지 못했습니다." & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            SqlConnections.DbConnection1.Disconnect(conn)
        End Try

        dgv충전내역.DataSource = dt
        If dgv충전내역.Columns.Contains("충전금액") Then dgv충전내역.Columns("충전금액").DefaultCellStyle.Format = "#,##0"
        dgv충전내역.ClearSelection()

        Dim l합계 As Long = 0
        For Each row As DataRow In dt.Rows
            l합계 += CLng(Val("" & row("충전금액").ToString()))
        Next
        lbl합계.Text = "충전 " & dt.Rows.Count & "건, 합계 " & Format(l합계, "#,##0") & "원"
    End Sub

    Private Sub btn닫기_Click(sender As Object, e As EventArgs) Handles btn닫기.Click
        Me.Close()
    End Sub

End Class
End Namespace

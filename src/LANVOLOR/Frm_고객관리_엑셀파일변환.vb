Imports System.Data.SqlClient
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
''' <summary>
''' Imports a customer list into customer management (tCustomerComm). Excel cannot be driven
''' here, so the list is read from the sheet saved as CSV (or tab-separated text): phone number,
''' address and an optional memo per line, in code page 949 as Excel saves it on a Korean machine
''' (a file with a byte-order mark is read in its own encoding). Each field goes to the column the
''' customer form saves it in. 동이름받기 passes in the store's district names; each address is
''' given the first district name it contains.
''' </summary>
Public Class Frm_고객관리_엑셀파일변환

    Private ReadOnly _동이름목록 As New List(Of String)

    ''' <summary>Takes the district names (items of the main screen's district combo box).</summary>
    Public Sub 동이름받기(ByVal cbo동이름 As ComboBox)
        _동이름목록.Clear()
        For Each item As Object In cbo동이름.Items
            Dim s As String = ("" & item.ToString()).Trim()
            If s <> "" Then _동이름목록.Add(s)
        Next
    End Sub

    Private Sub Frm_고객관리_엑셀파일변환_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgv미리보기.Columns.Clear()
        dgv미리보기.Columns.Add("전화번호", "전화번호")
        dgv미리보기.Columns.Add("주소", "주소")
        dgv미리보기.Columns.Add("동이름", "동이름")
        dgv미리보기.Columns.Add("메모", "메모")
        dgv미리보기.RowCount = 0
        txt파일.Text = ""
        lbl건수.Text = ""
    End Sub

    Private Sub btn파일선택_Click(sender As Object, e As EventArgs) Handles btn파일선택.Click
        Using dlg As New OpenFileDialog()
            dlg.Filter = "CSV 파일 (*.csv)|*.csv|텍스트 파일 (*.txt)|*.txt|모든 파일 (*.*)|*.*"
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            txt파일.Text = dlg.FileName
        End Using
        파일읽기(txt파일.Text)
    End Sub

    Private Sub 파일읽기(ByVal s파일 As String)
        dgv미리보기.Rows.Clear()
        Dim lines() As String
        Try
            lines = IO.File.ReadAllLines(s파일, System.Text.Encoding.GetEncoding(949))
        Catch ex As Exception
            MsgBox("파일을 읽을 수 없습니다." & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        For Each line As String In lines
            If line.Trim = "" Then Continue For
            Dim cols() As String = line.Split(If(line.IndexOf(vbTab) >= 0, CChar(vbTab), ","c))
            Dim s전화 As String = cols(0).Replace("""", "").Trim()
            DataAccess.SettingsLoader.FormatPhoneNumber(s전화)
            ' A line whose first field holds no digit (a header row) is not a customer.
            If Not s전화.Any(Function(c) Char.IsDigit(c)) Then Continue For
            Dim s주소 As String = If(cols.Length > 1, cols(1).Replace("""", "").Trim(), "")
            Dim s메모 As String = If(cols.Length > 2, cols(2).Replace("""", "").Trim(), "")
            Dim s동 As String = ""
            For Each 동 As String In _동이름목록
                If s주소.IndexOf(동) >= 0 Then
                    s동 = 동
                    Exit For
                End If
            Next
            dgv미리보기.Rows.Add(s전화, s주소, s동, s메모)
        Next
        dgv미리보기.ClearSelection()
        lbl건수.Text = "읽은 고객: " & dgv미리보기.RowCount & "건"
    End Sub

    Private Sub btn저장_Click(sender As Object, e As EventArgs) Handles btn저장.Click
        If dgv미리보기.RowCount = 0 Then
            MsgBox("변환할 고객자료가 없습니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim conn As New SqlConnection()
        If SqlConnections.DbConnection1.Connect(conn) = False Then
            MsgBox("DB처리에서 문제가 발생했습니다. 문의하여 주시기 바랍니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim n저장 As Integer = 0
        Try
            For Each row As DataGridViewRow In dgv미리보기.Rows
                Using cmd As New SqlCommand("insert into tCustomerComm (CM_사용자코드, CM_Title, CM_주문유형, CM_MainTitle, CM_차량번호, CM_전화번호, CM_메모1, CM_분류1, CM_생성일) " &
                                            "values (@사용자코드, @Title, 1, @전화번호, @전화번호, @주소, @메모, @동이름, @일자)", conn)
                    cmd.Parameters.AddWithValue("@사용자코드", SessionState.사용자코드)
                    cmd.Parameters.AddWithValue("@Title", SessionState.Title)
                    cmd.Parameters.AddWithValue("@전화번호", "" & row.Cells("전화번호").Value)
                    cmd.Parameters.AddWithValue("@주소", "" & row.Cells("주소").Value)
                    cmd.Parameters.AddWithValue("@메모", "" & row.Cells("메모").Value)
                    cmd.Parameters.AddWithValue("@동이름", "" & row.Cells("동이름").Value)
                    cmd.Parameters.AddWithValue("@일자", Format(Now, "yyyy-MM-dd"))
                    n저장 += cmd.ExecuteNonQuery()
                End Using
            Next
        Catch ex As Exception
            MsgBox("DB처리에서 문제가 발생했습니다." & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            SqlConnections.DbConnection1.Disconnect(conn)
        End Try

        lbl건수.Text = "저장한 고객: " & n저장 & "건"
        MsgBox(n저장 & "건의 고객자료를 저장했습니다.", MsgBoxStyle.Information)
    End Sub

    Private Sub btn닫기_Click(sender As Object, e As EventArgs) Handles btn닫기.Click
        Me.Close()
    End Sub

End Class
End Namespace

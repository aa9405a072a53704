' Copies the dong list from the order form's grid into an editable grid, normalizes column 1
' values, sorts rows by them, and writes each row's column 1 value back to jt_store, keyed by
' column 0. Both the sort button and leaving a column 1 cell apply the same reduction: prefix "F",
' then keep the last six characters.
Imports System.ComponentModel
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
Public Class frm_2_동순서_변경하기
    Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.

    End Sub
    ''' <summary>
    ''' Copies columns 0 and 1 of each source row as text.
    ''' </summary>
    Private Sub frm_2_동순서_변경하기_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '동주문Fom의 데이터를 보여준다...
        If frm_E상점주문지도포함_POS.DBG_동List.RowCount > 0 Then
        Else
            Me.Close()
        End If

        ' Sizes the grid to the source before the row-by-row copy, so Rows(ii) exists for each
        ' index.
        Me.DBG_동순서변.RowCount = frm_E상점주문지도포함_POS.DBG_동List.RowCount

        Dim ii As Integer
        ii = 0
        For ii = 0 To frm_E상점주문지도포함_POS.DBG_동List.RowCount - 1 Step 1
            Me.DBG_동순서변.Rows(ii).Cells(0).Value = frm_E상점주문지도포함_POS.DBG_동List.Rows(ii).Cells(0).Value.ToString
            Me.DBG_동순서변.Rows(ii).Cells(1).Value = frm_E상점주문지도포함_POS.DBG_동List.Rows(ii).Cells(1).Value.ToString
        Next ii
    End Sub

    Private Sub btn_변경저장_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_변경저장.Click
        MsgBox("동순서 변경으로 상점의 동순서가 변경 됩니다.", MsgBoxStyle.Critical)

        '저장할때는 코드는 그대로 갖고가고
        Dim ii As Integer
        ' Sends one UPDATE per grid row. Column 1 is the new value and column 0 is the key.
        For ii = 0 To DBG_동순서변.RowCount - 1 Step 1

            Dim Uquery As String = ""

            On Error Resume Next
            Uquery = ""
            Uquery = Uquery & "Update jt_store "
            Uquery = Uquery & " Set"
            ' Single quotes are doubled so cell text stays inside the SQL string literal.
            Uquery = Uquery & " jt_storegugan = '" & Me.DBG_동순서변.Rows(ii).Cells(1).Value.ToString.Trim.Replace("'", "''") & "'"
            Uquery = Uquery & " Where  =" & SessionState.CompanyCode & " And  =" & SessionState.Title & " jt_orderkey ='" & Me.DBG_동순서변.Rows(ii).Cells(0).Value.ToString.Trim.Replace("'", "''") & "'"

            ' A return of -1 counts as failure, so the message can appear once per failing row.
            If SqlConnections.DbConnection1.ExecuteSQL(Uquery) = -1 Then
                MsgBox("주문데이터 업데이트 실패", MsgBoxStyle.Critical)
            End If
        Next ii
    End Sub

    Private Sub btn_정렬_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_정렬.Click
        '동순서로 먼저 정렬한다
        Dim ii As Integer

        For ii = 0 To DBG_동순서변.RowCount - 1 Step 1
            Dim Uquery As String
            ' For example, "12" becomes "F12", and Mid starts at Max(1, -2) = 1, giving "F12".
            ' "1234567" becomes "F1234567", and Mid starts at 3, giving "234567".
            Uquery = "F" & DBG_동순서변.Rows(ii).Cells(1).Value.ToString.Trim()
            DBG_동순서변.Rows(ii).Cells(1).Value = Mid(Uquery, Math.Max(1, Uquery.Length - 5), 6)
        Next ii
        ' Column 1 then holds text, so rows sort by that text.
        DBG_동순서변.Sort(Me.DBG_동순서변.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Sub DBG_동순서변_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DBG_동순서변.CellContentClick

    End Sub

    Private Sub DBG_동순서변_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DBG_동순서변.CellLeave
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        If e.ColumnIndex <> 1 Then
            Exit Sub
        End If

        ' Only edits in column 1 of real rows are normalized.
        Call 숫자정리(e.RowIndex)
    End Sub
    Sub 숫자정리(ByVal I_row As Integer)
        Dim uQuery As String

        ' Each pass adds another "F", so leaving "F12" again yields "FF12".
        uQuery = "F" & Me.DBG_동순서변.Rows(I_row).Cells(1).Value.ToString.Trim()
        uQuery = Mid(uQuery, Math.Max(1, uQuery.Length - 5), 6)
        Me.DBG_동순서변.Rows(I_row).Cells(1).Value = Mid(uQuery, Math.Max(1, uQuery.Length - 5), 6)

        Me.DBG_동순서변.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Lets the grid repaint the changed value and alignment right away.
        Application.DoEvents()
    End Sub
    Private Sub btn_취소_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_취소.Click
        Me.Close()
    End Sub
End Class
End Namespace

Imports System.Data.SqlClient
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Dim _customerTable As DataTable
    Dim _customerListAdapter As SqlDataAdapter

    Dim _customerColumnNames() As String
    Dim _isItemsLoaded As Boolean

    Dim _customerFieldValues() As String
    Dim _originalValues() As String

    Dim _lastRowIndex As Integer
    Dim _customerId As Long
    Dim _alertShown As Boolean

    Dim IsTimerPending As Boolean

    Private Sub OnSearchKeyPressed(sender As Object, e As KeyPressEventArgs) Handles txt_주소즐겨찾기_input1.KeyPress
        IsTimerPending = False
        RefreshTimer2.Stop()
        RefreshTimer2.Start()
    End Sub

    Private Sub OnPlaceholderEvent(sender As Object, e As EventArgs)
    End Sub

    Public Sub 검색후_화면정리()
        GetMapPanel().Visible = False
        GetCancelButton5().Visible = True

        지역선택버턴자동조절(40)
        주문접수_지역선택버턴().Visible = True
        ChoiceRadio6.Checked = True

        _skipApartmentCheck = False
    End Sub

    Public Sub 기존고객전화_접속()
    End Sub

    Public Sub 전화고객_DB_저장하기()
        Dim CurData, ExecSQL As String

        If SessionState.접속_전화번호 = "" And SessionState.접속_지점코드 = "" Then Exit Sub

        ExecSQL = ""
        CurData = Format(Now(), "yyyy-MM-dd")
        If SessionState.접속시_WEB주소 = "" Then SessionState.접속시_WEB주소 = SessionState.접속_전화번호 + "|" + SessionState.접속_지점코드

        ExecSQL = ExecSQL + " insert into tCustomerComm "
        ExecSQL = ExecSQL + " (CM_사용자코드, CM_Title, CM_주문유형, CM_전화번호, CM_지점코드, CM_메모1, CM_메모3, CM_메모4, CM_메모9, CM_분류1, CM_소비일시) "
        ExecSQL = ExecSQL + " values( "
        ExecSQL = ExecSQL + " '" + SqlText(SessionState.사용자코드) + "'"
        ExecSQL = ExecSQL + ", '" + SqlText(SessionState.Title) + "'"
        ExecSQL = ExecSQL + ", 1"
        ExecSQL = ExecSQL + ", '" + SqlText(SessionState.접속_전화번호) + "'"
        ExecSQL = ExecSQL + ", '" + SqlText(SessionState.접속_지점코드) + "'"
        ExecSQL = ExecSQL + ", '" + SqlText(SessionState.접속_정보1) + "'"
        ExecSQL = ExecSQL + ", '" + SqlText(SessionState.접속_정보2) + "'"
        ExecSQL = ExecSQL + ", '" + SqlText(SessionState.접속_정보3) + "'"
        ExecSQL = ExecSQL + ", '" + SqlText(SessionState.접속_정보4) + "'"
        ExecSQL = ExecSQL + ", '" + SqlText(SessionState.접속시_WEB주소) + "'"
        ExecSQL = ExecSQL + ", '" + CurData + "'"
        ExecSQL = ExecSQL + " ) ; "

        If SqlConnections.DbConnection1.ExecuteSQL(ExecSQL) <> (-1) Then Exit Sub

        MsgBox("DB처리에서 문제가 발생했습니다. 전화상담을 종료하여 주시기 바랍니다.", MsgBoxStyle.Critical)
    End Sub

    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    Public Sub 고객전화번호_1개인경우_처리하기()
        고객관리_1번위치_표시하기()
    End Sub

    Private Sub 고객관리_타머_Tick(sender As Object, e As EventArgs)
    End Sub

    Private Sub OnNewCustomerClick(sender As Object, e As EventArgs) Handles actionButton17.Click
        _alertShown = True

        고객관리_항목초기화하기()
        GetContactPhoneBox().Focus()
    End Sub

    Public Sub 고객관리_항목초기화하기()
        Dim 고객관리Index As Integer

        PhoneMaskBox.Text = Format(Now(), "yyyy-MM-dd")
        GetContactPhoneBox().Text = ""
        GetCustomerPhoneBox().Text = ""
        GetTitleLabel5().Text = ""
        MapCaptionLabel.Text = ""
        AddressTextBox.Text = ""
        EmailTextBox.Text = ""
        CustomerNameBox.Text = ""
        ReceiptTextBox.Text = ""
        SearchTextBox.Text = ""
        NoteTextBox.Text = ""
        ReferenceTextBox.Text = ""

        For 고객관리Index = 0 To FieldCount
            _customerFieldValues(고객관리Index) = ""
        Next
        _customerFieldValues(19) = SessionState.사용자코드
        _customerFieldValues(FieldCount) = SessionState.Title
        _customerId = 0
    End Sub

    Private Sub OnCustomerFormLoad(sender As Object, e As EventArgs)
        고객관리_기본자료읽기()
    End Sub

    Public Sub 고객관리_기본자료읽기()
        On Error Resume Next

        Dim Query, 조건문자열 As String
        Dim 조건문자열1 As String
        Dim sqlcon1 As SqlConnection
        Dim readerCustomer As SqlDataReader
        Dim i As Integer
        Dim 전체개수 As Long

        조건문자열 = ""
        조건문자열1 = ""

        _alertShown = False
        _lastRowIndex = -1

        고객관리_항목초기화하기()

        If GetScanInput().Text <> "" Then
            조건문자열1 = 조건문자열1 + " AND (CM_차량번호 like '%" + GetScanInput().Text.Replace("'", "''") + "%' OR CM_전화번호 like '%" + GetScanInput().Text.Replace("'", "''") + "%') "
        End If

        readerCustomer = Nothing
        sqlcon1 = New SqlConnection()

        Query = ""
        Query = " select COUNT(*) "
        Query = Query + " from tCustomerComm "
        Query = Query + " where 1 = 1 AND CM_Title = '" + SessionState.Title + "' "
        Query = Query + " AND CM_사용자코드 = '" + SessionState.사용자코드 + "' "
        Query = Query + "  "
        전체개수 = Long.Parse("" + SqlConnections.DbConnection1.GetOneValue(Query))

        If 전체개수 > 0 Then
            GetSubtotalLabel4().Text = Format(전체개수, "#,##0") + " 건"
        Else
            GetSubtotalLabel4().Text = ""
        End If

        Query = " select CM_고객SID, CM_생성일, CM_MainTitle, CM_전화번호, CM_지점코드, CM_차량번호 "
        Query = Query + ", CM_전화번호2 "
        Query = Query + ", CM_메모1, CM_메모4, CM_메모3, CM_메모9 "
        Query = Query + ", CM_분류1, CM_분류3, CM_분류8, CM_분류11 "
        Query = Query + ", CM_메모2, CM_메모5, CM_분류2, CM_분류5, CM_사용자코드, CM_Title "
        Query = Query + " from tCustomerComm "
        Query = Query + " where 1 = 1 AND CM_Title = '" + SessionState.Title + "' "
        Query = Query + " AND CM_사용자코드 = '" + SessionState.사용자코드 + "' "
        Query = Query + 조건문자열1 + " "
        Query = Query + " order by CM_고객SID desc "

        If SqlConnections.DbConnection1.GetDatatable(Query, _customerListAdapter, _customerTable) = False Then
            MessageBox.Show("가맹점 자료 읽기에서 문제가 발생하였습니다.")
            Exit Sub
        End If
        OrderGrid.DataSource = _customerTable

        If OrderGrid.RowCount > 0 Then
            For i = 0 To OrderGrid.RowCount - 1
                OrderGrid.Rows(i).HeaderCell.Value = CStr(전체개수 - i)
            Next
        Else
            Exit Sub
        End If
        고객전화관리_항목읽어오기()

        OrderGrid.Columns(0).Width = DefaultColumnWidth : OrderGrid.Columns(1).Width = 100
        OrderGrid.Columns(2).Width = 105 : OrderGrid.Columns(3).Width = 236
        OrderGrid.Columns(4).Width = 155 : OrderGrid.Columns(5).Width = 142
        OrderGrid.Columns(6).Width = 236 : OrderGrid.Columns(7).Width = 155
        OrderGrid.Columns(8).Width = 100

        OrderGrid.Columns(9).Width = 100

        OrderGrid.Columns(1).DefaultCellStyle.Format = "yy-MM-dd HH:mm"
        OrderGrid.Columns.Item("CM_고객SID").Visible = False
        OrderGrid.Columns.Item("CM_전화번호").Visible = False
        OrderGrid.Columns.Item("CM_지점코드").Visible = False
        OrderGrid.Columns.Item("CM_메모4").Visible = False
        OrderGrid.Columns.Item("CM_메모1").Visible = False
        OrderGrid.Columns.Item("CM_메모3").Visible = False
        OrderGrid.Columns.Item("CM_메모9").Visible = False
        OrderGrid.Columns.Item("CM_분류1").Visible = False
        OrderGrid.Columns.Item("CM_분류3").Visible = False
        OrderGrid.Columns.Item("CM_분류8").Visible = False
        OrderGrid.Columns.Item("CM_분류11").Visible = False
        OrderGrid.Columns.Item("CM_사용자코드").Visible = False
        OrderGrid.Columns.Item("CM_Title").Visible = False

        If GetScanInput().Text.Trim = "" Then
            OrderGrid.ClearSelection()
        Else
            OrderGrid.CurrentCell = OrderGrid.Rows(0).Cells(0)
            ARS_고객관리_ONE_자료읽어오기()
        End If
    End Sub

    Public Sub 고객전화관리_항목읽어오기()
        On Error Resume Next

        Dim Query As String

        Query = ""

        If _isItemsLoaded = False Then
            _isItemsLoaded = True
        Else
            Exit Sub
        End If
    End Sub

    Private Sub 고객관리_데이터그리드뷰_MouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles OrderGrid.CellMouseClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        If _lastRowIndex <> e.RowIndex Then
            _lastRowIndex = e.RowIndex
        Else
            Exit Sub
        End If

        _alertShown = False
        OrderGrid.CurrentCell = OrderGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)

        ARS_고객관리_ONE_자료읽어오기()
    End Sub

    Public Sub ARS_고객관리_ONE_자료읽어오기()
        Dim i As Integer

        For i = 0 To FieldCount
            _customerFieldValues(i) = OrderGrid.CurrentRow.Cells(i).Value.ToString()
            _originalValues(i) = _customerFieldValues(i)
        Next

        _customerId = CLng(OrderGrid.CurrentRow.Cells("CM_고객SID").Value)

        고객관리_읽은자료를_폼에다_넣기()
    End Sub

    Public Sub 고객관리_읽은자료를_폼에다_넣기()
        PhoneMaskBox.Text = _customerFieldValues(1)
        GetContactPhoneBox().Text = _customerFieldValues(2)
        GetCustomerPhoneBox().Text = _customerFieldValues(5)
        GetTitleLabel5().Text = _customerFieldValues(3)
        ReferenceHint.Text = _customerFieldValues(8)
        NameHint.Text = _customerFieldValues(10)
        AddressHint.Text = _customerFieldValues(9)
        PhoneHint.Text = _customerFieldValues(11)

        MapCaptionLabel.Text = _customerFieldValues(6)
        AddressTextBox.Text = _customerFieldValues(4)
        EmailTextBox.Text = _customerFieldValues(7)

        CustomerNameBox.Text = _customerFieldValues(18)
    End Sub

    Private Sub OnSaveCustomerClick(sender As Object, e As EventArgs) Handles ConfirmButton2.Click
        고객관리_폼의내용을_변수에넣기()

        If _customerId = 0 Then
            If _customerFieldValues(2) = "" Or _customerFieldValues(3) = "" Then
                MsgBox("주요 항목 중 빈칸이 존재합니다.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            고객관리_신규입력하기()
        Else
            고객관리_내용변경하기()
        End If

        고객관리_기본자료읽기()
    End Sub

    Public Sub 고객관리_신규입력하기()
        Dim QueryBegin, QueryEnd As String

        SessionState.queryText = ""
        _customerFieldValues(1) = Format(Now(), "yyyy-MM-dd")

        QueryBegin = "insert into tCustomerComm ("
        For Index As Integer = 1 To 19
            QueryBegin = QueryBegin + _customerColumnNames(Index) + ", "
        Next
        QueryBegin = QueryBegin + "CM_Title) values( "

        QueryEnd = ""
        For Index As Integer = 1 To 19
            QueryEnd = QueryEnd + "'" + Trim(_customerFieldValues(Index)).Replace("'", "''") + "', "
        Next
        QueryEnd = QueryEnd + "'" + SessionState.Title + "' )  "

        SessionState.queryText = QueryBegin + QueryEnd
        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> -1 Then Else MsgBox("DB처리에서 문제가 발생했습니다. 문의하여 주시기 바랍니다.", MsgBoxStyle.Critical)

        고객관리_항목초기화하기()
    End Sub

    Public Sub 고객관리_내용변경하기()
        Dim QueryBegin As String
        Dim Index As Integer
        Dim changedCount As Integer

        changedCount = 0

        _customerFieldValues(1) = Format(Now(), "yyyy-MM-dd")

        SessionState.queryText = ""
        QueryBegin = "update tCustomerComm set "
        For Index = 1 To 19
            If _customerFieldValues(Index) <> _originalValues(Index) Then
                If changedCount > 0 Then
                    QueryBegin = QueryBegin + ", " + _customerColumnNames(Index) + " = " + "'" + Trim(_customerFieldValues(Index)).Replace("'", "''") + "'"
                Else
                    QueryBegin = QueryBegin + _customerColumnNames(Index) + " = " + "'" + Trim(_customerFieldValues(Index)).Replace("'", "''") + "'"
                End If
                changedCount = changedCount + 1
            End If
        Next Index

        If changedCount = 0 Then Exit Sub

        SessionState.queryText = QueryBegin + " where CM_고객SID = " + CStr(_customerId)
        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> (-1) Then Else MsgBox("SQL: " + SessionState.queryText + "에서 문제가 발생했습니다.", MsgBoxStyle.Critical)
    End Sub

End Class
End Namespace

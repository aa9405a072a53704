' Loads recent shop order lines for the selected supplier into two grids, then rewrites the
' display text of each row in the quantity grid. One query fills the summary grid. A second query,
' built from the same text, adds a stage filter and descending order, and fills the quantity grid.
' Each row there is then relabelled from its order-kind number and a per-row lookup.
Imports System.Data.SqlClient
Imports DataAccess
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
	Inherits Form

	Friend WithEvents dgv주문량 As DataGridView
	Friend WithEvents dgv주문요약 As DataGridView

	Dim _itemAdapter As SqlDataAdapter
	Dim _itemTable As DataTable
	Dim _headerAdapter As SqlDataAdapter
	Dim _headerTable As DataTable

	Dim _isLoading2 As Boolean
	Dim StatusMessage As String

	Public Sub 주문_최근_주문내역_읽어오기_0922_2_보이지않기(ByVal S시작일자 As String, ByVal s종료일자 As String)
		Dim 전체쿼리 As String
		Dim 쿼리 As String

		_isLoading2 = True

		전체쿼리 = ""

		전체쿼리 = 전체쿼리 & " select" & vbCrLf
		전체쿼리 = 전체쿼리 & "    isnull(거래처.상점번호,0) 상점번호," & vbCrLf
		전체쿼리 = 전체쿼리 & "    isnull(rtrim(ltrim(상점_주문내역.주문수량)),0) 주문수량," & vbCrLf
		전체쿼리 = 전체쿼리 & "    isnull(rtrim(ltrim(상점_주문내역.주문전표번호)),0) 주문전표번호," & vbCrLf
		전체쿼리 = 전체쿼리 & "    isnull(rtrim(ltrim(상점_주문내역.주문종류번호)),0) 주문종류번호," & vbCrLf
		전체쿼리 = 전체쿼리 & "    상점_주문내역.상점주문내역번호" & vbCrLf
		전체쿼리 = 전체쿼리 & "from" & vbCrLf
		전체쿼리 = 전체쿼리 & "    거래처" & vbCrLf
		전체쿼리 = 전체쿼리 & "    join" & vbCrLf
		전체쿼리 = 전체쿼리 & "    상점_주문내역" & vbCrLf
		전체쿼리 = 전체쿼리 & "        on 거래처.거래처코드1 = 상점_주문내역.거래처코드" & vbCrLf
		전체쿼리 = 전체쿼리 & "where" & vbCrLf & "    상점_주문내역.공급사코드 = " & SessionState.선택공급사코드 & vbCrLf & "    and Convert(Char(8),상점_주문내역.주문일자-720000) like '" & Replace(SessionState.Title, "'", "''") & "%'" & vbCrLf
		전체쿼리 = 전체쿼리 & "    " & vbCrLf
		전체쿼리 = 전체쿼리 & "    and 1=1 " & vbCrLf
		쿼리 = 전체쿼리 & "order by 상점_주문내역.상점주문내역번호" & vbCrLf

		' Because And binds before Or, this branch runs whenever _orderStage is 3, whatever
		' _orderMode is.
		If _orderMode = 0 And _orderStage = 3 Or _orderStage = 3 Then
			전체쿼리 = 전체쿼리 & vbCrLf & "	and 상점_주문내역.주문수금분류=2 " & vbCrLf
		ElseIf _orderStage = 6 Then
			전체쿼리 = 전체쿼리 & vbCrLf & "	and 상점_주문내역.판매원분류=5 " & vbCrLf
		Else
			전체쿼리 = 전체쿼리 & vbCrLf & "	and 1=1 " & vbCrLf
		End If
		전체쿼리 = 전체쿼리 & "order by 상점_주문내역.상점주문내역번호 desc" & vbCrLf

		' 쿼리 was taken before the stage filter was appended, so the summary grid is unfiltered and
		' in ascending order.
		If SqlConnections.DbConnection1.GetDatatable(쿼리, _headerAdapter, _headerTable) Then
			dgv주문요약.DataSource = _headerTable
		End If

		If SqlConnections.DbConnection1.GetDatatable(전체쿼리, _itemAdapter, _itemTable) Then
			With dgv주문량
				.DataSource = _itemTable
			End With
		End If

		' Stops before the column lookup when the grid is empty.
		If dgv주문량.RowCount <= 0 Then Exit Sub
		dgv주문량.Columns("주문종류번호").DefaultCellStyle.Format = "D3"

		Dim i As Integer
		Dim 상점번호 As String
		Dim s주문종류 As String
		Dim Obj주문종류번호 As Object

		For i = 0 To dgv주문량.RowCount - 1
			s주문종류 = ""
			Obj주문종류번호 = dgv주문량.Rows(i).Cells("주문종류번호").Value
			' Kinds 2, 5 and above fall through to 기타.
			If Obj주문종류번호 = 0 Then
				s주문종류 = "단순"
			ElseIf Obj주문종류번호 = 1 Then
				s주문종류 = "배달"
			ElseIf Obj주문종류번호 = 3 Then
				s주문종류 = "해약"
			ElseIf Obj주문종류번호 = 4 Then
				s주문종류 = "상점"
			Else
				s주문종류 = "기타"

			End If
			상점번호 = dgv주문량.Rows(i).Cells(4).Value.ToString.Trim
			' Cell 4 is 상점주문내역번호, the fifth selected column.
			SettingsLoader.ParseItemList(상점번호, _pendingAmount, StatusMessage)
			' Cell 1 is 주문수량; for example, status "A", kind 1 and amount 7 give "A.배달007".
			dgv주문량.Rows(i).Cells(1).Value = StatusMessage + "." + s주문종류 + Format(_pendingAmount, "000")
			' The quantity 0 from isnull falls back to the looked-up amount.
			If Val(dgv주문량.Rows(i).Cells(2).Value.ToString) = 0 Then
				dgv주문량.Rows(i).Cells(2).Value = _pendingAmount
			End If

		Next

	End Sub

End Class
End Namespace

' Loads the store's registered cards from WCO_UnpaidFuelManageStore into the grid, filtered by the
' session's company and store codes and sorted by NO_ORDER. It then selects the first card. Both
' entry points run this load and then write the text record.
Imports System.Data.SqlClient
Imports Monitoring
Imports DataAccess.Connections

Namespace LANVOLOR
Partial Public Class Frm_25_상점카드충전_페이링_신청작성
    Inherits System.Windows.Forms.Form

    Sub 카드충전_카드등록하기_202005()
        카드충전_상점자료_읽어오기()
        카드충전_읽은내역_txt기록()
    End Sub

    Private Sub OnRegisterClick(sender As Object, e As EventArgs) Handles AllAutoChargeButton.Click
        카드충전_상점자료_읽어오기()
        카드충전_읽은내역_txt기록()
    End Sub

    Sub 카드충전_상점자료_읽어오기()
        Dim DR As SqlDataReader = Nothing
        Dim myConnection As New SqlConnection
        Dim str As String
        Dim Check As Boolean

        카드충전_화면초기화()
        str = "SELECT *"
        str += vbCrLf + " FROM WCO_UnpaidFuelManageStore AS A"
        ' The session codes are concatenated unquoted, so they must be numeric for this WHERE
        ' clause to parse.
        str += vbCrLf + " WHERE A.WCO_CompanyCode = " & SessionState.Title & vbCrLf + " AND   A.STO_CompanyCode = " & SessionState.STNum & vbCrLf + " Order by NO_ORDER Asc"
        str += vbCrLf + " "
        Check = SqlConnections.DbConnection1.GetDatatable(str, _cardDataAdapter, _cardDataTable)
        ' When the fetch fails, the grid is not rebound.
        If Check = False Then
        Else
            DBG_등록카드보기.DataSource = _cardDataTable
            ' The columns exist only after the DataSource is bound.
            DBG_등록카드보기.Columns("WCO_CompanyCode").Visible = False
            DBG_등록카드보기.Columns("STO_CompanyCode").Visible = False
        End If

        If DBG_등록카드보기.RowCount > 0 Then
            해당카드_선택하기(0)
            카드충전_읽은내역_txt기록()
        Else
            ' With no rows, the routine returns before ClearSelection.
            Exit Sub
        End If
        DBG_등록카드보기.ClearSelection()
    End Sub
End Class
End Namespace

Imports System.Data.SqlClient
Imports Monitoring
Imports DataAccess.Connections

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Dim DistanceText As String
    Dim _chargeTable As DataTable
    Dim _chargeAdapter As SqlDataAdapter
    Dim _deductTable As DataTable
    Dim _deductAdapter As SqlDataAdapter
    Dim _searchText As String
    Dim IsInputDone As Boolean
    Dim _isSearchActive As Boolean
    Dim IsHanjaLookup As Boolean

    Public Sub t일별월별_충전_통계집계내기()
        '-- 충전 내역 가지고 와서 "상점 주문지 테이블" 포맷에 맞춰서 변환한다다.
        Dim i As Integer
        Dim ii As Integer
        Dim Sum_NumCnt_Plus As Long
        Dim Sum_NumCnt_Minus As Long

        Dim Sum_Cal_Plus As Long
        Dim Sum_Cal_Minus As Long

        Dim com_date As String
        Dim StrSQL As String
        Dim qry_StrSQL As String
        Dim bill_paid As String
        Dim tmp_date As String
        Dim tmp_date_QryStr As String

        qry_StrSQL = ""

        tmp_date = GetStoreComboBox2().Text & ""

        tmp_date_QryStr = Format(DateAdd("d", +1, tmp_date), "")
        com_date = Format(DateAdd("d", -1, tmp_date_QryStr), "")

        StrSQL = ""

        If SessionState.UseAlternateQuery Then
            StrSQL = StrSQL & ""
        Else
            StrSQL = StrSQL & ""
        End If

        StrSQL = StrSQL & ""
        StrSQL = StrSQL & ""

        If SessionState.UseAlternateQuery Then
            StrSQL = StrSQL & ""
        Else
            StrSQL = StrSQL & ""
        End If

        StrSQL = StrSQL & ""
        StrSQL = StrSQL & "" & SessionState.Title & "" & SessionState.Title & ""
        StrSQL = StrSQL & "" & SessionState.LinkedDbName & ""
        StrSQL = StrSQL & ""
        StrSQL = StrSQL & ""
        StrSQL = StrSQL & "" & tmp_date & ""
        StrSQL = StrSQL & "" & com_date & ""
        StrSQL = StrSQL & ""
        StrSQL = StrSQL & ""
        StrSQL = StrSQL & ""
        StrSQL = StrSQL & ""
        StrSQL = StrSQL & ""

        If SessionState.UseAlternateQuery Then
            StrSQL = StrSQL & ""
        Else
            StrSQL = StrSQL & ""
        End If

        StrSQL = StrSQL & ""
        StrSQL = StrSQL & "" & SessionState.Title & "" & SessionState.Title & ""
        StrSQL = StrSQL & "" & SessionState.LinkedDbName & ""
        StrSQL = StrSQL & ""
        StrSQL = StrSQL & ""
        StrSQL = StrSQL & "" & tmp_date & ""
        StrSQL = StrSQL & "" & com_date & ""
        StrSQL = StrSQL & ""
        StrSQL = StrSQL & ""
        StrSQL = StrSQL & ""
        StrSQL = StrSQL & ""
        StrSQL = StrSQL & ""

        If SqlConnections.DbConnection1.GetDatatable(StrSQL, _chargeAdapter, _chargeTable) = False Then

        Else
            GetReturnsGrid().DataSource = _chargeTable
        End If

        Sum_NumCnt_Plus = 0
        Sum_NumCnt_Minus = 0

        Dim bb As Integer

        i = 0
        i = GetReturnsGrid().RowCount

        If i > 0 Then
            GetReturnsGrid().ClearSelection()

            For ii = 0 To GetItemsGrid2().RowCount - 1
                For bb = 0 To GetReturnsGrid().RowCount - 1

                    If GetItemsGrid2().Rows(ii).Cells(0).Value = GetReturnsGrid().Rows(bb).Cells(0).Value Then

                        GetItemsGrid2().Rows(ii).Cells(0).Value = GetReturnsGrid().Rows(bb).Cells(0).Value
                        GetItemsGrid2().Rows(ii).Cells(1).Value = GetReturnsGrid().Rows(bb).Cells(1).Value

                        Sum_NumCnt_Plus = Sum_NumCnt_Plus + GetReturnsGrid().Rows(bb).Cells(1).Value

                        GetItemsGrid2().Rows(ii).Cells(2).Value = GetReturnsGrid().Rows(bb).Cells(2).Value

                        Sum_NumCnt_Minus = Sum_NumCnt_Minus + GetReturnsGrid().Rows(bb).Cells(2).Value

                        Exit For

                    End If
                Next
            Next

        Else

        End If

        GetItemsGrid2().Rows.Insert(0, 1)

        GetItemsGrid2().Rows(0).Cells(0).Value = "합계"
        GetItemsGrid2().Rows(0).Cells(1).Value = Sum_NumCnt_Plus
        GetItemsGrid2().Rows(0).Cells(2).Value = Sum_NumCnt_Minus

        GetItemsGrid2().Rows(0).Cells(0).Style.BackColor = Color.FromArgb(255, 230, 230)
        GetItemsGrid2().Rows(0).Cells(1).Style.BackColor = Color.FromArgb(255, 230, 230)
        GetItemsGrid2().Rows(0).Cells(2).Style.BackColor = Color.FromArgb(255, 230, 230)

        GetItemsGrid2().Rows(0).Cells(3).Style.BackColor = Color.FromArgb(255, 230, 230)
        GetItemsGrid2().Rows(0).Cells(4).Style.BackColor = Color.FromArgb(255, 230, 230)

        qry_StrSQL = ""
        qry_StrSQL = ""
        qry_StrSQL = qry_StrSQL & ""
        qry_StrSQL = qry_StrSQL & ""
        qry_StrSQL = qry_StrSQL & ""
        qry_StrSQL = qry_StrSQL & ""
        qry_StrSQL = qry_StrSQL & ""
        qry_StrSQL = qry_StrSQL & "" & SessionState.Title & ""
        qry_StrSQL = qry_StrSQL & "" & SessionState.LinkedDbName & ""
        qry_StrSQL = qry_StrSQL & ""
        qry_StrSQL = qry_StrSQL & "" & tmp_date & ""
        qry_StrSQL = qry_StrSQL & "" & com_date & ""
        qry_StrSQL = qry_StrSQL & ""
        qry_StrSQL = qry_StrSQL & ""

        If SqlConnections.DbConnection1.GetDatatable(qry_StrSQL, _deductAdapter, _deductTable) = False Then

        Else
            G_상점_계산내역_차감.DataSource = _deductTable
        End If


        Sum_Cal_Plus = 0
        Sum_Cal_Minus = 0

        Dim cc As Integer

        ii = 0
        i = G_상점_계산내역_차감.RowCount

        If i > 0 Then
            G_상점_계산내역_차감.ClearSelection()

            For ii = 0 To GetItemsGrid2().RowCount - 1
                For cc = 0 To G_상점_계산내역_차감.RowCount - 1

                    If GetItemsGrid2().Rows(ii).Cells(0).Value = G_상점_계산내역_차감.Rows(cc).Cells(0).Value Then

                        GetItemsGrid2().Rows(ii).Cells(3).Value = G_상점_계산내역_차감.Rows(cc).Cells(3).Value
                        GetItemsGrid2().Rows(ii).Cells(4).Value = G_상점_계산내역_차감.Rows(cc).Cells(4).Value

                        Sum_Cal_Plus = Sum_Cal_Plus + G_상점_계산내역_차감.Rows(cc).Cells(3).Value
                        Sum_Cal_Minus = Sum_Cal_Minus + G_상점_계산내역_차감.Rows(cc).Cells(4).Value
                        Exit For

                    End If
                Next
            Next

        Else

        End If

        GetItemsGrid2().Rows(0).Cells(3).Value = Sum_Cal_Plus
        GetItemsGrid2().Rows(0).Cells(4).Value = Sum_Cal_Minus

        bill_paid = GetItemsGrid2().Rows(1).Cells(0).Value.ToString
        T일별월별통계내역화면보기(bill_paid)

        상점충전_세부내역_보기(bill_paid)

    End Sub


    Private Sub OnChargeHistoryClick(sender As Object, e As EventArgs) Handles GetPrintPictureBox2.Click
        상점_충전내역_보기_20180502(0)
    End Sub

    Private Sub OnNoOpEvent(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnGridCellClick6(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub OnPlaceholderEvent2(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnDeductHistoryClick(sender As Object, e As EventArgs) Handles GetSearchPictureBox.Click
        상점_차감내역_보기_20180502(0)
    End Sub

    Private Sub UpdateDistanceText()
        On Error Resume Next

        DistanceText = ""

        If SessionState.IntLgsWiseOffice = 1 Or SessionState.gs_Map_Doo_Point_Setting = 1 Then
            '하버사인으로 계산
            DistanceText = "" & Fix(DistanceCalculator.CalculateDistance(MAPNormalizeCoordinates(CustomerToken), MAPNormalizeCoordinates(_storeCode), MAPNormalizeCoordinates(MapX), MAPNormalizeCoordinates(MapY), DistanceCalculator.DistanceUnit.kilometers))
        Else
            DistanceText = "" & Fix(MapGetDistance(MAPNormalizeCoordinates(CustomerToken), MAPNormalizeCoordinates(_storeCode), MAPNormalizeCoordinates(MapX), MAPNormalizeCoordinates(MapY)))

        End If

    End Sub

    Private Sub OnLookupClosed(sender As Object, e As EventArgs)

        _isSearchActive = False
        지명닫기_초기화_2024()

    End Sub

    Private Sub OnCloseButtonsClick(sender As Object, e As EventArgs)

        상세_p상세위치_버턴_모음_닫기_20171205()

    End Sub

    Public Sub 초기화시_도착지_금액_목적지_변수정리(ByVal i_가나다_코드종류 As Integer)

        If GetPrintButton7().Visible Then GetPrintButton7().Visible = False

        SearchMode = 0
        GetSearchBox2().Text = ""

        If IsHanjaLookup = True Then

            IsHanjaLookup = False

        Else

            If i_가나다_코드종류 > 100 Then

            Else

                txt_목적지.Text = ""

            End If


        End If

        IsInputDone = False

        If Mode = 1 Then
        Else
            _pendingAmount = 0
            SessionState.SelectedCallCode = 0
        End If

    End Sub

    Public Sub 내비거래_측정중표시하기_20180515(ByVal i_size As Integer)

        Select Case i_size
            Case 0
                GetTotalLabel3().Top = GetHeaderPanel3().Top
                GetTotalLabel3().Left = GetHeaderPanel3().Left

                GetTotalLabel3().Width = GetHeaderPanel3().Width + 2

                GetTotalLabel3().Height = GetHeaderPanel3().Height

            Case 1

                GetTotalLabel3().Top = GetItemGrid3().Top
                GetTotalLabel3().Left = GetItemGrid3().Left

                GetTotalLabel3().Width = GetItemGrid3().Width + 2
                GetTotalLabel3().Height = GetItemGrid3().Height + 1

        End Select

        GetTotalLabel3().BringToFront()
        GetTotalLabel3().Visible = True
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

    End Sub

    Private Sub KeyDown_Text_목적지_20171208(ByVal sender As Object, ByVal e As EventArgs) Handles txt_목적지.KeyDown

        If GetReportBrowser().Visible = True And txt_목적지.Text = "" Then

            GetReportBrowser().Visible = False
            초기화면버턴누른효과(0, 1)


        End If

        If GetCustomerComboBox().Text <> "상주" Then

            ConsonantSearchPanel.Visible = False
            txt_목적지.HintDetails.HintText = "도착지를 입력해주세요."

        ElseIf SessionState.ResidentInputMode = 1 Then

        Else

            If _searchText.Length = 0 Then
                txt_목적지.HintDetails.HintText = "전화번호를 찍어주세요."
            End If

            If GetBorderPanel().Visible = True Then
                ConsonantSearchPanel.BackColor = GetBorderPanel().BackColor
            End If

            ConsonantSearchPanel.BringToFront()
            ConsonantSearchPanel.Visible = True

        End If

    End Sub

End Class
End Namespace

Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Security

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    '///묶음콜 관련////////////
    Private Const FEATURE_DISABLE_NAVIGATION_SOUNDS As Integer = 21
    Private Const DefaultColumnWidth As Integer = 50
    Dim BundleCallIds() As Long
    Dim OrderNumbers() As Long
    Private IsDeliveryBlocked As Boolean
    Private OrderTable As DataTable
    Private OrderAdapter As SqlDataAdapter
    Private MapDrawn As Boolean
    Private PanelInitialized As Boolean
    Private BrowserInitialized As Boolean
    Private IsResizing As Boolean
    Private ResizeStartY As Integer

    ' urlmon.dll can't be loaded here: the call goes through the stand-in in stubs/Urlmon/Urlmon.vb.
    <SuppressUnmanagedCodeSecurity>
    <SecurityCritical>
    Public Shared Function CoInternetSetFeatureEnabled(featureEntry As Integer, dwFlags As Integer, fEnable As Boolean) As Integer
        Return Urlmon.CoInternetSetFeatureEnabled(featureEntry, dwFlags, fEnable)
    End Function

#Region "묶음 콜 관련 코드"
    Public Sub 묶음콜_판넬_초기화_20241118()
        P_묶음지도보기_위치읽기() '처음에 한번 실행해 줌.

        If BrowserInitialized = False Then
            BrowserInitialized = True

            CoInternetSetFeatureEnabled(FEATURE_DISABLE_NAVIGATION_SOUNDS, 2, True)

            MapBrowser.ObjectForScripting = New ScriptInterface
            MapBrowser.Navigate("http://maps.example:8080/tmap25/tmap2.html?stx=" & MAPNormalizeCoordinates(CustomerToken.Trim) & "&sty=" & MAPNormalizeCoordinates(_storeCode.Trim) & "&width=" & (MapBrowser.Width - 10) & "&height=" & (MapBrowser.Height - 15))

        End If


        If PanelInitialized Then
            P_묶음지도보기_위치읽기() '숨겨진 상태에서 켰을때 위치 맞추기
            Exit Sub
        Else
            PanelInitialized = True
        End If

        GetBottomPanel.Visible = False
        GetBottomPanel.BringToFront()
        GetBottomPanel.Parent = MapPanel
        GetBottomPanel.Top = 1
        GetBottomPanel.Left = 1
        GetBottomPanel.Width = MapPanel.Width
        GetBottomPanel.Height = MapPanel.Height

    End Sub

    Private Sub OnHideOverlayClick(sender As Object, e As EventArgs) Handles hideOverlayButton.Click
        GetBottomPanel.Visible = False
    End Sub


    Private Sub OnBundleCallGridCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles bundleCallGrid.CellClick
        Dim checkCell As DataGridViewCheckBoxCell
        Dim dg As DataGridView

        If (e.RowIndex < 0) Or (e.ColumnIndex < 0) Then
            Exit Sub
        End If

        If e.ColumnIndex = 0 Then

        Else
            Exit Sub
        End If

        dg = CType(sender, DataGridView)

        checkCell = CType(dg.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell)
        If checkCell.Value = True Then
            checkCell.Value = False
        Else
            checkCell.Value = True
        End If

        묶음콜_지도그리기()

    End Sub


    Private Sub OnGridCellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
    End Sub


    Public Sub 묶음콜_지도그리기()
        Dim strPay As String
        Dim strSuv As String = ""
        Dim strOX As String, strOY As String
        Dim strCallName As String
        Dim strColor As String
        Dim iArrow As Integer
        Dim iFirst As Boolean, iEnd As Boolean

        strCallName = ""

        strOX = CustomerToken
        strOY = _storeCode
        strColor = Monitoring.SessionState.SelectedCode

        If GetItemGrid.RowCount > 0 Then
            For r = 0 To GetItemGrid.RowCount - 1
                strSuv = GetItemGrid.Rows(r).Cells("콜번호").Value.ToString.Trim
                strCallName = GetItemGrid.Rows(r).Cells("업체명").Value.ToString.Trim
                strPay = Str(Val(GetItemGrid.Rows(r).Cells("pay").Value.ToString.Trim)).Trim & "원"

                iFirst = False : If r = 0 Then iFirst = True

                iArrow = 0
                If GetItemGrid.Rows(r).Cells(0).Value = True Then
                    iArrow = 1
                Else
                    iArrow = 0
                End If

                iEnd = False
                If r = GetItemGrid.RowCount - 1 Then
                    iEnd = True
                    If MapDrawn Then
                        iEnd = False
                    End If
                Else
                    iEnd = False
                End If

                strColor = Monitoring.SessionState.MapColor

                MapHelper.OrderSubmitter.DrawCallMarker(MapBrowser, strOX, strOY, strSuv, strCallName, strPay, iArrow, iFirst, strColor, iEnd, 0)

            Next

            MapDrawn = True

            System.Windows.Forms.Application.DoEvents()

        Else
            Exit Sub
        End If
    End Sub


    Private Sub OnBundleCallClick(sender As Object, e As EventArgs) Handles bundleCallButton.Click
        Dim i As Integer = 0
        Dim iCnt As Integer
        Dim lngSuv As Long
        Dim strCallTel As String
        Dim strSQL As String
        Dim lngBaeMinIdx As Integer
        Dim lngRideCallIdx As Long
        Dim iState As Integer

        For i = 0 To 50 '배열의 초기화
            BundleCallIds(i) = 0
            OrderNumbers(i) = 0
        Next

        iCnt = 0
        For r = 0 To GetItemGrid.RowCount - 1
            If GetItemGrid.Rows(r).Cells(0).Value = True Then
                iCnt = iCnt + 1
                BundleCallIds(iCnt) = GetItemGrid.Rows(r).Cells("콜번호").Value
                OrderNumbers(iCnt) = GetItemGrid.Rows(r).Cells("order_seq").Value '순서는 별도로 관리

                iState = GetItemGrid.Rows(r).Cells("접수상태").Value
                strCallTel = ""
                lngSuv = GetItemGrid.Rows(r).Cells("콜번호").Value

                strSQL = ""
                If iState = 6 Then  'state
                    strSQL = "SELECT bae_min_call_no FROM kt_call"
                    strSQL += " WITH (NOLOCK)"
                    strSQL += " WHERE suv = " & CStr(lngSuv)

                    strCallTel = DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(strSQL)
                Else
                    strSQL = "SELECT bae_min_call_no FROM JunDan_kt_call"
                    strSQL += " WITH (NOLOCK)"
                    strSQL += " WHERE suv = " & CStr(lngSuv)

                    strCallTel = DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(strSQL)
                End If


                If strCallTel = "" Then
                    MsgBox("배달의 민족 주문번호를 읽을 수 없습니다. 전표장 및 접수 여부를 확인해 주세요.", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                배달불가지역설정_검사(strCallTel)
                If IsDeliveryBlocked = True Then Exit Sub
            End If
        Next

        For lngBaeMinIdx = 1 To iCnt
            If BundleCallIds(lngBaeMinIdx) = 0 Then
            Else
                If BundleCallIds(lngBaeMinIdx) = OrderNumbers(lngBaeMinIdx) Then
                    For ix = 0 To GetBundleGrid.RowCount - 1
                        If OrderNumbers(lngBaeMinIdx) = GetBundleGrid.Rows(ix).Cells("suv").Value Then
                            GetBundleGrid.CurrentCell = GetBundleGrid.Rows(ix).Cells(0)
                            POS_주문전표_묶음콜처리하기()

                            Dim reader As SqlDataReader = Nothing
                            Dim connection As New SqlConnection()

                            Monitoring.SessionState.queryText = ""
                            Monitoring.SessionState.queryText = "select bms_ride_call_idx "
                            Monitoring.SessionState.queryText += "from Rider_px_call with (nolock) "
                            Monitoring.SessionState.queryText += " where suv = " & OrderNumbers(lngBaeMinIdx) & " "
                            lngRideCallIdx = Long.Parse("0" & DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(Monitoring.SessionState.queryText))

                            If lngRideCallIdx > 0 Then
                                BundleCallIds(lngBaeMinIdx) = lngRideCallIdx
                            Else
                                BundleCallIds(lngBaeMinIdx) = 0
                            End If
                            Exit For
                        End If

                    Next
                End If
            End If
        Next

        묶음콜접수하기()

        GetBottomPanel.Visible = False
    End Sub

    Public Sub 배민해당코드_접수_픽업_완료_처리확인20230629()
        If radRealOpen.Checked = False And radBaeMinOpen.Checked = False And radTogetherOpen.Checked = False Then '접수만 할때 사용
            Exit Sub
        ElseIf Not (radRealOpen.Checked = True And (radBaeMinOpen.Checked = False Or radTogetherOpen.Checked = False)) Then
            Exit Sub
        End If

        Dim strSql As String

        strSql = ""
        strSql = "" & cACCEPT_BSTATE6_BAEMAN_SQL1
        strSql = strSql & " UNION " & vbCrLf & Monitoring.SessionState.SelectedCode & " " & cPICKUP_BSTATE7_BAEMAN_SQL2 & Monitoring.SessionState.Title & " UNION " & vbCrLf
        strSql += " " & cFINISH_BSTATE9_BAEMAN_SQL3
        strSql += " ORDER BY suv "

        If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(strSql, OrderAdapter, OrderTable) = True Then
            GetGrid.DataSource = OrderTable
        End If

        If GetGrid.RowCount <= 0 Then Exit Sub

        For ix As Integer = 0 To GetGrid.RowCount - 1
            Dim iPos As Integer

            iPos = GetGrid.Rows(ix).Cells("baemin_code").Value.ToString.IndexOf("@@")

            Dim strBaeMinCode As String
            Dim strGubun As String
            Dim strcounter_1 As String

            strBaeMinCode = GetGrid.Rows(ix).Cells("baemin_code").Value.ToString.Substring(iPos + 2)
            strcounter_1 = GetGrid.Rows(ix).Cells("ride_state").Value.ToString.Trim
            strGubun = GetGrid.Rows(ix).Cells("gubun").Value.ToString.Trim

            Select Case GetGrid.Rows(ix).Cells("state").Value.ToString
                Case cACCEPTED_TIME
                    Call SerialMonitorSupport.BaeMinUpdateSend(strBaeMinCode, cCHANGE_STATUS_COOKING, strGubun, strcounter_1, 0)
                    Dim lngSuv As Long, strDdd As String, strUpdateSql As String
                    lngSuv = GetGrid.Rows(ix).Cells("suv").Value

                    strDdd = GetGrid.Rows(ix).Cells("order_no").Value.ToString.Replace("주문번호 :", "")

                    strUpdateSql = ""
                    If lngSuv > 0 Then
                        strUpdateSql = ""
                        strUpdateSql = "Update bams_appall_flag"
                        strUpdateSql = strUpdateSql & " SET accept_time = (SELECT Convert(datetime, convert(char(19), callreg_time)) FROM kt_call WHERE suv = " & CStr(lngSuv) & ") "
                        strUpdateSql = strUpdateSql & " WHERE suv = " & CStr(lngSuv)
                        If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(strUpdateSql) = -1 Then
                        Else
                        End If
                    End If
                Case cPICKEDUP_TIME

                Case cDELIVERED_TIME
                    If GetGrid.Rows(ix).Cells("ride_state").Value.ToString.IndexOf("배달완료") >= 0 Then
                    Else
                        Call SerialMonitorSupport.BaeMinUpdateSend(strBaeMinCode, cDELIVERED_TIME, strGubun, strcounter_1, 0)
                        Dim lngSuv As Long, strDdd As String, strUpdateSql As String
                        lngSuv = GetGrid.Rows(ix).Cells("suv").Value

                        strDdd = GetGrid.Rows(ix).Cells("order_no").Value.ToString.Replace("주문번호 :", "")

                        strUpdateSql = ""
                        If lngSuv > 0 Then
                            strUpdateSql = ""
                            strUpdateSql = "Update bams_appall_flag"
                            strUpdateSql = strUpdateSql & " SET accept_time = (SELECT Convert(datetime, convert(char(19), callreg_time)) FROM kt_call WHERE suv = " & CStr(lngSuv) & ") "
                            strUpdateSql = strUpdateSql & " WHERE suv = " & CStr(lngSuv)
                            If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(strUpdateSql) = -1 Then
                            Else
                            End If
                        End If
                    End If
                Case Else
                    GetGrid.Rows(ix).Cells("ride_state").Value = GetStatusGrid.Rows(ix).Cells("accept_action_flag").Value
            End Select

        Next

    End Sub

    Private Sub OnMapDocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs)
    End Sub

    Private Sub OnShowListPanel(sender As Object, e As EventArgs) Handles SearchButton.Click
        MapBrowser.Visible = False
        DragPanel.Height = GetBottomPanel.Height - 5
        MainPanel.Visible = False
        SearchButton.Visible = False

        ClearButton.Parent = GetBottomPanel
        ClearButton.Left = 9
        ClearButton.Top = GetBottomPanel.Height - ClearButton.Height - 25
        ClearButton.Visible = True
        ClearButton.BringToFront()
    End Sub

    Private Sub OnRestoreMapPanel(sender As Object, e As EventArgs) Handles ClearButton.Click
        MapBrowser.Visible = True
        DragPanel.Height = GetBottomPanel.Height - MainPanel.Height - 5
        MainPanel.Visible = True
        SearchButton.Visible = True
        ClearButton.Visible = False
    End Sub

    Public Sub P_묶음지도보기_위치저장()
        On Error Resume Next

        FileOpen(1, My.Application.Info.DirectoryPath & "\bujmmap.ini", OpenMode.Output)

        PrintLine(1, MainPanel.Top)
        PrintLine(1, MainPanel.Height)
        PrintLine(1, DragPanel.Height)

        Dim strA As String
        strA = "2003"

        PrintLine(1, strA)
        FileClose(1)
    End Sub


    Public Sub P_묶음지도보기_위치읽기()

        On Error Resume Next

        Dim strA As String
        Dim strB As String
        Dim strC As String
        Dim strM As String

        strA = ""
        strB = ""
        strC = ""

        FileOpen(1, My.Application.Info.DirectoryPath & "\bujmmap.ini", OpenMode.Input)

        Input(1, strA)
        Input(1, strB)
        Input(1, strC)

        strM = ""
        Input(1, strM) '파일 끝 체크 문자

        FileClose(1)

        If strM = "2003" Then
            MainPanel.Top = Val(strA)
            MainPanel.Height = Val(strB)
            DragPanel.Height = Val(strC)
        End If
    End Sub

    Private Sub OnSplitterMouseDown2(sender As Object, e As MouseEventArgs) Handles DragPanel.MouseDown
        DragPanel.SuspendLayout()

        If (e.Button = MouseButtons.Left) AndAlso (Math.Abs(e.Y - DragPanel.Height) <= 10) Then
            IsResizing = True
            ResizeStartY = e.Y
        End If
    End Sub

    Private Sub OnSplitterMouseMove(sender As Object, e As MouseEventArgs) Handles DragPanel.MouseMove
        If (Math.Abs(e.Y - DragPanel.Height) <= 10) Then
            DragPanel.Cursor = Cursors.SizeNS
        Else
            DragPanel.Cursor = Cursors.Default
        End If
        If (IsResizing = True) Then
            '변경된 값만큼 pnlA의 Height에 더해주면 된다.
            Dim offsetY As Integer = e.Y - ResizeStartY
            DragPanel.Height += offsetY
            ResizeStartY = e.Y
        End If

    End Sub


    Private Sub OnSplitterMouseUp(sender As Object, e As MouseEventArgs) Handles DragPanel.MouseUp
        DragPanel.ResumeLayout()
        IsResizing = False
        DragPanel.Cursor = Cursors.Default

        MainPanel.Top = DragPanel.Height + 14
        MainPanel.Height = GetBottomPanel.Height - DragPanel.Height - 18
        P_묶음지도보기_위치저장()


    End Sub

#End Region

End Class

End Namespace

Imports DataAccess
Imports DataAccess.Connections
Imports DeliveryConfig
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Dim IsGridLoading As Boolean
    Dim _rowHeight As Integer
    Dim ValidFrom As String
    Dim _columnWidths(30) As Integer

    Public Sub 현재접수콜_위도경도파악_동이름검사하기()
        If ReceiveOverrun.RowCount < 1 Then Exit Sub
        Dim intX As Integer
        For intX = 0 To ReceiveOverrun.RowCount - 1
            Dim th As String = ""
            If ReceiveOverrun.Rows(intX).Cells("").Value Is Nothing Then
                th = ""
            Else
                th = ReceiveOverrun.Rows(intX).Cells("").Value.ToString.Trim
            End If
            Dim th2 As String = ""
            If ReceiveOverrun.Rows(intX).Cells("").Value Is Nothing Then
                th2 = ""
            Else
                th2 = ReceiveOverrun.Rows(intX).Cells("").Value.ToString.Trim
            End If
            Dim th3 As String = ReceiveOverrun.Rows(intX).Cells("").Value.ToString.Trim

            If (th = "" Or th = "") And Not (th2 = "") And ReceiveOverrun.Rows(intX).Cells("").Value < 2 Then

                Dim th5 As Long = ReceiveOverrun.Rows(intX).Cells("").Value
                Dim strSQL As String
                Dim g_동이름 As String = ReceiveOverrun.Rows(intX).Cells("").Value.ToString.Trim
                Dim th4 As String = ReceiveOverrun.Rows(intX).Cells("").Value.ToString.Trim
                Dim g_동이름0 As String
                Dim g_동이름1 As String = ""
                Dim g_동이름2 As String = ""
                g_동이름0 = ""
                g_동이름0 = AddressService.AddressBuilder.cJUSO_주문내역_분석_결과내역가져오기("", "", "", "", th4, g_동이름, "")
                g_동이름1 = SettingsLoader.ExtractTokenValue(g_동이름0, "출발동이름", "")
                g_동이름2 = SettingsLoader.ExtractTokenValue(g_동이름0, "출발_법정동이름", "")

                Dim v_배달가능지역 As String = ""
                Dim isListed As Boolean = False

                If g_동이름2 <> "" Then
                    cmb배달가능지역_확인하기(g_동이름2, isListed)
                    If isListed = True Then v_배달가능지역 = g_동이름2
                End If

                isListed = False
                cmb배달가능지역_확인하기(g_동이름1, isListed)
                If isListed = True Then v_배달가능지역 = g_동이름1

                If v_배달가능지역 <> "" Then
                    strSQL = ""
                    strSQL = "update ReceiveInfo "
                    strSQL = strSQL & "  set "
                    strSQL = strSQL & "  interCity = '***" & Replace(v_배달가능지역, "'", "''") & "' "
                    strSQL = strSQL & " where recSeq = " & th5

                    If SqlConnections.Database.ExecuteSQL(strSQL) <> -1 Then
                    Else
                        MsgBox("1.이시스템은 완료!-오류발생", MsgBoxStyle.Critical)
                    End If
                End If

            End If
        Next
    End Sub

    Private Sub OnRefreshTimerTick(sender As Object, e As EventArgs) Handles RefreshTimer4.Tick
        GetRefreshTimer4().Stop()
        현재접수콜_위도경도파악_동이름검사하기()
    End Sub

    Private Sub OnDeleteCallClick(sender As Object, e As EventArgs) Handles FourthMenuItem.Click
        If ReceiveOverrun.CurrentRow Is Nothing Then Exit Sub
        Dim th As Long = ReceiveOverrun.CurrentRow.Cells("").Value
        If MsgBox("선택한 주문내역을 삭제하시겠습니까?", vbYesNo) <> vbYes Then Exit Sub

        Dim strSQL As String = ""
        strSQL = "select convert(char(10),sudanGong) + convert(char(2),cityno) + convert(char(4),codeno) "
        strSQL = strSQL & "from RecevieBackup "
        strSQL = strSQL & " where recseq = " & th
        Dim str As String = SqlConnections.Database.GetOneValue(strSQL)
        If str = "" Then
            MsgBox("해당 주문내역을 찾을수 없습니다" & vbNewLine & _
                   "관리자에게 문의하세요.", MsgBoxStyle.Critical, SessionState.Title & SessionState.SubTitle)
            Exit Sub
        End If
        배달불가지역설정_검사(str)
        If IsDeliveryBlocked = True Then Exit Sub
        Dim strSQL2 As String

        strSQL2 = ""
        strSQL2 = strSQL2 & "update RecevieBackup set   "
        strSQL2 = strSQL2 & "     Status = '실패',"
        strSQL2 = strSQL2 & "     ProcDate = getdate()"
        strSQL2 = strSQL2 & "  where recseq = " & th

        If SqlConnections.Database.ExecuteSQL(strSQL2) = 1 Then
            SqlConnections.Database.ExecuteSQL("update RecevieTel set status = '실패' where idx < 100000000 and  recseq = " & th)
        Else

        End If

        전표Push2015(Format(Now, "yyyy-MM-dd HH:mm:ss"))
        전표_접수내역다시보기_20170720()

        If ConnectionConfig.RetryCount = 0 Then
            초기화면버턴누른효과(0, 0)
        Else
            초기화면버턴누른효과(0, 1)
        End If
        Application.DoEvents()
    End Sub

    Private Sub OnSaveVoucherClick(sender As Object, e As EventArgs) Handles 대기발생ToolStripMenuItem.Click
        On Error Resume Next
        IsProcessing = False
        HasCompletedVoucher = False
        '1. 묶음전표이면서
        '-- 미완료된 콜이 있으면 => 에러메시지
        '-- 모두기사배정이 된 상태이면 => 실행
        묶음콜_전표인지_확인과_완료가되었는지_확인한다_20230624()
        If HasCompletedVoucher = True Then
            MsgBox("미완료된 묶음주문 콜이 있습니다" & vbNewLine & "완료후에 다시 실패전환 하세요.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim strSQL, strY4 As String
        strSQL = ""
        strY4 = SqlConnections.Database.GetSqlDateTime2()

        If _storeCode.Length = 7 Then
        Else
            Exit Sub
        End If

        strSQL = " update RecevieBackup "
        strSQL = strSQL & "   set     "
        strSQL = strSQL & "   DispatchState = 0, "
        strSQL = strSQL & "        SudanCom = ''   , "
        strSQL = strSQL & "        sudanno = ''   , "
        strSQL = strSQL & "        CarKind = ''   , "
        strSQL = strSQL & "        CarTon = ''   , "
        strSQL = strSQL & "" & _storeCode & ""
        strSQL = strSQL & "        sHeight = 0  , "
        strSQL = strSQL & "        eHeight = 0  , "
        strSQL = strSQL & "        sWeight = '-1'  , "
        strSQL = strSQL & "        DispatchTime = '0'  , "
        strSQL = strSQL & "        status = '" & "미신청" & "'   "
        strSQL = strSQL & " where recseq = " & _storeCode & ""
        If SqlConnections.Database.ExecuteSQL(strSQL) = 1 Then
        Else
        End If
        SqlConnections.Database.ExecuteSQL("")

        전표Push2015(strY4)
        전표_접수내역다시보기_20170720()
    End Sub

    Private Sub OnRegisterOrderCodeClick(sender As Object, e As EventArgs) Handles 주문식별코드등록ToolStripMenuItem.Click
        Dim strCode As String = SqlConnections.Database.GetOneValue("" & _recordId & "")
        Dim strSQL, strSQL2, strSQL3, strY4 As String
        If strCode = "" Then
            strSQL = ""
            strSQL = ""
            strSQL = strSQL & ""
            strSQL = strSQL & ""
            strSQL = strSQL & ""
            strSQL = strSQL & ""
            strSQL = strSQL & ""
            strSQL = strSQL & ""
            strSQL = strSQL & ""
            strSQL = strSQL & ""
            strSQL = strSQL & ""
            strSQL = strSQL & "" & _recordId & ""
            If SqlConnections.Database.ExecuteSQL(strSQL) = 1 Then
                SqlConnections.Database.ExecuteSQL("")
            Else
            End If
        Else
            If strCode.Length = 7 Then
            Else
                Exit Sub
            End If
            If strCode < "" Then Exit Sub

            strSQL2 = ""
            strSQL2 = ""
            strSQL2 = strSQL2 & ""
            strSQL2 = strSQL2 & ""
            strSQL2 = strSQL2 & ""
            strSQL2 = strSQL2 & ""
            strSQL2 = strSQL2 & ""
            strSQL2 = strSQL2 & ""
            strSQL2 = strSQL2 & ""
            strSQL2 = strSQL2 & ""
            strSQL2 = strSQL2 & ""
            strSQL2 = strSQL2 & ""
            strSQL2 = strSQL2 & ""
            strSQL2 = strSQL2 & ""
            strSQL2 = strSQL2 & "" & strCode & ""
            If SqlConnections.Database.ExecuteSQL(strSQL2) = 1 Then
                SqlConnections.Database.ExecuteSQL("")
            Else
            End If
        End If

        If _storeCode.Trim <> "" And _storeCode.Length = 7 And ValidFrom.Trim >= "" Then
            strSQL3 = ""
            strSQL3 = ""
            strSQL3 = strSQL3 & ""
            strSQL3 = strSQL3 & ""
            strSQL3 = strSQL3 & ""
            strSQL3 = strSQL3 & ""
            strSQL3 = strSQL3 & ""
            strSQL3 = strSQL3 & ""
            strSQL3 = strSQL3 & ""
            strSQL3 = strSQL3 & ""
            strSQL3 = strSQL3 & ""
            strSQL3 = strSQL3 & ""
            strSQL3 = strSQL3 & ""
            strSQL3 = strSQL3 & "" & _storeCode & ""
            If SqlConnections.Database.ExecuteSQL(strSQL3) = 1 Then
                SqlConnections.Database.ExecuteSQL("")
            Else
            End If
        End If

        strY4 = Format(Now, "")
        전표Push2015(strY4)
        전표_접수내역다시보기_20170720()
        If ConnectionConfig.RetryCount = 0 Then
            초기화면버턴누른효과(0, 0)
        Else
            초기화면버턴누른효과(0, 1)
        End If
        Application.DoEvents()
    End Sub

    Private Sub OnApplyFontSize(sender As Object, e As EventArgs)
        If SessionState.OrderViewFontSize = _defaultFontSize Then
        Else
            If MsgBox("내용이 변경되었습니다 저장하시겠습니까?", MsgBoxStyle.YesNo) = vbYes Then
                환경설정_내용저장하기_20240803()
            Else
                SessionState.OrderViewFontSize = _defaultFontSize
                TotalLabel5.Font = New System.Drawing.Font("굴림체", SessionState.OrderViewFontSize, System.Drawing.FontStyle.Regular)
                TitleLabel.Text = SessionState.OrderViewFontSize
                폰트설정하기()
                IsGridLoading = True
                Dim b_intX As Integer
                For b_intX = 0 To 30
                    ReceiveOverrun.Columns.Item(b_intX).Width = _columnWidths(b_intX)
                Next

                ReceiveOverrun.RowTemplate.Height = _rowHeight
                IsGridLoading = False
            End If
        End If
        P설정_소리_판넬_초기화_2017(0)
    End Sub

End Class
End Namespace

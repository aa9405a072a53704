' Builds the startup, refresh and slip-editing logic of the order form. The printWorker
' BackgroundWorker runs StartBaeMinWork off the UI thread, and OnBaeMinCompleted then sets a
' status label and the shared KDN_BaeMinConnectStatus and KDN_BaeminConnectWay values. The Shown
' handler runs POS auto-detection on the first show only, may set _baeminDirectLinked for the next
' BaeMin completion, and starts the refresh and animation timers. Many steps append a timestamp to
' KDN_TimeCheckInNumber, which ShowLogMessage displays as a timing trace. Database edits go
' through SqlConnections.Database.ExecuteSQL, and a result other than -1 is followed by
' 전표_접수내역다시보기_20170720 to redraw the slip list.
Imports System.Data.SqlClient
Imports Monitoring
Imports DataAccess.Connections

Namespace LANVOLOR
    Partial Public Class frm_E상점주문지도포함_POS
        Inherits Form

        ''' <summary>
        ''' Sum of KDN_ConnctCallNumber and KDN_Next_ConnectCallNumber, recomputed on each slip
        ''' refresh.
        ''' </summary>
        Private _slipBacklog As Long
        ''' <summary>
        ''' Latch that keeps POS auto-detection in the Shown handler to the first show of this form
        ''' instance.
        ''' </summary>
        Private _posDetected As Boolean
        ''' <summary>
        ''' Counts OnPrintTick calls. The first tick raises it from 0 to 1. The next tick finds 1,
        ''' resets it to 0, reinitialises the printer, stops refresh timer 2, and then raises it
        ''' back to 1.
        ''' </summary>
        Private _printTickCount As Integer
        ''' <summary>
        ''' When True, 본죽_프린트초기화 only restarts animationTimer and skips the serial status check.
        ''' </summary>
        Private _isChecking As Boolean

        ''' <summary>
        ''' Has a DoWork signature, so it runs on a worker thread. When KDN_Printer_CheckType is 1,
        ''' it opens the serial link, reads CheckStatusOnly, and then either reinitialises once more
        ''' or sets _isSerialReady.
        ''' </summary>
        Private Sub SerialInitWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
            KDN_TimeCheckInNumber += "" & Format(Now, "yy.MM.dd HH:mm:ss")
            If KDN_Printer_CheckType = 1 Then
                '------------------------------------------------------------------------------------------
                Dim i As Integer = 0
                ConnectionManager.InitSerialOnly()
                ' CheckStatusOnly is read only after this fixed 60000 ms wait, so this branch
                ' keeps the worker busy for at least a minute. Only the worker thread is blocked,
                ' not the UI.
                System.Threading.Thread.Sleep(60000)
                If ConnectionManager.CheckStatusOnly = False Then     '< 에러 
                    ConnectionManager.InitSerialOnly()
                Else
                    _isSerialReady = True
                End If
                '------------------------------------------------------------------------------------------
            End If
            ' Appends the ready flag as True or False, followed by the finish time, so the trace
            ' shows the outcome next to the start stamp.
            KDN_TimeCheckInNumber += "" & CStr(_isSerialReady) & Format(Now, "yy.MM.dd HH:mm:ss")
        End Sub

        ''' <summary>
        ''' Runs on printWorker's thread. The BaeMin use flag is set before InitBaeminOnly is
        ''' called.
        ''' </summary>
        Private Sub StartBaeMinWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles printWorker.DoWork
            KDN_TimeCheckInNumber += "" & Format(Now, "yy.MM.dd HH:mm:ss")
            '------------------------------------------------------------------------------------------
            ConnectionManager.ConfigBaeMinConnectUseFlag(True)
            ConnectionManager.InitBaeminOnly()
        End Sub

        ''' <summary>
        ''' Judges success by calling SerialMonitorSupport.BaeMinCheckConnected, not by the worker's
        ''' result. Success paints label 7 light green and records connect way 1. Failure resets
        ''' search button 5 to WhiteSmoke and clears the status flag.
        ''' </summary>
        Private Sub OnBaeMinCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles printWorker.RunWorkerCompleted
            If SerialMonitorSupport.BaeMinCheckConnected() = True Then
                GetLabel7().BackColor = Color.FromArgb(192, 255, 192)
                GetLabel7().Text = "연결됨"
                KDN_BaeMinConnectStatus = True
                KDN_BaeminConnectWay = 1
                If _baeminDirectLinked = True Then
                    MsgBox("")
                Else
                End If
            Else
                GetSearchButton5().BackColor = Color.WhiteSmoke
                GetLabel7().Text = "연결안됨"
                KDN_BaeMinConnectStatus = False
            End If
            ' Cleared after every completion, so a True set in the Shown handler affects one
            ' completion only.
            _baeminDirectLinked = False
            KDN_TimeCheckInNumber += "" & Format(Now, "yy.MM.dd HH:mm:ss")
        End Sub
        Private Sub OnSerialWorkCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        End Sub
        Private Sub tmr_콘솔창_초기화_Tick(sender As Object, e As EventArgs)
        End Sub

        Private Sub ShowLogMessage(sender As Object, e As EventArgs)
            MsgBox(KDN_TimeCheckInNumber)
        End Sub


        ''' <summary>
        ''' Tries up to six times (i = 0 to 5) to find a connected MQTT client, sleeping one second
        ''' after each failed try, so the wait is at most about six seconds. The message is
        ''' published whether or not a connection was found.
        ''' </summary>
        Public Sub 잔여콜상황_요구_PUSH_20230524()
            Dim Cmd_Str As String
            Dim Write_Str As String

            Dim SqlConn As SqlConnection = New SqlConnection
            Dim rs As SqlDataReader = Nothing
            Dim i As Integer = 0

            ' Any failing statement below is skipped, so KDN_Delay_User is still reset to False at
            ' the end.
            On Error Resume Next
            Dim LKID As String

            ' Str puts a leading space before non-negative numbers, and Trim removes it. For
            ' example, 42 becomes " 42" and then "42".
            LKID = Trim(Str(AgencyId))
            For i = 0 To 5
                If MqttClientService.MqttSessionManager.IsClientConnected() = True Then
                    Exit For
                Else
                    System.Threading.Thread.Sleep(1000)
                End If
            Next i

            Cmd_Str = ""
            ' Frames the agency id, the call-state-check code and the manager channel between
            ' KDN_STX and KDN_ETX.
            Write_Str = KDN_STX & LKID & KDN_MenuCallStateCheck & KDN_ManagerChannel & KDN_ETX
            MqttClientService.MqttSessionManager.PublishMessage(Cmd_Str, Write_Str)

            SqlConnections.Database.CloseReader(SqlConn, rs)

            KDN_Delay_User = False

        End Sub

        ''' <summary>
        ''' Stores only the SELECT … WHERE prefix of the slip search. The text ends with "Where ",
        ''' so whoever uses SessionState.SearchString must append the condition.
        ''' </summary>
        Public Sub 검색내용만들기_0922_A()
            SessionState.SearchString = ""
            ' Joins Call_Slip to branch_Info on Branch_Number. isnull makes PayMenType 0 when it
            ' is NULL, and the constant 0 columns give callers fixed placeholder fields.
            Dim ls_temp As String = "Select Branch_Info.Branch_Tel1, Branch_Info.Branch_Tel2, Branch_Info.Branch_Tel3," +
                " Branch_Info.Branch_Name, Branch_Info.Address, Branch_Info.Branch_DoroJuso, Branch_Info.Branch_Map, " +
                " Call_Slip.Branch_Floor, Call_Slip.Branch_Room, " +
                " Call_Slip.delivery_class AS delivery_classD, Call_Slip.presentation AS presentationP, " +
                " Call_Slip.JSceneceNotice AS JSceneceNoticeJ, Call_Slip.CallTongnagi AS CallTongnagiC, Call_Slip.CallSafeCome as CallSafeComeC, " +
                " Call_Slip.Bill_Type AS Bill_TypeB, REPLACE(Call_Slip.Call_State + Space(50), '                                                  ', '') + '학생)' AS Call_state, " +
                " Call_Slip.perinjm, Left(Convert(char(19),Call_Slip.Call_Time, 20),16) AS Call_Date1, " +
                " Call_Slip.call_hphone,Call_Slip.Call_Time_Cancel_DB555,  " +
                " Call_Slip.Bill_Price,Call_Slip.DCTogetherPrice,Call_Slip.CallReceiptMethod,Call_Slip.KDNInput,Call_Slip.KDNInputTime,  " +
                " isnull(Call_Slip.PayMenType,0) as PayMenType, " +
                " 0 as 테스트값유무, " +
                " Call_Slip.Bill_IC,Call_Slip.제주카드사번호,Call_Slip.멤버십ID명,Call_Slip.멤버십ID번호, " +
                " Call_Slip.제주카드매출전표번호,Call_Slip.제주카드텍스트데이타, Call_Slip.제주카드텍스트데이타OK, Call_Slip.요금미납건수, " +
                " Call_Slip.요금미납내역, Call_Slip.요금미납건수0602, Call_Slip.요금미납내역0602, " +
                " Call_Slip.제주카드매출전표번호0316, Call_Slip.제주카드텍스트데이타0316, " +
                " Call_Slip.BonsaJumin,Call_Slip.BonsaJominF,Call_Slip.BonsaJumin20190602,Call_Slip.BonsaJumin20221107A,Call_Slip.Call_Name,Call_Slip.Call_hphone,Call_Slip.Bill_Price," +
                " Call_Slip.BaeMinMemo,Call_Slip.BaeMinMenu,Call_Slip.PhoneOrderSecond, " +
                " Call_Slip.별도_퀵요청사항,Call_Slip.별도_퀵금액, " +
                " Call_Slip.매장안전취소,Call_Slip.차액보상,Call_Slip.보상금액전표,Call_Slip.보상금액전표증빙, Call_Slip.보상금액전표증빙URL, Call_Slip.보상금액CID확인여부, " +
                " Call_Slip.JibunAddr,Call_Slip.RoadAddr, " +
                " Call_Slip.개인정보삭제혹시, Call_Slip.내부로그_20191026, " +
                " Call_Slip.관리자호출명, Call_Slip.관리자호출시간, " +
                " Call_Slip.자동반송_번호, " +
                " Call_Slip.브랜드서울대_반송여부, " +
                " dateadd(Minute, 2160, Call_Time) as Only_Call_time, " +
                " Call_Slip.BonsaJumin20250717,Call_Slip.관리자메모,   Call_Slip.관리자메모수정일시,   Call_Slip.보류,    Call_Slip.보류수정일시,         Call_Slip.직접처리,  Call_Slip.직접처리수정일시,  Call_Slip.완료수정일시,  0 as 배달완료_자동클릭과관련, " +
                " Call_Slip.퀵비,Call_Slip.보상_비율,Call_Slip.퀵기타명칭,Call_Slip.분리배송여부,Call_Slip.배달장치코드,Call_Slip.기사공통전달사항,Call_Slip.JoinID_ProcCost, Call_Slip.단체주문접수메모, Call_Slip.복합메뉴콤마정보KDN20210923, Call_Slip.LastAlarmTime, " +
                " Call_Slip.직접처리메모1, Call_Slip.직접처리메모2, Call_Slip.직접처리통계반영, " +
                " dbo.초단거리50콜이상카운팅(Call_Slip.Call_Number) as 초단거리콜수 " +
                " FROM dbo.Call_Slip Call_Slip INNER JOIN dbo.branch_Info Branch_Info ON Call_Slip.Branch_Number = Branch_Info.Branch_Number " +
                " Where "
            SessionState.SearchString = ls_temp

        End Sub
        ''' <summary>
        ''' Updates undeleted slips with KDNInput 2, Branch_Number 1900 and Single_Command '10' or
        ''' '11' whose first 10 Call_State characters equal the argument. It sets Single_Command to
        ''' '12' and overwrites Call_State. Single quotes in the argument are doubled so they stay
        ''' inside the SQL string literal.
        ''' </summary>
        Public Sub 배민해당코드_완료하기(S_배민완료검사 As String)
            Dim Cmd_Str As String = ""
            Cmd_Str = "UPDATE Call_Slip SET   "
            Cmd_Str = Cmd_Str +
    "   Single_Command = '12' , Call_State = '12:13 사용자명령(11111111) 버튼-배민완료처리11111111' " +
                " WHERE KDNInput = 2 And Branch_Number = 1900 And DeletedCall = 0 " +
                " And Single_Command In ('10', '11') " +
                " And Left(call_state, 10) = '" + Replace(S_배민완료검사, "'", "''") + "' " + ""

            ' A result of -1 skips both the redraw and the push. Any other result refreshes the
            ' list and then pushes with the server time.
            If SqlConnections.Database.ExecuteSQL(Cmd_Str) = -1 Then
                Return
            Else
                전표_접수내역다시보기_20170720()
                전표Push2015(SqlConnections.Database.GetSqlDateTime2())
            End If
        End Sub

        ''' <summary>
        ''' Redraws the received slips, checks BaeMin states, recomputes today's statistics,
        ''' recolours rows by processing type, and finally updates the call-limit display. Both
        ''' branches of the backlog test enable timer 5 and call the same recolour method; only
        ''' their order differs.
        ''' </summary>
        Public Sub 전표_접수내역다시보기_20170720()
            전표_주문_1_접수내역_경과시간_주문수정_배달대행접수하기_표시하기_20230629()
            배민해당코드_접수_픽업_완료_처리확인20230629()

            Dim S_전표수 As String
            S_전표수 = GetStatusLabel7().Text
            통계_당일자_전표로_통계보기_20170706()
            _slipBacklog = KDN_ConnctCallNumber + KDN_Next_ConnectCallNumber
            If _slipBacklog > 0 Then
                GetRefreshTimer5().Enabled = True
                전표_주문_3_접수내역_경과시간_주문수정_배달대행접수하기_전표_시간보기_처리형태별_배경색_변경하기_20170706()
            Else
                전표_주문_3_접수내역_경과시간_주문수정_배달대행접수하기_전표_시간보기_처리형태별_배경색_변경하기_20170706()
                GetRefreshTimer5().Enabled = True
            End If
            콜제한여부확인및콜수표시하기()
        End Sub
        Private Sub OnSpareEvent(sender As Object, e As EventArgs)
        End Sub

        ''' <summary>
        ''' Runs on each Shown event. The resize and POS detection come before the form is enabled,
        ''' and the timers start only after the button text and branch data are set.
        ''' </summary>
        Private Sub OnFormShownSetup(sender As Object, e As EventArgs) Handles MyBase.Shown
            KDN_TimeCheckInNumber += "" & Format(Now, "yy.MM.dd HH:mm:ss")
            가나다_즐겨찾기_사이즈조정_20170731()
            If KDN_OKPOS_Exist_2016 Then
                ' With OKPOS present, the form is maximised only when this config file is absent.
                ' When the file exists, the window state is left unchanged.
                If System.IO.File.Exists("D:\JejuFTP\TALMETRA_OK0014\OKPOS_제주본사.config") Then
                Else
                    Me.WindowState = FormWindowState.Maximized
                End If
            End If

            KDN_TimeCheckInNumber += "" & Format(Now, "yy.MM.dd HH:mm:ss")
            If Me._posDetected = False Then     '//단한번만 실행
                Me._posDetected = True
                My.Forms.frmPOS연동저장.POS자동검출()
                ' Direct BaeMin linking and mapTimer start only when 포스제조사결정값 is 99 or less and
                ' the connect way is already 1.
                If 포스제조사결정값 > 99 Then
                Else
                    If KDN_BaeminConnectWay = 1 Then
                        Me._baeminDirectLinked = True
                        mapTimer.Start()
                    End If
                End If
            End If
            KDN_TimeCheckInNumber += "" & Format(Now, "yy.MM.dd HH:mm:ss")
            Me.Enabled = True
            ' A positive Weight selects the PUSH branch reader, and zero or negative selects the
            ' REC reader.
            If Weight > 0 Then
                지역지사_대리점읽어오기_PUSH_20230515()
            Else
                센터지사_대리점읽기_REC_20230515()
            End If
            ' A positive _favoriteAddressCount takes priority over the call-limit flag for the button text.
            If Me._favoriteAddressCount > 0 Then
                GetCancelButton5().Font = New Drawing.Font(GetCancelButton5().Font, FontStyle.Bold)
                GetCancelButton5().Text = "=제한=중간"
            Else
                If ShopCallLimitbuttonClick_20250114 Then
                    GetCancelButton5().Text = "1.콜제한중"
                Else
                    GetCancelButton5().Text = "=제한=해제"
                End If
            End If

            KDN_TimeCheckInNumber += "" & Format(Now, "yy.MM.dd HH:mm:ss")
            RefreshTimer().Start()
            GetAnimationTimer().Start()
            _layoutOffset = 178
            콜수_보기()
            계좌정보최종위치_표시하기_20160529()

            묶음콜_판넬_초기화_20241118()
        End Sub

        Private Sub OnBlankEvent2(sender As Object, e As EventArgs)
        End Sub
        ''' <summary>
        ''' Acts on every second tick, as traced on _printTickCount. Stopping refresh timer 2 ends
        ''' further ticks only if this handler is attached to that timer.
        ''' </summary>
        Private Sub OnPrintTick(sender As Object, e As EventArgs)
            If _printTickCount > 0 Then
                _printTickCount = 0
                본죽_프린트초기화()
                GetRefreshTimer2().Stop()
            End If
            _printTickCount = _printTickCount + 1
        End Sub

        ''' <summary>
        ''' Stopping and then starting animationTimer around the reinit restarts its interval count.
        ''' </summary>
        Private Sub OnPrintRetryTick(sender As Object, e As EventArgs)
            animationTimer.Stop()
            본죽_프린트초기화()
            animationTimer.Start()
        End Sub
        ''' <summary>
        ''' Does nothing unless KDN_Printer_CheckType is 1. While _isChecking is set, it only
        ''' restarts animationTimer. Otherwise it reinitialises the serial link when CheckStatusOnly
        ''' returns False.
        ''' </summary>
        Public Sub 본죽_프린트초기화()
            If KDN_Printer_CheckType = 1 Then
                If _isChecking Then
                    animationTimer.Stop()
                    animationTimer.Start()
                Else
                    If ConnectionManager.CheckStatusOnly = False Then     '< 에러
                        ConnectionManager.InitSerialOnly()
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Takes Call_Number and Bill_Price from the current grid row, with commas stripped before
        ''' Val, so "12,500" becomes 12500. It then shows the amount dialog and returns unless the
        ''' dialog set AmountChanged.
        ''' </summary>
        Private Sub OnBillPriceChangeClick(sender As Object, e As EventArgs) Handles saveMenuItem.Click
            SessionState.AmountChanged = False
            _isReceiving = True
            OrderId = CLng(GetOrderGrid().CurrentRow.Cells("Call_Number").Value)
            SessionState.RequestAmount = CLng(Val(GetOrderGrid().CurrentRow.Cells("Bill_Price").Value.ToString().Replace(",", "")))

            Dim TemporalTransactionPrice As Long = SessionState.RequestAmount

            My.Forms.frm_카드결제요청금액변경_201512.ShowDialog()

            If SessionState.AmountChanged = False Then
                Return
            End If
            Dim Cmd_Str As String = ""
            Cmd_Str = "Update Call_Slip SET Bill_Price = '" & SessionState.RequestAmount & "' "
            If TemporalTransactionPrice <> SessionState.RequestAmount Then
                ' The "000" format pads to at least three digits: 50 becomes "050" and 5000 stays
                ' "5000".
                Dim tempKDNChangePayment As String = Format(TemporalTransactionPrice, "000")
                Dim tempTransactionPaymentAmt As String = Format(SessionState.RequestAmount, "000")
                ' Keeps the first 29 characters of Call_State and appends the old and new amounts
                ' in parentheses. Adding '' first lets SubString work on the concatenated string.
                Cmd_Str = Cmd_Str & ", Call_State = SubString(Call_State + '', 1, 29) + '(" + tempKDNChangePayment + "颺" + tempTransactionPaymentAmt + ")' "
            End If
            Cmd_Str = Cmd_Str + " where Call_Number = " & OrderId & " "

            ' After a -1 result, _isReceiving is cleared and the grid keeps its old price.
            If SqlConnections.Database.ExecuteSQL(Cmd_Str) = -1 Then
                MsgBox("DB 변경중 오류가 발생하였습니다.", MsgBoxStyle.Critical)
                _isReceiving = False
                Return
            Else
            End If
            ' Writes the new price into the grid cell before the full refresh reloads the list.
            GetOrderGrid().CurrentRow.Cells("Bill_Price").Value = SessionState.RequestAmount
            _isReceiving = False
            전표_접수내역다시보기_20170720()
            상태창표시()
        End Sub
        Private Sub OnShowDeliveryLocation(sender As Object, e As EventArgs)
            전표_배달위치보기()
        End Sub
    End Class
End Namespace

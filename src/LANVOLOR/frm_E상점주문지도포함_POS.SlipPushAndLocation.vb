Imports DataAccess
Imports DataAccess.Connections
Imports DeliveryConfig
Imports MapHelper
Imports Monitoring
Imports MqttClientService

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Private _isResetPending As Boolean
    Private _gridDataTable As System.Data.DataTable
    Private _gridDataAdapter As System.Data.SqlClient.SqlDataAdapter
    Private _lastPushTime As String
    Private _originName As String
    Private AreaCode As String
    Private _pendingFee As Long
    Private _isPosMode As Boolean


    Public Sub POS_사용동의_여부설정_20170912()

        If SessionState.StoreMemberId = 1 Then

            '감사팀에서 매장의 침해사고를 대응하기위한 로직

            SessionState.queryText = ""
            SessionState.queryText = " UPDATE  T_STORE "
            SessionState.queryText = SessionState.queryText & " SET  S_STORE_USED_DATETIME = CONVERT(VARCHAR(10), GETDATE(), 112)           , "
            SessionState.queryText = SessionState.queryText & " S_STORE_USED_ID = '" & SessionState.UserNo & "'                                 , "
            SessionState.queryText = SessionState.queryText & " S_MANAGER_HP1 = '" & SessionState.ManagerPhone & "'                      , "
            SessionState.queryText = SessionState.queryText & " S_STORE_CEOTEL = ''                                                  , "


        Else

            SessionState.queryText = ""
            SessionState.queryText = " UPDATE  T_STORE "
            SessionState.queryText = SessionState.queryText & " SET  S_STORE_USED_ID = ''                                                 , "
            SessionState.queryText = SessionState.queryText & " S_STORE_USED_DATETIME = ''                                           , "
            SessionState.queryText = SessionState.queryText & " S_MANAGER_HP1 = ''                                                   , "
            SessionState.queryText = SessionState.queryText & " S_STORE_CEOTEL = ''                                                  , "


        End If

        SessionState.queryText = SessionState.queryText & " S_FC_DISPATCH_USED_YN = '" & SessionState.Title & "' WHERE AUTO = '" & SessionState.StoreCode & "' "

        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then
            Exit Sub
        Else
        End If

        SettingsLoader.WriteErrorLog("T_STORE", SessionState.StoreCode, SessionState.StoreMemberId, "", 0, "")


    End Sub

    Private Sub OnBlankEventHandled(sender As Object, e As EventArgs)

    End Sub

    Private Sub ConfirmExit(sender As Object, e As MouseEventArgs)
        If MsgBox("전표를 수정하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
        Else
            Exit Sub
        End If


    End Sub

    Private Sub Btn배달시간설정창닫기_Click(sender As Object, e As EventArgs)
        GetSidePanel().Visible = False
    End Sub

    Private Sub LoadGridData(sender As Object, e As EventArgs)
        Dim MyConn As System.Data.SqlClient.SqlConnection
        Dim MyReader As System.Data.SqlClient.SqlDataReader = Nothing
        MyConn = New System.Data.SqlClient.SqlConnection


        Dim sQuery As String = " SELECT trim(A_ARRIVE_EXPECT_TIME) as 도착예정시간 "
        sQuery = sQuery & " FROM  AGENT_TR_MT  "
        sQuery = sQuery & " WHERE (Agentcode='" & SessionState.StoreCode & "') "
        sQuery = sQuery & " ORDER BY A_REQUEST_TIME DESC LIMIT 10 "

        If SqlConnections.DbConnection1.GetDatatable(sQuery, _gridDataAdapter, _gridDataTable) = False Then

        Else
            GetDetailGrid().DataSource = _gridDataTable
        End If

        If GetDetailGrid().RowCount > 0 Then
            GetSidePanel().Visible = True

        Else
        End If


    End Sub

    Public Function POS주문전표가_이미접수되었는지_확인한다_20230907(ByVal L_전표번호 As Long) As Boolean

        Dim s전표번호 As String = ""
        s전표번호 = " SELECT COUNT(*) "
        s전표번호 = s전표번호 & "  FROM  AGENT_TR_MT     "
        s전표번호 = s전표번호 & " WHERE NVL(A_DISPATCHID,'0') = " & L_전표번호

        If Val(SqlConnections.DbConnection1.GetOneValue(s전표번호)) = 0 Then

            Return True

        Else

            Return False

        End If
    End Function

    Public Sub 전표Push2015(ByVal s현재시간 As String)

        Dim MyConn As System.Data.SqlClient.SqlConnection
        Dim MyReader As System.Data.SqlClient.SqlDataReader = Nothing


        MyConn = New System.Data.SqlClient.SqlConnection


        On Error GoTo 전표Push_오류
        If s현재시간 = _lastPushTime Then
            Exit Sub
        End If
        s현재시간 = Format(Now, "    HH:mm")
        _lastPushTime = s현재시간
        Dim s공급내역 As String = ""
        Dim s거래처명 As String = ""
        Dim iy As Integer
        Dim sQuery As String = ""

        Dim iTryCnt As Integer = 0


        If orderGrid2.RowCount > 0 Then
            For iy = 0 To orderGrid2.RowCount - 1
                s거래처명 = Trim(Str(orderGrid2.Rows(iy).Cells.Item("uc배차번호_").Value))
                If s공급내역.Equals("") Then
                Else
                    s공급내역 = s공급내역 & ","
                End If
                s공급내역 = s공급내역 & s거래처명.Replace("'", "")
            Next


            '처리내역 - PUSH요청서 저장
            iTryCnt = 0
            Do While (True)
                If MqttSessionManager.IsClientConnected() = True Then

                    Exit Do
                Else
                    System.Threading.Thread.Sleep(1000)
                    iTryCnt = iTryCnt + 1
                End If
                If iTryCnt > 5 Then
                    Exit Do
                End If
            Loop

            Dim sCDSJGB As String = "F"

            'push_mt_log - PUSH_USED_YN '납품여부' : F (납품), A (요청)
            sQuery = ""
            sQuery = "INSERT INTO push_mt_log "
            sQuery = sQuery & "(PUSH_USED_YN,	AGENT_CODE, DEVICE_ID, MESSAGE,	REGDATE ) "
            sQuery = sQuery & " VALUES('" & sCDSJGB & "',"
            sQuery = sQuery & "'" & SessionState.StoreCode & "'," '거래처코드
            sQuery = sQuery & "'" & SessionState.DeviceId & "',"    '기기ID
            sQuery = sQuery & "'" & s공급내역 & "'," '거래내역
            sQuery = sQuery & "'" & s현재시간 & "' )"


            MqttSessionManager.PublishMessage(sCDSJGB, sQuery)
        Else
            iTryCnt = 0
            Do While (True)
                If MqttSessionManager.IsClientConnected() = True Then
                    Exit Do
                Else
                    System.Threading.Thread.Sleep(1000)
                    iTryCnt = iTryCnt + 1
                End If
                If iTryCnt > 5 Then
                    Exit Do
                End If
            Loop

            Dim scdgb As String = "A"
            sQuery = ""

            sQuery = "INSERT INTO push_mt_log "
            sQuery = sQuery & "(AGENT_CODE, DEVICE_ID, PUSH_USED_YN,MESSAGE,	REGDATE ) "
            sQuery = sQuery & " VALUES('" & SessionState.StoreCode & "',"
            sQuery = sQuery & "'" & SessionState.DeviceId & "',"    '기기ID
            sQuery = sQuery & "'" & scdgb & "',"    '거래처코드: A-전표접수요청, AF-선불전표
            sQuery = sQuery & "'" & "전표확인" & "',"    '시도요청
            sQuery = sQuery & "'" & s현재시간 & "' )"

            MqttSessionManager.PublishMessage(scdgb, sQuery)
        End If
        SessionState.IsPushBusy = False
        Exit Sub
전표Push_오류:
        Exit Sub


    End Sub

    Public Sub 전표_배달위치보기()

        _isResetPending = True
        IsDefaultScreen = True
        GetDetailCaption().Text = ""

        Call POS_선택변수_초기화_202004020_1()

        _isReceiving = True
        _isAddressRequired = True
        IsLoaded = True
        SavedTotal = 0

        mapPanel4.Visible = False

        IsAddressEditing = True

        _pendingAmount = 0

        SessionState.ExternalCarrierResult = 0


        SessionState.IsLiquorOrder = True

        Call POS_주문전표에있는_변수초기화20200414()

        IsEditMode = True


        Mode = 1

        MapX = GetInputGrid().CurrentRow.Cells.Item("가맹점코드").Value

        MapY = GetInputGrid().CurrentRow.Cells.Item("가맹점명").Value

        _orderFare = GetInputGrid().CurrentRow.Cells.Item("전표번호").Value


        If CustomerToken = "" Then
            SessionState.OriginAddress = SessionState.Name
            SessionState.OriginName = SessionState.Path2
        Else
            SessionState.OriginAddress = CustomerToken
            SessionState.OriginName = _storeCode
        End If

        If _isPosMode = False Then
            Call TryCalculateDistance(False)
        Else
            Call TryCalculateDistance(False)
        End If

        If DistanceText.Trim() = "" Then DistanceText = ""

        _originName = GetInputGrid().CurrentRow.Cells.Item("DB테이블").Value.ToString()
        Latitude = GetInputGrid().CurrentRow.Cells.Item("출발지ptx_Y").Value.ToString()
        Longitude = GetInputGrid().CurrentRow.Cells.Item("출발지ptx_X").Value.ToString()

        Address = ""
        DetailAddress3 = ""
        ContactPhone = ""
        AreaCode = ""
        _pendingFee = 0

        GetDetailCaption().Text = ""

        If ConnectionConfig.RetryCount = 0 And Not SessionState.Index = 1 Then

            Call POS_고정요금제_처리하기_20171222()

            Exit Sub

        End If

        PhoneState = 1

        If GetBorderPanel().Visible = True Then
        Else
            Call 초기_모든_버턴_위치초기화_신규고객용()
        End If

        CustomerPhoneMode = False

        CustomerStatus = 2
        GetBorderPanel().BackColor = Color.FromArgb(166, 166, 166)
        GetDetailCaption().Text = ""

        If _originName <> "" Then

            GetDateLabel2().BackColor = Color.Black

            If _isPosMode = False Then
                GetDateLabel2().ForeColor = Color.White

                GetDateLabel2().Text = "출발:  "
                If _isAddressRequired = True Then
                Else
                    GetSaveButton4().Enabled = True  '고정요금타이머 작동하기
                End If

                GetTitleLabel7().BackColor = Color.White

            Else

                GetDateLabel2().ForeColor = Color.Yellow

                GetDateLabel2().Text = "출발:  "
                GetSaveButton4().Enabled = False

                GetTitleLabel7().BackColor = Color.Yellow

            End If

            CustomerPhoneMode = False '고객전화 번호표출
        Else
            GetDateLabel2().BackColor = Color.FromArgb(255, 102, 0)
            CustomerPhoneMode = True '고객전화 번호표출
        End If

        GetHeaderLabel().Text = ""
        GetFooterLabel().Text = ""

        GetCaptionLabel().Text = ""


        If GetBorderPanel().Visible = True Then
        Else

            제일처음_기본화면설정하기_고객전화_20150515(CustomerPhoneMode)
        End If

        GetDetailCaption().Text = ""

        GetStatusLabel3().Image = GetTimeLabel2().Image

        GetHeaderLabel().ForeColor = Color.White
        GetFooterLabel().ForeColor = Color.White

        GetHeaderLabel().Visible = True
        GetFooterLabel().Visible = True


        SessionState.ReceiptType = 1
        _phoneInputMode = 2
        IsMapSearchActive = False


        Dim n행선지입력완료여부 As Integer
        n행선지입력완료여부 = 0

        SessionState.OriginLatitude = Latitude
        SessionState.OriginLongitude = Longitude

        If Latitude = "" And Longitude = "" Then


        Else

            n행선지입력완료여부 = 1


            GetSearchPanel().Visible = False
            ConsonantSearchPanel.Visible = False
            GetHeaderPanel3().Visible = False

            GetFeeCalcButton().Enabled = False  '대리비계산 비활성화
            InputTextBox.Text = DetailAddress3
            GetSearchBox2().Text = _originName

            MapX = Latitude
            MapY = Longitude

            HasPendingInput = True
            AddressParsed = True

            Dim b_대리화물비탭여부 As Boolean


            b_대리화물비탭여부 = SessionState.IsLiquorOrder
            SessionState.OriginalDiscount = CLng(Val(DistanceText))

            SessionState.OriginalFee = _orderFare

            IsDestinationMode = False


            GetContentPanel3().BringToFront()

            GetContentPanel3().Visible = True

            SessionState.IsMapLoading = False

            Dim ix상단여백이동량 As Integer = 0
            Dim ix가로높낮이_상단이동_ As Integer = 0
            Dim ix가로높낮이_하단줄임_ As Integer = 0

            If SessionState.ScreenSize > 100 Then
                ix가로높낮이_상단이동_ = 40
                ix가로높낮이_하단줄임_ = 25
            End If


            If SessionState.IsLabelMakerVisible = True Then
                GetMousePanel().Visible = True
                GetMousePanel().BringToFront()
            Else
            End If

            If IsDefaultScreen = True Then



                If ix상단여백이동량 = 0 Then
                    GetHeaderPanel3().Top = 163 + _contentTop + ix가로높낮이_상단이동_
                    GetHeaderPanel3().Height = SubTabs.Height - 175 - 15 - ix가로높낮이_하단줄임_

                    GetHeaderPanel3().BringToFront()

                    ' 하단 빈백판넬
                    PreviewBrowser.Top = 160 + _contentTop + 2 + ix가로높낮이_상단이동_
                    PreviewBrowser.Left = GetHeaderPanel3().Left
                    PreviewBrowser.Height = GetHeaderPanel3().Height - 8 - ix가로높낮이_하단줄임_
                Else
                    GetHeaderPanel3().Top = 33 + _contentTop + 3 + ix가로높낮이_상단이동_
                    GetHeaderPanel3().Height = SubTabs.Height - 46 - 10 - 13 - ix가로높낮이_하단줄임_

                    GetHeaderPanel3().BringToFront()

                    PreviewBrowser.Top = GetHeaderPanel3().Top + ix가로높낮이_상단이동_
                    PreviewBrowser.Height = GetHeaderPanel3().Height - ix가로높낮이_하단줄임_

                End If
            Else


                If ix상단여백이동량 = 0 Then
                    GetHeaderPanel3().Top = 160 + ix가로높낮이_상단이동_
                    GetHeaderPanel3().Height = SubTabs.Height - 175 - 5 - ix가로높낮이_하단줄임_

                    GetHeaderPanel3().BringToFront()

                    PreviewBrowser.Top = 160 + ix가로높낮이_상단이동_
                    PreviewBrowser.Height = GetHeaderPanel3().Height - ix가로높낮이_하단줄임_
                    PreviewBrowser.Left = GetHeaderPanel3().Left

                    GetOrderPanel().Top = -5


                Else
                    GetHeaderPanel3().Top = 30 + ix가로높낮이_상단이동_
                    GetHeaderPanel3().Height = SubTabs.Height - 46 - 5 - ix가로높낮이_하단줄임_

                    GetHeaderPanel3().BringToFront()

                    PreviewBrowser.Left = GetHeaderPanel3().Left
                    PreviewBrowser.Top = 30 + ix가로높낮이_상단이동_
                    PreviewBrowser.Height = GetHeaderPanel3().Height - ix가로높낮이_하단줄임_
                End If
            End If

            PreviewBrowser.Visible = True
            GetHeaderPanel3().Visible = False


            PreviewBrowser.Visible = True
            GetHeaderPanel3().Visible = False

            GetMapPanel().Visible = False


            GetTitleLabel7().Text = _originName

            GetStatusLabel4().Text = Format(SessionState.OriginalDiscount, "#,##0")
            GetTotalLabel10().Text = Format(_orderFare + ExtraFee, "#,##0")


            Call OrderSubmitter.ShowOrderOnMap(PreviewBrowser, CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare + ExtraFee)


            IsInputDone = True

            GetTotalLabel3().Visible = False
            InputTextBox.Text = DetailAddress3
            GetFaxPhoneBox().Text = SessionState.DeliveryAddress
            GetFaxPhoneBox().Text = ContactPhone

            If GetBorderPanel().Visible = True Then
            Else

                GetBorderPanel().Visible = True

            End If
            System.Windows.Forms.Application.DoEvents()

            ' 운행화면 ---------------------------------------------------

            contentPanel2.Visible = True

            HasPendingInput = False

        End If


    End Sub

    Private Sub OnWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
    End Sub

    Private Sub OnDestinationChangeClick(sender As Object, e As EventArgs) Handles SaveButton4.Click
        If _isPosMode = False Then
            '2.0 에서는 주문건과 목적지변경건은 구분없이 사용될것같음
            Call 상점목적지변경_일반전표()
        Else
            Call 상점목적지변경_POS접수()
        End If

    End Sub


End Class
End Namespace

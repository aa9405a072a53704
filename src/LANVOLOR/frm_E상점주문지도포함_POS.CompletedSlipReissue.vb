Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Public Sub 완료된전표_동일하게_재등록_20220412()
        Dim SQL As String
        Dim aConnection1 As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection()
        Dim aReader As System.Data.SqlClient.SqlDataReader = Nothing
        Dim iCount As Integer
        Dim m As Long
        Dim 전표번호 As String = ""
        Dim 전표번호겹침 As Boolean = False
        Dim 전표번호찾음 As Boolean
        Dim cb_t_phone As String = ""
        Dim cb_t_name As String = ""
        Dim cb_t_store As String = ""
        Dim cb_t_date As String = ""
        Dim cb_t_message As String = ""
        Dim cb_t_club As String = ""
        Dim cb_t_option As String = ""
        Dim cb_t_addr As String = ""
        Dim cb_t_addr_dong As String = ""
        Dim cb_sangho As String = ""
        Dim cb_joinname As String = ""
        Dim msg As String = ""
        Dim iResult As Boolean = False

        Try
            SQL = "SELECT "
            SQL = SQL + "주문전표번호 FROM 주문전표2015 WHERE 주문상태='주문종료' AND 주문전표번호=" & _recordId

            DataAccess.Connections.SqlConnections.DbConnection1.GetReader(aConnection1, SQL, aReader)

            Do While aReader.Read() = True
                _menuNames(0) = aReader.Item("콜비반환여부")
                _expectedAmounts(0) = Val("" & aReader.Item("당일접수금액"))
                cb_t_phone = aReader.Item("고객전화번호")
                cb_t_name = aReader.Item("접수자")
                cb_t_store = aReader.Item("상호명")
                cb_t_date = aReader.Item("업그레이드날짜")
                _receivedAmounts(0) = Val("" & aReader.Item("주소"))
                _orderKeys(0) = "" & _recordId & ""
                ReceiverNames(0) = aReader.Item("도로명")
                ReceiverPhones(0) = aReader.Item("상세주소")
                _addressCodes(0) = Val("" & aReader.Item("보험금"))
                cb_t_message = aReader.Item("기사전달메세지")
                _startCodes(0) = Val("" & aReader.Item("좌표정보"))
                _destinationCodes(0) = Val("" & aReader.Item("예상접수금액"))
                _paidAmounts(0) = Val("" & aReader.Item("실비정산금액"))
                OrderIds(0) = Val("" & aReader.Item("최종접수금액"))
                _depositAmounts(0) = Val("" & aReader.Item("입금할금액"))
                _companyCodes(0) = Val("" & aReader.Item("회사코드"))
                _companyCodes(0) = Val("" & aReader.Item("지사코드"))
                Monitoring.SessionState.PrintNote = aReader.Item("출력적요1")
                Monitoring.SessionState.PrintNote = aReader.Item("출력적요2")
                _settlementFees(0) = Val("" & aReader.Item("실비정산콜비")) '실비정산 콜비
                MemoTexts(0) = aReader.Item("차량번호")
                RequestMemos(0) = aReader.Item("기사고유번호")
                _finalFees(0) = aReader.Item("관리비율")
                _companionCalls(0) = aReader.Item("동반콜신청")
                _quantityFlags(0) = Val("" & aReader.Item("고객추가지불금액"))
                AddressLines(0) = aReader.Item("소속")
                SenderNames(0) = aReader.Item("콜비차량관리비차감구분")
                _cancelTypes(0) = aReader.Item("내근직전용")
                DeliveryTypes(0) = Val("" & aReader.Item("내근직전용수수료"))
                cb_t_club = aReader.Item("동호회명")
                cb_t_option = aReader.Item("성별") '20220412
                CurrentStatus = aReader.Item("매물수수료율") '20220408
                _welcomeShown = Val("" & aReader.Item("차량기종")) '20201110
                DiscountAmount = Val("" & aReader.Item("이벤트할인금액")) '20201105
                cb_joinname = aReader.Item("내근직사원번호회사코드") & ";"

                '' 20170712
                If Not _menuNames(0).Trim() = "" Then
                    _menuNames(0) = _menuNames(0).Replace("[콜센터]", "")
                End If

                '' 20170711 전화번호 예상금액 읽어오기
                iCount = 0
                전표번호 = ""
                전표번호찾음 = False
                전표번호찾음 = DataAccess.SettingsLoader.TryExtractBetween(cb_joinname, "V", "", 전표번호)
                If Val(cb_t_option) > 0 Then
                    If Val(전표번호) = _expectedAmounts(0) Then

                    Else
                        If Val(전표번호) > 0 Then
                            _expectedAmounts(0) = Val(전표번호)
                        End If
                    End If
                Else
                    If 전표번호찾음 = True Then
                        전표번호겹침 = True
                        _expectedAmounts(0) = Val(전표번호)
                    Else
                        전표번호겹침 = False
                    End If
                End If
                OrderId = 0       '콤마찍을 금액

            Loop
            DataAccess.Connections.SqlConnections.DbConnection1.CloseReader(aConnection1, aReader)


        Catch ex As Exception
            DataAccess.Connections.SqlConnections.DbConnection1.CloseReader(aConnection1, aReader)
            DataAccess.SettingsLoader.WriteErrorLog("", "", Monitoring.SessionState.Title, Monitoring.SessionState.OperatorId, 0, "전표번호=")
            Return
        End Try


        If AddressLines(0).Trim() = "" Or AddressLines(0).Trim() = "[자동]" Then  '주소가 없고 상호만 있을때
            If Not ReceiverNames(0).Trim() = "" And Not ReceiverPhones(0).Trim() = "" Then

                msg = AddressService.AddressBuilder.FindByStore(
                    "", "", "", "", ReceiverPhones(0).Trim(), ReceiverNames(0).Trim(), "") '' 상호주소로 배포지 찾기

                cb_t_addr_dong = DataAccess.SettingsLoader.ExtractTokenValue(msg, "배포지", "")
                cb_t_addr = DataAccess.SettingsLoader.ExtractTokenValue(msg, "도로명주소", "")

                iResult = False

                If Not cb_t_addr = "" Then
                    cmb배달가능지역_확인하기(cb_t_addr, iResult)
                End If

                If iResult = True Then
                    AddressLines(0) = cb_t_addr
                Else
                    cmb배달가능지역_확인하기(cb_t_addr_dong, iResult)

                    If iResult = True Then
                        AddressLines(0) = cb_t_addr_dong
                    End If
                End If
            End If
        End If

        '2020-09-15
        If Not Monitoring.SessionState.IsRegisteredDriver Then
            MsgBox("외근직원이 [대리운전기사관리]에 등록된 기사분이 아닙니다!" & vbNewLine & "정확한 콜을 접수하시려면 반드시 사번을 입력하셔야 합니다", MsgBoxStyle.Critical)
            Return
        Else
            If Monitoring.SessionState.Index = 1 Then
                If _orderFare <= 0 Then
                    MsgBox("금액을 입력하셔야 됩니다-추가입력", MsgBoxStyle.Critical)
                    Return
                End If
            End If
        End If

        m = _expectedAmounts(0)
        If 전표번호겹침 = True Then
            Accounting.PayCalculator.ApplySurcharge(Accounting.PayCalculator.DefaultRate, _orderFare, m)
        Else
            _orderFare = _expectedAmounts(0)
        End If

        _expectedAmounts(0) = _orderFare
        _receivedAmounts(0) = _orderFare

        '20201110
        DiscountAmount = 0
        If Bootstrap.Initializer.DiscountPercent > 0 Then
            DiscountAmount = Int(_orderFare * Bootstrap.Initializer.DiscountPercent / 100)
        Else
            DiscountAmount = 0
        End If


        If (Monitoring.SessionState.CompanyType = "프로콜" Or Monitoring.SessionState.CompanyType = "연합콜") Then
            If Monitoring.SessionState.PaymentMode = 1 And DeliveryConfig.ConnectionConfig.CurrentIndex = 1 Then
                DiscountAmount = 0  '프로콜은 지급하지 않음-카드-당일제외
            End If
        End If


        ''20201002  기사사고부담금 콜비에서 문자-?? 입력
        If Bootstrap.Initializer.SecondCount = 1 Then

            If Monitoring.SessionState.SkipDepositCheck = 1 Then
            Else
                If UsesTotalAmount = True Then
                    _roundTripAmount = _expectedAmounts(0)

                    If _depositInput < 20000 Then
                        If _depositInput < _roundTripAmount Then
                            MsgBox("왕복인경우 왕복비용 이상으로 등록하셔야 됩니다!", MsgBoxStyle.Critical)
                            IsDeferred = False
                            Return
                        Else
                            MsgBox("기사실입금금액을 입력하셔야 됩니다!", MsgBoxStyle.Critical)
                        End If
                    End If
                Else
                    If Monitoring.SessionState.DriverShareMode = 1 Then '기사부담금액
                        If _depositInput < Monitoring.SessionState.DriverShareAmount Then  '콜비보다 작으면 리턴
                            MsgBox("기사 입금액을 실입금금액=실비-기사부담금보다 크거나 같게 입력하셔야 됩니다", MsgBoxStyle.Critical)
                            IsDeferred = False
                            Return
                        End If

                        If _depositInput < 20000 Then
                            MsgBox("입금액을 입력해주세요", MsgBoxStyle.Critical)
                        End If
                        Monitoring.SessionState.AppliedDriverShare = Monitoring.SessionState.DriverShareAmount
                    Else
                        Monitoring.SessionState.AppliedDriverShare = 0
                    End If
                End If
            End If
        Else
            If UsesTotalAmount = True Then
                _roundTripAmount = _expectedAmounts(0)
                If _depositInput < 20000 Then
                    If _depositInput < _roundTripAmount Then
                        MsgBox("왕복인경우 왕복비용 이상으로 등록하셔야 됩니다!", MsgBoxStyle.Critical)
                        IsDeferred = False
                        Return
                    Else
                        MsgBox("기사실입금금액을 입력하셔야 됩니다!", MsgBoxStyle.Critical)
                    End If
                End If
            Else
                If Monitoring.SessionState.DriverShareMode = 1 Then '기사부담금액
                    If _depositInput < Monitoring.SessionState.DriverShareAmount Then  '콜비보다 작으면 리턴
                        MsgBox("기사 입금액을 실입금금액=실비-기사부담금보다 크거나 같게 입력하셔야 됩니다", MsgBoxStyle.Critical)
                        IsDeferred = False
                        Return
                    End If

                    If _depositInput < 20000 Then
                        MsgBox("입금액을 입력해주세요", MsgBoxStyle.Critical)
                    End If
                    Monitoring.SessionState.AppliedDriverShare = Monitoring.SessionState.DriverShareAmount
                Else
                    Monitoring.SessionState.AppliedDriverShare = 0
                End If
            End If
        End If

        _extraDepositAmount = 0         '추가로 입금되는 금액
        _extraDepositDetails = ""     '추가로 입금되는 내역 입금-번호-금액
        iCount = 0

        If UsesTotalAmount = True And Monitoring.SessionState.CallType = 3 And Monitoring.SessionState.InterCallAmount <> 0 Then
            _extraDepositAmount = _extraDepositAmount + Monitoring.SessionState.InterCallAmount
            iCount = iCount + 1
            _extraDepositDetails = _extraDepositDetails & "입금-" & iCount & "-" & Monitoring.SessionState.InterCallAmount & "-건간콜;" & iCount & ""
        End If

        '' 당일 콜 입금
        If Monitoring.SessionState.DepositMode = 4 Then

            If Monitoring.SessionState.DailyMinCalls = 0 Or Monitoring.SessionState.DailyDepositAmount = 0 Or Monitoring.SessionState.DailyMaxCalls = 0 Then '당일입금콜은 최소입금콜과 최대입금콜, 입금금액이 0이면 체크하지않음
            Else
                당일_콜수_검사하기()

                If _completedCallCount + _dailyCallCount + 1 >= Monitoring.SessionState.DailyMinCalls And _completedCallCount + _dailyCallCount + 1 <= Monitoring.SessionState.DailyMaxCalls Then
                    _extraDepositAmount = _extraDepositAmount + Monitoring.SessionState.DailyDepositAmount

                    _dailyCallNote = "당일" & Monitoring.SessionState.DailyMinCalls & "" & Monitoring.SessionState.DailyMaxCalls & ";" & (_completedCallCount + _dailyCallCount + 1) & ""

                    iCount = iCount + 1
                    _extraDepositDetails = _extraDepositDetails & "입금-" & iCount & "-" & Monitoring.SessionState.DailyDepositAmount & "-" & _dailyCallNote & ";" & iCount & ""
                End If
            End If

        End If

        _totalAmountFlags(0) = UsesTotalAmount
        _roundTripAmounts(0) = _roundTripAmount
        _discountAmounts(0) = DiscountAmount

        msg = ""

        cb_joinname = _orderKeys(0)
        cb_sangho = _storeNames(0)


        msg = msg & "update 주문전표2015 set "
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & ""
        msg = msg & "접수자='" & Replace(Monitoring.SessionState.OperatorId, "'", "''") & "',"
        msg = msg & "목적지='" & Replace(_menuNames(0), "'", "''") & "',예상금액="
        msg = msg & _expectedAmounts(0) & ","
        msg = msg & ""
        msg = msg & "출력적요1='" & Replace(Monitoring.SessionState.Title, "'", "''") & "',"
        msg = msg & "출력적요2='" & Replace(Monitoring.SessionState.Title, "'", "''") & "',"
        msg = msg & "출력적요3='" & Replace(Monitoring.SessionState.Author, "'", "''") & "',"
        msg = msg & "출력적요4='" & Replace(Monitoring.SessionState.Category, "'", "''") & "',"
        msg = msg & "실비=" & cb_t_name & ","
        msg = msg & "결재방법='" & Replace(cb_t_store, "'", "''") & "',"
        msg = msg & "접수방법='" & "운행일지" & "',"
        msg = msg & "수행거리=" & _receivedAmounts(0) & ","
        msg = msg & "주소=" & _orderKeys(0) & ","
        msg = msg & "도로명='" & Replace(ReceiverNames(0), "'", "''") & "',"
        msg = msg & "상세주소='" & Replace(ReceiverPhones(0), "'", "''") & "',"
        msg = msg & "좌표정보='" & _addressCodes(0) & "',"
        msg = msg & "고객전화번호='" & Replace(cb_t_message, "'", "''") & "',"
        msg = msg & "출발지=" & _startCodes(0) & ","
        msg = msg & "목적지좌표=" & _destinationCodes(0) & ","
        msg = msg & "도착통화='" & Replace(Monitoring.SessionState.Description, "'", "''") & "',"
        msg = msg & "배차시간='" & Replace(Monitoring.SessionState.Label2, "'", "''") & "',"
        msg = msg & ""
        msg = msg & "실지급금액=" & _paidAmounts(0) & ","
        msg = msg & "수수료=" & OrderIds(0) & ","
        msg = msg & "입금할금액=" & 0 & ","
        msg = msg & "실비정산콜비=" & ReceiptNumber & ","
        msg = msg & "실비정산콜비2=" & ReceiptNumber & ","
        msg = msg & "실비정산통행료=" & 0 & ","
        msg = msg & "출력적요1='" & Replace(Monitoring.SessionState.PrintNote, "'", "''") & "',"
        msg = msg & "출력적요2='" & Replace(Monitoring.SessionState.PrintNote, "'", "''") & "',"
        msg = msg & "실비정산금액=" & _settlementFees(0) & ","
        msg = msg & "실비정산출력적요1='" & Replace(MemoTexts(0), "'", "''") & "',"
        msg = msg & "실비정산출력적요2='" & Replace(RequestMemos(0), "'", "''") & "',"
        msg = msg & "실비정산최종콜비=" & _finalFees(0) & ","
        msg = msg & "" & _companionCalls(0) & ""
        msg = msg & "최종금액적용=" & _quantityFlags(0) & ","
        msg = msg & "최종금액적용적요='" & Replace(AddressLines(0), "'", "''") & "',"
        msg = msg & "사전공지='" & Replace(SenderNames(0), "'", "''") & "',"
        msg = msg & "취소구분='" & Replace(_cancelTypes(0), "'", "''") & "',"
        msg = msg & "취소금액=" & DeliveryTypes(0) & ","
        msg = msg & "실비통행료=0,"
        msg = msg & "거리및통행료반영여부='" & "" & "',"
        msg = msg & ""
        msg = msg & " 관리비율내역=" & _welcomeShown & ","

        If (Monitoring.SessionState.CompanyType = "프로콜" Or Monitoring.SessionState.CompanyType = "연합콜") Then
            If Monitoring.SessionState.PaymentMode = 1 And DeliveryConfig.ConnectionConfig.CurrentIndex = 1 Then
                DiscountAmount = 0
            End If
        End If

        msg = msg & " 관리비율금액=" & DiscountAmount & ","
        msg = msg & " 입금포함여부=0,"
        msg = msg & " 직원할인적용=0,"

        If Not DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(msg) = -1 Then
        Else
            MsgBox("로그작성을 실패했습니다", MsgBoxStyle.Critical)
        End If

        '순번 자동 증가 설정하기
        DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL("SET IDENTITY_INSERT DL_WM2_전표 ON;")

        SQL = DataAccess.Connections.SqlConnections.DbConnection1.GetSqlDateTime2()

        전표Push2015(SQL)

        DetailAddress2 = ""
        AddressDetail = ""

        _extraDepositAmount = 0         '추가로 입금되는 금액
        _extraDepositDetails = ""     '추가로 입금되는 내역 입금-번호-금액
        _lastPrimaryNote = ""
        _lastSecondaryNote = "" ' 일단 대기
        Remark = "" '' 최종금액적용적요

        _extraCount1 = 0
        _extraCount2 = 0
        Note = "" '산재끝난후 실입금액이 없는경우 경고창(아르바이트)때문에 0을 확인하기위해 변숫값에 null넣으려구 만듬
        _cancelAmountText = "" '취소금액 옮기는 변숫값


        '' 차량운행후 기사에게 지급되는 포인트를 출력해준다
        GetFaxPhoneBox().Text = ""
        OrderId = 0       '콤마찍을 금액


        If Monitoring.SessionState.SoundEnabled = 1 Then
            Media.MciPlayer.PlayIfNotBlocked("TEST", "step11") ''주문하는 전화번호
        End If

        '' 요금제 초기화 
        p_요금제_추가입력_전화번호입력창_초기화_20180525()
        ''취소금액 초기화
        Monitoring.SessionState.CancelAmount = 0

        _orderFare = _expectedAmounts(0)
        _roundTripAmount = _receivedAmounts(0)


        If UsesTotalAmount = True Then
            상점접수금액출금하기(_orderFare, _roundTripAmount, DiscountAmount)
        Else
            상점접수금액출금하기(_orderFare, _roundTripAmount, DiscountAmount)
        End If


        선불콜당차감출금하기()

        '' 접수후 당일콜금액 가장 작은금액-->산정
        If Monitoring.SessionState.DepositMode = 4 Then

            If Monitoring.SessionState.DailyMinCalls = 0 Or Monitoring.SessionState.DailyDepositAmount = 0 Or Monitoring.SessionState.DailyMaxCalls = 0 Then '당일입금콜은 최소입금콜과 최대입금콜, 입금금액이 0이면 체크하지않음
            Else
                If _completedCallCount + _dailyCallCount + 1 >= Monitoring.SessionState.DailyMinCalls + 0 And _completedCallCount + _dailyCallCount + 1 <= Monitoring.SessionState.DailyMaxCalls + 0 Then
                    DatabaseAudit.DatabaseLogger.TraceDebugPrimary(Monitoring.SessionState.DailyDepositAmount, "당일콜입금", 0, _dailyCallNote, Monitoring.SessionState.OperatorId, Monitoring.SessionState.Title, "")
                End If
            End If
        End If


        Monitoring.SessionState.IsEditing = False
        IsDeferred = False

        '' 선입력된 전화번호가 있으면 출력해준다.
        If HasPendingRefresh = True Then
            가나다_주소즐겨찾기_읽어오기(CurrentGroup)
        End If


        _orderFare = 0
        HasPendingRefresh = False
        GetOrderDateLabel().Text = Format(_depositInput, "00000000")

        GetRefreshTimer5().Enabled = True

        '' 06월 13일 추가
        현재시간읽어오기()
        GetStatusLabel7().Text = Mid(_currentTimeText, 1, 10)
        GetStatusLabel7().BackColor = Color.White

        전표_비교할접수내역읽어오기_20170720(0) '' 비교할 접수내역읽어옴
        전표_접수내역다시보기_20170720()

        Address2 = ""
        DetailAddress3 = ""
        _pendingAddress = ""
        InputTextBox.Text = ""
        GetSearchTextBox().Text = ""

        _orderFare = 0
        '관리비율 스텝설정 - step0 처음 step2 값을 입력후  step1은 5자리수이상이 입력된순간
        Monitoring.SessionState.FeeStep = 0
        '2018 09월 04일
        지연시간표시하기_20161014()

        초기배달시간선택(Monitoring.SessionState.BaseDelayMinutes + Monitoring.SessionState.ExtraDelayMinutes)
        _delaySeconds = Monitoring.SessionState.BaseDelayMinutes + Monitoring.SessionState.ExtraDelayMinutes
        OrderId = 0       '콤마찍을 금액
        OriginalOrderId = 0   '마지막 배달시간주는 금액
        IsReservationInProgress = False '취소금액반환금액 거치지않는다
        Monitoring.SessionState.DelaySeconds = _delaySeconds
        _deliveryMinutes = Monitoring.SessionState.DelaySeconds   '1초 지나면 이코드 1초마다 체크함
        Monitoring.SessionState.RemainingSeconds = Monitoring.SessionState.DelaySeconds
        전표_호출후_변수초기화()

        If GetBorderPanel().Visible = True Then
            GetBorderPanel().Visible = False
            초기_모든_버턴_위치초기화()
            제일처음_기본화면설정하기20150515()
        Else
            제일처음_기본화면설정하기20150515()
        End If
        System.Windows.Forms.Application.DoEvents()

    End Sub


End Class

End Namespace

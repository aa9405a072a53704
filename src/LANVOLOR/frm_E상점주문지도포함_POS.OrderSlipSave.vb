' Handles saving an order slip on the store order form. It runs a chain of guards over session
' state, store type, balances and call limits. It then works out the fare, discount, deduction and
' extra charges and stores them in slot 0 of the per-order arrays. Next it runs database checks
' that can cancel a recalculated or repeated order, and passes the order to either the bundle-save
' routine or the regular call routine. Finally it debits the store, resets the shared order state
' and rebuilds the screen for the next order.
Namespace LANVOLOR
    Partial Public Class frm_E상점주문지도포함_POS
        Inherits Form

        Public Sub 호출하기_전표저장시작점_20150825_20170614_main()
            If Monitoring.SessionState.OrderSequence = 9999999 Then
                MsgBox("주문번호 확정이 되지 않습니다!!!. 프로그램을 다시 시작하십시오.", vbCritical)
                Exit Sub
            End If
            ' _confirmCheckedFlag stores OptionCheck1 as 1 or 0.
            If OptionCheck1.Checked = True Then
                _confirmCheckedFlag = 1
            Else
                _confirmCheckedFlag = 0
            End If

            ' The two branches differ only in Note: when RetryCount is 0 the input text is kept
            ' untrimmed. _phoneType follows the same order in both branches: OptionCheck2 gives 2,
            ' then OptionCheck3 gives 3, then a prepaid phone gives 1, and anything else gives 0.
            ' If both options are checked, the value is 2.
            If DeliveryConfig.ConnectionConfig.RetryCount = 0 Then
                Note = InputTextBox.Text
                If OptionCheck2.Checked = True Then
                    _phoneType = 2
                ElseIf OptionCheck3.Checked = True Then
                    _phoneType = 3
                ElseIf Monitoring.SessionState.IsPrepaidPhone = True Then
                    _phoneType = 1
                Else
                    _phoneType = 0
                End If
            Else
                Note = InputTextBox.Text.Trim
                If OptionCheck2.Checked = True Then
                    _phoneType = 2
                ElseIf OptionCheck3.Checked = True Then
                    _phoneType = 3
                ElseIf Monitoring.SessionState.IsPrepaidPhone = True Then
                    _phoneType = 1
                Else
                    _phoneType = 0
                End If

            End If
            _faxPhone = GetFaxPhoneBox().Text.Trim
            If IsLoaded Then
                Remark = Address
            Else
                Remark = GetCustomerComboBox().Text
            End If
            GetMemoTextBox().Enabled = True
            ' In phone-order mode, or while the border panel is shown, the fax box is replaced by
            ' the trimmed caption label text. An empty caption clears the box. Or evaluates both
            ' sides.
            If _isPhoneOrderMode = True Or GetBorderPanel().Visible = True Then
                If GetCaptionLabel().Text = "" Then
                    GetCaptionLabel().Text = ""
                    GetFaxPhoneBox().Text = ""
                Else
                    GetFaxPhoneBox().Text = GetCaptionLabel().Text.Trim
                End If
            End If
            If IsAddressEditing = True Then
                POS_전화고객_DB_저장하기_20170919()

            Else
                CurrentStatus = ""
                수동_입력된전화번호_저장하기()
            End If

            ' IsHidden must be True after the flag settings are loaded. A False value stops the
            ' save.
            BookmarkMatched = 0
            DataAccess.SettingsLoader.LoadFlagSetting()

            If Monitoring.SessionState.IsHidden = False Then
                MsgBox("POS 정보가 손상되었습니다. 프로그램 빈껍데기. 관리자에게 연락바람.", vbCritical)
                Exit Sub
            End If

            ' mymemo is a working copy of RequestMemo. When no address is being edited and a
            ' call-number tag exists, the copy loses a string-table text and the tag. RequestMemo
            ' itself is prefixed with the memo box and " # ", for example memo "gate 2" and
            ' RequestMemo "abc" give "gate 2 # abc".
            Dim mymemo As String
            mymemo = Monitoring.SessionState.RequestMemo


            If IsAddressEditing = True Then
            Else
                If Monitoring.SessionState.CallNumberTag <> "" Then
                    mymemo = Replace(mymemo, StringTable.StringTable.GetString(520020), "").Trim
                    mymemo = Replace(mymemo, Monitoring.SessionState.CallNumberTag, "").Trim
                    Monitoring.SessionState.RequestMemo = GetMemoTextBox().Text + " # " + Monitoring.SessionState.RequestMemo
                End If
            End If
            If Trim(mymemo) = "" Then
                If GetMemoTextBox().Text.Trim <> "" And Monitoring.SessionState.CallHistoryMode = 1 Then
                    _orderFare = 0
                    Monitoring.SessionState.RequestMemo = GetMemoTextBox().Text.Trim
                Else
                    MsgBox("메모 확인시 문제가 있습니다. 점검바람.", vbCritical)
                    Exit Sub
                End If
            End If

            ' The reception-hours check applies only when _businessDayFlag is nonzero.
            If _businessDayFlag = 0 Then
            Else
                If _isWithinHours = False Then
                    MsgBox("접수가능 시간이 계산되어 있지 않습니다.", vbCritical)
                    Exit Sub
                End If
            End If

            ' Only values above 99 stop the save; 99 still passes.
            If Monitoring.SessionState.ExtraDeliveryMinutes > 99 Then
                MsgBox("상점 관리자 번호가 있을 경우 255번이 넘어갈 수 없습니다. 즉, 최대 155곳의 번호만 등록이 가능합니다.", vbCritical)
                Exit Sub
            End If

            ' The driver count is read and checked only when SecondCount is not 1. A count below 1
            ' stops the save. When SecondCount is 1, _driverCount keeps whatever value it already
            ' had.
            If Bootstrap.Initializer.SecondCount <> 1 Then

                DataAccess.SettingsLoader.ReadLongFromQuery(_driverCount, Monitoring.SessionState.Title)

                If _driverCount < 1 Then
                    MsgBox("기사 등록 일자리를 점검하십시오. 문제가 있습니다. 상점명 주소 있는지 점검.", vbCritical)
                    Exit Sub
                End If
            End If
            ' In mode 1 the event-call count is checked, in mode 2 the monthly total, and in mode
            ' 3 either one. Reaching a limit already blocks the save: with a limit of 100, a count
            ' of 100 stops it. Other modes, including 4, pass this block.
            If Monitoring.SessionState.AllCallMode > 0 Then
                Select Case Monitoring.SessionState.AllCallMode
                    Case 1
                        If _totalCallCount >= Monitoring.SessionState.EventCallLimit Then
                            MsgBox("행사콜 계약건수 이상입니다.", vbCritical)
                            Exit Sub
                        End If
                    Case 2
                        If _monthlyCallTotal >= Monitoring.SessionState.RegularCallLimit Then
                            MsgBox("상시콜 계약건수 이상입니다.", vbCritical)
                            Exit Sub
                        End If
                    Case 3
                        If _totalCallCount >= Monitoring.SessionState.EventCallLimit Or _monthlyCallTotal >= Monitoring.SessionState.RegularCallLimit Then
                            MsgBox("행사콜 또는 상시콜 계약건수 이상입니다.", vbCritical)
                            Exit Sub
                        End If
                End Select
            End If

            _previousUsesTotal = UsesTotalAmount
            _storeStatus = 0
            If 호출전_상점현제상태읽어오기선불후불(Monitoring.SessionState.ContractType) = False Then
                MsgBox("상점 성격 정보 읽기에 실패하였습니다. 관리자에게 문의하십시요.", vbCritical)
                Exit Sub
            End If

            If _storeStatus = 0 Then
                MsgBox("선불 후불 내용이 확인되지 않습니다. 통신상태에 문제가 있을 수 있습니다. 프로그램 재시작 후 다시 시도바람.", vbCritical)
                Exit Sub
            End If
            If _storeStatus = 1 Then
                UsesTotalAmount = True
            Else
                UsesTotalAmount = False
            End If

            ' A mismatch launches a new instance of the executable and saves an entry with value 5
            ' under the title and contract type. DmsHangUp then runs and this save is abandoned.
            If _previousUsesTotal <> UsesTotalAmount Then
                MsgBox("현재 값과 상점 매장 성격 정보 값과 일치하지 않습니다. 프로그램이 재점검 됩니다. 정상 접속후 다시 시도하십시요.", vbCritical)
                Shell(Application.ExecutablePath, AppWinStyle.NormalFocus)
                Call DataAccess.SettingsLoader.SaveEntry(Monitoring.SessionState.Title, Monitoring.SessionState.ContractType, 5)
                ApplicationExit.ValueConverter.DmsHangUp()
                Exit Sub
            End If

            If Monitoring.SessionState.IsVoucherEnabled = False Then
                MsgBox("옥수수 시스템 금액 = 0. 다시 점검하십시요", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' A positive fare is required only when Index is 1.
            If Monitoring.SessionState.Index = 1 Then
                If _orderFare <= 0 Then
                    MsgBox("접수금액이 없습니다.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If

            ' The bound includes 99000: a fare of 99000 passes and 99001 stops. The message shows
            ' the entered fare with thousands separators.
            If _orderFare > 99000 Then
                MsgBox("최대 접수금액은 " + Format(_orderFare, "##,###") + "원 입니다. 다시 입력하십시요.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            IsDeferred = True
            HasPendingRefresh = False

            ' And binds tighter than Or. The block therefore runs when _requiresPhoneKey is set,
            ' or when the store is prepaid and GroupCallVisible is 0. An empty key is accepted
            ' only in CallHistoryMode 1.
            If _requiresPhoneKey Or UsesTotalAmount And Monitoring.SessionState.GroupCallVisible = 0 Then
                Dim found As Boolean = False
                If _selectedPhoneKey = "" Then
                    If Monitoring.SessionState.CallHistoryMode = 1 Then
                    Else
                        MsgBox("출금 관리 번호를 입력하지 않았습니다. 확인바랍니다.", vbCritical, Monitoring.SessionState.Title + StringTable.StringTable.GetString(521218) + Monitoring.SessionState.ContractType + StringTable.StringTable.GetString(521224))
                        IsDeferred = False
                        Exit Sub
                    End If
                End If
                ' The first row whose column 0 matches the selected key is used, with column 1 as
                ' its balance. The zero checks after the call read _orderFare as it
                ' stands after the deduction calculation.
                If GetSummaryGrid().RowCount > 0 Then
                    For op As Integer = 0 To GetSummaryGrid().RowCount - 1
                        ' Both sides are compared as strings, so a key matches a row only when its
                        ' text is identical.
                        If _selectedPhoneKey = GetSummaryGrid().Rows(op).Cells(0).Value.ToString Then
                            Dim temp_tell_money_value As Int64 = GetSummaryGrid().Rows(op).Cells(1).Value
                            Accounting.PayCalculator.ApplySurcharge(Accounting.PayCalculator.DefaultRate, _orderFare, temp_tell_money_value)
                            found = True
                            ' A zero fare stops the save only when _lastSelectedCustomerId is
                            ' nonzero. With an id of 0, a zero fare passes both this check and the
                            ' prepaid check below.
                            If _lastSelectedCustomerId = 0 Then
                            Else
                                If _orderFare = 0 Then
                                    MsgBox("상점이 선택한 관리자 번호의 선불금이 0입니다.", vbCritical)
                                    IsDeferred = False
                                    Exit Sub
                                End If
                            End If
                            If UsesTotalAmount = True Then
                                If _orderFare = 0 Then
                                    If _lastSelectedCustomerId = 0 Then
                                    Else
                                        MsgBox("*****선불인 상점의 매출는 0이 될수 없습니다. 점검바랍니다. *****", vbCritical)
                                        IsDeferred = False
                                        Exit Sub
                                    End If
                                End If
                            End If
                            Exit For
                        End If
                    Next
                Else

                    ' With an empty summary grid, the save continues only when the memo box has
                    ' text and CallHistoryMode is 1.
                    If GetMemoTextBox().Text.Trim <> "" And Monitoring.SessionState.CallHistoryMode = 1 Then
                    Else
                        MsgBox("출금 관리 번호가 입력되지 않았습니다.", vbCritical)
                        IsDeferred = False
                        Exit Sub
                    End If
                End If

                ' Outside that memo case, a key with no matching row stops the save with a
                ' string-table message.
                If GetMemoTextBox().Text.Trim <> "" And Monitoring.SessionState.CallHistoryMode = 1 Then
                Else
                    If found = False Then
                        MsgBox(StringTable.StringTable.GetString(521358), vbCritical)
                        IsDeferred = False
                        Exit Sub
                    End If
                End If
            End If

            ' In call-history mode a zero amount falls back to DistanceBandFees(0).
            If _orderFare = 0 And Monitoring.SessionState.CallHistoryMode = 1 Then
                _orderFare = DeliveryConfig.ConnectionConfig.DistanceBandFees(0)
            End If

            ' The blocked-area check runs only when ItemsGrid3 has rows and Remark is not empty.
            ' Line breaks are removed from the address before the check. One fixed address text
            ' also ends the save.
            IsDeliveryBlocked = False
            If GetItemsGrid3().RowCount > 0 And Remark <> "" Then
                Dim my_addr_value As String = Remark.Replace(vbCrLf, "")
                Call 배달불가지역설정_검사(my_addr_value)
                If IsDeliveryBlocked Or my_addr_value = "반포대교아래" Then
                    Exit Sub
                End If
            Else
                IsDeliveryBlocked = False
            End If

            ' The deduction and discount are reset for each order before being recalculated.
            _deductedAmount = 0L
            DiscountAmount = 0L


            ' The discount is the whole-number part of fare × percent / 100. For example, a fare
            ' of 12500 at 3 percent gives 375.
            If Bootstrap.Initializer.DiscountPercent > 0 Then
                DiscountAmount = Int(_orderFare * Bootstrap.Initializer.DiscountPercent / 100)
            Else
                DiscountAmount = 0L
            End If

            If Monitoring.SessionState.AgencyCode = "OKCALL" Or Monitoring.SessionState.AgencyCode = "okcall" Then
                If Monitoring.SessionState.AgencyFreeFlag = 1 And DeliveryConfig.ConnectionConfig.CurrentIndex = 1 Then
                    DiscountAmount = 0
                End If
            End If

            ' When SecondCount is 1, IsDeductionExempt 1 skips every balance check. For a prepaid
            ' store the deduction equals the fare. A balance under 20000 that is also under the
            ' fare stops the save; a balance under 20000 that covers the fare only warns. For
            ' example, a balance of 15000 warns for a fare of 4000 and stops for 16000.
            If Bootstrap.Initializer.SecondCount = 1 Then
                If Monitoring.SessionState.IsDeductionExempt = 1 Then
                Else
                    If UsesTotalAmount = True Then
                        _deductedAmount = _orderFare
                        If _storeBalance < 20000 Then
                            If _storeBalance < _deductedAmount Then
                                MsgBox("거리콜 선택시 차감금액 상관없이 출력하시겠습니까?", vbCritical)
                                IsDeferred = False
                                Exit Sub
                            Else
                                MsgBox("유효제공권 1만원 이하 사용 관련 문의 지양바랍니다.", vbCritical)
                            End If
                        End If
                    Else
                        ' For postpaid stores with MinimumBalanceCheck 1, a balance under
                        ' MinimumBalance stops the save, and a balance under 20000 only warns.
                        ' AppliedDeduction becomes MinimumBalance. Without the check,
                        ' AppliedDeduction is 0.
                        If Monitoring.SessionState.MinimumBalanceCheck = 1 Then
                            If _storeBalance < Monitoring.SessionState.MinimumBalance Then
                                MsgBox("거리콜 선택시 차감금액 상관없이 출력하시겠습니까?", vbCritical)
                                IsDeferred = False
                                Exit Sub
                            End If
                            If _storeBalance < 20000 Then
                                MsgBox("유효제공권 1만원 이하 사용 관련 문의 지양바랍니다.", vbCritical)
                            End If
                            Monitoring.SessionState.AppliedDeduction = Monitoring.SessionState.MinimumBalance
                        Else
                            Monitoring.SessionState.AppliedDeduction = 0
                        End If
                    End If
                End If
            Else
                ' Without the exemption test, the same prepaid and postpaid balance rules apply.
                If UsesTotalAmount = True Then
                    _deductedAmount = _orderFare
                    If _storeBalance < 20000 Then
                        If _storeBalance < _deductedAmount Then
                            MsgBox("거리콜 선택시 차감금액 상관없이 출력하시겠습니까?", vbCritical)
                            IsDeferred = False
                            Exit Sub
                        Else
                            MsgBox("유효제공권 1만원 이하 사용 관련 문의 지양바랍니다.", vbCritical)
                        End If
                    End If
                Else
                    If Monitoring.SessionState.MinimumBalanceCheck = 1 Then
                        If _storeBalance < Monitoring.SessionState.MinimumBalance Then
                            MsgBox("거리콜 선택시 차감금액 상관없이 출력하시겠습니까?", vbCritical)
                            IsDeferred = False
                            Exit Sub
                        End If
                        If _storeBalance < 20000 Then
                            MsgBox("유효제공권 1만원 이하 사용 관련 문의 지양바랍니다.", vbCritical)
                        End If
                        Monitoring.SessionState.AppliedDeduction = Monitoring.SessionState.MinimumBalance
                    Else
                        Monitoring.SessionState.AppliedDeduction = 0
                    End If
                End If
            End If

            ' _extraChargeTotal adds up the extra charges, and k numbers each entry appended to
            ' _chargeMemo.
            _extraChargeTotal = 0L
            _chargeMemo = ""
            Dim k As Integer = 0
            _rangeCallNote = ""

            ' The per-call charge applies only to prepaid stores with PayCallMode 3 and a nonzero
            ' charge.
            If UsesTotalAmount And Monitoring.SessionState.PayCallMode = 3 And Monitoring.SessionState.PerCallCharge <> 0 Then
                _extraChargeTotal += Monitoring.SessionState.PerCallCharge
                k += 1
                _chargeMemo &= "콜당차감출력" & k & ": " & Monitoring.SessionState.PerCallCharge & "원_금" & k & StringTable.StringTable.GetString(521918)
            End If

            '정지제공권관련____________________________ Begin
            If Monitoring.SessionState.AllCallMode = 4 Then
                ' The range charge needs AllCallMode 4 and all three range values nonzero. The
                ' call-count routine runs before the comparison that reads _completedCallCount and
                ' _dailyCallCount.
                If Monitoring.SessionState.RangeStartCount <> 0 And Monitoring.SessionState.RangeCharge <> 0 And Monitoring.SessionState.RangeEndCount <> 0 Then
                    Call 당일_콜수_검사하기()

                    ' The upcoming call number is completed plus daily plus 1, and the range
                    ' includes both ends. For example, with range 11 to 20, completed 5 and daily
                    ' 7, the result 13 adds RangeCharge. If the per-call charge was also added, k
                    ' is then 2.
                    If _completedCallCount + _dailyCallCount + 1 >= Monitoring.SessionState.RangeStartCount And _completedCallCount + _dailyCallCount + 1 <= Monitoring.SessionState.RangeEndCount Then
                        _extraChargeTotal += Monitoring.SessionState.RangeCharge
                        _rangeCallNote = "(" & Monitoring.SessionState.RangeStartCount & "건~" & Monitoring.SessionState.RangeEndCount & "건 구간콜 제공권사용 : 총콜건수=" & (_completedCallCount + _dailyCallCount + 1) & "건)"
                        k += 1
                        _chargeMemo &= "콜구간별콜당정지제공권차감금액" & k & ": " & Monitoring.SessionState.RangeCharge & "원_금" & _rangeCallNote & StringTable.StringTable.GetString(522046) & k & StringTable.StringTable.GetString(522068)
                    End If
                End If
            End If
            '정지제공권관련_____________________ End

            If GetAutoPrintCheck().Checked = True Then
                ' _autoPrint mirrors the auto-print check box.
                _autoPrint = True
            Else
                _autoPrint = False
            End If

            ' Slot 0 of each per-order array holds this order's extra charge, memo, store type,
            ' range note, deduction and discount.
            _extraCharges(0) = _extraChargeTotal
            _chargeMemos(0) = _chargeMemo
            _totalAmountFlags(0) = UsesTotalAmount
            _rangeCallNotes(0) = _rangeCallNote
            _deductedAmounts(0) = _deductedAmount
            If Monitoring.SessionState.AgencyCode = "OKCALL" Or Monitoring.SessionState.AgencyCode = "okcall" Then
                If Monitoring.SessionState.AgencyFreeFlag = 1 And DeliveryConfig.ConnectionConfig.CurrentIndex = 1 Then
                    DiscountAmount = 0
                End If
            End If
            _discountAmounts(0) = DiscountAmount

            ' A coupon-paid order copies _deliveryMinutes into _delaySeconds. The coupon flag is
            ' cleared in every case.
            If _couponPaid Then
                _delaySeconds = _deliveryMinutes
            End If
            _couponPaid = False

            Call 묶음콜_변수정리_20170808()


            ' For a recalculated order, an OrderId below 99999 or either id being zero resets the
            ' screen and toggles the order window without saving.
            If _isRecalculated Then
                If OrderId < 99999 Then
                    Call 화면_가장기본적으로_초기화_20170620()
                    Call 접수창_열고_닫기_확인()
                    Exit Sub
                End If
                If OriginalOrderId = 0 Or OrderId = 0 Then
                    Call 화면_가장기본적으로_초기화_20170620()
                    Call 접수창_열고_닫기_확인()
                    Exit Sub
                End If
                Dim 스트링값_빌링 As String = ""
                Dim X_value As String = ""

                If CurrentStatus.Trim <> "" Then
                    ' The query built from string-table pieces embeds CurrentStatus with single
                    ' quotes doubled. A positive Val of the combined result clears
                    ' _isRecalculated, resets the screen and ends the save.
                    If CurrentStatus.IndexOf("0507") >= 0 Then           '0507이 들어있다면 0507 신호다.
                        스트링값_빌링 = StringTable.StringTable.GetString(522108)
                        스트링값_빌링 += StringTable.StringTable.GetString(522164)
                        스트링값_빌링 = 스트링값_빌링 & StringTable.StringTable.GetString(522198) & Replace(CurrentStatus, "'", "''") & StringTable.StringTable.GetString(522256)

                        X_value = StringTable.StringTable.GetString(522270) & DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(스트링값_빌링)
                        If Val(X_value) > 0 Then
                            _isRecalculated = False
                            Call 화면_가장기본적으로_초기화_20170620()
                            Call 접수창_열고_닫기_확인()
                            Exit Sub
                        End If
                    End If
                End If

                스트링값_빌링 = StringTable.StringTable.GetString(522276)
                스트링값_빌링 += StringTable.StringTable.GetString(522332)
                스트링값_빌링 = 스트링값_빌링 & StringTable.StringTable.GetString(522366) & OrderId & StringTable.StringTable.GetString(522408)

                X_value = StringTable.StringTable.GetString(522420) & DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(스트링값_빌링)
                If Val(X_value) > 0 Then
                    _isRecalculated = False
                    Call 화면_가장기본적으로_초기화_20170620()
                    Call 접수창_열고_닫기_확인()
                    Exit Sub
                End If

            End If

            ' This check applies to every order, not only recalculated ones, whenever
            ' CurrentStatus contains a string-table text.
            If CurrentStatus.Trim <> "" Then
                If CurrentStatus.IndexOf(StringTable.StringTable.GetString(522426)) >= 0 Then
                    Dim 스트링값일반 As String = StringTable.StringTable.GetString(522434)
                    스트링값일반 += StringTable.StringTable.GetString(522490)
                    스트링값일반 = 스트링값일반 & StringTable.StringTable.GetString(522524) & Replace(CurrentStatus, "'", "''") & StringTable.StringTable.GetString(522582)

                    Dim X_value_일반 As String = StringTable.StringTable.GetString(522596) & DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(스트링값일반)
                    If Val(X_value_일반) > 0 Then
                        _isRecalculated = False
                        Call 화면_가장기본적으로_초기화_20170620()
                        Call 접수창_열고_닫기_확인()
                        Exit Sub
                    End If
                End If
            End If

            ' While a reservation is in progress, both OrderId and OriginalOrderId must be
            ' nonzero.
            If (IsReservationInProgress And OrderId = 0) Or (IsReservationInProgress And OriginalOrderId = 0) Then
                MsgBox("접수 가능 번호 및 비율의 정보가 확인되하지지 않습니다. 이것이 무슨 에러입니까?", MsgBoxStyle.Critical)
                Exit Sub
            End If


            ' A positive first amount triggers the slip-call handling, with an empty argument,
            ' before the order is saved.
            If _amounts(0) > 0 Then
                Call 주문전표_를_호출처리했을경우_처리_20170904_01("")
            End If

            ' Bundle calls and orders with extra or manual products go to the bundle-save routine
            ' unless _isSaveBlocked is set. All other orders have their postpaid total computed
            ' first and then go to 호출하기_20201211.
            If (Monitoring.SessionState.IsBundleCall Or IsExtraProductEnabled Or IsManualProductEnabled) And Not _isSaveBlocked Then

                Call 주문콜_접수저장_20180702()

                IsExtraProductEnabled = False
            Else
                _postpaidTotal = 0
                Dim reader As SqlClient.SqlDataReader = Nothing
                Dim my_sb_MySql_jugca_Connect As New SqlClient.SqlConnection()
                Dim postpaidSumSql As String = ""


                ' Rows with 출력구분 1 are subtracted and all others added. For example, 10000 of type
                ' 0 and 3000 of type 1 give 7000. The title and registration number have single
                ' quotes doubled.
                postpaidSumSql = "select Sum((case when 출력구분 = 1 then 출력금액*-1 else 출력금액 end)) as 전체총금액"
                postpaidSumSql += " from 후불금관리"
                postpaidSumSql += " where 담당상점번호 = '" & Replace(Monitoring.SessionState.Title, "'", "''") & "' and 등록번호 = '" & Replace(Monitoring.SessionState.RegistrationNo, "'", "''") & "' "

                _postpaidTotal = CInt(Val("" + DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(postpaidSumSql)))      ' 위의 경우 sum을 하면 값이 없을 때는 ""으로 리턴이 되기 때문에 빈문자열과 문자를 합하여 숫자로 리턴이 되도록 한다. 
                Call 호출하기_20201211()
            End If

            If Monitoring.SessionState.SoundMode = 1 Then
                Media.MciPlayer.PlayIfNotBlocked("mbr_Stores_limit_GB_1_NO_2_YES", StringTable.StringTable.GetString(523056))
            End If

            ' After the save, the sequence, pending charge and product flags are reset.
            ' isBundleCallOrder keeps the bundle flag before it is cleared, so the debit step
            ' below can skip bundle orders.
            p_요금제_추가입력_전화번호입력창_초기화_20180525()
            Monitoring.SessionState.OrderSequence = 0
            _pendingCharge = 0
            _isRecalculated = False
            Dim isBundleCallOrder As Boolean = Monitoring.SessionState.IsBundleCall
            Monitoring.SessionState.IsBundleCall = False
            IsExtraProductEnabled = False
            IsManualProductEnabled = False
            _isSaveBlocked = False

            If Monitoring.SessionState.AgencyCode = "OKCALL" Or Monitoring.SessionState.AgencyCode = "okcall" Then
                If Monitoring.SessionState.AgencyFreeFlag = 1 And DeliveryConfig.ConnectionConfig.CurrentIndex = 1 Then
                    DiscountAmount = 0
                End If
            End If

            If isBundleCallOrder Then
            Else
                If UsesTotalAmount Then
                    상점접수금액출금하기(_orderFare, _deductedAmount, DiscountAmount)
                Else
                    상점접수금액출금하기(_orderFare, _deductedAmount, DiscountAmount)
                End If

                선불콜당차감출금하기()

                If Monitoring.SessionState.AllCallMode = 4 Then
                    If Monitoring.SessionState.RangeStartCount <> 0 And Monitoring.SessionState.RangeCharge <> 0 And Monitoring.SessionState.RangeEndCount <> 0 Then
                        If _completedCallCount + _dailyCallCount + 1 >= Monitoring.SessionState.RangeStartCount + 0 And _completedCallCount + _dailyCallCount + 1 <= Monitoring.SessionState.RangeEndCount + 0 Then
                            Call DatabaseAudit.DatabaseLogger.TraceDebugPrimary(Monitoring.SessionState.RangeCharge, "선불후불정지", 0, _rangeCallNote, Monitoring.SessionState.ContractType, Monitoring.SessionState.Title, "정지")
                        End If
                    End If
                End If
            End If

            Monitoring.SessionState.IsBundleCall = False

            ' The favourites list is reloaded only if HasPendingRefresh was set during this save.
            IsDeferred = False
            If HasPendingRefresh = True Then
                Call 가나다_주소즐겨찾기_읽어오기(CurrentGroup)
            End If

            _orderFare = 0
            HasPendingRefresh = False
            ' The label shows the store balance with separators, for example 15000 as "15,000원".
            ' The status label takes the first 10 characters of the current time text.
            GetOrderDateLabel().Text = Format$(_storeBalance, "#,##0원")
            GetRefreshTimer5().Enabled = True
            Call 현재시간읽어오기()
            GetStatusLabel7().Text = Mid(_currentTimeText, 1, 10)
            GetStatusLabel7().BackColor = Color.White
            ' The slip history is reread and redisplayed so that the list includes the order just
            ' saved.
            Call 전표_비교할접수내역읽어오기_20170720(0)
            Call 전표_접수내역다시보기_20170720()

            ExtraProductName = ""
            Address2 = ""
            DetailAddress3 = ""
            _extraMemo = ""

            InputTextBox.Text = ""
            GetMemoTextBox().Text = ""
            _orderFare = 0
            Monitoring.SessionState.PendingAmount = 0
            Call 지연시간표시하기_20161014()

            초기배달시간선택(Monitoring.SessionState.BaseDeliveryMinutes + Monitoring.SessionState.ExtraDeliveryMinutes)         '초기배달시간선택
            ' The delay is reset to base plus extra delivery minutes, for example 30 + 10 = 40. It
            ' is then copied to CallMinutes, _deliveryMinutes and PhoneCallMinutes, so the next
            ' order starts from this default.
            _delaySeconds = Monitoring.SessionState.BaseDeliveryMinutes + Monitoring.SessionState.ExtraDeliveryMinutes
            OrderId = 0L
            OriginalOrderId = 0L
            IsReservationInProgress = False

            Monitoring.SessionState.CallMinutes = _delaySeconds                                   '글로벌 콜시간값.
            _deliveryMinutes = Monitoring.SessionState.CallMinutes             '전화콜시간
            Monitoring.SessionState.PhoneCallMinutes = Monitoring.SessionState.CallMinutes

            Call 전표_호출후_변수초기화()

            ' A visible border panel is hidden and the button positions are reset before the
            ' default screen is set up. Otherwise only the default screen setup runs.
            If GetBorderPanel().Visible Then
                GetBorderPanel().Visible = False
                Call 초기_모든_버턴_위치초기화()
                Call 제일처음_기본화면설정하기20150515()
            Else
                Call 제일처음_기본화면설정하기20150515()
            End If

            ' An open order window is toggled closed.
            If ConfirmButton.Visible = True Then
                Call 접수창_열고_닫기_확인()
            End If

            ' Pending window messages are processed before the method returns, so the screen
            ' changes above are drawn.
            Application.DoEvents()

        End Sub

    End Class

End Namespace

Imports Monitoring
Imports DataAccess.Connections
Imports Accounting
Imports DeliveryConfig

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form


    Public Sub 최근자료_확인후_직접접수하기()
        '접수된것이 없으면, 곧바로 처리,  기존자료가 있으면 시간확인 후
        Dim IxType_I&, i%
        Dim sIxType_I As String
        Dim IcallHistoryNO As String
        Dim sGRideSN As String

        Dim SQL As String = ""


        SQL = StringTable.StringTable.GetString(523150)
        SQL &= StringTable.StringTable.GetString(523208)
        SQL &= StringTable.StringTable.GetString(523246)
        SQL = SQL & StringTable.StringTable.GetString(523318) & SessionState.Title & StringTable.StringTable.GetString(523352)
        SQL = SQL & StringTable.StringTable.GetString(523360) & SessionState.BranchName & StringTable.StringTable.GetString(523392)
        SQL &= StringTable.StringTable.GetString(523400)

        IcallHistoryNO = SqlConnections.DbConnection1.GetOneValue(SQL)
        IxType_I = Val(StringTable.StringTable.GetString(523446) & IcallHistoryNO)


        If IxType_I < 1 Then
            IsReservationInProgress = False
            _directCallNo = 0
            _isRecalculated = False
        Else
            Dim IRestNo As Integer
            Dim sITEM As String


            SQL = ""
            SQL = StringTable.StringTable.GetString(523452)
            SQL &= StringTable.StringTable.GetString(523508)
            SQL = SQL & StringTable.StringTable.GetString(523542) & IxType_I & StringTable.StringTable.GetString(523584)


            sIxType_I = StringTable.StringTable.GetString(523592) & SqlConnections.DbConnection1.GetOneValue(SQL)
            IRestNo = Val(sIxType_I)

            If IRestNo > 0 Then

                SQL = ""
                SQL = StringTable.StringTable.GetString(523598)
                SQL &= StringTable.StringTable.GetString(523644)
                SQL &= StringTable.StringTable.GetString(523678)
                SQL = SQL & StringTable.StringTable.GetString(523714) & Format(Now, StringTable.StringTable.GetString(523756)) & StringTable.StringTable.GetString(523788)
                SQL = SQL & StringTable.StringTable.GetString(523796) & sIxType_I & StringTable.StringTable.GetString(523842)


                If SqlConnections.DbConnection1.ExecuteSQL(SQL) = 1 Then

                Else

                End If

                _directCallNo = 0
                _isRecalculated = False
            Else
                _isRecalculated = False
                sITEM = ""

                For i = 0 To grdCallList.RowCount - 1
                    If grdCallList.Rows(i).Cells(StringTable.StringTable.GetString(523850)).Value Is Nothing Then

                    Else
                        If grdCallList.Rows(i).Cells(StringTable.StringTable.GetString(523872)).Value = IxType_I Then
                            grdCallList.Rows(i).Selected = True
                            grdCallList.CurrentCell = grdCallList.Rows(i).Cells(0)

                            SessionState.DispatchDeadline = CInt(grdCallList.Rows(i).Cells(StringTable.StringTable.GetString(523894)).Value)

                            CurrentTimestamp = Format(grdCallList.Rows(i).Cells(StringTable.StringTable.GetString(523920)).Value, StringTable.StringTable.GetString(523938))

                            SessionState.DispatchDelay = CLng(grdCallList.Rows(i).Cells(StringTable.StringTable.GetString(523952)).Value)

                            If grdCallList.Rows(i).Cells(StringTable.StringTable.GetString(523966)).Value Is Nothing Then
                                sITEM = ""
                            Else
                                sITEM = grdCallList.Rows(i).Cells(StringTable.StringTable.GetString(523980)).Value.ToString.Trim
                            End If



                            _directCallNo = IxType_I

                            _isRecalculated = True

                            If sITEM.Trim <> "" Then


                                If sITEM.IndexOf(StringTable.StringTable.GetString(524000)) >= 0 Then

                                    SQL = StringTable.StringTable.GetString(524008)
                                    SQL &= StringTable.StringTable.GetString(524064)
                                    SQL = SQL & StringTable.StringTable.GetString(524098) & sITEM.Replace("'", "''") & StringTable.StringTable.GetString(524156)


                                    sGRideSN = StringTable.StringTable.GetString(524168) & SqlConnections.DbConnection1.GetOneValue(SQL)
                                    If Val(sGRideSN) > 0 Then
                                        _isRecalculated = False
                                    Else
                                    End If

                                End If

                            End If
                            Exit For
                        End If
                    End If
                Next

                If _isRecalculated Then

                    If sITEM.Trim <> "" Then
                        If sITEM.IndexOf(StringTable.StringTable.GetString(524174)) >= 0 Then

                            SQL = StringTable.StringTable.GetString(524182)
                            SQL &= StringTable.StringTable.GetString(524238)
                            SQL = SQL & StringTable.StringTable.GetString(524272) & sITEM.Replace("'", "''") & StringTable.StringTable.GetString(524330)
                            sGRideSN = StringTable.StringTable.GetString(524342) & SqlConnections.DbConnection1.GetOneValue(SQL)
                            If Val(sGRideSN) > 0 Then
                                _isRecalculated = False
                            Else
                            End If
                        End If
                    End If

                    IsReservationInProgress = True
                    IsModified = False


                    POS_접수클릭하기_20200623()

                    If IsModified = False Then
                        IsReservationInProgress = False
                        MsgBox(StringTable.StringTable.GetString(524348), MsgBoxStyle.Critical, SessionState.Title & StringTable.StringTable.GetString(524424) & SessionState.BranchName & StringTable.StringTable.GetString(524430))
                    Else
                        '정상::접수된 경우

                        Dim SWhere As String


                        SWhere = StringTable.StringTable.GetString(524436)


                        주문버턴_누른상태로_만들기(SWhere)

                        IsReservationInProgress = False
                    End If

                End If
            End If
        End If
    End Sub

    Public Sub 묶음콜_변수정리_20170808()

        Dim sCallList_2 As String = ""


        _orderStates(0) = SessionState.OrderState
        _dispatchRiders(0) = SessionState.DispatchRiderId  '배차할기사

        Dim IDeleteItemWHere As String
        Dim ScallState As String
        Dim sDelayText As String

        IDeleteItemWHere = ""


        If IsReservationInProgress Or _isSearchActive Then   '삭제후 배차인경우
            IDeleteItemWHere = StringTable.StringTable.GetString(524456) & _deleteTargetPhone & StringTable.StringTable.GetString(524474)
            _deleteTargetPhone = ""
        End If

        ScallState = ""
        If _isRecalculated Then
            ScallState = StringTable.StringTable.GetString(524494) & OrderId & StringTable.StringTable.GetString(524520)

        Else

        End If


        If SessionState.OrderState = 1 Then
            sCallList_2 = StringTable.StringTable.GetString(524526) & SessionState.CallType &
                StringTable.StringTable.GetString(524550) & UsesTotalAmount &
                StringTable.StringTable.GetString(524568) & _orderTime &
                StringTable.StringTable.GetString(524590) & _dispatchTime
            sCallList_2 = sCallList_2 & StringTable.StringTable.GetString(524606) & _orderFare &
                StringTable.StringTable.GetString(524620) & PayCalculator.LastBaseAmount &
                StringTable.StringTable.GetString(524640) & SessionState.OrderState &
                StringTable.StringTable.GetString(524656) & PayCalculator.ExtraFee &
                StringTable.StringTable.GetString(524672) & PayCalculator.CommissionFee &
                StringTable.StringTable.GetString(524686) & PayCalculator.SurchargeAmount
            sCallList_2 = sCallList_2 & StringTable.StringTable.GetString(524700) & SessionState.Index &
                StringTable.StringTable.GetString(524728) & SessionState.StoreCode &
                StringTable.StringTable.GetString(524756) & OrderId &
                StringTable.StringTable.GetString(524776) & IsReservationInProgress &
                StringTable.StringTable.GetString(524798) & CurrentStatus
            sCallList_2 = sCallList_2 & StringTable.StringTable.GetString(524820) & DiscountAmount &
                StringTable.StringTable.GetString(524840) & SessionState.PaymentType &
                StringTable.StringTable.GetString(524850) & ConnectionConfig.CurrentIndex &
                StringTable.StringTable.GetString(524858) & _isConfirmed &
                IDeleteItemWHere &
                StringTable.StringTable.GetString(524872) & _pendingCode2

            If _feeDifference > 0 And _deliveryFeeChanged Then
                sCallList_2 = sCallList_2 & StringTable.StringTable.GetString(524884) & _feeDifference & StringTable.StringTable.GetString(524900)
            End If

            _deliveryFeeChanged = False
        Else
            SessionState.DispatchRiderId = 0
            sCallList_2 = StringTable.StringTable.GetString(524906) & SessionState.CallType &
                StringTable.StringTable.GetString(524930) & UsesTotalAmount &
                StringTable.StringTable.GetString(524948) & _orderTime &
                StringTable.StringTable.GetString(524970) & _dispatchTime
            sCallList_2 = sCallList_2 & StringTable.StringTable.GetString(524986) & _orderFare &
                StringTable.StringTable.GetString(525000) & PayCalculator.LastBaseAmount &
                StringTable.StringTable.GetString(525020) & SessionState.OrderState &
                StringTable.StringTable.GetString(525036) & PayCalculator.ExtraFee &
                StringTable.StringTable.GetString(525052) & PayCalculator.CommissionFee &
                StringTable.StringTable.GetString(525066) & PayCalculator.SurchargeAmount
            sCallList_2 = sCallList_2 & StringTable.StringTable.GetString(525080) & SessionState.Index &
                StringTable.StringTable.GetString(525108) & SessionState.StoreCode &
                StringTable.StringTable.GetString(525136) & OrderId &
                StringTable.StringTable.GetString(525156) & IsReservationInProgress &
                StringTable.StringTable.GetString(525178) & CurrentStatus
            sCallList_2 = sCallList_2 & StringTable.StringTable.GetString(525200) & DiscountAmount &
                StringTable.StringTable.GetString(525220) & SessionState.PaymentType &
                StringTable.StringTable.GetString(525230) & ConnectionConfig.CurrentIndex &
                StringTable.StringTable.GetString(525238) & _isConfirmed &
                IDeleteItemWHere &
                StringTable.StringTable.GetString(525252) & _pendingCode2

            If _feeDifference > 0 And _deliveryFeeChanged Then
                sCallList_2 = sCallList_2 & StringTable.StringTable.GetString(525264) & _feeDifference & StringTable.StringTable.GetString(525280)
            End If

            _deliveryFeeChanged = False
        End If

        IsReservationInProgress = False
        _isSearchActive = False

        _callListSqls(0) = sCallList_2
        _delaySecondsList(0) = _delaySeconds

        Select Case _delaySeconds
            Case 0
                sDelayText = ""
            Case 1
                sDelayText = StringTable.StringTable.GetString(525286)
            Case Else
                sDelayText = _delaySeconds & StringTable.StringTable.GetString(525294)
        End Select

        _delayTexts(0) = sDelayText
        _phoneNumbers(0) = SessionState.PhoneNumber
        OrderIds(0) = SessionState.OrderNumber
        _menuNames(0) = SessionState.MenuText.Replace(StringTable.StringTable.GetString(525300), "").Trim()
        ReceiverAddresses(0) = _destinationText.Replace(StringTable.StringTable.GetString(525306), "")
        _customerIds(0) = _orderFare
        DeliveryTypes(0) = _deliveryType
        _callFlags(0) = SessionState.CallFlag
        _storeNames(0) = SessionState.StoreName
        _customerIds(0) = _orderFare
        _addresses(0) = SessionState.Address
        ReceiverNames(0) = MapX
        ReceiverPhones(0) = MapY
        _branchCodes(0) = SessionState.BranchCode
        _agentNames(0) = SessionState.AgentName
        _dispatchRiders(0) = SessionState.DispatchRiderId
        _receiptFlags(0) = _receiptFlag
        _receiptNumbers(0) = ReceiptNumber
        _receiverNameList(0) = SessionState.ReceiverName
        MemoTexts(0) = AddressDetail.Replace(StringTable.StringTable.GetString(525312), "")
        RequestMemos(0) = DetailAddress2.Replace(StringTable.StringTable.GetString(525318), "")
        _retryCounts(0) = ConnectionConfig.RetryCount
        _quantityFlags(0) = _quantityFlag
        AddressLines(0) = Remark
        SenderNames(0) = _senderName
        _notes(0) = Note.Replace(StringTable.StringTable.GetString(525324), "")
        _cookingTimes(0) = SessionState.CookingTime
        _amounts(0) = OrderId
        _discountAmounts(0) = DiscountAmount

    End Sub

End Class
End Namespace

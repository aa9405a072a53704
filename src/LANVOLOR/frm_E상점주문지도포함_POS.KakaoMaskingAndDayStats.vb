' Two routines work over the order grids. The first marks rows whose 배달예약시간 is more than three
' hours past: it writes "ㅇ" into the 배달완료시간 column and clears 출고일. The second recounts the day's
' rows into the TOD_ fields of Monitoring.SessionState and writes the counts and amounts to form
' labels. In status-4 rows the second routine treats that same "ㅇ" value as a cancellation, so a
' row marked before the count is tallied as cancelled rather than as a channel sale.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts masking passes; it climbs from 0 to 20 and returns to 0 on the pass that would make
    ''' it 21.
    ''' </summary>
    Dim _cycleCounter As Integer
    ''' <summary>
    ''' Keeps the Kakao count and amount text that the stats routine last wrote to
    ''' GetCustomerLabel2.
    ''' </summary>
    Dim _leaveLabelText As String

    Sub 카카오전표_3시간마스킹처리_2020()
        Dim i As Integer = 0
        Dim dateime1 As Date
        Dim 지연된시간 As Integer
        For i = 0 To Me.GetDataGridView2().RowCount - 1
            Try
                ' CDate throws on an empty or unparseable time; the empty Catch then skips only
                ' that row, so one bad row does not stop the loop.
                dateime1 = CDate(Me.GetDataGridView2().Rows(i).Cells(eOrderDataGridView_20170610_Enum.배달예약시간).Value)
                지연된시간 = DateDiff("s", dateime1, Now())
                ' DateDiff "s" gives the seconds elapsed, which are positive once the time has
                ' passed. The limit is 3*60*60 = 10800, so a time 10801 seconds ago is marked and
                ' one exactly 10800 seconds ago is not.
                If 지연된시간 > 3 * 60 * 60 Then
                    Me.GetDataGridView2().Rows(i).Cells(eOrderDataGridView_20170610_Enum.배달완료시간).Value = "ㅇ"
                    Me.GetDataGridView2().Rows(i).Cells(eOrderDataGridView_20170610_Enum.출고일).Value = ""
                End If
            Catch ex As Exception
            End Try
        Next
        ' The wrap keeps the counter within 0 to 20 however many passes run.
        _cycleCounter += 1
        If _cycleCounter > 20 Then
            _cycleCounter = 0
        End If
    End Sub

    Sub 통계_당일자_전표로_통계보기_20170706()

        ' Zeroing the shared counters makes each call rebuild the totals from the grid instead of
        ' adding onto the previous run.
        Monitoring.SessionState.TOD_New = 0
        Monitoring.SessionState.TOD_Delivery = 0
        Monitoring.SessionState.TOD_Pickup = 0
        Monitoring.SessionState.TOD_Motor = 0
        Monitoring.SessionState.TOD_Ondal = 0
        Monitoring.SessionState.TOD_Kakao = 0
        Monitoring.SessionState.TOD_Web = 0
        Monitoring.SessionState.TOD_cancel = 0
        Monitoring.SessionState.TOD_CancelCount = 0

        ' tmp_Sum collects 수수료 plus ExtraFee for status 0–4 rows only.
        Dim tmp_Sum As Long = 0
        Dim tmp_deliveryfee As Long = 0
        Dim tmp_total As Long
        Dim tmp_type As String
        Dim tmp_info As String
        Dim tmp_fee As Long
        Dim tmp_charge As Long

        For i2 As Integer = 0 To Me.GetDeliveryGrid().RowCount - 1

            ' Statuses not listed, such as 6, add nothing. Statuses 5 and 8 raise TOD_Motor only
            ' and add nothing to tmp_Sum.
            Select Case CInt(Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.상태).Value)

                Case 0, 1
                    Monitoring.SessionState.TOD_New += 1
                    tmp_Sum = tmp_Sum + Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.수수료).Value + Me.ExtraFee

                Case 2, 3
                    Monitoring.SessionState.TOD_Delivery += 1
                    tmp_Sum = tmp_Sum + Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.수수료).Value + Me.ExtraFee

                Case 4
                    Monitoring.SessionState.TOD_Pickup += 1
                    tmp_Sum = tmp_Sum + Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.수수료).Value + Me.ExtraFee

                    ' A row counts as cancelled when its 정보 contains CallReject but is not exactly
                    ' CallReject_Call or CallReject_Cancel, or when its 배달완료시간 holds "ㅇ".
                    If (Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.정보).Value.ToString().IndexOf("CallReject") >= 0 AndAlso
                        Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.정보).Value.ToString() <> "CallReject_Call" AndAlso
                        Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.정보).Value.ToString() <> "CallReject_Cancel") Or
                       Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.배달완료시간).Value.ToString() = "ㅇ" Then
                        Monitoring.SessionState.TOD_CancelCount += 1
                        ' The commas are stripped before Val, so a price of "12,000" adds 12000 to
                        ' TOD_cancel.
                        Monitoring.SessionState.TOD_cancel = CLng(Monitoring.SessionState.TOD_cancel + Val(Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.가격).Value.ToString().Replace(",", "")))
                    Else
                        If (Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.정보).Value = "CallReject_Call" Or
                            Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.정보).Value = "CallReject_Cancel") Then

                            tmp_info = Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.정보).Value.ToString()
                            ' The "0" prefix makes an empty 출고일 parse as 0 instead of failing, and
                            ' "5" becomes Val("05") = 5. The result is turned back into text for
                            ' the Select below.
                            tmp_type = CStr(Val("0" & Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.출고일).Value.ToString()))

                            ' Codes other than 0–5, 10 and 11 are neither counted nor summed.
                            Select Case tmp_type
                                Case 1
                                    tmp_deliveryfee = CLng(tmp_deliveryfee + Val(Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.가격).Value.ToString().Replace(",", "")))
                                    Monitoring.SessionState.TOD_Ondal += 1
                                Case 0, 2, 3, 4
                                    Monitoring.SessionState.TOD_Kakao += 1
                                    Monitoring.SessionState.TOD_Web = CLng(Monitoring.SessionState.TOD_Web + Val(Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.가격).Value.ToString().Replace(",", "")))
                                Case 5, 10, 11
                                    tmp_deliveryfee = CLng(tmp_deliveryfee + Val(Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.가격).Value.ToString().Replace(",", "")))
                                    Monitoring.SessionState.TOD_Ondal += 1
                                    ' For codes 5, 10 and 11, TOD_Web also gains 수수료 minus 배달료.
                                    ' For example, a fee of 3,000 and a charge of 2,500 add 500.
                                    tmp_fee = CLng(Val(Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.수수료).Value.ToString().Replace(",", "")))
                                    tmp_charge = CLng(Val(Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.배달료).Value.ToString().Replace(",", "")))
                                    Monitoring.SessionState.TOD_Web = Monitoring.SessionState.TOD_Web + (tmp_fee - tmp_charge)
                            End Select
                        Else
                            ' Status-4 rows that are neither cancelled nor exact CallReject values
                            ' count as Kakao and add their price to TOD_Web.
                            Monitoring.SessionState.TOD_Kakao += 1
                            Monitoring.SessionState.TOD_Web = CLng(Monitoring.SessionState.TOD_Web + Val(Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.가격).Value.ToString().Replace(",", "")))
                        End If
                    End If

                Case 5
                    Monitoring.SessionState.TOD_Motor += 1

                Case 7
                    ' Status 7 splits on the same two exact values but has no cancel check and no
                    ' 출고일 code.
                    If (Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.정보).Value = "CallReject_Call" Or
                        Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.정보).Value = "CallReject_Cancel") Then
                        Monitoring.SessionState.TOD_Ondal += 1
                        tmp_deliveryfee = CLng(tmp_deliveryfee + Val(Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.가격).Value.ToString().Replace(",", "")))
                    Else
                        Monitoring.SessionState.TOD_Kakao += 1
                        Monitoring.SessionState.TOD_Web = CLng(Monitoring.SessionState.TOD_Web + Val(Me.GetDeliveryGrid().Rows(i2).Cells(eOrderDataGridView_20170610_Enum.가격).Value.ToString().Replace(",", "")))
                    End If

                Case 8
                    Monitoring.SessionState.TOD_Motor += 1
            End Select
        Next

        ' The "###,##0건" format adds thousands separators and the 건 suffix, so a zero count shows
        ' as 0건.
        Me.GetTaxLabel2().Text = Format(Monitoring.SessionState.TOD_New, "###,##0건")
        Me.GetDiscountLabel().Text = Format(Monitoring.SessionState.TOD_Delivery, "###,##0건")
        Me.GetSubtotalLabel().Text = Format(Monitoring.SessionState.TOD_Pickup, "###,##0건")
        Me.GetSummaryLabel().Text = Format(Monitoring.SessionState.TOD_Motor, "###,##0건")

        ' Count and amount are joined with no separator, so 3 orders worth 45,000 show as
        ' 3건45,000건.
        Me.GetDateLabel3().Text = Format(Monitoring.SessionState.TOD_Ondal, "###,##0건") + Format(tmp_deliveryfee, "###,##0건")
        _leaveLabelText = Format(Monitoring.SessionState.TOD_Kakao, "###,##0건") + Format(Monitoring.SessionState.TOD_Web, "###,##0건")
        Me.GetCustomerLabel2().Text = _leaveLabelText

        tmp_total = 0
        ' The total count covers only the four status groups. The amount adds the Ondal amount,
        ' TOD_Web and TOD_cancel.
        tmp_total = Monitoring.SessionState.TOD_Motor + Monitoring.SessionState.TOD_Delivery + Monitoring.SessionState.TOD_Pickup + Monitoring.SessionState.TOD_New
        Me.GetTotalLabel7().Text = Format(tmp_total, "###,##0건") + Format(tmp_deliveryfee + Monitoring.SessionState.TOD_Web + Monitoring.SessionState.TOD_cancel, "###,##0건")
        ' statusLabel2 shows the fee sum from status 0–4 rows.
        Me.statusLabel2.Text = Format(tmp_Sum, "###,##0건")

    End Sub

End Class
End Namespace

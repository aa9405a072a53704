' Prepares the POS order screen when a slip is opened for editing, fills the address, phone, memo
' and map fields from the form's call state, and handles delivery-fee changes and the choice
' between cash and card (serial port). The editing entry point falls back to the simpler
' fixed-rate setup when ConnectionConfig.RetryCount is 0 and SessionState.Index is not 1.
' Otherwise it either shows the location from GPS coordinates or matches the address against a
' bookmark grid to pick up a fare. That fare is held in _orderFare: 배달요금_추가하기 passes it to a modal
' dialog and reads the result back, recording the signed difference. When the fee changed, the
' menu handler writes the fare, discount and difference into the slip's TERMINAL_TIME_ row and
' then resets the screen.
Imports System.Management

Imports System.Data.SqlClient
Imports System.Threading.Thread
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports Monitoring
Imports DataAccess
Imports DataAccess.Connections
Imports DeliveryConfig
Imports Bootstrap

Namespace LANVOLOR

    Partial Public Class frm_E상점주문지도포함_POS
        Inherits Form

        ''' <summary>
        ''' Set to True by 배달요금_추가하기 when the dialog returns a fee different from the one passed in.
        ''' HandleDeliveryFeeConfirmed writes the slip only while this is True.
        ''' </summary>
        Private _deliveryFeeChanged As Boolean
        ''' <summary>
        ''' The new fee minus the old fee, so it is negative when the fee drops. It is added to
        ''' DK_report_Number in the slip update and written to the log.
        ''' </summary>
        Private _feeDifference As Integer
        ''' <summary>
        ''' While True, every click on the card radio button is ignored, including the serial-port
        ''' search.
        ''' </summary>
        Private _comPortBusy As Boolean
        '전화가 걸려온 고객의 전화번호
        Private OnlyTel_Customer As String
        ''' <summary>
        ''' The discount taken off _orderFare at Initializer.DiscountPercent, rounded down. It is
        ''' written to DK_report_total.
        ''' </summary>
        Private DiscountAmount As Long
        '-----------------------------------------------------

        '코드번호 : 04200보류
        Public Sub POS_고정요금제_처리하기_20171222()
            ' Sets up the screen for a phone or walk-in order with no GPS or bookmark lookup. The
            ' editing method below calls this and returns when RetryCount is 0 and Index is not 1.
            Me.SubTabs.SelectedIndex = 0

            PhoneState = 1

            Dim Biz_Local_Addr_No_New As Integer
            Dim Biz_Local_Addr_Name As String

            ' The button reset runs only while the border panel is hidden. Reopening a panel that
            ' is already on screen keeps its current button positions.
            If Me.GetBorderPanel().Visible = True Then
            Else
                '버턴 모두 초기화하기
                초기_모든_버턴_위치초기화_신규고객용()
            End If

            '전화창 관련 초기화
            Me.CustomerPhoneMode = False
            Me.CustomerStatus = 2

            Me.GetBorderPanel().BackColor = Color.FromArgb(166, 166, 166)
            ' When the third content panel is visible the caption is cleared. Otherwise it is
            ' marked as a walk-in, with CurrentTimestamp placed where a phone number would go.
            If Me.GetContentPanel3().Visible = True Then
                Me.GetDetailCaption().Text = ""
            Else
                'POS에서 방문고객인지 따져야 한다.  20170629 수정함
                Me.GetDetailCaption().Text = "방문고객(전화번호 " & CurrentTimestamp & ") "
            End If

            '고객서비스 지시
            If Me.OnlyTel_Customer <> "" Then
                '고객서비스 지시 표시
                Me.GetDateLabel2().BackColor = Color.Black
                ' A known caller number turns the label black and leaves phone mode off. An empty
                ' number turns it orange and sets phone mode on, and the default-screen call below
                ' receives that mode.
                Me.CustomerPhoneMode = False
            Else
                Me.GetDateLabel2().BackColor = Color.FromArgb(255, 102, 0)
                Me.CustomerPhoneMode = True
            End If

            Me.GetHeaderLabel().Text = "어디서 전화"
            Me.GetFooterLabel().Text = "어디서 전화"

            ' Like the button reset, the default screen setup runs only when the border panel is
            ' not yet shown.
            If Me.GetBorderPanel().Visible = True Then
            Else
                제일처음_기본화면설정하기_고객전화_20150515(Me.CustomerPhoneMode)
            End If
            Me.GetStatusLabel3().Image = GetTimeLabel2().Image
            Me.GetItemPanel().BackColor = Color.FromArgb(166, 166, 166)

            Me.GetHeaderLabel().ForeColor = Color.White
            Me.GetFooterLabel().ForeColor = Color.White
            Me.GetHeaderLabel().Visible = True
            Me.GetFooterLabel().Visible = True
            SessionState.g_iJanguView_Biz_Default_Data = 1

            Me._phoneInputMode = 2
            Me.IsMapSearchActive = False

            '------------------------------------------------------------------------
            '---------------------------------------------------------------------------

            Biz_Local_Addr_No_New = 0
            Biz_Local_Addr_Name = ""

            '고객기본 관리 보이기
            Me.보이기_p_요금제_추가입력_전화번호입력창_20190117(0)

            '퀵선택 (전화가 걸려온고객)
            If Me.DetailAddress3.IndexOf("휴대폰") >= 0 Then
                ' The tag is looked for without brackets but removed with them. A memo "집앞(휴대폰)"
                ' ticks OptionCheck3 and becomes "집앞". If the word appears without brackets, the
                ' box is ticked and the text stays as it was.
                Me.OptionCheck3.Checked = True
                Me.DetailAddress3 = Replace(Me.DetailAddress3, "(휴대폰)", "")
            End If

            If Me.DetailAddress3.IndexOf("자택") >= 0 Then
                Me.OptionCheck2.Checked = True
                Me.DetailAddress3 = Replace(Me.DetailAddress3, "(자택)", "")
            End If

            '메모
            Me.InputTextBox.Text = Me.DetailAddress3

            '업체이름
            Me.GetFaxPhoneBox().Text = SessionState.Value_Business_Initial
            '전화번호.....
            Me.GetSearchBox2().Text = Me.OnlyTel_Customer.Trim

            ' This runs after the memo, business initial and phone boxes are filled, so the panel
            ' opens with those values already in place.
            Call 화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(6, True)

            If Me.GetBorderPanel().Visible = True Then
            Else
                Me.GetBorderPanel().Visible = True
            End If

            Me.ResumeLayout()

        End Sub


        '코드번호 : 04100보류
        Public Sub POS_주문_호출전표_수정_위치GPS좌표_전화번호_추가입력_표시하기_20180222()

            ' Both conditions must hold for the fallback. For example, RetryCount 0 with Index 1
            ' continues into the full GPS/bookmark path.
            If ConnectionConfig.RetryCount = 0 And SessionState.Index <> 1 Then

                POS_고정요금제_처리하기_20171222()
                Exit Sub

            End If


            Me.SubTabs.SelectedIndex = 0

            PhoneState = 1


            If Me.GetBorderPanel().Visible = True Then
            Else
                '버턴 모두 초기화하기
                초기_모든_버턴_위치초기화_신규고객용()
            End If

            '전화창 관련 초기화
            Me.CustomerPhoneMode = False
            Me.CustomerStatus = 2

            Me.GetBorderPanel().BackColor = Color.FromArgb(166, 166, 166)
            If Me.GetContentPanel3().Visible = True Then
                Me.GetDetailCaption().Text = ""
            Else
                'POS에서 방문고객인지 따져야 한다.  20170629 수정함
                Me.GetDetailCaption().Text = "방문고객(전화번호 " & CurrentTimestamp & ") "
            End If

            '고객서비스 지시
            If Me.OnlyTel_Customer <> "" Then
                '고객서비스 지시 표시
                Me.GetDateLabel2().BackColor = Color.Black
                Me.CustomerPhoneMode = False
            Else
                Me.GetDateLabel2().BackColor = Color.FromArgb(255, 102, 0)
                Me.CustomerPhoneMode = True
            End If

            Me.GetHeaderLabel().Text = "어디서 전화"
            Me.GetFooterLabel().Text = "어디서 전화"

            If Me.GetBorderPanel().Visible = True Then
            Else
                제일처음_기본화면설정하기_고객전화_20150515(Me.CustomerPhoneMode)
            End If
            Me.GetStatusLabel3().Image = GetTimeLabel2().Image
            Me.GetItemPanel().BackColor = Color.FromArgb(166, 166, 166)

            Me.GetHeaderLabel().ForeColor = Color.White
            Me.GetFooterLabel().ForeColor = Color.White
            Me.GetHeaderLabel().Visible = True
            Me.GetFooterLabel().Visible = True
            SessionState.g_iJanguView_Biz_Default_Data = 1

            Me._phoneInputMode = 2
            Me.IsMapSearchActive = False

            '---------------------------------------------------------------------------
            고객관리_보이기_지도끄기_지도검색준비()
            '---------------------------------------------------------------------------

            Dim new_count As Integer

            Dim i_Combo As Integer

            new_count = 0

            ' The session GPS values are copied from the form before the empty check. If both
            ' coordinates are empty, the branch below overwrites them.
            SessionState.g_Address_GPS = Latitude
            SessionState.g_OptionName_GPS = Longitude
            If Address = "" Then
            Else
                ' Address becomes the first combo item that contains it once "(현재)" is stripped.
                ' If no item matches, Address keeps its stripped-tag original.
                For i_Combo = 0 To Me.GetCustomerComboBox().Items.Count() - 1
                    If Me.GetCustomerComboBox().Items.Item(i_Combo).ToString.IndexOf(Replace(Address, "(현재)", "")) >= 0 Then
                        '입력함
                        Address = Me.GetCustomerComboBox().Items.Item(i_Combo).ToString
                        Exit For
                    Else
                        '입력안함
                    End If
                Next
            End If


            ' With both coordinates empty, CustomerToken and _storeCode are copied into the
            ' session and form coordinate fields and the not-found display is called. Nothing
            ' after the Else runs, including showing the border panel and ResumeLayout.
            If Latitude = "" And Longitude = "" Then

                SessionState.g_Address_GPS = CustomerToken
                SessionState.g_OptionName_GPS = _storeCode
                Latitude = CustomerToken
                Longitude = _storeCode
                Call POS_GPS_좌표가_검색되지_않은위치_2자표시하기()

            Else
                '입력함
                Me.GetCustomerComboBox().Enabled = True
                Me.HasPendingInput = True
                Me.GetCustomerComboBox().Text = Address
                '이름,전화번호,등....
                If Latitude = "" And Longitude = "" Then
                    new_count = 0
                Else
                    ' Here the session values equal Latitude and Longitude. Latitude "37.5" with
                    ' an empty Longitude and an empty Address gives new_count 0, which takes the
                    ' bookmark path.
                    If (SessionState.g_Address_GPS <> "" And SessionState.g_OptionName_GPS <> "") Or Address <> "" Then
                        new_count = 1
                    Else

                        new_count = 0
                    End If
                End If

                ' The coordinate path fills the fields from PrimaryMemo and the caller number,
                ' hides the fee box and places the map at Latitude/Longitude.
                If new_count = 1 Then
                    보이기_p_요금제_추가입력_전화번호입력창_20190117(1)

                    '배달요금
                    Me.GetDeliveryFeeBox().Visible = False
                    Me.GetInvoicePhoneBox().HintDetails.HintText = "배달요금 "

                    '할증 dong
                    Me.ConsonantSearchPanel.Visible = False
                    Me.GetHeaderPanel3().Visible = False

                    DetailAddress2 = PrimaryMemo
                    AddressDetail = PrimaryMemo

                    Me.GetInvoicePhoneBox().Text = OnlyTel_Customer
                    Me.InfoLabel5.Text = DetailAddress2

                    Me.GetInvoicePhoneBox().Enabled = False

                    Me.InputTextBox.Text = DetailAddress3

                    '전화번호.....
                    Me.GetSearchBox2().Text = OnlyTel_Customer

                    ' MapX and MapY must be set before the location call, because that call takes
                    ' no arguments.
                    MapX = Latitude
                    MapY = Longitude
                    Me.HasPendingInput = True
                    Call 목적지위도경도_GPS_좌표를_가지고_위치표시하기()

                    '업체이름
                    Me.GetFaxPhoneBox().Text = SessionState.Value_Business_Initial
                    Me.GetFaxPhoneBox().Text = ContactPhone

                    '할증 dong
                    If OptionOneFlag = 1 Then
                        Me.OptionCheck3.Checked = True
                        DetailAddress3 = Replace(DetailAddress3, "(할증dong)", "")
                    End If

                    If OptionTwoFlag = 1 Then
                        Me.OptionCheck2.Checked = True
                        DetailAddress3 = Replace(DetailAddress3, "(할증동)", "")
                    End If

                Else
                    ' The bookmark path derives a group index from the first character of Address
                    ' and loads the bookmarks for that index.
                    Dim check As String
                    check = ""

                    Address = Replace(Address, "(돈)", "")

                    If Address.Trim.Length > 0 Then
                        check = Address.Substring(0, 1)
                    Else
                        check = ""
                    End If


                    Dim llcode_llcode As Integer
                    llcode_llcode = 0

                    Dim i_split As Integer
                    ' Looks for i where ConsonantTable(i) <= check < ConsonantTable(i+1), using
                    ' string comparison on entries 1 through 17. If no range matches,
                    ' llcode_llcode stays 0.
                    For i_split = 1 To 16
                        If check >= ConsonantTable(i_split) And check < ConsonantTable(i_split + 1) Then
                            llcode_llcode = i_split
                            Exit For
                        Else

                        End If
                    Next

                    Me.GetDeliveryFeeBox().Visible = True

                    Me.GetHeaderPanel3().Visible = False

                    If Me.DetailAddress3.IndexOf("휴대폰") >= 0 Then
                        Me.OptionCheck3.Checked = True
                        DetailAddress3 = Replace(DetailAddress3, "(휴대폰)", "")
                    End If

                    If Me.DetailAddress3.IndexOf("자택") >= 0 Then
                        Me.OptionCheck2.Checked = True
                        DetailAddress3 = Replace(DetailAddress3, "(자택)", "")
                    End If


                    '메모
                    Me.InputTextBox.Text = DetailAddress3

                    '업체이름
                    Me.GetFaxPhoneBox().Text = SessionState.Value_Business_Initial

                    '전화번호.....
                    Me.GetSearchBox2().Text = OnlyTel_Customer

                    ' An empty PrimaryMemo falls back to the caller number. In that case the
                    ' number goes into DetailAddress2; otherwise the memo goes into AddressDetail.
                    If PrimaryMemo = "" Then
                        Me.GetInvoicePhoneBox().Text = OnlyTel_Customer
                        DetailAddress2 = OnlyTel_Customer
                    Else
                        Me.GetInvoicePhoneBox().Text = PrimaryMemo
                        AddressDetail = PrimaryMemo
                    End If


                    ' This runs before the grid scan below, which reads LinesGrid rows.
                    Call 가나다_주소즐겨찾기_읽어오기(llcode_llcode)


                    Dim basic_Address_Flag As Boolean
                    '초기화
                    basic_Address_Flag = False

                    If Me.GetLinesGrid().RowCount > 0 Then
                        For i As Integer = 0 To Me.GetLinesGrid().RowCount - 1
                            ' Only the first row whose column 0 equals the trimmed search text is
                            ' used. Its text fills both phone boxes, column 2 becomes the customer
                            ' number, and the row is selected.
                            If Me.GetLinesGrid().Rows(i).Cells(0).Value.ToString.Trim = SessionState.g_text_search.Trim Then
                                Me.GetLinesGrid().Rows(i).Selected = True
                                BookmarkMatched = 1

                                Me.GetSearchBox2().Text = Me.GetLinesGrid().Rows(i).Cells(0).Value.ToString

                                Me.GetInvoicePhoneBox().Text = Me.GetLinesGrid().Rows(i).Cells(0).Value.ToString
                                '실제 넘겨주는 부분
                                _orderFare = CLng(Me.GetLinesGrid().Rows(i).Cells(1).Value)
                                ' CLng throws InvalidCastException on non-numeric cells. Cell 1
                                ' went into _orderFare, the value 배달요금_추가하기 hands to the
                                ' fee dialog and 추가금액_전표에반영하기 writes into the slip.
                                SessionState.g_Customer_Number = CLng(Me.GetLinesGrid().Rows(i).Cells(2).Value)

                                ' Copies of the fare and customer number taken at the moment of
                                ' the match.
                                SavedFee = _orderFare
                                SavedPriority = SessionState.g_Customer_Number

                                PendingAddressName = ""
                                PendingAddressDetail = ""

                                basic_Address_Flag = True

                                Exit For
                            End If
                        Next
                    End If


                End If
                ' Unless RetryCount is 1, the address box is brought to the front and the invoice
                ' phone box and search button are hidden.
                If ConnectionConfig.RetryCount = 1 Then
                Else
                    '주소칸
                    Me.GetSearchBox2().Visible = True
                    Me.GetSearchBox2().BringToFront()
                    Me.GetInvoicePhoneBox().Visible = False
                    Me.GetSearchButton3().Visible = False
                End If

                If Me.GetBorderPanel().Visible = True Then
                Else
                    Me.GetBorderPanel().Visible = True
                End If

                Me.ResumeLayout()
            End If
        End Sub


        Private Sub OnNoOpEvent2(sender As Object, e As EventArgs)

        End Sub

        ''' <summary>
        ''' Shows a fixed critical message and changes no state.
        ''' </summary>
        Private Sub ShowCriticalError(sender As Object, e As EventArgs)
            MsgBox("위치 주소가 검색되지 않았습니다.", MsgBoxStyle.Critical)
        End Sub

        ''' <summary>
        ''' Only asks for the fee. Unlike the menu item, this does not write the slip or reset the
        ''' screen, even when the fee changed.
        ''' </summary>
        Private Sub HandleAddDeliveryFee(sender As Object, e As EventArgs) Handles tc속성로켓4_복사_복사_복사_2.Click
            Call 배달요금_추가하기()
        End Sub

        '추가요금 반영하기
        Private Sub HandleDeliveryFeeConfirmed(sender As Object, e As EventArgs) Handles FifthMenuItem.Click
            ' The slip is written only when the dialog reported a change. After that, the screen
            ' reset and the intake window check run, in that order.
            Call 배달요금_추가하기()
            If Me._deliveryFeeChanged = True Then
                Call 추가금액_전표에반영하기()
                Call 화면_가장기본적으로_초기화_20170620()
                Call 접수창_열고_닫기_확인()
            End If
        End Sub

        Public Sub 배달요금_추가하기()
            Dim llcode As Long
            Dim jugi_cost_basic As Long
            jugi_cost_basic = 0
            llcode = 0
            ' The current fare is placed in the session before the modal dialog opens. ShowDialog
            ' blocks until the dialog closes, so the lines below read its result.
            SessionState.g_Jaro_Basic_Cost = _orderFare
            Frm_배달요금_추가.ShowDialog()

            ' The dialog's result comes back through g_Jaro_Basic_Cost3. It replaces
            ' _orderFare even when unchanged, while g_Jaro_Basic_Cost keeps the old fee
            ' for the comparison and the later log entry. Example: 3000 before and 4500 after
            ' gives _feeDifference = 1500, and a drop to 2500 gives -500. CInt throws
            ' OverflowException if the difference leaves the Integer range.
            _orderFare = SessionState.g_Jaro_Basic_Cost3
            SessionState.g_Jaro_Basic_Cost2 = _orderFare
            If SessionState.g_Jaro_Basic_Cost = SessionState.g_Jaro_Basic_Cost2 Then
            Else
                '변경
                Me._feeDifference = CInt(SessionState.g_Jaro_Basic_Cost2 - SessionState.g_Jaro_Basic_Cost)
                Me._deliveryFeeChanged = True
            End If
        End Sub

        Public Sub 추가금액_전표에반영하기()
            Dim sql_kborig_ As String
            Dim TERMINAL_TIME As String
            Dim Log_Status As String

            ' The discount is rounded down. For example, a fare of 4500 at 10 percent gives 450,
            ' and 3333 at 10 percent gives Int(333.3) = 333. A percent of zero or less gives 0.
            If Initializer.DiscountPercent > 0 Then
                DiscountAmount = CLng(Int(_orderFare * Initializer.DiscountPercent / 100))
            Else

                DiscountAmount = 0
            End If

            ' When _recordId is 0 no slip row is written, although DiscountAmount has already been
            ' recalculated.
            If Me._recordId = 0 Then
            Else

                '다콜 추가요금 반영
                TERMINAL_TIME = SqlConnections.DbConnection1.GetSqlDateTime2()

                '전표발행
                sql_kborig_ = ""
                ' Example: fare 4500, discount 450, difference 1500 and record 77 give SET
                ' DanCode='4500', Bank_code=4500, DK_report_total=450,
                ' DK_report_Number=DK_report_Number+1500 and order_date set to the timestamp,
                ' WHERE Number_=77. The fare is stored both as text and as a number.
                sql_kborig_ = "UPDATE TERMINAL_TIME_"
                sql_kborig_ = sql_kborig_ & " SET DanCode = '" & CStr(_orderFare) & "',"
                sql_kborig_ = sql_kborig_ & " Bank_code = " & CStr(_orderFare) & ","
                sql_kborig_ = sql_kborig_ & " DK_report_total = " & CStr(DiscountAmount) & ","
                sql_kborig_ = sql_kborig_ & " DK_report_Number = DK_report_Number + " & CStr(_feeDifference) & ","
                sql_kborig_ = sql_kborig_ & " order_date = '" & TERMINAL_TIME & "'"
                sql_kborig_ = sql_kborig_ & " WHERE Number_ = " & CStr(_recordId)

                ' ExecuteSQL returning -1 is treated as failure. The message is shown and the
                ' method exits before the log, the push and the refresh.
                If SqlConnections.DbConnection1.ExecuteSQL(sql_kborig_) <> -1 Then

                    ' Copies TERMINAL_TIME_Number into DK_report_Number for the row whose Number_
                    ' matches @@IDENTITY.
                    SqlConnections.DbConnection1.ExecuteSQL("UPDATE TERMINAL_TIME_ set DK_report_Number = TERMINAL_TIME_Number where Number_ = @@IDENTITY")

                Else
                    MsgBox("에러가 발생하였습니다.", MsgBoxStyle.Critical)

                    Exit Sub
                End If

                '다콜 나중 추가금 입력
                Log_Status = "대기"
                ' Logged only after the update succeeds. It records the old fee from
                ' g_Jaro_Basic_Cost, the difference, the record id and the status "대기".
                SettingsLoader.WriteErrorLog("Update_Number_Jugi3", CStr(SessionState.g_Jaro_Basic_Cost), CStr(_feeDifference), "배달요금추가", _recordId, Log_Status)

                ' Copies TERMINAL_TIME_Number into DK_report_total for the row matching
                ' @@IDENTITY. After that the slip is pushed with the same timestamp and the intake
                ' list is reloaded.
                SqlConnections.DbConnection1.ExecuteSQL("UPDATE TERMINAL_TIME_ set DK_report_total = TERMINAL_TIME_Number where Number_ = @@IDENTITY")

                전표Push2015(TERMINAL_TIME)
                전표_접수내역다시보기_20170720()
            End If


        End Sub

        ''' <summary>
        ''' Choosing cash turns serial-port use off and hides the save button and the order-type
        ''' combo. Leaving cash does nothing here, because the card handler manages that case.
        ''' </summary>
        Private Sub HandleOptionCheckChanged(sender As Object, e As EventArgs) Handles cashRadioButton.CheckedChanged
            If Me.GetCashRadioButton().Checked = True Then
                SessionState.g_ComPort_Use = 0
                Me.GetSaveButton5().Visible = False
                Me.GetOrderTypeCombo().Visible = False
            Else

            End If
        End Sub

        Private Sub HandleComPortMouseClick(sender As Object, e As MouseEventArgs) Handles cardRadioButton.MouseClick

            If _comPortBusy Then
            Else
                '체크 되어 있을 때 시리얼 포트 OPEN
                If GetCardRadioButton().Checked = True Then
                    '대기커서
                    Me.Cursor = Cursors.WaitCursor
                    '시리얼 포트를 탐색
                    POS_COMPORT_검색하기()

                    ' The check is read again after the port search. If the box is no longer
                    ' checked, cash is reselected, the port flag is cleared and the search
                    ' conditions are not reset.
                    If GetCardRadioButton().Checked = True Then
                        '시리얼 포트 OPEN
                        Me.GetSaveButton5().Visible = True
                        Me.GetOrderTypeCombo().Visible = True

                        Me.Cursor = Cursors.Default
                    Else
                        '시리얼 포트가 없는 경우, 체크해제, 끄기
                        SessionState.g_ComPort_Use = 0
                        Me.GetSaveButton5().Visible = False
                        Me.GetOrderTypeCombo().Visible = False

                        Me.GetCashRadioButton().Checked = True
                        Me.GetCardRadioButton().Checked = False
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If


                    ' The slip search conditions are reset only when the card option is still
                    ' checked after the search.
                    Call 전표_검색조건_변경_초기화하기_20230825()

                Else
                    '시리얼 포트 CLOSE
                    Me.GetSaveButton5().Visible = False
                    Me.GetOrderTypeCombo().Visible = False

                    ' Unchecking card hides the controls but leaves g_ComPort_Use unchanged.
                    Exit Sub
                End If

                ' Even when a port was found, g_ComPort_Use becomes 1 only on Yes. No reverts to
                ' cash in the same way as the no-port case.
                If MsgBox("시리얼 포트를 사용하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    SessionState.g_ComPort_Use = 1
                Else
                    SessionState.g_ComPort_Use = 0
                    Me.GetSaveButton5().Visible = False
                    Me.GetOrderTypeCombo().Visible = False
                    Me.GetCashRadioButton().Checked = True
                    Me.GetCardRadioButton().Checked = False
                End If
            End If

        End Sub
    End Class

End Namespace

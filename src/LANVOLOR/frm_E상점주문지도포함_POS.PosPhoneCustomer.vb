' Prepares the POS phone-order screen for a calling customer and saves that customer's address as
' a new slip. The customer fields declared below feed both the on-screen setup and the SQL built
' when saving. The main setup routine first resets everything through the default-screen routine.
' It then takes one of two display paths, chosen by DeliveryConfig.ConnectionConfig.RetryCount and
' by which of District, Neighborhood and Landmark are filled. The save routine executes a
' statement, reads back a job number by matching the same address and session values, and hands
' that number to the slip queue.
Imports System.Data.SqlClient

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True by the setup routine when it redraws the customer screen; nothing in this file
    ''' reads it back.
    ''' </summary>
    Dim IsAddressPending As Boolean
    Dim CustomerId As Long
    ''' <summary>
    ''' Shown in the caption label and the fax phone box, and written into the saved record through
    ''' EscapeSqlText.
    ''' </summary>
    Dim CustomerPhoneNumber As String
    Dim Address2 As String
    Dim Address3 As String
    Dim District As String
    ''' <summary>
    ''' District and Neighborhood become MapX and MapY on the first display path, and together with
    ''' Landmark they decide which path is taken.
    ''' </summary>
    Dim Neighborhood As String
    Dim Landmark As String
    Dim Memo As String
    Dim Remark As String
    Dim Note As String


    ''' <summary>
    ''' Rebuilds the screen for the current customer. Order matters: buttons are reset, the first
    ''' sub-tab is selected and the default-screen routine clears the search boxes, and only then
    ''' are the customer's values written back. Clearing after the refill would wipe what was just
    ''' shown.
    ''' </summary>
    Sub POS_해당정보_자료_위치및_금액산출_표시하기_20170613()

        CustomerPhoneMode = False
        CustomerStatus = 2
        GetBorderPanel().BackColor = Color.FromArgb(166, 166, 166)
        '한번 정리 하고 
        초기_모든_버턴_위치초기화_신규고객용()
        SubTabs.SelectedIndex = 0
        '기본화면 다시 설정
        POS_제일처음_기본화면설정하기_고객전화_20170613()

        ' The timestamp is formatted with a pattern from StringTable and placed between two table
        ' strings in the detail caption.
        CurrentTimestamp = Format(Now, StringTable.GetString(379006))
        GetDetailCaption().Text = StringTable.GetString(379020) + CurrentTimestamp + StringTable.GetString(379028)

        GetCaptionLabel().Text = CustomerPhoneNumber
        GetDateLabel2().BackColor = Color.Black

        IsAddressPending = True
        GetStatusLabel3().Image = GetTimeLabel2().Image
        GetItemPanel().BackColor = Color.FromArgb(166, 166, 166)


        GetBorderPanel().Visible = True
        Monitoring.SessionState.ScreenMode = 1
        _phoneInputMode = 2
        IsMapSearchActive = False

        고객관리_보이기_지도끄기_지도검색준비()
        검색후_화면정리()

        GetPaymentPanel2().Visible = True

        Dim POS_고객정보_검색표시_구역표시_체크  As Integer = 0

        ' The check is 1 only when RetryCount is non-zero and either District and Neighborhood are
        ' both non-empty or Landmark is non-empty. For example, RetryCount 2, District empty and
        ' Landmark filled gives 1. RetryCount 0 always gives 0, whatever the fields hold.
        If DeliveryConfig.ConnectionConfig.RetryCount = 0 Then
            POS_고객정보_검색표시_구역표시_체크 = 0
        Else
            ' VB's And and Or evaluate every operand; with plain string comparisons this makes no
            ' difference to the result.
            If (District <> "" And Neighborhood <> "") Or (Landmark <> "") Then
                POS_고객정보_검색표시_구역표시_체크 = 1
            Else
                POS_고객정보_검색표시_구역표시_체크 = 0
            End If
        End If

        If POS_고객정보_검색표시_구역표시_체크 = 1 Then
            p_요금제_추가입력_전화번호입력창_초기화_20180525()

            보이기_p_요금제_추가입력_전화번호입력창_20190117(0)
            FooterPanel.BringToFront()
            GetAddressResultPanel().Visible = False
            GetSearchPopupBox().HintDetails.HintText = StringTable.GetString(379036)
            ConsonantSearchPanel.Visible = False
            GetHeaderPanel3().Visible = False
            GetSearchPopupBox().Text = Address2

            ' The popup search box stays editable only while Address2 is blank, so a stored
            ' address is shown but cannot be typed over here.
            If GetSearchPopupBox().Text.Trim = "" Then
                GetSearchPopupBox().Enabled = True
            Else
                GetSearchPopupBox().Enabled = False
            End If

            GetSearchBox2().Text = Address2

            ' The map coordinates for this path come straight from District and Neighborhood; the
            ' GPS display call below relies on them being set first.
            MapX = District
            MapY = Neighborhood
            HasPendingInput = True
            Dim i_데이터_강제설정 As Integer
            Dim 임시_문자열_요금제_강제설정 As String
            임시_문자열_요금제_강제설정 = Landmark

            ' Looks for the first combo item whose text contains Landmark once a table string is
            ' removed from it. The first hit replaces the landmark text and ends the loop. For
            ' example, Landmark "AB" and item "AB-1" give "AB-1". With no hit, the original
            ' Landmark text is written to the combo unchanged.
            For i_데이터_강제설정 = 0 To GetCustomerComboBox().Items.Count - 1

                If GetCustomerComboBox().Items(i_데이터_강제설정).ToString.IndexOf(Replace(임시_문자열_요금제_강제설정, StringTable.GetString(379066), "")) < 0 Then
                Else
                    임시_문자열_요금제_강제설정 = GetCustomerComboBox().Items(i_데이터_강제설정).ToString
                    Exit For
                End If

            Next

            GetCustomerComboBox().Text = 임시_문자열_요금제_강제설정
            ' Landmark is overwritten with the full item text so that later uses of the field see
            ' the matched combo entry.
            Landmark = 임시_문자열_요금제_강제설정
            On Error GoTo 0

            목적지위도경도_GPS_좌표를_가지고_위치표시하기()

            ' The fax box, input box and info label are refilled after the map call, from the
            ' phone number, the trimmed Memo and Address3.
            GetFaxPhoneBox().Text = CustomerPhoneNumber
            InputTextBox.Text = Memo.Trim
            InfoLabel5.Text = Address3

        Else

            ' On the second path the first character of Address2 serves as a lookup key. It is
            ' used only when Landmark, once trimmed, and Address2 are both non-empty.
            Dim 동주소선택_화면구역  As String = ""
            If Len(Landmark.Trim) > 0 AndAlso Len(Address2) > 0 Then
                동주소선택_화면구역 = Address2.Substring(0, 1)
            Else
                동주소선택_화면구역 = ""
            End If

            Dim 동주소선택_화면구역순번입력_정보  As Integer = 0
            ' Finds the bracket ConsonantTable(i) <= key < ConsonantTable(i+1) for i from 1 to 16,
            ' so the table is read up to index 17. If the key falls between entries 3 and 4, for
            ' instance, index 3 is passed to the bookmark reader. When no bracket matches, the
            ' index stays 0.
            For i As Integer = 1 To 16
                If 동주소선택_화면구역 >= ConsonantTable(i) And 동주소선택_화면구역 < ConsonantTable(i + 1) Then
                    동주소선택_화면구역순번입력_정보 = i
                    Exit For
                End If
            Next


            GetAddressResultPanel().Visible = False
            GetSearchPopupBox().HintDetails.HintText = StringTable.GetString(379072)

            ConsonantSearchPanel.Visible = False
            GetHeaderPanel3().Visible = False

            ' Unlike the first path, Memo goes into the input box untrimmed.
            InputTextBox.Text = Memo
            GetFaxPhoneBox().Text = CustomerPhoneNumber
            GetSearchPopupBox().Text = Address2

            If GetSearchPopupBox().Text.Trim = "" Then
                GetSearchPopupBox().Enabled = True
            Else
                GetSearchPopupBox().Enabled = False
            End If

            GetSearchBox2().Text = Address2

            화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, True)

            가나다_주소즐겨찾기_읽어오기(동주소선택_화면구역순번입력_정보)


            Dim p_요금제_추가입력_전화번호입력창_표시_고객선택  As Boolean = False


            ' Scans the lines grid for the first row whose first cell, trimmed, equals
            ' SessionState.DepartureText, also trimmed. Column 1 supplies the fare, column 2 the
            ' rate value, and columns 3 and 4 the pending address name and detail, which also
            ' become MapX and MapY. CLng throws if column 1 or 2 is not numeric.
            If Me.GetLinesGrid().RowCount > 0 Then
                For i 	As Integer = 0 To Me.GetLinesGrid().RowCount - 1

                    If Me.GetLinesGrid().Rows(i).Cells(0).Value.ToString.Trim = Monitoring.SessionState.DepartureText.Trim Then

                        ' Selecting the row and setting BookmarkMatched to 1 marks that a bookmark
                        ' matched; the search boxes are then locked to the row's text.
                        Me.GetLinesGrid().Rows(i).Selected = True
                        BookmarkMatched = 1
                        GetSearchBox2().Text = Me.GetLinesGrid().Rows(i).Cells(0).Value.ToString
                        GetSearchPopupBox().Text = Me.GetLinesGrid().Rows(i).Cells(0).Value.ToString

                        GetSearchPopupBox().Enabled = False

                        _orderFare = CLng(Me.GetLinesGrid().Rows(i).Cells(1).Value)
                        Monitoring.SessionState.SelectedRateValue = CLng(Me.GetLinesGrid().Rows(i).Cells(2).Value)

                        ' The values from the matched row are also kept in SavedFee and
                        ' SavedPriority, so they outlive later changes to _orderFare and
                        ' SelectedRateValue.
                        SavedFee = _orderFare
                        SavedPriority = Monitoring.SessionState.SelectedRateValue


                        PendingAddressName = Me.GetLinesGrid().Rows(i).Cells(3).Value.ToString
                        PendingAddressDetail = Me.GetLinesGrid().Rows(i).Cells(4).Value.ToString

                        MapX = PendingAddressName
                        MapY = PendingAddressDetail

                        p_요금제_추가입력_전화번호입력창_표시_고객선택 = True
                        Exit For

                    End If
                Next



            End If

        End If

        ' A RetryCount of exactly 1 returns here and keeps the search-box arrangement set above.
        ' Any other value brings the plain search box to the front and hides the popup box and
        ' search button.
        If DeliveryConfig.ConnectionConfig.RetryCount = 1 Then
            Exit Sub
        End If
        GetSearchBox2().Visible = True
        GetSearchBox2().BringToFront()
        GetSearchPopupBox().Visible = False
        GetSearchButton3().Visible = False
    End Sub

   
    ''' <summary>
    ''' Resets the screen to its default state for a phone customer. It blanks both search boxes,
    ''' hides the list, map and item panels, and closes the extra-input window. It then picks a view
    ''' mode: 3 when SessionState.Index is 1, otherwise 2 when RetryCount is positive, otherwise 0
    ''' with the address result panel in front. The setup routine calls it before writing customer
    ''' values back.
    ''' </summary>
    Sub POS_제일처음_기본화면설정하기_고객전화_20170613()

        IsDefaultScreen = True
        고객관리_선택시_전화번호자동으로_보이기_메세지()
        GetNoteLabel().Visible = False
        GetFaxPhoneBox().Visible = False
        GetCaptionLabel().Text = CustomerPhoneNumber
        GetFaxPhoneBox().Text = CustomerPhoneNumber
        ' PhoneState returns to 0 and HasValidAddress to True on every reset, whichever view mode
        ' follows.
        PhoneState = 0
        HasValidAddress = True
        GetListPanel().Visible = False
        MapHostPanel.Visible = False
        GetSearchPopupBox().Text = ""
        GetItemGrid3().Visible = False
        GetSearchBox2().Text = ""
        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, CBool(0))
        '입력화면에 테이블 번호 표시(탭 설정)

        If Monitoring.SessionState.Index = 1 Then

            ViewMode = 3
            SubTabs.TabPages(0).Text = StringTable.GetString(379102)
            GetLinesGrid().Visible = False
            GetPrintButton3().Visible = False
            구역지정우선_거리요금제_읽은_가나다지역_있을경우_첫화면표시()

        ElseIf DeliveryConfig.ConnectionConfig.RetryCount > 0 Then

            GetLinesGrid().Visible = False

            cmb_동선택_text를_동선택_으로표시하기()

            ViewMode = 2
            구역지정우선_거리요금제_읽은_가나다지역_있을경우_첫화면표시()

        Else
            ' View mode 0 hides the customer combo, shows the plain search box and payment panel,
            ' and makes sure the lines grid is visible.
            ViewMode = 0
            GetCustomerComboBox().Visible = False
            GetPrintButton3().Visible = True
            GetSearchBox2().Visible = True
            GetSearchPopupBox().Visible = False
            GetSearchButton3().Visible = False
            GetPaymentPanel2().Visible = True

            GetSearchPopupBox().HintDetails.HintText = StringTable.GetString(379126)
            ConsonantSearchPanel.Visible = False
            GetAddressResultPanel().Visible = True
            GetAddressResultPanel().BringToFront()
            If GetLinesGrid().Visible = True Then
            Else
                GetLinesGrid().Visible = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Renumbers the first column of the order grid as 1 to RowCount, in row order; a grid with
    ''' three rows gets 1, 2 and 3. An empty grid leaves the loop unrun.
    ''' </summary>
    Sub POS_연동DB_순번_정렬()
        Dim J_순번 As Integer
        Dim iii 	As Integer = 1
        Dim jjj 	As Integer = GetOrderGrid2().RowCount
        For J_순번 = iii To jjj

            GetOrderGrid2().Rows(J_순번 - 1).Cells(0).Value = J_순번

        Next

    End Sub


    ''' <summary>
    ''' Performs the same reset as the 20170613 routine, with the same three-way view-mode choice,
    ''' and also puts the trimmed Note into the input box.
    ''' </summary>
    Sub POS_제일처음_기본화면설정하기_고객전화_20150515(B_신규인경우_인가 As Boolean)

        IsDefaultScreen = True
        고객관리_선택시_전화번호자동으로_보이기_메세지()
        GetNoteLabel().Visible = False
        GetFaxPhoneBox().Visible = False
        GetCaptionLabel().Text = CustomerPhoneNumber
        GetFaxPhoneBox().Text = CustomerPhoneNumber

        InputTextBox.Text = Note.Trim

        PhoneState = 0
        HasValidAddress = True
        GetListPanel().Visible = False
        MapHostPanel.Visible = False
        GetSearchPopupBox().Text = ""
        GetItemGrid3().Visible = False
        GetSearchBox2().Text = ""
        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, CBool(0))
        '입력화면에 테이블 번호 표시(탭 설정)

        If Monitoring.SessionState.Index = 1 Then

            ViewMode = 3
            SubTabs.TabPages(0).Text = StringTable.GetString(379156)
            GetLinesGrid().Visible = False
            GetPrintButton3().Visible = False
            구역지정우선_거리요금제_읽은_가나다지역_있을경우_첫화면표시()

        ElseIf DeliveryConfig.ConnectionConfig.RetryCount > 0 Then

            GetLinesGrid().Visible = False
            cmb_동선택_text를_동선택_으로표시하기()

            ViewMode = 2
            구역지정우선_거리요금제_읽은_가나다지역_있을경우_첫화면표시()

        Else
            ViewMode = 0
            GetCustomerComboBox().Visible = False
            GetPrintButton3().Visible = True
            GetSearchBox2().Visible = True
            GetSearchPopupBox().Visible = False
            GetSearchButton3().Visible = False
            GetPaymentPanel2().Visible = True

            GetSearchPopupBox().HintDetails.HintText = StringTable.GetString(379180)
            ConsonantSearchPanel.Visible = False
            GetAddressResultPanel().Visible = True
            GetAddressResultPanel().BringToFront()
            If GetLinesGrid().Visible = True Then
            Else
                GetLinesGrid().Visible = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Saves the phone customer as a new slip. It refuses to run unless IsAddressEditing is set,
    ''' showing a critical message instead. The statement is assembled from StringTable fragments,
    ''' with every customer and session value passed through EscapeSqlText before it is concatenated
    ''' in.
    ''' </summary>
    Sub POS_전화고객_DB_저장하기_20170919()
        If Me.IsAddressEditing Then
        Else
            MsgBox(StringTable.GetString(379210), MsgBoxStyle.Critical)
            Exit Sub
        End If
        CustomerId = 0

        ' The record is made from the phone number, the address parts, Remark, MapX, MapY, Note
        ' and the session's Title and BranchCode.
        If CustomerId = 0 Then

            Dim 포스화면에서_전화전표_입력시_DB_저장함 As String
            포스화면에서_전화전표_입력시_DB_저장함 = ""

            포스화면에서_전화전표_입력시_DB_저장함 = StringTable.GetString(379240)

            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379298)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379372)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379512)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379538)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379564) & EscapeSqlText(CustomerPhoneNumber) & StringTable.GetString(379574)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379582) & EscapeSqlText(Address2) & StringTable.GetString(379594)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379602) & EscapeSqlText(AddressDetail) & StringTable.GetString(379610)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379618) & EscapeSqlText(DetailAddress2) & StringTable.GetString(379626)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379634) & EscapeSqlText(Remark) & StringTable.GetString(379642)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379650) & EscapeSqlText(MapX) & StringTable.GetString(379658)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379666) & EscapeSqlText(MapY) & StringTable.GetString(379676)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379686) & EscapeSqlText(Note) & StringTable.GetString(379694)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379702) & EscapeSqlText(Monitoring.SessionState.Title) & StringTable.GetString(379714)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379722) & EscapeSqlText(Monitoring.SessionState.BranchCode) & StringTable.GetString(379734)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379742)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379760)
            포스화면에서_전화전표_입력시_DB_저장함 = 포스화면에서_전화전표_입력시_DB_저장함 + StringTable.GetString(379776)
            ' ExecuteSQL returning -1 is the only failure signal checked. On failure a message is
            ' shown, the order grid selection is cleared and the method returns without queuing a slip.
            If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(포스화면에서_전화전표_입력시_DB_저장함) <> -1 Then
            Else
                MsgBox(StringTable.GetString(379782), MsgBoxStyle.Critical)
                Me.GetOrderGrid2().ClearSelection()
                Exit Sub
            End If

            Dim 포스_리더 As System.Data.SqlClient.SqlDataReader = Nothing
            Dim 포스_연결 As System.Data.SqlClient.SqlConnection = New SqlConnection

            Dim i_포스화면_업무가져오기_작업번호 	As Long = 0
            Dim strSQL_포스화면_업무가져오기_작업번호 	As String

            ' Reads back the job number of the record by matching Title, BranchCode, MapX, MapY,
            ' DetailAddress2, AddressDetail and Address2. These are the same values just written,
            ' so none of them may change between the two statements.
            strSQL_포스화면_업무가져오기_작업번호 = StringTable.GetString(379834)
            strSQL_포스화면_업무가져오기_작업번호 = strSQL_포스화면_업무가져오기_작업번호 + StringTable.GetString(379932) + EscapeSqlText(Monitoring.SessionState.Title) + StringTable.GetString(379964) + EscapeSqlText(Monitoring.SessionState.BranchCode) + StringTable.GetString(379994) + EscapeSqlText(MapX) + StringTable.GetString(380026)
            strSQL_포스화면_업무가져오기_작업번호 = strSQL_포스화면_업무가져오기_작업번호 + StringTable.GetString(380034) + EscapeSqlText(MapY) + StringTable.GetString(380064)
            strSQL_포스화면_업무가져오기_작업번호 = strSQL_포스화면_업무가져오기_작업번호 + StringTable.GetString(380072) + EscapeSqlText(DetailAddress2) + StringTable.GetString(380098)
            strSQL_포스화면_업무가져오기_작업번호 = strSQL_포스화면_업무가져오기_작업번호 + StringTable.GetString(380106) + EscapeSqlText(AddressDetail) + StringTable.GetString(380132)
            strSQL_포스화면_업무가져오기_작업번호 = strSQL_포스화면_업무가져오기_작업번호 + StringTable.GetString(380140) + EscapeSqlText(Address2) + StringTable.GetString(380172)
            ' GetOneValue's result is appended to a table prefix and parsed as a Long; Long.Parse
            ' throws if the combined text is not a number.
            i_포스화면_업무가져오기_작업번호 = Long.Parse(StringTable.GetString(380180) + DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(strSQL_포스화면_업무가져오기_작업번호))

            ' Only after the job number is read is the slip queued by priority under a StringTable
            ' label.
            POS_전표출력후_출력전표_접수내역에_우선순위로추가(StringTable.GetString(380186), i_포스화면_업무가져오기_작업번호)

        Else
            Dim 포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 As String
            포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 = ""
            Dim 접수요청 As String = Format(Now, StringTable.GetString(380194))
            포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 = StringTable.GetString(380234)
            포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 = 포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 + StringTable.GetString(380288)
            포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 = 포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 & StringTable.GetString(380322) & EscapeSqlText(Address2) & StringTable.GetString(380348)
            포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 = 포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 & StringTable.GetString(380356) & EscapeSqlText(AddressDetail) & StringTable.GetString(380376)
            포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 = 포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 & StringTable.GetString(380384) & EscapeSqlText(DetailAddress2) & StringTable.GetString(380408)
            포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 = 포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 & StringTable.GetString(380416) & EscapeSqlText(Remark) & StringTable.GetString(380440)
            포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 = 포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 & StringTable.GetString(380448) & EscapeSqlText(MapX) & StringTable.GetString(380472)
            포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 = 포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 & StringTable.GetString(380480) & EscapeSqlText(MapY) & StringTable.GetString(380506)
            포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 = 포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 & StringTable.GetString(380516) & EscapeSqlText(Note) & StringTable.GetString(380540)
            포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 = 포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 & StringTable.GetString(380548)
            포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 = 포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1 & StringTable.GetString(380602) & CStr(Me.CustomerId)

            If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(포스화면에서_DB_업무내역_수정_입력_후_전문선택입력_업무내역표시str1) <> -1 Then
            Else
                MsgBox(StringTable.GetString(380648), MsgBoxStyle.Critical)
            End If

            POS_전표출력후_출력전표_접수내역에_우선순위로추가(StringTable.GetString(380706), Me.CustomerId)


        End If

        ' The order grid selection is cleared at the end of the save, just as it is on the failure
        ' path above.
        Me.GetOrderGrid2().ClearSelection()

    End Sub



End Class
End Namespace

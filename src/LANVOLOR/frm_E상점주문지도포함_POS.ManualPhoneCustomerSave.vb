' Saves a phone number that was typed in or carried into the order form as a customer record,
' either by updating an existing row or by inserting a new one. Both save methods read the form
' controls into local strings and stop when the fax/phone box is blank. They then clear the shared
' _customerFieldValues array and call the existence check, which sets _customerId from a lookup on
' the session Title and that box's text. A positive id leads to the UPDATE builder, which pairs
' value slots with the column names set by 고객관리항목초기화, so that method must run before any UPDATE is
' built. Otherwise the values go to 고객관리_신규입력하기, and every query is written into the shared
' Monitoring.SessionState.queryText.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Copies one label's image into the status label according to CustomerStatus: 1 takes
    ''' GetTimeLabel2()'s image and 2 takes GetTitleLabel()'s, while any other value leaves the
    ''' current image unchanged.
    ''' </summary>
    Private Sub RefreshPreviewImage(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case CustomerStatus
            Case 1
                GetStatusLabel3().Image = GetTimeLabel2().Image
            Case 2
                GetStatusLabel3().Image = GetTitleLabel().Image
        End Select
    End Sub

    ''' <summary>
    ''' Mirror of RefreshPreviewImage with the two sources swapped, so status 1 shows
    ''' GetTitleLabel()'s image and status 2 shows GetTimeLabel2()'s; other values change nothing.
    ''' </summary>
    Private Sub RefreshPreviewImageReversed(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case CustomerStatus
            Case 1
                GetStatusLabel3().Image = GetTitleLabel().Image
            Case 2
                GetStatusLabel3().Image = GetTimeLabel2().Image
        End Select
    End Sub

#Region "고객관리항목초기화"

    ''' <summary>
    ''' Empty handler, so attaching it to an event has no effect; the same holds for the two
    ''' handlers that follow.
    ''' </summary>
    Private Sub OnCustomerListChangedNoOp(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OnInputChangedNoOp(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OnSaveClickNoOp(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Maps each field slot to its customer-table column so the UPDATE builder can pair
    ''' _customerColumnNames(n) with _customerFieldValues(n); slot 0 is never assigned here, and
    ''' slot FieldCount holds CM_Title.
    ''' </summary>
    Public Sub 고객관리항목초기화()

        _customerColumnNames(1) = "CM_생성일" : _customerColumnNames(2) = "CM_MainTitle" : _customerColumnNames(3) = "CM_전화번호"
        _customerColumnNames(4) = "CM_지점코드" : _customerColumnNames(5) = "CM_차량번호"
        _customerColumnNames(6) = "CM_전화번호2" : _customerColumnNames(7) = "CM_메모1"
        _customerColumnNames(8) = "CM_메모4" : _customerColumnNames(9) = "CM_메모3"
        _customerColumnNames(10) = "CM_메모9" : _customerColumnNames(11) = "CM_분류1"
        _customerColumnNames(12) = "CM_분류3" : _customerColumnNames(13) = "CM_분류8"
        _customerColumnNames(14) = "CM_분류11" : _customerColumnNames(15) = "CM_메모2"
        _customerColumnNames(16) = "CM_메모5" : _customerColumnNames(17) = "CM_분류2"
        ' In both save paths, slot 19 receives the current user id and slot FieldCount receives
        ' the session Title.
        _customerColumnNames(18) = "CM_분류5" : _customerColumnNames(19) = "CM_사용자코드" : _customerColumnNames(FieldCount) = "CM_Title"

    End Sub
#End Region

    Private Sub OnPreviewPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub


    ''' <summary>
    ''' Gathers form values, looks for an existing customer by the fax/phone box text, updates or
    ''' inserts, and finally clears the fax, phone and search boxes.
    ''' </summary>
    Public Sub 수동_입력된전화번호_저장하기()

        Dim TEXTBOX2 As String = ""
        Dim LBL_GRCODE_t As String = ""
        Dim LBL_EMP_ID_t As String = ""
        Dim tmp_MAIN_TEL_NUMBER_t As String = ""
        Dim tmp_MAIN_TEL_NUMBER_text As String = ""
        Dim tmp_comp_chk_TEXTBOX4 As String = ""
        Dim tmp_Extension As String = ""
        Dim TEXTBOX3 As String = ""

        LBL_GRCODE_t = Me.MapX
        LBL_EMP_ID_t = Me.MapY

        ' When the session index is 1, the company, memo and phone values come from the form, and
        ' the extension is built from the combo box.
        If Monitoring.SessionState.Index = 1 Then

            TEXTBOX2 = GetFaxPhoneBox().Text

            tmp_comp_chk_TEXTBOX4 = InputTextBox.Text

            tmp_MAIN_TEL_NUMBER_t = GetPhoneNumberBox().Text

            TEXTBOX3 = InfoLabel5.Text.Trim()

            ' Unless the combo shows the placeholder 내선번호, the extension joins the combo and phone
            ' text: a combo of "A" and a phone of "123" give "A내선:123", and "A" becomes the
            ' main-number label. With the placeholder, only "123" is kept and the label is empty.
            If Trim(GetCustomerComboBox().Text) <> "내선번호" Then
                tmp_Extension = GetCustomerComboBox().Text & "내선:" & GetPhoneNumberBox().Text

                tmp_MAIN_TEL_NUMBER_text = GetCustomerComboBox().Text

            Else
                tmp_Extension = GetPhoneNumberBox().Text

                tmp_MAIN_TEL_NUMBER_text = ""


            End If

        Else
            ' Manual entry (retry count 0 or a bookmark match; Or evaluates both sides) takes the
            ' number and the extension from the second search box. Otherwise the values come from
            ' the phone box and the combo, as in the session-1 branch.
            If DeliveryConfig.ConnectionConfig.RetryCount = 0 Or BookmarkMatched = 1 Then
                '수동입력
                tmp_MAIN_TEL_NUMBER_t = GetSearchBox2().Text
                TEXTBOX2 = GetFaxPhoneBox().Text
                tmp_MAIN_TEL_NUMBER_text = ""
                tmp_comp_chk_TEXTBOX4 = InputTextBox.Text
                tmp_Extension = GetSearchBox2().Text

            Else

                '매출조회에서 넘어온 경우

                tmp_MAIN_TEL_NUMBER_t = GetPhoneNumberBox().Text

                tmp_MAIN_TEL_NUMBER_text = GetCustomerComboBox().Text

                If Trim(GetCustomerComboBox().Text) <> "내선번호" Then
                    tmp_Extension = GetCustomerComboBox().Text & "내선:" & GetPhoneNumberBox().Text

                Else
                    tmp_Extension = GetPhoneNumberBox().Text

                End If


                TEXTBOX2 = GetFaxPhoneBox().Text
                tmp_MAIN_TEL_NUMBER_text = GetCustomerComboBox().Text

                tmp_comp_chk_TEXTBOX4 = InputTextBox.Text
            End If

        End If

        ' A blank company box ends the save before any slot is cleared or the database is queried,
        ' so nothing is written and the boxes keep their text.
        If TEXTBOX2.Trim() = "" Then
            Exit Sub
        End If

        ' Clears every slot from 0 through FieldCount so values from an earlier save cannot carry
        ' into this one.
        For i As Integer = 0 To FieldCount
            _customerFieldValues(i) = ""
        Next

        수동_입력된_전화번호_존재여부확인()

        ' The existence check has just set _customerId, and a positive value means a matching row
        ' exists. Slots 6, 7, 9, 11, 13, 16 and 17 are filled for the UPDATE, which also copies
        ' them onto columns 3, 4, 8, 10, 12, 14 and 15.
        If _customerId > 0 Then
            _customerFieldValues(19) = Monitoring.SessionState.CurrentUserId
            _customerFieldValues(FieldCount) = Monitoring.SessionState.Title
            _customerFieldValues(1) = Format(Now, "yyyy-MM-dd HH:mm:ss")
            _customerFieldValues(2) = TEXTBOX2 '업체
            _customerFieldValues(6) = tmp_Extension
            _customerFieldValues(7) = tmp_comp_chk_TEXTBOX4
            _customerFieldValues(9) = tmp_MAIN_TEL_NUMBER_text
            _customerFieldValues(11) = tmp_MAIN_TEL_NUMBER_t
            _customerFieldValues(13) = InfoLabel5.Text
            _customerFieldValues(16) = Me.MapX
            _customerFieldValues(17) = Me.MapY

            고객관리_내용변경하기_2번주소만() '고객관리_업체

        Else

            ' No match: the same values go into slots 3, 4, 8, 10, 12, 14 and 15, the ones the
            ' UPDATE builder fills from slots 6, 7, 9, 11, 13, 16 and 17, before 고객관리_신규입력하기 is
            ' called with _customerId at 0.
            _customerFieldValues(19) = Monitoring.SessionState.CurrentUserId
            _customerFieldValues(FieldCount) = Monitoring.SessionState.Title
            _customerId = 0
            _customerFieldValues(1) = Format(Now, "yyyy-MM-dd HH:mm:ss")
            _customerFieldValues(2) = TEXTBOX2 '업체
            _customerFieldValues(3) = tmp_Extension
            _customerFieldValues(4) = tmp_comp_chk_TEXTBOX4
            _customerFieldValues(8) = tmp_MAIN_TEL_NUMBER_text
            _customerFieldValues(10) = tmp_MAIN_TEL_NUMBER_t
            _customerFieldValues(9) = ""
            _customerFieldValues(11) = ""
            _customerFieldValues(12) = InfoLabel5.Text
            _customerFieldValues(14) = Me.MapX
            _customerFieldValues(15) = Me.MapY


            고객관리_신규입력하기()

        End If

        ' Runs after either path, so the next entry starts with empty boxes.
        GetFaxPhoneBox().Text = ""
        GetPhoneNumberBox().Text = ""
        GetSearchBox2().Text = ""

    End Sub

    ''' <summary>
    ''' Same gathering, lookup and update-or-insert as 수동_입력된전화번호_저장하기, except that the fax, phone
    ''' and search boxes keep their text afterwards.
    ''' </summary>
    Public Sub 수동_입력된전화번호_저장하기_호출없이저장하기()

        Dim TEXTBOX2 As String = ""
        Dim LBL_GRCODE_t As String = ""
        Dim LBL_EMP_ID_t As String = ""
        Dim tmp_MAIN_TEL_NUMBER_t As String = ""
        Dim tmp_MAIN_TEL_NUMBER_text As String = ""
        Dim tmp_comp_chk_TEXTBOX4 As String = ""
        Dim tmp_Extension As String = ""
        Dim TEXTBOX3 As String = ""

        LBL_GRCODE_t = Me.MapX
        LBL_EMP_ID_t = Me.MapY

        If Monitoring.SessionState.Index = 1 Then

            TEXTBOX2 = GetFaxPhoneBox().Text

            tmp_comp_chk_TEXTBOX4 = InputTextBox.Text

            tmp_MAIN_TEL_NUMBER_t = GetPhoneNumberBox().Text

            TEXTBOX3 = InfoLabel5.Text.Trim()

            If Trim(GetCustomerComboBox().Text) <> "내선번호" Then
                tmp_Extension = GetCustomerComboBox().Text & "내선:" & GetPhoneNumberBox().Text

                tmp_MAIN_TEL_NUMBER_text = GetCustomerComboBox().Text

            Else
                tmp_Extension = GetPhoneNumberBox().Text

                tmp_MAIN_TEL_NUMBER_text = ""


            End If

        Else
            If DeliveryConfig.ConnectionConfig.RetryCount = 0 Or BookmarkMatched = 1 Then
                '수동입력
                tmp_MAIN_TEL_NUMBER_t = GetSearchBox2().Text
                TEXTBOX2 = GetFaxPhoneBox().Text
                tmp_MAIN_TEL_NUMBER_text = ""
                tmp_comp_chk_TEXTBOX4 = InputTextBox.Text
                tmp_Extension = GetSearchBox2().Text

            Else

                '매출조회에서 넘어온 경우

                tmp_MAIN_TEL_NUMBER_t = GetPhoneNumberBox().Text

                tmp_MAIN_TEL_NUMBER_text = GetCustomerComboBox().Text

                If Trim(GetCustomerComboBox().Text) <> "내선번호" Then
                    tmp_Extension = GetCustomerComboBox().Text & "내선:" & GetPhoneNumberBox().Text

                Else
                    tmp_Extension = GetPhoneNumberBox().Text

                End If


                TEXTBOX2 = GetFaxPhoneBox().Text
                tmp_MAIN_TEL_NUMBER_text = GetCustomerComboBox().Text

                tmp_comp_chk_TEXTBOX4 = InputTextBox.Text
            End If

        End If

        If TEXTBOX2.Trim() = "" Then
            Exit Sub
        End If

        For i As Integer = 0 To FieldCount
            _customerFieldValues(i) = ""
        Next

        수동_입력된_전화번호_존재여부확인()

        If _customerId > 0 Then
            _customerFieldValues(19) = Monitoring.SessionState.CurrentUserId
            _customerFieldValues(FieldCount) = Monitoring.SessionState.Title
            _customerFieldValues(1) = Format(Now, "yyyy-MM-dd HH:mm:ss")
            _customerFieldValues(2) = TEXTBOX2 '업체
            _customerFieldValues(6) = tmp_Extension
            _customerFieldValues(7) = tmp_comp_chk_TEXTBOX4
            _customerFieldValues(9) = tmp_MAIN_TEL_NUMBER_text
            _customerFieldValues(11) = tmp_MAIN_TEL_NUMBER_t
            _customerFieldValues(13) = InfoLabel5.Text
            _customerFieldValues(16) = Me.MapX
            _customerFieldValues(17) = Me.MapY

            고객관리_내용변경하기_2번주소만() '고객관리_업체

        Else

            _customerFieldValues(19) = Monitoring.SessionState.CurrentUserId
            _customerFieldValues(FieldCount) = Monitoring.SessionState.Title
            _customerId = 0
            _customerFieldValues(1) = Format(Now, "yyyy-MM-dd HH:mm:ss")
            _customerFieldValues(2) = TEXTBOX2 '업체
            _customerFieldValues(3) = tmp_Extension
            _customerFieldValues(4) = tmp_comp_chk_TEXTBOX4
            _customerFieldValues(8) = tmp_MAIN_TEL_NUMBER_text
            _customerFieldValues(10) = tmp_MAIN_TEL_NUMBER_t
            _customerFieldValues(9) = ""
            _customerFieldValues(11) = ""
            _customerFieldValues(12) = InfoLabel5.Text
            _customerFieldValues(14) = Me.MapX
            _customerFieldValues(15) = Me.MapY


            고객관리_신규입력하기()

        End If

    End Sub

    ''' <summary>
    ''' Builds an UPDATE for the row whose RCV_KEY equals _customerId and runs it on DbConnection1.
    ''' Apart from slot 1, which it sets itself, it reads only slots 6, 7, 9, 11, 13, 16 and 17, so
    ''' a caller must fill those first.
    ''' </summary>
    Public Sub 고객관리_내용변경하기_2번주소만()

        ' Refreshes the timestamp so the stored time is the moment of the UPDATE rather than the
        ' moment the values were gathered.
        _customerFieldValues(1) = Format(Now, "yyyy-MM-dd HH:mm:ss")
        Monitoring.SessionState.queryText = ""

        ' Each value is trimmed and passed through SqlText before quoting. Slot 6 goes to columns
        ' 6 and 3, 7 to 7 and 4, 9 to 9 and 8, 11 to 11 and 10, 13 to 13 and 12, 16 to 16 and 14,
        ' and 17 to 17 and 15, so after an update both column sets hold the same data.
        Monitoring.SessionState.queryText = "Update  customer SET " & _
            _customerColumnNames(1) & " = '" & SqlText(Trim(_customerFieldValues(1))) & "'," & _
            _customerColumnNames(6) & " = '" & SqlText(Trim(_customerFieldValues(6))) & "'," & _
            _customerColumnNames(7) & " = '" & SqlText(Trim(_customerFieldValues(7))) & "'," & _
            _customerColumnNames(9) & " = '" & SqlText(Trim(_customerFieldValues(9))) & "'," & _
            _customerColumnNames(11) & " = '" & SqlText(Trim(_customerFieldValues(11))) & "'," & _
            _customerColumnNames(13) & " = '" & SqlText(Trim(_customerFieldValues(13))) & "'," & _
            _customerColumnNames(16) & " = '" & SqlText(Trim(_customerFieldValues(16))) & "'," & _
            _customerColumnNames(17) & " = '" & SqlText(Trim(_customerFieldValues(17))) & "'," & _
            _customerColumnNames(3) & " = '" & SqlText(Trim(_customerFieldValues(6))) & "'," & _
            _customerColumnNames(4) & " = '" & SqlText(Trim(_customerFieldValues(7))) & "'," & _
            _customerColumnNames(8) & " = '" & SqlText(Trim(_customerFieldValues(9))) & "'," & _
            _customerColumnNames(10) & " = '" & SqlText(Trim(_customerFieldValues(11))) & "'," & _
            _customerColumnNames(12) & " = '" & SqlText(Trim(_customerFieldValues(13))) & "'," & _
            _customerColumnNames(14) & " = '" & SqlText(Trim(_customerFieldValues(16))) & "'," & _
            _customerColumnNames(15) & " = '" & SqlText(Trim(_customerFieldValues(17))) & "'" & _
            " where RCV_KEY = " & _customerId

        ' A result of -1 from ExecuteSQL marks a failure; the message includes the full query text
        ' so the failing statement can be seen, and there is no retry.
        If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(Monitoring.SessionState.queryText) = -1 Then
            MsgBox("거래처관리에서 DB 내용 변경 중 오류 발생" & Monitoring.SessionState.queryText & "====", MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Sets _customerId to the key of the customer row that matches the session Title and the
    ''' fax/phone box text, or to 0 when none is found.
    ''' </summary>
    Public Sub 수동_입력된_전화번호_존재여부확인()

        ' Reset first so an empty lookup cannot leave behind the id of an earlier customer.
        _customerId = 0

        Dim cn As SqlClient.SqlConnection
        Dim dr_customer As SqlClient.SqlDataReader = Nothing
        cn = New SqlClient.SqlConnection

        Monitoring.SessionState.queryText = "select   *  from  customer   "

        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " where RCV_GRCODE = '" & SqlText(Monitoring.SessionState.Title) & "'"

        ' The same trimmed box text is compared with both RCV_TEL and RCV_PER, so a row matches
        ' only when both columns equal it.
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " AND RCV_TEL= '" & SqlText(GetFaxPhoneBox().Text().Trim) & "'"
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " AND RCV_PER= '" & SqlText(GetFaxPhoneBox().Text().Trim) & "'"


        ' Prefixing "0" turns an empty or Nothing result into 0 and keeps a number's value: ""
        ' becomes "0", giving 0, and "15" becomes "015", giving 15. A non-numeric result makes
        ' Integer.Parse throw.
        _customerId = Integer.Parse("0" & DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(Monitoring.SessionState.queryText))

    End Sub

#Region "고객대장"
    ''' <summary>
    ''' On a mouse-down in a grid cell, selects that cell and stores the row's 고객순번 value in
    ''' _rightClickedCallId before the row context menu is shown, so the value is set before any
    ''' menu item can be clicked.
    ''' </summary>
    Private Sub OnCustomerGridCellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles ItemsGrid.CellMouseDown

        Dim tmp_holdRowIndex As Integer = e.RowIndex
        Dim tmp_holdcolumnIndex As Integer = e.ColumnIndex

        ' Header cells report an index of -1, so clicks on them are ignored and no menu appears.
        If tmp_holdRowIndex < 0 OrElse tmp_holdcolumnIndex < 0 Then
            Exit Sub
        End If

        ' Setting CurrentCell first makes CurrentRow the clicked row; reading CurrentRow before
        ' this line would return whichever row was selected earlier.
        GetItemsGrid().CurrentCell = GetItemsGrid().Rows(tmp_holdRowIndex).Cells(tmp_holdcolumnIndex)
        _rightClickedCallId = CLng(GetItemsGrid().CurrentRow.Cells("고객순번").Value)

        '컨텍스트 메뉴 보여 주기
        Tools.GridHelper.ShowCellContextMenu(sender, e, GetItemsGrid(), GetRowMenu())


    End Sub

#End Region

#Region "고객정보 걸려온전화 삭제유무 관리"
    ''' <summary>
    ''' Clicking the row menu item runs 걸려온전화_삭제유무, after the preceding grid mouse-down has set
    ''' _rightClickedCallId.
    ''' </summary>
    Private Sub OnIncomingCallCleared(ByVal sender As Object, ByVal e As System.EventArgs) Handles RowMenuItem.Click

        걸려온전화_삭제유무()

    End Sub

#End Region

End Class
End Namespace

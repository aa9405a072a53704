' Handles the order-list grid on the POS order form. A cell click reads the row's 순서 and 상태 cells,
' decides which context-menu items to show, and stores the row's 번호 in _recordId or DeletedSlipId
' for later menu actions. The MenuItemSave click uses _recordId to load today's order row into
' SessionState, opens frm_F_전표추가입력수정 modally, and then writes the edited order back. If the row
' has a mart match number, it also updates T_마트상품고객매칭. The remaining handlers reset the screen
' through 화면_가장기본적으로_초기화_20170620 and 접수창_열고_닫기_확인, each clearing a different flag.
Imports Bootstrap
Imports DataAccess
Imports DataAccess.Connections
Imports Monitoring
Imports Tools

Namespace LANVOLOR
Partial  Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Read and then cleared by POS_좌표검색되지안은_고객처리. While it is True, that method keeps the previous
    ''' CurrentTimestamp instead of taking a new one.
    ''' </summary>
    Private _isCallOpen As Boolean
    Private _isAddressRequired As Boolean
    ''' <summary>
    ''' Set to False at the start of every cell click, including clicks on the header row.
    ''' </summary>
    Private _cellClickBusy As Boolean
    ''' <summary>
    ''' Holds the 번호 of the last clicked row whose 순서 is "3" or higher by string comparison.
    ''' </summary>
    Private DeletedSlipId As Long
    ''' <summary>
    ''' Trimmed 마트고객번호 of the clicked row, or empty when that cell is Nothing. It is only assigned
    ''' when 순서 is non-empty.
    ''' </summary>
    Private ShopType As String
    ''' <summary>
    ''' Trimmed 상태 text of the last clicked row, or empty when the cell is Nothing.
    ''' </summary>
    Private _memoText As String

    Private Sub LoadOrderData(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemSave.Click

        Dim connection As New SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing

        Dim sql, orderText, addressText, paymentText As String

        sql = ""

        sql = "SELECT * "
        sql = sql & vbCrLf & " FROM    T_고객주문내역 "
        ' Convert style 120 yields a yyyy-mm-dd prefix, so a row only matches if 일자 begins in that
        ' same form.
        sql = sql & vbCrLf & " WHERE Left(일자,10) = convert(nvarchar(10),getdate(),120)"   '같은날의 데이타
        ' _recordId is concatenated as a bare number. It comes from the grid's 번호 cell in
        ' HandleOrderListCellClick.
        sql = sql & vbCrLf & " AND  번호 = " & _recordId

        ' These are cleared, so a missing row leaves them blank for the dialog, while
        ' PhoneNumber keeps whatever an earlier load left.
        SessionState.MartMatchNo = ""
        SessionState.OrderContent = ""
        SessionState.DeliveryAddress = ""
        SessionState.PaymentInfo = ""

        Try

            SqlConnections.DbConnection1.GetReader(connection, sql, reader)

            ' If several rows match, the last one read wins. If none match, the fields cleared
            ' above stay empty.
            While reader.Read()
                SessionState.OrderContent = reader.Item("주문내용").ToString
                SessionState.DeliveryAddress = reader.Item("배달지").ToString
                SessionState.PaymentInfo = reader.Item("결제내용").ToString
                SessionState.MartMatchNo = reader.Item("마트상품고객매칭번호").ToString
                SessionState.PhoneNumber = reader.Item("전화번호").ToString
            End While

            SqlConnections.DbConnection1.CloseReader(connection, reader)

        Catch ex As Exception
            ' The reader is closed on failure too, and the edit is abandoned so the dialog does
            ' not open with partial data.
            SqlConnections.DbConnection1.CloseReader(connection, reader)
            Exit Sub

        End Try

        ' Copies of the values from before the dialog, used later to detect and patch edits,
        ' because the dialog writes back into the same SessionState fields.
        orderText = SessionState.OrderContent
        addressText = SessionState.DeliveryAddress
        paymentText = SessionState.PaymentInfo

        '데이타를 수정한다.

        SessionState.SlipSaved = False
        SessionState.SlipChanged = False
        frm_F_전표추가입력수정.ShowDialog()
        frm_F_전표추가입력수정.Dispose()

        ' If the dialog neither saved nor changed anything, the handler returns and no update
        ' runs.
        If SessionState.SlipSaved = True Or SessionState.SlipChanged = True Then

            ' Changes are compared after trimming. With an old blank address the new one is
            ' appended to paymentText; otherwise every occurrence of the old address text is
            ' replaced. Example: "cash|12 Elm St" with 12 Elm St changed to 14 Oak Rd becomes
            ' "cash|14 Oak Rd".
            If addressText.Trim <> SessionState.DeliveryAddress.Trim Then
                If addressText.Trim = "" Then
                    paymentText &= SessionState.DeliveryAddress.Trim
                Else
                    paymentText = paymentText.Replace(addressText, SessionState.DeliveryAddress)
                End If
            End If

            ' Same patching for the order text, except that an appended order is preceded by "◀◁"
            ' as a separator.
            If orderText.Trim <> SessionState.OrderContent.Trim Then
                If orderText.Trim = "" Then
                    paymentText &= "◀◁" & SessionState.OrderContent.Trim
                Else
                    paymentText = paymentText.Replace(orderText, SessionState.OrderContent.Trim)
                End If
            End If

        Else
            Exit Sub
        End If

        Dim 전표푸시일자 As String

        전표푸시일자 = SqlConnections.DbConnection1.GetSqlDateTime2()

        Dim updateSql As String

        updateSql = ""

        updateSql = "UPDATE T_고객주문내역 SET "
        ' Single quotes are doubled in each value so that the text stays inside its SQL literal.
        updateSql &= "주문내용 = '" & Replace(SessionState.OrderContent, "'", "''") & "' ,"
        updateSql &= "배달지 = '" & Replace(SessionState.DeliveryAddress, "'", "''") & "',"
        updateSql &= "결제내용 = '" & Replace(paymentText, "'", "''") & "',"
        ' The match number comes from the grid's current row, not from the MartMatchNo loaded
        ' above.
        updateSql &= "마트상품고객매칭번호 = '" & Replace(Trim(GetOrderListGrid().CurrentRow.Cells("마트상품고객매칭번호").Value.ToString()), "'", "''") & "'"

        updateSql = updateSql & " WHERE 번호 = " & _recordId

        If SqlConnections.DbConnection1.ExecuteSQL(updateSql) <> -1 Then
        Else
        End If

        '전표수정
        전표Push2015(전표푸시일자)

        ' The mart-match table is only touched when the loaded order row carried a match number.
        If SessionState.MartMatchNo <> "" Then

            SessionState.queryText = ""

            SessionState.queryText &= "UPDATE T_마트상품고객매칭"
            SessionState.queryText &= " SET "
            SessionState.queryText &= "전화일자 = " & "'" & 전표푸시일자 & "', "
            SessionState.queryText &= "전화상태 = " & "'" & Replace(SessionState.PhoneNumber, "'", "''") & "', "
            SessionState.queryText &= "접수내용 = " & "'" & Replace(Trim(SessionState.MartMatchNo), "'", "''") & "', "
            ' The patched paymentText goes into 마트예약비고, and the row is selected by
            ' SessionState.Title rather than by _recordId.
            SessionState.queryText &= "마트예약비고 = " & "'" & Replace(paymentText, "'", "''") & "', " & "배달지 = " & "'" & Replace(SessionState.DeliveryAddress, "'", "''") & "' "
            SessionState.queryText &= " WHERE 번호 = '" & Replace(SessionState.Title, "'", "''") & "'"

            If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> -1 Then
            Else
            End If

            '마트에서 사용되는 전화 상태를 수정해준다.

            If SessionState.Title.Trim <> SessionState.PhoneNumber.Trim Then

                SessionState.queryText = "UPDATE T_마트상품고객매칭 SET "
                SessionState.queryText &= "전화상태 = " & "'" & Replace(SessionState.PhoneNumber, "'", "''") & "' WHERE 번호 = "

                Dim 전화키 As Long

                전화키 = CLng(SqlConnections.DbConnection1.GetOneValue(SessionState.queryText))
                SettingsLoader.WaitAndWriteLog(전표푸시일자, 전화키)

            Else

                ' When Title equals the phone number, no second update is run and AgencyId is logged
                ' instead.
                SettingsLoader.WaitAndWriteLog(전표푸시일자, SessionState.AgencyId)

            End If

        End If

        초기화면버턴누른효과(0, 1)

        화면_가장기본적으로_초기화_20170620()

        접수창_열고_닫기_확인()

        ' _isReceiving is cleared only after the screen reset and the receiving-window check have
        ' run.
        _isReceiving = False

    End Sub

    Private Sub HandleGridCellMouse(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)

    End Sub

    ''' <summary>
    ''' Resets the screen after a dialog closes and ends search mode.
    ''' </summary>
    Private Sub HandleDialogClosed(ByVal sender As Object, ByVal e As EventArgs)

        화면_가장기본적으로_초기화_20170620()

        접수창_열고_닫기_확인()

        _isSearchActive = False

    End Sub

    ''' <summary>
    ''' Clears the address-required flag before the screen reset, so the reset runs with it already
    ''' False.
    ''' </summary>
    Private Sub HandleReturnToMain(ByVal sender As Object, ByVal e As EventArgs)

        Me._isAddressRequired = False

        화면_가장기본적으로_초기화_20170620()

        접수창_열고_닫기_확인()

    End Sub

    Private Sub HandleOrderListCellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles OrderListGrid.CellClick

        _cellClickBusy = False
        ' A RowIndex of -1 means a header click, which would fail on Rows(e.RowIndex) below.
        If e.RowIndex < 0 Then Exit Sub

        '접수클릭시에
        If _isReceiving = True And Me.IsEditMode = True And Mode = 1 Then

            If GetOrderListGrid().Rows(e.RowIndex).Cells("상태").Value.ToString = "전화대기" Then
            Else
                If GetContentPanel3().Visible = True Then
                Else
                    Exit Sub
                End If
            End If

        End If

        '인원설정
        If SessionState.StaffSettingMode = 1 Then

            GetStaffMenuItem().Enabled = True
            GetStaffMenuItem().Visible = True

        Else

            GetStaffMenuItem().Enabled = False
            GetStaffMenuItem().Visible = False

        End If

        ' A baseline menu state is set here, and the 순서 checks below then switch individual items
        ' on or off.
        GetPrintMenuItem3().Visible = True
        ShopMenuItem.Visible = True

        GetPrintMenuItem2().Visible = False
        GetSaveMenuItem().Visible = False
        GetMenuItem2().Visible = False
        GetMenuItem1().Visible = False
        GetThirdMenuItem().Visible = False
        GetMenuItem4().Visible = False
        GetMenuItem5().Visible = False
        GetMenuItem6().Visible = False
        GetMenuItem7().Visible = False
        GetPrintMenuItem().Visible = False
        MenuItemSave().Visible = False

        Dim 순서 As String

        순서 = ""

        If GetOrderListGrid().Rows(e.RowIndex).Cells("순서").Value Is Nothing Then
            순서 = ""
        Else
            순서 = GetOrderListGrid().Rows(e.RowIndex).Cells("순서").Value.ToString
        End If

        GetMenuItem3().Visible = False

        If GetOrderListGrid().Rows(e.RowIndex).Cells("상태").Value Is Nothing Then

            _memoText = ""

        Else

            _memoText = GetOrderListGrid().Rows(e.RowIndex).Cells("상태").Value.ToString.Trim

        End If

        ' 순서 is compared as a string, not a number. For example "10" is less than "3" because "1"
        ' sorts before "3", so "10" goes down the ElseIf branch. An empty or Nothing 순서 is not
        ' greater than "", so it skips this block.
        If 순서 > "" Then

            If GetOrderListGrid().Rows(e.RowIndex).Cells("마트고객번호").Value Is Nothing Then
                ShopType = ""

            Else

                ShopType = GetOrderListGrid().Rows(e.RowIndex).Cells("마트고객번호").Value.ToString.Trim

                ' _recordId is only updated when 마트고객번호 is present. Otherwise it keeps the
                ' previous row's value.
                _recordId = CLng(GetOrderListGrid().Rows(e.RowIndex).Cells("번호").Value)

            End If

            MenuItemSave().Visible = True

            ' Saving stays offered only for 순서 up to "3". At exactly "3", print item 3 is hidden
            ' and item 3 appears only when SecondCount is 1.
            If 순서 > "3" Then
                MenuItemSave().Visible = False
            ElseIf 순서 < "3" Then

                If SessionState.InputBlockMode = 1 Then
                Else
                End If

            Else
                GetPrintMenuItem3().Visible = False

                If Initializer.SecondCount = 1 Then
                    GetMenuItem3().Visible = True
                End If

            End If

        Else

            MenuItemSave().Visible = False

        End If

        ' Rows at "3" or above get the alternate menu and record their 번호 in DeletedSlipId. Both
        ' branches end by showing the grid menu.
        If 순서 >= "3" Then
            GetStaffMenuItem().Visible = False
            ShopMenuItem.Visible = False
            GetThirdMenuItem().Visible = True
            GetFifthMenuItem().Visible = False
            GetPrintMenuItem3().Visible = False
            GetPrintMenuItem().Visible = True

            DeletedSlipId = CLng(GetOrderListGrid().Rows(e.RowIndex).Cells("번호").Value)

            GridHelper.ShowGridMenu(sender, GetOrderListGrid(), GetGridMenu())
        Else

            ' Only strings between "2" and "3", such as "25", reach this branch. "2" itself does
            ' not, because it is not greater than "2".
            If 순서 > "2" Then
                ShopMenuItem.Visible = False
                GetSaveMenuItem().Visible = False
                GetPrintMenuItem2().Visible = False
            Else
                ShopMenuItem.Visible = True

                If GetOrderListGrid().Rows(e.RowIndex).Cells("").Value.ToString = "" Or GetOrderListGrid().Rows(e.RowIndex).Cells("").Value.ToString = "" Then
                    GetPrintMenuItem2().Visible = False
                    GetSaveMenuItem().Visible = True
                    GetMenuItem2().Visible = True
                    GetMenuItem1().Visible = False
                Else
                    GetSaveMenuItem().Visible = False
                    GetPrintMenuItem2().Visible = True
                    GetMenuItem2().Visible = False
                    GetMenuItem1().Visible = True
                End If

                If GetOrderListGrid().Rows(e.RowIndex).Cells("").Value.ToString = "" Then
                    GetPrintMenuItem2().Visible = False
                    GetSaveMenuItem().Visible = False
                    GetMenuItem4().Visible = False
                    GetMenuItem5().Visible = False
                    GetMenuItem6().Visible = True
                    GetMenuItem7().Visible = True
                    GetMenuItem1().Visible = False
                End If

                If GetOrderListGrid().Rows(e.RowIndex).Cells("").Value.ToString = "" Then
                    GetPrintMenuItem2().Visible = False
                    GetSaveMenuItem().Visible = False
                    GetMenuItem4().Visible = True
                    GetMenuItem5().Visible = True
                    GetMenuItem6().Visible = False
                    GetMenuItem7().Visible = False
                    GetMenuItem1().Visible = False
                End If

            End If

            GridHelper.ShowGridMenu(sender, GetOrderListGrid(), GetGridMenu())

        End If

    End Sub

    ''' <summary>
    ''' Switches the screen into customer-phone mode with the highlight colours, then runs the
    ''' initial customer-phone screen setup.
    ''' </summary>
    Public Sub POS_좌표검색되지안은_고객처리()

        CustomerPhoneMode = True

        GetBorderPanel().BackColor = Color.FromArgb(252, 213, 181)

        ' The timestamp uses the form "dd-HH:mm:ss", for example "07-14:05:09". It is kept
        ' unchanged if _isCallOpen was set, and the flag is then cleared so the next call
        ' refreshes it.
        If _isCallOpen = False Then
            CurrentTimestamp = Format(Now(), "dd-HH:mm:ss")
        End If

        _isCallOpen = False

        ' The "초기화" caption with the timestamp is only shown when content panel 3 is hidden.
        If GetContentPanel3().Visible = True Then
            GetDetailCaption().Text = ""
        Else

            GetDetailCaption().Text = "초기화 [" & CurrentTimestamp & "] "

        End If

        GetDateLabel2().BackColor = Color.FromArgb(255, 102, 0)

        Me.GetStatusLabel3().Image = Me.GetTitleLabel().Image

        ConsonantSearchPanel.BackColor = Color.FromArgb(252, 213, 181)

        제일처음_기본화면설정하기_고객전화_20150515(Me.CustomerPhoneMode)

    End Sub

End Class
End Namespace

' Customer-management handlers for the POS order form: deleting a customer, copying form fields
' into `_customerFieldValues`, opening the map search, counting incoming calls, an on-screen
' keypad and phone-entry checks. SQL text is built from string-table pieces in
' `SessionState.queryText` (or a local) and sent through `SqlConnections.Database`. Most write
' paths end by reloading the customer list or the incoming-call history and count so the screen
' follows the database. `_callerBoxMode` decides which text box the keypad edits. The start and
' end date boxes are filled with the current time and re-read whenever a date picker changes them.
Imports System.Data.SqlClient
Imports CalendarInput
Imports DataAccess
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Counts consecutive invalid phone entries in `OnPhoneNumberLeave`: the first failure warns
    ''' and refocuses, the second clears the box and resets this to 0.
    ''' </summary>
    Private _invalidPhoneAttempts As Integer
    ''' <summary>
    ''' Set to 1 for address search or 2 for map search just before `고객관리_지도검색창_열기` is called.
    ''' </summary>
    Private _mapSearchType As Integer
    ''' <summary>
    ''' Reset to 0 before each count query, so a query that returns no rows or fails leaves it at 0.
    ''' </summary>
    Private _incomingCallCount As Integer
    Private _lastInputText As String
    Private _isFocusLocked As Boolean
    ''' <summary>
    ''' Appended as the key of the completion update in `고객관리_해당전표_처리결과_완료표시하기`.
    ''' </summary>
    Private SelectedCustomerId As Long
    ''' <summary>
    ''' A value of 1 makes the keypad edit `InputTextBox`; any other value makes it edit the fax
    ''' phone box.
    ''' </summary>
    Private _callerBoxMode As Integer

    ''' <summary>
    ''' Runs only when a customer is loaded (`_customerId` not 0) and the user answers Yes; the
    ''' customer list is reloaded whether or not the delete succeeded.
    ''' </summary>
    Private Sub OnDeleteCustomerClick(sender As Object, e As EventArgs) Handles actionButton22.Click

        Dim 쿼리 As String

        If _customerId <> 0 Then
            If MsgBox(StringTable.StringTable.GetString(365514), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SessionState.queryText = ""
                쿼리 = StringTable.StringTable.GetString(365574)
                SessionState.queryText = 쿼리 & StringTable.StringTable.GetString(365642) & CStr(_customerId)

                ' `ExecuteSQL` returning -1 is treated as failure.
                If SqlConnections.Database.ExecuteSQL(SessionState.queryText) = -1 Then
                    Call MsgBox(StringTable.StringTable.GetString(365676), MsgBoxStyle.Critical)
                End If

                고객관리_기본자료읽기()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Slots are not filled in index order: 1, 2 and 5 hold phone or date text, 3 the title label,
    ''' 6 the map caption, 4 the address, 7 the email and 18 the name.
    ''' </summary>
    Public Sub 고객관리_폼의내용을_변수에넣기()

        _customerFieldValues(1) = PhoneMaskBox.Text

        Dim 연락처 As String
        Dim 고객전화 As String

        ' Formatting is applied only when the box has non-blank text.
        If GetContactPhoneBox().Text.Trim() <> "" Then
            연락처 = GetContactPhoneBox().Text.Trim()
            SettingsLoader.FormatPhoneNumber(연락처)
            ' The box gets the trimmed text back after FormatPhoneNumber, so the slot matches what is
            ' shown. Blank boxes are copied untrimmed.
            GetContactPhoneBox().Text = 연락처
        End If
        _customerFieldValues(2) = GetContactPhoneBox().Text

        If GetCustomerPhoneBox().Text.Trim() <> "" Then
            고객전화 = GetCustomerPhoneBox().Text.Trim()
            SettingsLoader.FormatPhoneNumber(고객전화)
            GetCustomerPhoneBox().Text = 고객전화
        End If
        _customerFieldValues(5) = GetCustomerPhoneBox().Text

        _customerFieldValues(3) = GetTitleLabel5().Text
        _customerFieldValues(6) = MapCaptionLabel.Text
        _customerFieldValues(4) = AddressTextBox.Text
        _customerFieldValues(7) = EmailTextBox.Text
        _customerFieldValues(18) = CustomerNameBox.Text

    End Sub

    Private Sub OnSearchByAddressClick(sender As Object, e As EventArgs) Handles actionButton7.Click

        _mapSearchType = 1
        _phoneInputMode = 3
        고객관리_지도검색창_열기()

    End Sub

    Private Sub OnSearchByMapClick(sender As Object, e As EventArgs) Handles actionButton162.Click

        _mapSearchType = 2
        _phoneInputMode = 3
        고객관리_지도검색창_열기()

    End Sub

    Private Sub OnRefreshIncomingClick(sender As Object, e As EventArgs) Handles RefreshButton.Click

        고객관리_수신전화_내역읽기()

    End Sub

    ''' <summary>
    ''' Fills the start and end boxes with the current time, formatted by two string-table patterns;
    ''' clicking either box later opens a date picker.
    ''' </summary>
    Public Sub 고객관리_전화수신_초기화()

        CardNumberBox.Text = Format(Now, StringTable.StringTable.GetString(365716))
        ZipCodeBox.Text = Format(Now, StringTable.StringTable.GetString(365740))

    End Sub

    Private Sub OnGridCellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' The update's result is ignored, and both the history and the call count are refreshed
    ''' afterwards. `DoEvents` lets the grid and menu repaint before the handler returns.
    ''' </summary>
    Public Sub 고객관리_해당전표_처리결과_완료표시하기()

        SessionState.queryText = ""
        SessionState.queryText = StringTable.StringTable.GetString(365764)
        SessionState.queryText &= StringTable.StringTable.GetString(365814)
        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(365838) & CStr(SelectedCustomerId)

        If SqlConnections.Database.ExecuteSQL(SessionState.queryText) = -1 Then
        End If

        고객관리_수신전화_내역읽기()
        고객관리_걸려온전화_갯수확인()
        Application.DoEvents()

    End Sub

    Public Sub 고객관리_걸려온전화_갯수확인()

        Dim 연결 As SqlConnection
        Dim 리더 As SqlDataReader = Nothing

        연결 = New SqlConnection()

        Dim 쿼리, 시작시각, 종료시각 As String
        ' The first 10 characters of the current-time text are the date part; the window bounds
        ' are built from it.
        Dim 오늘 As String = ApplicationExit.ValueConverter.GetNowText().Substring(0, 10)

        ' From hour 0 through 7 the window starts on the previous day, otherwise it starts today;
        ' it always ends on the next day. For example, at 03:00 the window covers yesterday
        ' through tomorrow, and at 09:00 it covers today through tomorrow.
        If Hour(Now) >= 0 And Hour(Now) <= 7 Then
            시작시각 = CStr(DateAdd(StringTable.StringTable.GetString(365872), -1, 오늘)) & StringTable.StringTable.GetString(365878)
        Else
            시작시각 = 오늘 & StringTable.StringTable.GetString(365900)
        End If

        종료시각 = CStr(DateAdd(StringTable.StringTable.GetString(365922), 1, 오늘)) & StringTable.StringTable.GetString(365928)

        _incomingCallCount = 0

        쿼리 = StringTable.StringTable.GetString(365950)
        쿼리 = 쿼리 & StringTable.StringTable.GetString(366084) & SessionState.BranchCode & StringTable.StringTable.GetString(366122) & SessionState.Title & StringTable.StringTable.GetString(366158)
        쿼리 = 쿼리 & StringTable.StringTable.GetString(366204) & 시작시각 & StringTable.StringTable.GetString(366246) & 종료시각 & StringTable.StringTable.GetString(366284)

        Try
            SqlConnections.Database.GetReader(연결, 쿼리, 리더)

            ' Each row overwrites the count, so the last row's value is kept; `Val` turns
            ' non-numeric text into 0.
            Do While 리더.Read()
                _incomingCallCount = CInt(Val(리더(StringTable.StringTable.GetString(366296))))
            Loop

            SqlConnections.Database.CloseReader(연결, 리더)

            고객관리_현재수신된_전화갯수_메뉴에표시하기_2017()
        Catch ex As Exception
            ' On any exception the reader is still closed, but the menu count is not redrawn.
            SqlConnections.Database.CloseReader(연결, 리더)
        End Try

    End Sub

    ''' <summary>
    ''' The history is re-read right after the picker so the list follows the new start date.
    ''' </summary>
    Private Sub OnStartDateChanged2(sender As Object, e As EventArgs) Handles CardNumberBox.Click

        CalendarInputHelper.ShowDatePicker(CardNumberBox, StringTable.StringTable.GetString(366314))
        고객관리_수신전화_내역읽기()

    End Sub

    Private Sub OnPhoneMaskRejected(sender As Object, e As MaskInputRejectedEventArgs)

    End Sub

    ''' <summary>
    ''' Opens the picker only; unlike the other two date boxes, no reload follows.
    ''' </summary>
    Private Sub OnFirstDateChanged(sender As Object, e As EventArgs) Handles PhoneMaskBox.Click

        CalendarInputHelper.ShowDatePicker(PhoneMaskBox, StringTable.StringTable.GetString(366342))

    End Sub

    Private Sub OnDateMaskRejected(sender As Object, e As MaskInputRejectedEventArgs)

    End Sub

    Private Sub OnSecondDateChanged(sender As Object, e As EventArgs) Handles ZipCodeBox.Click

        CalendarInputHelper.ShowDatePicker(ZipCodeBox, StringTable.StringTable.GetString(366370))
        고객관리_수신전화_내역읽기()

    End Sub

    ''' <summary>
    ''' The key text is whatever follows a marker in a property read by name from the sender. If the
    ''' marker sits at position 4 of a 6-character value, `Mid` starts at 5 and takes 3 characters,
    ''' which is clamped to the last 2. If the marker is absent, `InStr` gives 0 and the whole value
    ''' is used.
    ''' </summary>
    Private Sub OnKeypadButtonClick(sender As Object, e As EventArgs)

        Dim 변환위치 As Integer
        Dim 메모 As String = ""

        변환위치 = 0

        변환위치 = InStr(CStr(CallByName(sender, StringTable.StringTable.GetString(366398), Microsoft.VisualBasic.CallType.Get)), StringTable.StringTable.GetString(366410))

        메모 = Mid(CStr(CallByName(sender, StringTable.StringTable.GetString(366416), Microsoft.VisualBasic.CallType.Get)), 변환위치 + 1, Len(CallByName(sender, StringTable.StringTable.GetString(366428), Microsoft.VisualBasic.CallType.Get)) - 변환위치 + 1)

        Dim 입력된전화번호 As String = ""

        If _callerBoxMode = 1 Then
            입력된전화번호 = InputTextBox.Text
        Else
            입력된전화번호 = GetFaxPhoneBox().Text
        End If

        Select Case 메모
            ' This case removes characters. It drops the last two when the text is longer than 2
            ' and ends with a particular character, otherwise only the last one. Empty text is
            ' left unchanged.
            Case StringTable.StringTable.GetString(366440)
                If 입력된전화번호 <> "" Then
                    If 입력된전화번호.Length > 2 Then
                        If Mid(입력된전화번호, 입력된전화번호.Length, 1) = StringTable.StringTable.GetString(366448) Then
                            입력된전화번호 = Mid(입력된전화번호, 1, Len(입력된전화번호) - 2)
                        Else
                            입력된전화번호 = Mid(입력된전화번호, 1, Len(입력된전화번호) - 1)
                        End If
                    Else
                        입력된전화번호 = Mid(입력된전화번호, 1, Len(입력된전화번호) - 1)
                    End If
                End If
            ' The remaining cases append a mapped string for each recognised key; any unrecognised
            ' key appends its own text.
            Case StringTable.StringTable.GetString(366454)
                입력된전화번호 &= StringTable.StringTable.GetString(366464)
            Case StringTable.StringTable.GetString(366470)
                입력된전화번호 &= StringTable.StringTable.GetString(366476)
            Case StringTable.StringTable.GetString(366482)
                입력된전화번호 &= StringTable.StringTable.GetString(366490)
            Case StringTable.StringTable.GetString(366496)
                입력된전화번호 &= StringTable.StringTable.GetString(366504)
            Case StringTable.StringTable.GetString(366510)
                입력된전화번호 &= StringTable.StringTable.GetString(366518)
            Case StringTable.StringTable.GetString(366524)
                입력된전화번호 &= StringTable.StringTable.GetString(366530)
            Case StringTable.StringTable.GetString(366536)
                입력된전화번호 &= StringTable.StringTable.GetString(366544)
            Case StringTable.StringTable.GetString(366550)
                입력된전화번호 &= StringTable.StringTable.GetString(366556)
            Case StringTable.StringTable.GetString(366562)
                입력된전화번호 &= StringTable.StringTable.GetString(366572)
            Case Else
                입력된전화번호 &= 메모
        End Select

        ' The caret is moved to the end so the next keypad press continues after the last
        ' character.
        If _callerBoxMode = 1 Then
            InputTextBox.Text = 입력된전화번호
            InputTextBox.SelectionStart = InputTextBox.Text.Length
        Else
            GetFaxPhoneBox().Text = 입력된전화번호
            GetFaxPhoneBox().SelectionStart = GetFaxPhoneBox().Text.Length
        End If

    End Sub

    Private Sub OnTabPageEnter(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnFormShown2(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnImportExcelClick(sender As Object, e As EventArgs) Handles actionButton32.Click

        ' The combo box is handed to the modal Excel conversion form first; the customer list is
        ' reloaded after the dialog closes.
        Frm_고객관리_엑셀파일변환.동이름받기(GetCustomerComboBox())
        Frm_고객관리_엑셀파일변환.ShowDialog()
        고객관리_기본자료읽기()

    End Sub

    Private Sub OnPhoneKeyPress2(sender As Object, e As KeyPressEventArgs) Handles SearchBox2.KeyPress

        ' Only one key character, taken from the string table, submits; a blank box shows an error
        ' and nothing is called.
        If CStr(e.KeyChar) = StringTable.StringTable.GetString(366578) Then
            If Trim(GetSearchBox2().Text) = "" Then
                Call MsgBox(StringTable.StringTable.GetString(366584), MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The text goes into `SessionState.CallInput` before the call routine runs, and the
            ' box is cleared only after it returns.
            SessionState.CallInput = GetSearchBox2().Text
            호출_고정요금제_통합호출_정리_PB_클릭선택_카드인가_를가지고들어가야된다_20171128()
            GetSearchBox2().Text = ""
        End If

    End Sub

    Private Sub OnSearchKeyUp(sender As Object, e As KeyEventArgs) Handles SearchBox2.KeyUp

        ' Refreshed on every key release; the area check is skipped for empty text.
        _lastInputText = GetSearchBox2().Text

        If _lastInputText <> "" Then
            입력한동이있는지확인표시하기_20170726()
        End If

    End Sub

    Private Sub OnActivatedFocus(sender As Object, e As EventArgs)

        ' With `UsesTotalAmount` set, focus moves to the eighth button; otherwise the focus lock
        ' is released.
        If UsesTotalAmount Then
            GetEighthButton().Focus()
        Else
            _isFocusLocked = False
        End If

    End Sub

    Private Sub OnRightMouseDown(sender As Object, e As MouseEventArgs)

        ' A warning is shown only for a right-button press while `UsesTotalAmount` is set.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If UsesTotalAmount Then
                Call MsgBox("현재 확대창이 존재합니다." + vbCrLf + "마우스 오른쪽 더블클릭으로 확대창을 만드십시요...", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    Private Sub OnGridCellDoubleClick2(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub OnGridCellEnter(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub OnFormLoadComplete(sender As Object, e As EventArgs)

    End Sub

    Private Sub RotateLogFile(sender As Object, e As EventArgs)

        Dim 경로 As String = StringTable.StringTable.GetString(366728)

        ' Order of file steps: delete a suffixed file, write fresh text to the base path, then
        ' rename the base path to another suffix.
        IO.File.Delete(경로 & StringTable.StringTable.GetString(366770))
        IO.File.WriteAllText(경로, StringTable.StringTable.GetString(366776))
        IO.File.Move(경로, 경로 & StringTable.StringTable.GetString(366790))

    End Sub

    Private Sub OnGridCellLeave(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub OnPhoneNumberLeave(sender As Object, e As EventArgs) Handles PhoneInput.Leave

        ' An empty box is left without any check or search.
        If GetPhoneInput().Text <> "" Then
            If Not 전화번호_글자수_오류확인(GetPhoneInput().Text) Then
                _invalidPhoneAttempts = _invalidPhoneAttempts + 1

                ' The second consecutive failure clears the box silently instead of warning again.
                If _invalidPhoneAttempts > 1 Then
                    _invalidPhoneAttempts = 0
                    GetPhoneInput().Text = ""
                    Exit Sub
                End If

                Call MsgBox(StringTable.StringTable.GetString(366796), MsgBoxStyle.Critical)
                GetPhoneInput().Focus()
                Exit Sub
            End If

            고객전화번호_직접입력_검색하기()
        Else
            Exit Sub
        End If

    End Sub

    Private Sub OnGridValueChanged(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub OnRefreshClick(sender As Object, e As EventArgs)

        ApplicationExit.ValueConverter.Run()

    End Sub

    Private Sub OnOpenHelpFile(sender As Object, e As EventArgs)

        SettingsLoader.CheckGridEntry(OrderGrid, StringTable.StringTable.GetString(366884), True)

    End Sub

    Private Sub OnPanelPaint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub OnCardTerminalTestClick(sender As Object, e As EventArgs)

        CardTerminal.Initialize()
        CardTerminal.ResetState()

        ' The connection result is ignored, and `Disconnect` runs either way.
        If CardTerminal.Connect(SessionState.TerminalHost, SessionState.TerminalPort) Then
        End If

        CardTerminal.Disconnect()

    End Sub

    ''' <summary>
    ''' Each of the three boxes gets the terminal setting stored under its own string-table key.
    ''' </summary>
    Public Sub 초기설정된_KT_CIT_설정읽어오기()

        GetHintTextBox().Text = CardTerminal.ReadSetting(StringTable.StringTable.GetString(366898))
        GetSearchTextBox().Text = CardTerminal.ReadSetting(StringTable.StringTable.GetString(366910))
        GetSearchTextBox2().Text = CardTerminal.ReadSetting(StringTable.StringTable.GetString(366922))

    End Sub

    Private Sub OnPanelResize(sender As Object, e As EventArgs)

    End Sub
End Class
End Namespace

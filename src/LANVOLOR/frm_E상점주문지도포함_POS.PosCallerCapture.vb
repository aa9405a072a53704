' Handles caller data arriving from a POS link and prepares the order form for that caller. The
' POS readers take a phone number and address from the POS XML and skip the pair if it matches the
' last one while the border panel is showing. Otherwise they update the labels and call
' POS_전화번호_존재여부_확인_20170704, which checks the number and starts the phone and destination search.
' The ARS routines look up a known customer in the grid's table and branch to existing-customer or
' new-customer handling. The remaining routines reload the day's receipts for comparison and
' refresh the store balance.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by 전표_비교할접수내역읽어오기_20170720 and bound to ItemGrid2 only when the query succeeded.
    ''' </summary>
    Dim ReceiptTable As DataTable
    Dim ReceiptAdapter As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Passed as both arguments to 상점잔액보기 in 충전확인하기.
    ''' </summary>
    Dim _storeBalance As Long
    Dim DataLoaded As Boolean
    Dim ButtonLayoutId As Integer
    ''' <summary>
    ''' Current caller phone number, shared by the POS readers and the lookup routines; an empty
    ''' value means there is no caller to handle.
    ''' </summary>
    Dim 전화번호_Shared As String
    Dim PhoneFound As Boolean
    ''' <summary>
    ''' LastPhoneNumber and LastAddress hold the last pair processed, so a repeated POS read with
    ''' the border panel visible is skipped instead of searched again.
    ''' </summary>
    Dim LastPhoneNumber As String
    Dim LastAddress As String
    ''' <summary>
    ''' Records whether the last receipt query succeeded; mode 2 of 전표_비교할접수내역읽어오기_20170720 relies
    ''' on it to decide whether to rebind without querying.
    ''' </summary>
    Dim ReceiptsLoaded As Boolean
    Dim WasMinimized As Boolean
    ''' <summary>
    ''' Set when a POS read returns the same phone and address as last time.
    ''' </summary>
    Dim DataUnchanged As Boolean
    Dim ReceiptRowCount As Integer

    Private Sub OnPosPhoneRefreshClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim 읽어온내용 As String = frmPOS연동저장.POS연동자료실시간가져오기XML()

        전화번호_Shared = ValueConverter.지정문자오른쪽반환(읽어온내용, StringTable.GetString(382558))
        Address2 = ValueConverter.지정문자오른쪽반환(읽어온내용, StringTable.GetString(382568))
        전화번호_Shared = StringTable.GetString(382580)
        Address2 = StringTable.GetString(382606)

        ' The number is normalized before the lookup, so the length check in the next call sees
        ' the formatted value.
        DataAccess.SettingsLoader.FormatPhoneNumber(전화번호_Shared)

        Call POS_전화번호_존재여부_확인_20170704()
    End Sub

    Private Sub ShowWindowGeometry(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Shows width, height, top and left in that order, separated by string-table text, for
        ' checking window placement.
        Me.GetClockLabel().Text = Width & StringTable.GetString(382634) & Height & StringTable.GetString(382648) & Top & StringTable.GetString(382660) & Left
    End Sub
    ''' <summary>
    ''' Handles a POS caller whose phone did not match a customer, using the address to drive the
    ''' destination search; does nothing when the shared phone number is empty.
    ''' </summary>
    Public Sub POS_전화_조회안되는고객_2자목적지보여주기_20170615()
        _phoneInputMode = 0
        Select Case 전화번호_Shared
            Case ""
                Exit Sub
            Case Else
                _businessMode = 0
                Call 해당선택업무방식에따른버턴변경_2017(_businessMode)
                MainTabs.SelectedIndex = 0
                Call 전표보기_화면_적게하기()
                PhoneState = 1
                Call 고객관리_변수_초기화()
                ' From here on, runtime errors in this procedure are ignored and execution
                ' continues with the next statement.
                On Error Resume Next
                _customerId = 0
                Call 초기_모든_버턴_위치초기화_신규고객용()
                Dim 검사문자열, 제거문자열_2, 검색시작글자 As String
                Dim 찾는문자열_차순 As Integer
                Dim 찾은_문자위치 As Integer

                ' Strips from the address the first customer-list entry (with "_H_" removed) that
                ' appears in it, so only the rest of the address is used for the search.
                If Me.GetCustomerComboBox().Items.Count > 0 And Address2.Trim.Length > 0 Then
                    검사문자열 = Address2.Trim
                    For 찾는문자열_차순 = 1 To Me.GetCustomerComboBox().Items.Count
                        제거문자열_2 = Me.GetCustomerComboBox().Items(찾는문자열_차순).ToString.Trim.Replace("_H_", "")
                        찾은_문자위치 = 검사문자열.IndexOf(제거문자열_2)
                        If 찾은_문자위치 >= 0 Then
                            Address2 = Replace(Address2, 제거문자열_2, "").Trim
                            Exit For
                        End If
                    Next 찾는문자열_차순
                Else
                End If
                CustomerStatus = 1
                IsAddressPending = False
                Call POS_고객전화_접속_신규처리_20170613()
                ' Only an address longer than two characters is searched; its first two characters
                ' pick the starting point, e.g. "AB 12" searches from "AB".
                If Address2.Length > 2 Then
                    검색시작글자 = Mid(Address2, 1, 2)
                    Me.전화검색_문자열_입력란().Text = Address2
                    IsAddressEditing = True
                    System.Windows.Forms.Application.DoEvents()
                    ' With no favourite addresses, the apartment/favourite data is re-sorted by
                    ' that prefix and the place list repositioned; otherwise the existing
                    ' alphabetical view is searched.
                    If _favoriteAddressCount = 0 Then
                        단어검색_동선택후_아파트즐겨찾기_DATA배치를_가나다로_변경하기(검색시작글자)
                        동선택후_지명_TOP_LEFT_20170627(1)
                    Else
                        단어검색_가나다에서검색표시하기(검색시작글자)
                    End If
                End If
                Me.전화검색_패널().Visible = True
                ' Returns early when the border panel is already showing, so making it visible
                ' runs only once.
                If Me.GetBorderPanel().Visible = True Then Exit Sub
                Me.GetBorderPanel().Visible = True
                Exit Select
        End Select
    End Sub
    Private Sub OnAltKeyMinimize(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Alt pressed together with the Menu key code (the Alt key itself) minimizes the form and
        ' resets the screen; the POS readers do nothing while the form is minimized.
        If e.Alt = True And e.KeyCode = Keys.Menu Then
            e.Handled = True
            WasMinimized = True
            Me.WindowState = FormWindowState.Minimized
            화면_가장기본적으로_초기화_20170620()
        End If
    End Sub

    Private Sub OnRefreshClick2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call POS_자료읽어오기_공통_20170621()
    End Sub

    Private Sub OnRefreshMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles totalLabel9.MouseClick
        Call POS_자료읽어오기_공통_20170621()
    End Sub

    Private Sub OnRefreshMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DateLabel4.MouseDoubleClick
        Call POS_자료읽어오기_공통_20170621()
    End Sub

    Private Sub 마지막_콜_보기_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub OnPanelPaint2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub
    ''' <summary>
    ''' Removes the leading part of s원래내용 that matches s제거할내용, ignoring spaces on both sides, and
    ''' returns the rest trimmed. For example, removing "AB C" from "A BC DE" compares "ABC" with
    ''' "ABCDE", consumes A, B and C while skipping the space, and returns "DE". The original text
    ''' comes back unchanged when the search text is empty, longer, or not a prefix.
    ''' </summary>
    Function 앞부분일치제거_20170703(ByVal s제거할내용 As String, ByVal s원래내용 As String)
        Dim s한글자 As String
        Dim s문자열_첫글자 As String
        Dim s검색내용 As String = "" & s제거할내용
        Dim S_기존_문자열 As String = "" & s원래내용
        Dim S_원래_문자열 As String
        Dim S_제거문자열 As String
        s검색내용 = s검색내용.Replace(" ", "")
        S_기존_문자열 = S_기존_문자열.Replace(" ", "")
        If s검색내용.Length <= 0 Then Return s원래내용
        If S_기존_문자열.Length < s검색내용.Length Then Return s원래내용
        ' The prefix is checked on the space-free copies, so the character-by-character loop below
        ' only runs on a known match.
        If S_기존_문자열.Substring(0, s검색내용.Length).Equals(s검색내용) = False Then Return s원래내용
        S_제거문자열 = ""
        S_원래_문자열 = s원래내용
        For i As Integer = 0 To s검색내용.Length - 1
            s한글자 = s검색내용.Substring(i, 1)
            If s한글자.Equals(" ") Then Continue For
            ' Pulls characters from the front of the original text, discarding spaces, until a
            ' non-space character is found to compare.
            Do
                s문자열_첫글자 = S_원래_문자열.Substring(0, 1) ' 한글자
                S_원래_문자열 = S_원래_문자열.Substring(1)
                If s문자열_첫글자.Equals(" ") Then Continue Do
                Exit Do
            Loop
            If s한글자.Equals(s문자열_첫글자) Then
            Else
                Exit For
            End If
        Next
        S_제거문자열 = S_제거문자열 & S_원래_문자열.Trim
        Return S_제거문자열
    End Function

    ''' <summary>
    ''' Loads the customer chosen by SelectedCustomerId into the discount grid and continues as a
    ''' new customer if no row comes back, otherwise as an existing customer.
    ''' </summary>
    Public Sub ARS_이미_있는고객_조회후_접수준비하기()
        Call 전표보기_화면_적게하기()
        PhoneState = 1
        Call 고객관리_변수_초기화()
        On Error Resume Next
        _customerId = SelectedCustomerId
        ' Builds the filter text: CallNo equal to the selected id and UseYN not equal to 1.
        Dim 검색_전화번호 As String = "  "
        검색_전화번호 = 검색_전화번호 & "    (" & "  [CallNo] = " & _customerId & " "
        검색_전화번호 = 검색_전화번호 & "    ) and UseYN <> 1" & "  "
        If DataAccess.Connections.SqlConnections.Database.GetDatatable(검색_전화번호, CustomerAdapter, CustomerTable) = False Then
            MessageBox.Show("등록한 고객의 자료가 저장 되어 있지않음.")
            Exit Sub
        End If
        GetDiscountGrid().DataSource = CustomerTable
        DataLoaded = True
        ButtonLayoutId = 73
        Call 초기_모든_버턴_위치초기화_신규고객용()
        ' Clearing the last phone and address makes the next POS read count as new data rather
        ' than a repeat.
        LastPhoneNumber = ""
        LastAddress = ""
        If GetDiscountGrid().RowCount < 1 Then
            CustomerStatus = 1
            고객전화_접속_신규처리()
        Else
            고객전화_접속_기존고객처리()
        End If
    End Sub

    ''' <summary>
    ''' The phone twin of ARS_이미_있는고객_조회후_접수준비하기: each caller leaves the number in
    ''' SessionState.PhoneNumber, which is looked up among the store's saved customers (the two
    ''' columns the customer list searches by phone), read under the column names the
    ''' existing-customer screen takes. No row starts a new customer.
    ''' </summary>
    Public Sub Ars전화_고객조회하기_PUSH_전화들어온경우_0923()
        Call 전표보기_화면_적게하기()
        PhoneState = 1
        Call 고객관리_변수_초기화()
        On Error Resume Next
        Dim 연결 As New SqlClient.SqlConnection
        ' The query matches the session phone against both the phone column and the car-number
        ' column, filtered to the session's store title, newest customer id first.
        Dim 조회 As New SqlClient.SqlCommand("select CM_고객SID as 배차순번, CM_생성일 as WRITE_DATE, CM_고객SID as DEAL_SER, " &
            "CM_MainTitle as CUST_CO, CM_차량번호 as CAR_NO, CM_지점코드 as CUST_AREA, CM_분류1 as CUST_GRP, CM_메모1 as VOC_C " &
            "from tCustomerComm where CM_Title = @지사 and (CM_전화번호 = @전화 or CM_차량번호 = @전화) order by CM_고객SID desc", 연결)
        조회.Parameters.AddWithValue("@지사", Monitoring.SessionState.Title)
        조회.Parameters.AddWithValue("@전화", Monitoring.SessionState.PhoneNumber)
        CustomerTable = New DataTable
        ' When the connection cannot be opened, the user is told and the grid keeps its previous
        ' data source.
        If DataAccess.Connections.SqlConnections.Database.Connect(연결) = False Then
            MessageBox.Show("등록한 고객의 자료가 저장 되어 있지않음.")
            Exit Sub
        End If
        CustomerAdapter = New SqlClient.SqlDataAdapter(조회)
        CustomerAdapter.Fill(CustomerTable)
        ' The connection is closed right after filling; the table stays bound to the grid without
        ' it.
        DataAccess.Connections.SqlConnections.Database.Disconnect(연결)
        GetDiscountGrid().DataSource = CustomerTable
        DataLoaded = True
        ButtonLayoutId = 73
        Call 초기_모든_버턴_위치초기화_신규고객용()
        LastPhoneNumber = ""
        LastAddress = ""
        If GetDiscountGrid().RowCount < 1 Then
            CustomerStatus = 1
            고객전화_접속_신규처리()
        Else
            고객전화_접속_기존고객처리()
        End If
    End Sub

    ''' <summary>
    ''' Processes the phone and address already held in the shared fields, without reading the POS;
    ''' skipped while the form is minimized.
    ''' </summary>
    Public Sub POS_클립보드_주소_전화_가져오기_20170704_() '주소가져오기
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        DataAccess.SettingsLoader.FormatPhoneNumber(전화번호_Shared)
        If LastPhoneNumber = 전화번호_Shared And LastAddress = Address2 And Me.GetBorderPanel().Visible = True Then
            DataUnchanged = True
            Exit Sub
        Else
            LastPhoneNumber = 전화번호_Shared
            LastAddress = Address2
            Me.GetTotalLabel9().Text = 전화번호_Shared & StringTable.GetString(382898) & Me.GetCountLabel().Text
            Me.GetDateLabel4().Text = Address2
            ' Labels are updated even when both values are empty, but the lookup runs only if at
            ' least one is present.
            If 전화번호_Shared = "" And Address2 = "" Then Exit Sub
            POS_전화번호_존재여부_확인_20170704()
        End If
    End Sub

    Public Sub POS_전화번호_존재여부_확인_20170704()
        Dim 반환전화번호 As String

        If 전화번호_Shared <> "" Then
            CustomerId = 0
            IsAddressEditing = False
            ' A number that fails the length check clears both text boxes and then copies those
            ' empty values back, so the shared phone and address end up empty.
            If 전화번호_글자수_오류확인(전화번호_Shared) = False Then
                PhoneFound = False
                Me.전화번호().Text = ""
                Me.전화번호_확인_경과시간().Text = ""
                전화번호_Shared = Me.전화번호().Text
                Address2 = Me.전화번호_확인_경과시간().Text
                Exit Sub
            End If
            반환전화번호 = Address2
            Me.GetPhoneInput().Text = 전화번호_Shared
            IsAddressEditing = True
            ' Flags are set before the sequential search so it runs in address-editing mode rather
            ' than as a phone-search request.
            SearchByPhoneRequested = False
            Call POS_정보로_전화번호_목적지_순차검색하기_20170615()
        Else
            PhoneFound = False
            Me.전화번호().Text = ""
            Me.전화번호_확인_경과시간().Text = ""
            IsAddressEditing = False
        End If

    End Sub


    Private Sub OnPanelIdle(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' The ByRef flag tells the caller whether a lookup ran: False when minimized, unchanged or
    ''' empty, True only after POS_전화번호_존재여부_확인_20170704 has been called.
    ''' </summary>
    Public Sub POS_주소_전화_가져오기_20170616(ByRef B_POS_자료읽기_여부 As Boolean) '주소가져오기
        Dim POS연결연동전표 As String
        If Me.WindowState = FormWindowState.Minimized Then
            B_POS_자료읽기_여부 = False
            Exit Sub
        End If
        POS연결연동전표 = frmPOS연동저장.POS연동자료실시간가져오기XML()
        전화번호_Shared = ValueConverter.지정문자오른쪽반환(POS연결연동전표, StringTable.GetString(382904))
        Address2 = ValueConverter.지정문자오른쪽반환(POS연결연동전표, StringTable.GetString(382914))

        DataAccess.SettingsLoader.FormatPhoneNumber(전화번호_Shared)
        If LastPhoneNumber = 전화번호_Shared And LastAddress = Address2 And Me.GetBorderPanel().Visible = True Then
            DataUnchanged = True
            B_POS_자료읽기_여부 = False
            Exit Sub
        Else
            LastPhoneNumber = 전화번호_Shared
            LastAddress = Address2
            Me.GetTotalLabel9().Text = 전화번호_Shared & StringTable.GetString(382926) & Me.GetCountLabel().Text
            Me.GetDateLabel4().Text = Address2
            If 전화번호_Shared = "" And Address2 = "" Then
                B_POS_자료읽기_여부 = False
                Exit Sub
            End If
            POS_전화번호_존재여부_확인_20170704()
            B_POS_자료읽기_여부 = True
        End If
    End Sub
    Private Sub OnReceiptGridCellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub
    Private Sub OnStoreContentLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call 상점내용읽기()
    End Sub

    ''' <summary>
    ''' Mode 2 skips the query and rebinds the last table if the previous load succeeded; mode 1
    ''' runs the query without binding; any other value queries and binds ItemGrid2.
    ''' </summary>
    Public Sub 전표_비교할접수내역읽어오기_20170720(ByVal I_읽기분류 As Integer)
        Dim 검색문 As String = ""
        Dim 시작시간, 종료시간, 오늘날짜, 비교검색문 As String
        If I_읽기분류 = 2 Then
        Else
            오늘날짜 = ValueConverter.GetNowText().Substring(0, 10)
            ' Between hours 0 and 7 a different start-time suffix is appended to today's date than
            ' later in the day.
            If Hour(Now) >= 0 And Hour(Now) <= 7 Then
                시작시간 = 오늘날짜 & StringTable.GetString(382932)
            Else
                시작시간 = 오늘날짜 & StringTable.GetString(382954)
            End If
            종료시간 = DateAdd(StringTable.GetString(382976), 1, 오늘날짜) & StringTable.GetString(382982)
            검색문 = ""
            ' The shared search clause is cleared first and read back after 검색내용만들기_0922_A, so the
            ' query starts from what that call leaves there.
            Monitoring.SessionState.SearchClause = ""
            검색내용만들기_0922_A()
            검색문 = Monitoring.SessionState.SearchClause
            검색문 = 검색문 & StringTable.GetString(383004)
            검색문 = 검색문 & StringTable.GetString(383058) & Monitoring.SessionState.StoreCode & StringTable.GetString(383092) & Monitoring.SessionState.Title & StringTable.GetString(383132) & Monitoring.SessionState.Title & StringTable.GetString(383166)
            검색문 = 검색문 & StringTable.GetString(383196) & 시작시간 & StringTable.GetString(383228) & 종료시간 & StringTable.GetString(383268)
            검색문 = 검색문 & StringTable.GetString(383280)
            비교검색문 = ""
            비교검색문 = 검색문 & StringTable.GetString(383358) & 검색문.Replace(StringTable.GetString(383384), StringTable.GetString(383420))
            비교검색문 = StringTable.GetString(383450) & 비교검색문 & StringTable.GetString(383484)
            비교검색문 = 비교검색문 & StringTable.GetString(383498)
            ReceiptTable = New DataTable()
            If DataAccess.Connections.SqlConnections.Database.GetDatatable(검색문, ReceiptAdapter, ReceiptTable) = False Then
                ReceiptsLoaded = False
            Else
                ReceiptsLoaded = True
            End If
        End If
        ' Mode 1 stops here, so a load-only call never touches the grid.
        If I_읽기분류 = 1 Then Exit Sub
        If ReceiptsLoaded Then
            ItemGrid2.DataSource = ReceiptTable
            ReceiptRowCount = ItemGrid2.RowCount
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while the subtotal label is empty; otherwise it refreshes the receipts,
    ''' compares them, reloads and binds with mode 0, shows the store balance and recolours rows by
    ''' elapsed time, in that order.
    ''' </summary>
    Public Sub 충전확인하기()
        If Me.GetSubtotalLabel3().Text = "" Then
        Else
            전표_접수내역다시보기_20170720()
            접수내역비교하기_20170706()
            전표_비교할접수내역읽어오기_20170720(0)
            상점잔액보기(_storeBalance, _storeBalance)
            전표_주문_3_접수내역_경과시간_주문수정_배달대행접수하기_전표_시간보기_처리형태별_배경색_변경하기_20170706()
        End If
    End Sub
End Class
End Namespace

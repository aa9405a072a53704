' Changes the payment method or order status of the selected store order, searches a POS address,
' and opens the store message, chat and amount-change dialogs. Each action reads the current row
' of storeOrderGrid and builds its SQL in SessionState.queryText. It runs that SQL through
' SqlConnections.Database.ExecuteSQL, then refreshes the slip list with 전표_접수내역다시보기_20170720. The
' address search shares DongName, MatchStatus and AddressType across a chain of searches and stops
' at the first one that resolves the address.
Imports DataAccess
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Source text for the dong-name conversion, used only when the earlier searches leave DongName
    ''' empty.
    ''' </summary>
    Private s목적지주소_시작 As String
    ''' <summary>
    ''' Reset to 0 at the start of each address search; a value of 1 after the registered-dong check
    ''' makes the old-address search run first.
    ''' </summary>
    Private AddressType As Integer
    Private _cardDetail As String
    Private _cardCompanyName As String
    ''' <summary>
    ''' Key read from the grid's s_AN_평생Key column; the short update path runs only when it equals
    ''' _recordId.
    ''' </summary>
    Private OrderId As Long

    ''' <summary>
    ''' The parameter selects the new type: 0 cash, 1 card, and 2–9 the other labels chosen below. A
    ''' grid cell click (_cellClickBusy) takes a short path that only distinguishes 1 from
    ''' everything else. Every other call checks the order status and rewrites the dispatch row.
    ''' </summary>
    Public Sub 현금을_카드로_카드를현금으로_변경하기_20170816(I_현금으로0_카드로1 As Integer)
        On Error Resume Next
        If _cellClickBusy = True Then
            _recordId = 0
            OrderId = 0
            ' Val on non-numeric text gives 0, so that row skips the short path and falls through
            ' to the general path.
            _recordId = CLng(Val(storeOrderGrid.CurrentRow.Cells("nOrder").Value.ToString()))
            OrderId = CLng(storeOrderGrid.CurrentRow.Cells("s_AN_평생Key").Value)
            ' For example, nOrder 1234 with key 1234 takes the short path, while 1234 with key
            ' 5678 continues to the status check below.
            If _recordId <> 0 And _recordId = OrderId Then
                SessionState.queryText = ""
                SessionState.queryText = StringTable.StringTable.GetString(406372)
                ' Any value other than 1, including 2 to 9, takes the second fragment on this
                ' path.
                If I_현금으로0_카드로1 = 1 Then
                    SessionState.queryText += StringTable.StringTable.GetString(406416)
                Else
                    SessionState.queryText += StringTable.StringTable.GetString(406444)
                End If
                SessionState.queryText += StringTable.StringTable.GetString(406474) & OrderId
                ' A result of -1 counts as failure; the follow-up statement runs only after a
                ' successful update.
                If SqlConnections.Database.ExecuteSQL(SessionState.queryText) <> -1 Then
                    SqlConnections.Database.ExecuteSQL(StringTable.StringTable.GetString(406512))
                Else
                    MsgBox(StringTable.StringTable.GetString(406674), MsgBoxStyle.Critical)
                    Exit Sub
                End If
                전표_접수내역다시보기_20170720()
                Exit Sub
            End If
        Else
        End If

        Dim n_상태 As Integer = 0

        n_상태 = CInt(Val(storeOrderGrid.CurrentRow.Cells("상태").Value.ToString()))
        ' Status 4 or higher stops here; the message says a dispatched delivery order has its
        ' payment method handled automatically.
        If n_상태 > 3 Then
            MsgBox("상태확인바람 배송상태로 배차가 되면 수단변경하셔서 결제수단을 변경할필요 없이 자동처리됩니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        _recordId = 0
        _recordId = CLng(Val(storeOrderGrid.CurrentRow.Cells("nOrder").Value.ToString()))
        If _recordId = 0 Then
            MsgBox("주문번호 에러입니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim s_input_date As String
        ' The timestamp is fetched once, so the query text and 전표Push2015 receive the same value.
        s_input_date = SqlConnections.Database.GetSqlDateTime2()
        SessionState.queryText = ""
        SessionState.queryText = " update 콜센터배차 "

        Dim s_타입 As String = ""
        ' Each case appends "set S = n where N = ", one or two table fragments, and the label that
        ' goes into the change note. A value outside 0 to 9 appends nothing and leaves the label
        ' empty.
        Select Case I_현금으로0_카드로1
            Case 0
                SessionState.queryText += " set S = 0 where N = " : s_타입 = "현금"
                SessionState.queryText += StringTable.StringTable.GetString(407010)
            Case 1
                SessionState.queryText += " set S = 1 where N = " : s_타입 = "카드"
                SessionState.queryText += StringTable.StringTable.GetString(407108)
            Case 2
                SessionState.queryText += " set S = 2 where N = " : s_타입 = "예약취소"
                SessionState.queryText += StringTable.StringTable.GetString(407208)
            Case 3
                SessionState.queryText += " set S = 3 where N = " : s_타입 = "접수취소"
                SessionState.queryText += StringTable.StringTable.GetString(407310)
            Case 4
                SessionState.queryText += " set S = 4 where N = " : s_타입 = "착불"
                SessionState.queryText += StringTable.StringTable.GetString(407418)
                SessionState.queryText += StringTable.StringTable.GetString(407496)
            Case 5
                SessionState.queryText += " set S = 5 where N = " : s_타입 = "일반전화"
                SessionState.queryText += StringTable.StringTable.GetString(407600)
                SessionState.queryText += StringTable.StringTable.GetString(407678)
            Case 6
                SessionState.queryText += " set S = 6 where N = " : s_타입 = "앱묶음"
                SessionState.queryText += StringTable.StringTable.GetString(407786)
                SessionState.queryText += StringTable.StringTable.GetString(407866)
            Case 7
                SessionState.queryText += " set S = 7 where N = " : s_타입 = "앱_현금"
                SessionState.queryText += StringTable.StringTable.GetString(407970)
                SessionState.queryText += StringTable.StringTable.GetString(408046)
            Case 8
                SessionState.queryText += " set S = 8 where N = " : s_타입 = "제휴건수"
                SessionState.queryText += StringTable.StringTable.GetString(408158)
                SessionState.queryText += StringTable.StringTable.GetString(408274)
            Case 9
                SessionState.queryText += " set S = 9 where N = " : s_타입 = "세탁소"
                SessionState.queryText += StringTable.StringTable.GetString(408386)
                SessionState.queryText += StringTable.StringTable.GetString(408424)

        End Select
        ' The label goes into the note text; for example, 1 produces "카드>> 로 변경".
        SessionState.queryText += StringTable.StringTable.GetString(408540) & s_타입 & ">> 로 변경 "
        SessionState.queryText += StringTable.StringTable.GetString(408640) & s_input_date & StringTable.StringTable.GetString(408664)
        ' The dispatch row is chosen by N_원번호, the grid's nOrder value.
        SessionState.queryText += " where N_원번호 = " & _recordId

        If SqlConnections.Database.ExecuteSQL(SessionState.queryText) <> -1 Then
            SqlConnections.Database.ExecuteSQL(StringTable.StringTable.GetString(408704))
        Else
            '요금변경불가
            MsgBox("죄송합니다. 요금변경불가", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Logs the status before the change and the requested code; Str(1) yields " 1", so Trim
        ' removes the sign space.
        SettingsLoader.WriteErrorLog(StringTable.StringTable.GetString(408914), n_상태.ToString(), Str(I_현금으로0_카드로1).Trim(), StringTable.StringTable.GetString(408930), _recordId, StringTable.StringTable.GetString(408946))
        SqlConnections.Database.ExecuteSQL(StringTable.StringTable.GetString(408958))
        전표Push2015(s_input_date)
        전표_접수내역다시보기_20170720()

    End Sub

    ''' <summary>
    ''' Clears the address fields, then tries in turn the old address, the new address, a plain
    ''' string search and the favorites, returning as soon as one succeeds.
    ''' </summary>
    Public Sub POS_선택_연동_전화_주소검색하기_신주소_구주소_구분을먼저한다_20190401()
        AddressType = 0
        DongName = ""
        RemainderAddress = ""
        DetailAddress = ""
        ApartmentName = ""

        Dim bGoSkip As Boolean = False

        ' When the flag is True after this check, none of the searches run.
        POS_해당주소_문자열_검색_예외처리_20190809(bGoSkip)
        If bGoSkip = True Then
            Exit Sub
        End If

        _phoneInputMode = 0
        Dim sT_좌표 As String
        Dim s목적지_등록주소즉_지번주소_지번주소 As String = _orderSlipNo
        고객관리_변수_초기화()
        ' From here on, a runtime error moves execution to the next statement instead of ending
        ' the method.
        On Error Resume Next

        Dim sT_주소합본 As String
        ' The trimmed ExtraNote is used both as the dong-number text and later as the favorites
        ' search text.
        Dim sDmm_동번호 As String = ExtraNote.Trim
        POS_동명_기존_등록된_동명존재여부_확인(sDmm_동번호.Trim, "", StringTable.StringTable.GetString(409126), 0)

        If AddressType = 1 Then
            POS_연동_구주소1_신주소2_검색_바로검색하기_20170823_1117(1) ' 1 은 구주소를 대상으로 아래와 같은 순서로 검색한다.
            ' MatchStatus 1 marks an old-address match and 2 a new-address match.
            If MatchStatus = 1 Then
                Exit Sub
            End If
        End If
        ' Cleared so that a value left by the previous step cannot end the next one.
        MatchStatus = 0
        POS_연동_구주소1_신주소2_검색_바로검색하기_20170823_1117(2)
        If MatchStatus = 2 Then
            Exit Sub
        End If
        ' A map X value, end coordinate and dong name together mean the location is resolved.
        If MapXCache <> "" And EndCoordinate <> "" And DongName <> "" Then
            Exit Sub
        End If

        MatchStatus = 0
        POS_연동_구주소1_신주소_검색이안되고_문자열로주소검색가능여부()
        If MatchStatus = 2 Then
            Exit Sub
        End If

        ' Fallback step: the dong name is derived from the start address text, then registered
        ' destinations beginning with that name are searched.
        If DongName = "" Then
            Dim sX As String = ""
            POS_동명_1가1번지를_동이름으로_원본변경(s목적지주소_시작, sX, DongName)
            POS_등록된목적지검색_앞부분동이름인경우_20180212(s목적지주소_시작.Trim)

        End If
        ' With no dong name, the favorites are searched with the full ExtraNote; otherwise they
        ' are searched with the dong name removed.
        Select Case DongName

            Case ""
                POS_주소즐겨찾기에서_해당_목적지가_존재하는지_검사_20171215(ExtraNote)
            Case Else
                Dim nW_동명존재여부 As Integer = 0
                목적지에_번지가아닌_아파트동이름이포함되어있는가예1아니요0(sDmm_동번호, DongName, nW_동명존재여부)
                ' When the destination contains an apartment dong name, ExtraNote is cleared, so
                ' the stripped search text becomes empty.
                If nW_동명존재여부 = 1 Then
                    ExtraNote = ""
                End If
                Dim sR_지번이있는앞부분 As String
                sR_지번이있는앞부분 = ExtraNote.Replace(DongName, "").Trim
                ' Only when ExtraNote begins with "시흥시 참이슬로" is the text "시흥시 배곧동" also removed.
                If ExtraNote.IndexOf("시흥시 참이슬로") = 0 Then
                    sR_지번이있는앞부분 = sR_지번이있는앞부분.Replace("시흥시 배곧동", "").Trim
                End If

                POS_주소즐겨찾기에서_해당_목적지가_존재하는지_검사_20171215(sR_지번이있는앞부분)


        End Select


    End Sub

    Private Sub OpenStoreMessageForm(sender As System.Object, e As System.EventArgs) Handles ShopMenuItem.Click
        Dim s_dm_등록번호 As Long = 0
        ' A phone number other than the session title is looked up in dm고객관리 with quotes doubled;
        ' the title itself uses SessionState.AgencyId directly.
        If _memoText <> SessionState.Title Then
            Dim cnx As SqlClient.SqlConnection
            Dim dtr As SqlClient.SqlDataReader = Nothing
            cnx = New SqlClient.SqlConnection
            Dim sSql2 As String = ""
            sSql2 = "select dm_등록번호 from dm고객관리 "
            sSql2 = sSql2 & " where dm_폰번호 = '" & Replace(_memoText, "'", "''") & "'"
            s_dm_등록번호 = CLng(SqlConnections.Database.GetOneValue(sSql2))
        Else
            s_dm_등록번호 = SessionState.AgencyId
        End If

        ' Opens the store message composer with the user ID, shop type, phone text, the
        ' registration number from either branch above, and 1.
        frm_상점메세지작성.시작(SessionState.UserId, ShopType, _memoText, s_dm_등록번호, 1)

    End Sub

    ''' <summary>
    ''' Looks up a chat group key from the agency and ShopType, with quotes doubled, and stores it
    ''' and the shop type in SessionState before the chat window starts.
    ''' </summary>
    Public Sub 채팅창열기(s_배달원소속_대리점 As String)
        Dim cnx As SqlClient.SqlConnection
        Dim dtr As SqlClient.SqlDataReader = Nothing
        cnx = New SqlClient.SqlConnection
        SessionState.queryText = StringTable.StringTable.GetString(409260)
        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(409324) & Replace(s_배달원소속_대리점, "'", "''") & StringTable.StringTable.GetString(409360) & Replace(ShopType, "'", "''") & StringTable.StringTable.GetString(409392)

        SessionState.ChatGroupKey = SqlConnections.Database.GetOneValue(SessionState.queryText)

        SessionState.ChatShopType = ShopType
        frm_채팅창.채팅창_start()


    End Sub

    Public Sub 배달원소속_대리점읽어오기()
    End Sub

    ''' <summary>
    ''' Sets _isReceiving while the modal amount dialog is open. Because ShowDialog blocks, the
    ''' amount and destination update runs only after the dialog closes. AmountChanged is cleared
    ''' first so that any value left from an earlier change is discarded.
    ''' </summary>
    Private Sub ChangeOrderAmountClick(sender As System.Object, e As System.EventArgs) Handles printMenuItem2.Click
        SessionState.AmountChanged = False
        _isReceiving = True
        _recordId = CLng(storeOrderGrid.CurrentRow.Cells(StringTable.StringTable.GetString(409400)).Value)
        ' Val returns 0 for an empty or non-numeric amount cell.
        SessionState.RequestAmount = CLng(Val(storeOrderGrid.CurrentRow.Cells(StringTable.StringTable.GetString(409418)).Value.ToString()))
        _cardCompanyName = storeOrderGrid.CurrentRow.Cells(StringTable.StringTable.GetString(409436)).Value.ToString()
        _cardDetail = storeOrderGrid.CurrentRow.Cells(StringTable.StringTable.GetString(409458)).Value.ToString()
        frm_카드결제요청금액변경_201512.ShowDialog()
        결제카드요청금액_해당금액으로변경하기_목적지금액도변경_20160614()
        _isReceiving = False
    End Sub
End Class
End Namespace

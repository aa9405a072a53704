' Writes changes to one order slip in XXX_한방간편_주문전표_상점, taking the slip number from
' DataAccess.SettingsLoader.ElapsedTicks and the values from this form's fields and
' Monitoring.SessionState. The first method cleans the address fields and sends a single SQL
' batch. That batch updates the slip, deletes the other slips that share its cart number and logs
' the change to ORDERCHANGE01; ImportStoreOrder and the push then run only if the batch succeeded.
' The second method marks the slip as called, using element 0 of the per-line arrays declared at
' the end of the class. Text values are quoted by doubling apostrophes.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop 'oExcel 작업시 추가


Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Public Sub POS_주문전표_신규_변경_작업_전표수정일경우변경_신규일경우신규처리20160706_20170908_20171117()
        Dim SQL = "" : Dim i As Integer, se As Integer
        Dim SQL_String1 = "", SQL_String2 As String
        Dim SQL_String3 = ""
        i = 0 : se = 0
        Dim GregorianDate As String
        ' The server's time, not the client's, is used both for 입력시간 and for the later 전표Push2015
        ' call, so the two carry the same timestamp.
        GregorianDate = DataAccess.Connections.SqlConnections.DbConnection1.GetSqlDateTime2

        RemainderAddress = RemainderAddress.Trim

        If RemainderAddress.Length > 0 Then
            ' Mid used as a statement overwrites the leading ☆ with a space, and the following
            ' Trim removes that space.
            If Mid(RemainderAddress, 1, 1) = "☆" Then
                Mid(RemainderAddress, 1, 1) = " "
                RemainderAddress = RemainderAddress.Trim
            End If
        End If
        If RoadAddress.Trim = "스팀팩 사용" Then RoadAddress = "전화(외부통화)"

        If Not (DongName = "") Then 'DongName 가 널이 아니면
            Dim st As String = RemainderAddress
            Dim o As Integer = -1
            ' From here to the end of the method, any runtime error resumes at the next statement,
            ' including errors raised while the SQL is built and run.
            On Error Resume Next
            o = st.IndexOf(DongName.Trim & "*")
            If o = 0 Then
                ' This keeps the text that starts at the character right after DongName. For
                ' example, DongName "역삼동" and st "역삼동*101호" give "*101호", so the marker character
                ' stays at the front.
                st = (Mid$(((st & "") & " "), (DongName.Length + 1), (st.Trim.Length - DongName.Length))).Trim
            End If

            o = st.IndexOf(DongName.Trim & "$")
            If o = 0 Then
                st = (Mid$(((st & "") & " "), (DongName.Length + 1), (st.Trim.Length - DongName.Length))).Trim
            End If

            o = st.IndexOf(DongName.Trim & "#")
            If o = 0 Then
                st = (Mid$(((st & "") & " "), (DongName.Length + 1), (st.Trim.Length - DongName.Length))).Trim
            End If

            o = st.IndexOf(DongName.Trim & "@")
            If o = 0 Then
                st = (Mid$(((st & "") & " "), (DongName.Length + 1), (st.Trim.Length - DongName.Length))).Trim
            End If

            Dim htst As String = st
            ' This handles a DongName prefix that has no marker; whatever follows it is trimmed.
            If htst.IndexOf(DongName) = 0 Then
                htst = (Mid$((htst & " "), (DongName.Length + 1), htst.Length - DongName.Length))
                st = htst.Trim
            End If

            If Mid(st, 1, 1) = "☆" Then
                st = (Mid$((st & ""), 2, (st & "").Length - 1)).Trim
            End If

            RemainderAddress = st
        End If

        Dim sql2 As String : sql2 = ""
        Dim SSQL3 = ""
        ' The target column of the later SET clause depends on the delivery type: 구분변경 when
        ' _deliveryType is "2", otherwise 비고2.
        If _deliveryType = "2" Then
            SSQL3 = "구분변경"
        Else
            SSQL3 = "비고2"
        End If

        SQL = ""

        SQL = SQL & vbCrLf : SQL = SQL & " UPDATE  XXX_한방간편_주문전표_상점  "
        SQL = SQL & vbCrLf : SQL = SQL & " SET       "

        SQL = SQL & vbCrLf : SQL = SQL & " 재난안전문자=1,  "
        SQL = SQL & vbCrLf : SQL = SQL & " [스팀팩타입]=1,  "
        SQL = SQL & vbCrLf : SQL = SQL & " [스팀팩타입관리]='" & "예약" & "',"

        SQL = SQL & vbCrLf : SQL = SQL & " 입력시간 = '" & GregorianDate & "',"
        SQL = SQL & vbCrLf : SQL = SQL & " [지역구]='" & Replace(_orderSlipNo, "'", "''") & "',"
        SQL = SQL & vbCrLf : SQL = SQL & " [상호(영문)]='" & Replace(_englishName, "'", "''") & "',"
        SQL = SQL & vbCrLf : SQL = SQL & " [상호]='" & Replace(Monitoring.SessionState.StoreName, "'", "''") & "',"
        SQL = SQL & vbCrLf : SQL = SQL & " [전화번호]='" & Replace(Monitoring.SessionState.Title, "'", "''") & "',"
        SQL = SQL & vbCrLf : SQL = SQL & " [팩스]='" & Replace(Monitoring.SessionState.FaxNumber, "'", "''") & "',"
        SQL = SQL & vbCrLf : SQL = SQL & " [주문내역]='" & Replace(RemainderAddress, "'", "''") & "',"
        SQL = SQL & vbCrLf : SQL = SQL & " [거래방법]='" & Replace(MapXCache, "'", "''") & "',"
        SQL = SQL & vbCrLf : SQL = SQL & " [인수인]='" & Replace(EndCoordinate, "'", "''") & "',"


        SQL = SQL & vbCrLf : SQL = SQL & " [포스주문처리]='" & Replace(DongName, "'", "''") & "',"
        SQL = SQL & vbCrLf : SQL = SQL & " [가맹점유무]='" & Replace(DetailAddress, "'", "''") & "',"
        ' For same-day delivery, 비고1 gets fixed text instead of _mapDetail, and 및 공제액 is kept only
        ' when _mapDetail equals it exactly.
        If _buildingNumber.Trim = "[당일배송]" Then
            If _mapDetail.Trim = "및 공제액" Then
                SQL = SQL & vbCrLf : SQL = SQL & " [비고1]='" & "수정:및 공제액" & "',"
            Else
                SQL = SQL & vbCrLf : SQL = SQL & " [비고1]='" & "수정" & "',"
            End If
        Else
            SQL = SQL & vbCrLf : SQL = SQL & " [비고1]='" & Replace(_mapDetail, "'", "''") & "',"
        End If
        If _deliveryType = "2" Then
            SQL = SQL & vbCrLf : SQL = SQL & " " & SSQL3 & "='" & Replace(_complexName, "'", "''") & "',"
        Else
            SQL = SQL & vbCrLf : SQL = SQL & " " & SSQL3 & "='" & Replace(Monitoring.SessionState.LastResult, "'", "''") & "',"
        End If


        SQL = SQL & vbCrLf : SQL = SQL & " [배송방법]='" & Replace(_buildingNumber, "'", "''") & "',"
        If Not (DongName = "") Then
            ' Replace removes every occurrence of DongName, not only a leading one, and it changes
            ' the field itself, not just the SQL value.
            BuildingAddress = BuildingAddress.Replace(DongName, "").Trim()
        End If
        If BuildingAddress.Trim <> "" Then
            SQL = SQL & vbCrLf : SQL = SQL & " [배송지]='" & Replace(BuildingAddress, "'", "''") & "',"
        Else
            SQL = SQL & vbCrLf & " [배송지]='',"
        End If

        If RoadAddress.Trim <> "" Then
            SQL = SQL & vbCrLf : SQL = SQL & " [접수방법]='" & Replace(RoadAddress, "'", "''") & "',"
        Else
            SQL = SQL & vbCrLf & " [접수방법]='',"
        End If

        SQL = SQL & vbCrLf & " 주문전표생성완료자직원아이디='" & Replace(Monitoring.SessionState.UserId, "'", "''") & "',"
        SQL = SQL & vbCrLf & " 주문전표생성완료자아이피='" & Replace(TALMETRA_E_Module.CurrentUserIP, "'", "''") & "'"

        ' The slip number is concatenated without quotes, so it must be numeric text.
        SQL = SQL & vbCrLf : SQL = SQL & " WHERE [주문전표번호]=" & DataAccess.SettingsLoader.ElapsedTicks


        ' This runs in the same batch, after the UPDATE, on every other row with this cart number.
        SQL = SQL & vbCrLf : SQL = SQL & " DELETE    XXX_한방간편_주문전표_상점 "  '카트 중복 전표
        SQL = SQL & vbCrLf : SQL = SQL & " WHERE  [카트번호]='" & Replace(_lastInput, "'", "''") & "' AND [주문전표번호]<>" & DataAccess.SettingsLoader.ElapsedTicks & " "
        SQL = SQL & vbCrLf : SQL = SQL & " "


        ' After the DELETE, the only rows that can still have this cart number are ones with this
        ' slip number, so the SELECT logs just those rows. In the logged text, apostrophes become
        ' backticks, the cart number gets the prefix '10000' and Title is written to both 업체번호 and
        ' 전화번호.
        SQL = SQL & vbCrLf : SQL = SQL & " INSERT  ORDERCHANGE01(주문전표번호,주문내역,상점주문번호,업체번호,[전화번호],[주문내역변경한시간],주문전표생성완료자직원아이디,주문전표생성완료자아이피)  "
        SQL = SQL & vbCrLf : SQL = SQL & " SELECT " & DataAccess.SettingsLoader.ElapsedTicks & ", REPLACE('" & Replace(RemainderAddress, "'", "''") & "',char(39),'`'),'10000' + [카트번호],'" & Replace(Monitoring.SessionState.Title, "'", "''") & "','" & Replace(Monitoring.SessionState.Title, "'", "''") & "',GETDATE(),'" & Replace(Monitoring.SessionState.UserId, "'", "''") & "','" & Replace(TALMETRA_E_Module.CurrentUserIP, "'", "''") & "' FROM XXX_한방간편_주문전표_상점 "
        SQL = SQL & vbCrLf : SQL = SQL & " WHERE [카트번호]='" & Replace(_lastInput, "'", "''") & "'"

        ' A result of -1 means the batch failed; the import and the push are then skipped.
        If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(SQL) = -1 Then Exit Sub

        ' The procedure name is sent as a batch on its own, so it runs with no parameters.
        DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL("ImportStoreOrder")
        전표Push2015(GregorianDate)
    End Sub

    Public Sub 주문전표_를_호출처리했을경우_처리_20170904_01(S_주문내역 As String) '주문전표_를_호출처리했을경우_처리

        Dim SQL = "" : Dim i As Integer, se As Integer
        Dim SQL_String1 = "", SQL_String2 As String
        Dim SQL_String3 = ""
        i = 0 : se = 0

        Dim htstraa As String
        htstraa = ""
        ' _menuNames must have at least one element, because index 0 is read without a check.
        htstraa = _menuNames(0)
        If Not (ContactPhone.Trim = "") Then 'ContactPhone 가 널이 아니면
            If htstraa.Length > 0 Then htstraa = htstraa.Replace("☆", "")
            If htstraa.Length > 0 Then htstraa = htstraa.Replace(ContactPhone, "").Trim
        End If

        Dim aqrMemo1 As String : aqrMemo1 = ""
        ' Delivery type 3 sets 그룹 to 1 and delivery type 2 sets 약사 to 1; both suffixes are also
        ' appended to 자동출력.
        If DeliveryTypes(0) = 3 Then
            aqrMemo1 = "과수"
            i = 1
        ElseIf DeliveryTypes(0) = 2 Then
            aqrMemo1 = "약사"
            se = 1
        End If

        ' If the amount is 0 or less, SQL stays empty and is still passed to ExecuteSQL below.
        If _amounts(0) > 0 Then

            Dim sAllLst As String

            sAllLst = ""
            SQL = ""
            SQL = SQL & vbCrLf : SQL = SQL & " UPDATE  XXX_한방간편_주문전표_상점  "
            SQL = SQL & vbCrLf : SQL = SQL & " SET   재난안전문자 = 0,  "
            SQL = SQL & vbCrLf : SQL = SQL & " 그룹 = " & i
            SQL = SQL & vbCrLf : SQL = SQL & " ,약사=" & se
            SQL = SQL & vbCrLf : SQL = SQL & " ,[VIP]=0"

            ' With flag 1 and an empty InfoLabel5, the cleaned name is used and 약호 is cleared.
            ' With flag 1 and text in the label, the raw menu name and MemoTexts(0) are used. Any
            ' other flag uses the cleaned name and RequestMemos(0).
            If _quantityFlags(0) = 1 Then
                If InfoLabel5.Text.Trim() = "" Then
                    SQL = SQL & vbCrLf : SQL = SQL & "  ,[상호]='" & Replace(htstraa, "'", "''") & "'"  '상호
                    SQL = SQL & vbCrLf : SQL = SQL & "  ,[약호]=''"    '상호 단축

                Else
                    SQL = SQL & vbCrLf : SQL = SQL & "  ,[상호]='" & Replace(_menuNames(0), "'", "''") & "'"  '상호
                    SQL = SQL & vbCrLf : SQL = SQL & "  ,[약호]='" & Replace(MemoTexts(0), "'", "''") & "'"    '상호 단축
                End If
            Else
                SQL = SQL & vbCrLf : SQL = SQL & "  ,[상호]='" & Replace(htstraa, "'", "''") & "'"  '상호
                SQL = SQL & vbCrLf : SQL = SQL & "  ,[약호]='" & Replace(RequestMemos(0), "'", "''") & "'"    '상호 단축

            End If
            SQL = SQL & vbCrLf : SQL = SQL & "  ,[공급담당자]='" & Replace(ReceiverNames(0), "'", "''") & "'"    '담당자
            SQL = SQL & vbCrLf : SQL = SQL & "  ,[전화번호]='" & Replace(ReceiverPhones(0), "'", "''") & "'"    '전화번호
            SQL = SQL & vbCrLf : SQL = SQL & "  ,[FAX번호]='" & Replace(AddressLines(0), "'", "''") & "'"   '팩스번호
            ' The escaped flag text is followed by aqrMemo1, for example the flag followed by 과수
            ' when the delivery type is 3.
            SQL = SQL & vbCrLf : SQL = SQL & "  ,[자동출력]='" & Replace(_autoPrintFlags(0), "'", "''") & aqrMemo1 & "'"
            SQL = SQL & vbCrLf : SQL = SQL & "  ,[호출처리]=1"
            If _isRecalculated Then SQL = SQL & vbCrLf & "  ,[재계산]=1"
            If DeliveryTypes(0) = 1 Then
                SQL = SQL & vbCrLf & "  ,[일반배송]=1"
            Else
                SQL = SQL & vbCrLf & "  ,[일반배송]=0"
            End If
            ' This is added to the session query text as soon as the statement is built, whether
            ' or not it later succeeds.
            Monitoring.SessionState.queryText &= " 주문전표 호출처리"
            SQL = SQL & vbCrLf : SQL = SQL & "  ,[POSORDERNOCODE]='" & _amounts(0) & "'"
            SQL = SQL & vbCrLf : SQL = SQL & " WHERE [주문전표번호]=" & DataAccess.SettingsLoader.ElapsedTicks

        End If

        ' On failure, _isRecalculated stays set, so the next call writes 재계산=1 again.
        If Not (DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(SQL) <> -1) Then

            MsgBox("E상점주문지도포함_POS_라인_55", vbCritical)

        ElseIf _amounts(0) > 0 Then
            ' Both are reset only after the SQL has run successfully.
            _pendingAmount = 0
            _isRecalculated = False
        End If
    End Sub

    ''' <summary>
    ''' Written to [상호(영문)] by the slip update.
    ''' </summary>
    Private _englishName As String

    ''' <summary>
    ''' When true, adds 재계산=1 to the call-processing update; it is cleared after a successful
    ''' update.
    ''' </summary>
    Private _isRecalculated As Boolean

    Private _menuNames() As String

    ''' <summary>
    ''' Element 0 decides whether 1 selects the InfoLabel5-dependent naming.
    ''' </summary>
    Private _quantityFlags() As Integer

    Private _autoPrintFlags() As String

    ''' <summary>
    ''' Element 0 gates the call-processing update and is stored as POSORDERNOCODE.
    ''' </summary>
    Private _amounts() As Long

End Class
End Namespace

' Collects merchant and card details on a form, validates them, and registers the merchant with
' PayRing, either through a card-registration call or by queuing a row in PayRing가맹점관리 and polling
' it. 카드충전_읽은내역_txt를_변수로 copies the text boxes into form-level variables and picks the path by
' whether a card password is present. On success it calls 카드충전_상점자료_기록하기 and hands the card number
' and expiry to Initializer. PayRing상점등록 inserts a pending row and blocks for about 31 seconds at
' most while waiting for its status to change. Key handlers chain focus through the card, expiry
' and password boxes, and the radio buttons swap the personal and business panels.
Imports Bootstrap
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
Partial Public Class Frm_25_상점카드충전_페이링_신청작성
    Inherits Form

    ''' <summary>
    ''' Queues a merchant request as a PayRing가맹점관리 row and waits for its status. It returns "0"
    ''' when the status reaches "0", a "PayRing상점등록:" message with tag [2] of 가맹점상태팩스 when it
    ''' reaches "1", and otherwise one of the Korean error texts below. Callers treat "" or "0" as
    ''' success.
    ''' </summary>
    Function PayRing상점등록(s상점ID As String, s상점명 As String, s사업자번호 As String, s대표자명 As String, s업태 As String, s종목 As String, s전화 As String, s휴대폰 As String, s이메일 As String,
                             s우편번호 As String, s주소1 As String, s주소2 As String, s주민번호 As String) As String
        Dim Ri As Long
        Dim SQL, ReVal, S상태, S팩스, G가맹점번호 As String
        Dim cnt As Integer
        Dim f_id As String = "PAYRING_MERCHANT_ID"
        Dim f_pass As String = "PAYRING_MERCHANT_PASSWORD"

        S팩스 = ""
        ' Both the ID and the name are required. At least one of the business number and the
        ' resident number must be non-empty.
        If s상점ID = "" Or s상점명 = "" Then Return "필요한 가맹점 자료가 존재하지 않습니다."
        If s사업자번호 = "" And s주민번호 = "" Then Return "사업자번호 또는 주민번호를 잊었습니다"

        S팩스 = ""
        ' Each argument is wrapped in a numbered open/close tag pair, and the pairs are appended
        ' in a fixed order into one string. That string is stored as 가맹점정보.
        S팩스 = S팩스 & "[97:이메일]" & s상점ID & "[/97:이메일]"
        S팩스 = S팩스 & "[98:우편번호]" & s상점명 & "[/98:우편번호]"
        S팩스 = S팩스 & "[99:주소1]" & s사업자번호 & "[/99:주소1]"
        S팩스 = S팩스 & "[100:주소2]" & s대표자명 & "[/100:주소2]"
        S팩스 = S팩스 & "[101:주민번호]" & s업태 & "[/101:주민번호]"
        S팩스 = S팩스 & "[102:종목]" & s종목 & "[/102:종목]"
        S팩스 = S팩스 & "[103:전화]" & s전화 & "[/103:전화]"
        S팩스 = S팩스 & "[104:휴대폰]" & s휴대폰 & "[/104:휴대폰]"
        S팩스 = S팩스 & "[105:이메일주소]" & s이메일 & "[/105:이메일주소]"
        S팩스 = S팩스 & "[106:우편]" & s우편번호 & "[/106:우편]"
        S팩스 = S팩스 & "[107:주소]" & s주소1 & "[/107:주소]"
        S팩스 = S팩스 & "[108:상세주소]" & s주소2 & "[/108:상세주소]"
        S팩스 = S팩스 & "[109:주민등록번호]" & s주민번호 & "[/109:주민등록번호]"

        SQL = ""
        SQL = SQL + "INSERT Into PayRing가맹점관리"
        SQL = SQL + " ("
        SQL = SQL + "가맹점ID,가맹점Pass,단말기DID,가맹점정보,등록일시,가맹점상태,가맹점상태팩스"
        SQL = SQL + ")"
        ' Single quotes in the DID and the tagged string are doubled so they stay inside the SQL
        ' literals. The ID and password are fixed constants.
        SQL = SQL + " select '" & f_id & "','" & f_pass & "','" & Replace(s상점ID, "'", "''") & "','" & Replace(S팩스, "'", "''") & "',"
        SQL = SQL + "getdate(),'N',''"
        SQL = SQL + " where"
        ' The insert only happens when no row with the same ID, DID and password is still in
        ' status 'N'. A second request while one is pending affects 0 rows and returns the
        ' insertion failure below.
        SQL = SQL + " not exists (select idx From PayRing가맹점관리"
        SQL = SQL + " where 가맹점ID='" & f_id & "'"
        SQL = SQL + " and 단말기DID='" & Replace(s상점ID, "'", "''") & "'"
        SQL = SQL + " and 가맹점Pass='" & f_pass & "'"
        SQL = SQL + " and 가맹점상태='N'"
        SQL = SQL + ")"
        Ri = SqlConnections.DbConnection1.ExecuteSQL(SQL)
        If Ri <= 0 Then Return "카드의 삽입 실패"

        ' Takes the newest pending row for this DID. The value read here is used as the row's idx
        ' in every polling query below.
        SQL = " select * from PayRing가맹점관리"
        SQL = SQL + " where 가맹점ID='" & f_id & "'"
        SQL = SQL + " and 단말기DID='" & Replace(s상점ID, "'", "''") & "'"
        SQL = SQL + " and 가맹점상태='N'"
        SQL = SQL + " order by idx desc"
        ReVal = ""
        ReVal = SqlConnections.DbConnection1.GetOneValue(SQL)
        If ReVal.Equals("") Then Return "PayRing상점등록:가맹점 확인 오류입니다"

        S상태 = ""
        G가맹점번호 = ""
        cnt = 0
        ' Polls once per second. Thread.Sleep blocks the UI thread, and DoEvents lets queued UI
        ' messages run between polls, so other handlers on this form can run while this call is
        ' still waiting.
        Do
            Threading.Thread.Sleep(1000)
            Application.DoEvents()

            SQL = " select 가맹점상태 From PayRing가맹점관리"
            SQL = SQL + " where idx= '" & ReVal & "'"
            S상태 = SqlConnections.DbConnection1.GetOneValue(SQL)
            ' Status "0" is returned as read by a second query. The caller accepts "0" as success.
            If S상태.Equals("0") Then         '//승인 대기체크
                SQL = " select 가맹점상태 From PayRing가맹점관리 where idx='" & ReVal & "'"
                S상태 = SqlConnections.DbConnection1.GetOneValue(SQL)
                Return S상태
            End If


            If S상태.Equals("1") Then    '//반려 대기체크
                SQL = " select 가맹점상태팩스 from PayRing가맹점관리"
                SQL = SQL + " where idx='" & ReVal & "'"
                S상태 = SqlConnections.DbConnection1.GetOneValue(SQL)
                ' Status "1" means the request came back with a message. Tag [2] is pulled out of
                ' 가맹점상태팩스 and returned after the prefix.
                G가맹점번호 = ApplicationExit.ValueConverter.ExtractTag(S상태, "[2]")
                Return "PayRing상점등록:" & G가맹점번호
            End If

            cnt = cnt + 1
            ' cnt goes up after each unresolved poll, so the 31st poll makes it 31 > 30. It gives
            ' up after about 31 seconds.
            If cnt > 30 Then Return "기계검수등록실패"
        Loop
    End Function

    Private Sub OnCardGridCellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RegisteredCardsGrid.CellClick

    End Sub


    Private Sub OnCardGridCellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles RegisteredCardsGrid.CellMouseDown
        ' A row or column index of -1 means a header cell, which has no card to select.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Return
        해당카드_선택하기(e.RowIndex)
        카드충전_읽은내역_txt기록()
    End Sub
    ''' <summary>
    ''' Each check shows a message, focuses the offending box and returns before anything is
    ''' registered. Values are copied into the form-level variables as each check passes.
    ''' </summary>
    Public Sub 카드충전_읽은내역_txt를_변수로()
        Dim go_rt As Boolean
        Dim 카드비밀번호, rt_paylring가맹점, Rt_errMsg, 유효기간 As String

        If GetCompanyNameTextBox().Text = "" Then
            MsgBox("상점번호 입력 후 [상점/매장 불러오기] 하셔야 충전가능합니다.", MsgBoxStyle.Critical)
            GetCompanyNameTextBox().Focus()
            Return
        End If

        StoreName = GetCompanyNameTextBox().Text.Trim

        If GetRepresentativeTextBox().Text = "" Then
            MsgBox("상점명은 필수 입력사항입니다", MsgBoxStyle.Critical)
            GetRepresentativeTextBox().Focus()
            Return
        End If

        OwnerName = GetRepresentativeTextBox().Text.Trim
        Phone = GetChargeInput().Text
        MobilePhone = GetPaymentInput().Text
        If GetPinBox().Text.Trim = "" Then
            MsgBox("사업자번호은 필수 입력사항입니다", MsgBoxStyle.Critical)
            GetPinBox().Focus()
            Return
        End If
        Address1 = GetPinBox().Text
        If GetRepresentativeNameTextBox().Text.Trim = "" Then
            MsgBox("대표자명은 필수 입력사항입니다", MsgBoxStyle.Critical)
            GetRepresentativeNameTextBox().Focus()
            Return
        End If
        Email = GetRepresentativeNameTextBox().Text

        If GetBusinessTypeTextBox().Text.Trim = "" Then
            MsgBox("업태는 필수 입력사항입니다", MsgBoxStyle.Critical)
            GetBusinessTypeTextBox().Focus()
            Return
        End If

        BusinessType = GetBusinessTypeTextBox().Text.Trim
        If GetItemTextBox().Text.Trim = "" Then
            MsgBox("업종은 필수 입력사항입니다", MsgBoxStyle.Critical)
            GetItemTextBox().Focus()
            Return
        End If

        BusinessItem = GetItemTextBox().Text.Trim
        ' The personal path fills ResidentNumber and clears BusinessNumber; the business path does
        ' the reverse. This way PayRing상점등록's rule of at least one of the two holds.
        If GetPersonalCardRadio().Checked Then
            If GetReferenceBox().Text = "" Then
                MsgBox("우편번호는 필수입력사항입니다!", MsgBoxStyle.Critical)
                GetReferenceBox().Focus() : Return
            End If
            ResidentNumber = GetReferenceBox().Text.Trim
            AccountHolder = GetNameBox().Text.Trim
            BusinessNumber = ""
        Else
            ' The three boxes must hold exactly 3, 2 and 5 characters. For example, "202", "31"
            ' and "22222" join to "2023122222".
            If GetOwnerNameBox().Text.Length = 3 And GetAmountBox().Text.Length = 2 And GetCardNumberBox().Text.Length = 5 Then
                BusinessNumber = GetOwnerNameBox().Text + GetAmountBox().Text + GetCardNumberBox().Text
            Else
                MsgBox("상업시설번호는 총 10자리로 입력해주세요." & vbCrLf & "예) 202 31 22222", MsgBoxStyle.Critical)
                GetOwnerNameBox().Focus() : Return
            End If
            ResidentNumber = ""
        End If

        CardNumber = GetCardNumber1TextBox().Text.Trim + GetCardNumber2TextBox().Text.Trim + GetEmailBox().Text.Trim + GetAddressBox().Text.Trim '//카드번호
        ' Four boxes are joined with no separators. Any total under 15 characters is refused.
        If CardNumber.Length < 15 Then
            MsgBox("카드번호 전체가 입력되지 않았습니다", MsgBoxStyle.Critical)
            GetCardNumber1TextBox().Focus() : Return
        End If

        If GetExpiryBox().Text.Trim = "" Or GetCvcBox().Text.Trim = "" Then
            MsgBox("카드유효기간이 입력되지 않았습니다!", MsgBoxStyle.Critical)
            GetExpiryBox().Focus() : Return
        End If

        ServiceKey = SessionState.Title
        ChargeType = 1
        ' The agreement box is set checked just before the test, so the first branch runs and
        ' ChargeType is 1.
        GetAgreeCheckBox().Checked = True
        If GetAgreeCheckBox().Checked = True Then
            ChargeType = 1

            CardNumber = GetCardNumber1TextBox().Text.Trim + GetCardNumber2TextBox().Text.Trim + GetEmailBox().Text.Trim + GetAddressBox().Text.Trim '//카드번호
            ' Adding 100 and keeping characters 2–3 zero-pads a number to two digits. For example,
            ' "7" gives 107, then "107", then "07". Text that is not numeric makes Fix throw.
            ExpiryMonth = Mid(Str(100 + Fix(GetCvcBox().Text.Trim)).Trim, 2, 2)
            ExpiryYear = Mid(Str(100 + Fix(GetExpiryBox().Text.Trim)).Trim, 2, 2)

        Else
            ChargeType = 0

        End If

        카드비밀번호 = GetCardPassword2TextBox().Text.Trim
        rt_paylring가맹점 = ""
        Rt_errMsg = ""
        유효기간 = ExpiryYear + ExpiryMonth
        go_rt = False
        ' 유효기간 is year then month, e.g. "27"+"07" = "2707". With a password, the card is
        ' registered through PayRing카드등록_202502. Without one, only the merchant request goes
        ' through PayRing상점등록.
        If 카드비밀번호.Trim <> "" And 유효기간.Trim <> "" Then
            ErrorMessage = ""

            rt_paylring가맹점 = PayRing카드등록_202502(SessionState.PayRingMerchantId, StoreName, BusinessNumber, OwnerName, BusinessType, BusinessItem, Phone, MobilePhone, Email, "", Address1, "", Rt_errMsg, RequestSequence, CardNumber, ResidentNumber, 유효기간, 카드비밀번호)
            ' An empty result copies tag [2] of Rt_errMsg into ErrorMessage. An empty result then
            ' still counts as success below.
            If rt_paylring가맹점.Equals("") Then
                ErrorMessage = ApplicationExit.ValueConverter.ExtractTag(Rt_errMsg, "[2]")
                go_rt = True
            Else
            End If
            ' A result containing "DID중복" is treated the same as success.
            If rt_paylring가맹점.IndexOf("DID중복") >= 0 Then rt_paylring가맹점 = ""

            If rt_paylring가맹점 = "" Then
                카드충전_상점자료_기록하기()
            Else
                MsgBox(rt_paylring가맹점, MsgBoxStyle.Critical) : Return
            End If
        Else
            rt_paylring가맹점 = ""

            ' Address1 is passed as s주소1, while the postcode and detail address go in empty.
            rt_paylring가맹점 = PayRing상점등록(SessionState.PayRingMerchantId, StoreName, BusinessNumber, OwnerName, BusinessType, BusinessItem, Phone, MobilePhone, Email, "", Address1, "", ResidentNumber)
            If rt_paylring가맹점.IndexOf("상점DID 중복") >= 0 Then rt_paylring가맹점 = ""
            ' "0" is the approval status returned by PayRing상점등록. Any other text, including the
            ' timeout and insert-failure messages, is shown and stops the method.
            If rt_paylring가맹점 = "" Or rt_paylring가맹점 = "0" Then
                카드충전_상점자료_기록하기()
            Else
                MsgBox(rt_paylring가맹점, MsgBoxStyle.Critical) : Return
            End If
        End If


        '//카드결제 신청된 신용카드번호 변수에 넣어주기
        Initializer.SelectedCardNumber = CardNumber
        ' The year and month are the two-digit values derived above.
        Initializer.SelectedCardExpiryYear = ExpiryYear
        Initializer.FifteenthText = ExpiryMonth
    End Sub


    Private Sub OnCardPart1KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CardNumber1TextBox.KeyDown
        ' KeyDown fires before the key changes the text, so the length is the text before this
        ' key. Focus moves on the key pressed after the box already holds 4 characters, or on
        ' Enter.
        If e.KeyCode = Keys.Enter Or GetCardNumber1TextBox().Text.Length = 4 Then
            GetCardNumber2TextBox().Focus()
        End If
    End Sub

    Private Sub OnCardPart2KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CardNumber2TextBox.KeyDown
        If e.KeyCode = Keys.Enter Or GetCardNumber2TextBox().Text.Length = 4 Then
            GetEmailBox().Focus()
        End If
    End Sub

    Private Sub OnCardPart3KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EmailBox.KeyDown
        If e.KeyCode = Keys.Enter Or GetEmailBox().Text.Length = 4 Then
            GetAddressBox().Focus()
        End If
    End Sub
    Private Sub OnCardPart4KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AddressBox.KeyDown
        If e.KeyCode = Keys.Enter Or GetAddressBox().Text.Length = 4 Then
            GetCvcBox().Focus()
        End If
    End Sub
    ''' <summary>
    ''' The expiry month box (CvcBox) hands off to the year box (ExpiryBox) after 2 characters. This
    ''' matches the order in which the month and year are read above.
    ''' </summary>
    Private Sub OnExpiryMonthKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CvcBox.KeyDown
        If e.KeyCode = Keys.Enter Or GetCvcBox().Text.Length = 2 Then
            GetExpiryBox().Focus()
        End If
    End Sub

    Private Sub OnExpiryYearKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ExpiryBox.KeyDown
        If e.KeyCode = Keys.Enter Or GetExpiryBox().Text.Length = 2 Then
            GetCardPassword2TextBox().Focus()
        End If
    End Sub

    Private Sub OnCardPasswordKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CardPassword2TextBox.KeyDown
        ' The password box takes 2 characters before focus jumps to the submit button.
        If e.KeyCode = Keys.Enter Or GetCardPassword2TextBox().Text.Length = 2 Then
            GetSubmitButton().Focus()
        End If
    End Sub

    Private Sub OnAddNewClick(sender As System.Object, e As System.EventArgs) Handles AddNewButton.Click
        ' SelectedRowIndex goes back to 0 before the card fields are cleared for a new entry.
        SelectedRowIndex = 0
        카드항목지우기()
    End Sub

    ''' <summary>
    ''' Clears the four card number parts and both expiry boxes. The card password box is left as it
    ''' is.
    ''' </summary>
    Public Sub 카드항목지우기()
        GetCardNumber1TextBox().Text = ""
        GetCardNumber2TextBox().Text = ""
        GetEmailBox().Text = ""
        GetAddressBox().Text = ""
        GetExpiryBox().Text = ""
        GetCvcBox().Text = ""
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub OnBusinessChecked(sender As Object, e As EventArgs) Handles BusinessRadio.CheckedChanged
        ' CheckedChanged also fires on the radio being unchecked, so only the newly checked radio
        ' swaps the panels.
        If GetBusinessRadio().Checked = True Then
            GetPersonalCardPanel().Visible = False
            GetBusinessNumberPanel().Visible = True
        End If
    End Sub

    Private Sub OnPersonalCardChecked(sender As Object, e As EventArgs) Handles PersonalCardRadio.CheckedChanged
        If GetPersonalCardRadio().Checked = True Then
            GetPersonalCardPanel().Visible = True
            GetBusinessNumberPanel().Visible = False
        End If
    End Sub
End Class
End Namespace

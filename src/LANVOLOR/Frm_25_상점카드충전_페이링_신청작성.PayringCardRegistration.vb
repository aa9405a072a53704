Namespace LANVOLOR
Partial Public Class Frm_25_상점카드충전_페이링_신청작성
    Inherits Form

    Sub 해당카드_선택하기(i_row As Integer)


        _expiryText = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("사업자번호").Value.ToString
        OwnerName = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("계약번호").Value.ToString
        ResidentNumber = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("결과통보URL").Value.ToString
        AccountHolder = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("사업장명").Value.ToString
        BusinessType = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("업태").Value.ToString
        BusinessItem = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("지급기S/N").Value.ToString
        CardNumber = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("지급기순번").Value.ToString
        ExpiryYear = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("지급기S/N").Value.ToString

        ExpiryMonth = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("주민번호").Value.ToString
        ChargeType = CInt(Val(Me.GetRegisteredCardsGrid().Rows(i_row).Cells("카드번호").Value.ToString))

        _bonusAmount = CInt(Val(Me.GetRegisteredCardsGrid().Rows(i_row).Cells("거래상태").Value.ToString))
        BusinessNumber = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("그룹번호").Value.ToString
        Address1 = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("클라이언트ID").Value.ToString
        Email = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("결과코드").Value.ToString
        Phone = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("결과메시지").Value.ToString
        MobilePhone = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("휴대폰").Value.ToString

        SelectedRowIndex = Me.GetRegisteredCardsGrid().Rows(i_row).Cells("카드상태").Value

    End Sub


    Sub 카드충전_화면초기화()

        GetCompanyNameTextBox().Text = ""
        GetRepresentativeTextBox().Text = ""
        GetOwnerNameBox().Text = ""
        GetAmountBox().Text = ""
        GetCardNumberBox().Text = ""

        GetChargeInput().Text = ""
        GetPaymentInput().Text = ""
        GetPinBox().Text = ""
        GetContactEmailBox().Text = ""

        GetBusinessTypeTextBox().Text = ""
        GetItemTextBox().Text = ""

        GetReferenceBox().Text = ""
        GetNameBox().Text = ""
        GetCardNumber1TextBox().Text = ""
        GetCardNumber2TextBox().Text = ""
        GetEmailBox().Text = ""
        GetAddressBox().Text = ""
        GetExpiryBox().Text = ""
        GetCvcBox().Text = ""

        GetAgreeCheckBox().Checked = False

        ServiceKey = ""
        _shopCodeText = ""
        StoreName = ""
        _expiryText = ""
        OwnerName = ""

        BusinessNumber = ""
        Phone = ""
        MobilePhone = ""
        Address1 = ""
        Email = ""

        BusinessType = ""
        BusinessItem = ""
        ResidentNumber = ""
        AccountHolder = ""

        ChargeType = 0
        _bonusAmount = 0
        _autoChargeMode = 0
        SelectedRowIndex = 0

        CardNumber = ""
        ExpiryYear = ""
        ExpiryMonth = ""

    End Sub

    Sub 카드충전_읽은내역_txt기록()

        GetCompanyNameTextBox().Text = (_expiryText)
        GetRepresentativeTextBox().Text = (OwnerName)

        If BusinessNumber.Length = 10 Then
            GetOwnerNameBox().Text = Mid(BusinessNumber, 1, 3)
            GetAmountBox().Text = Mid(BusinessNumber, 4, 2)
            GetCardNumberBox().Text = Mid(BusinessNumber, 6, 5)
        End If

        GetChargeInput().Text = (Phone)
        GetPaymentInput().Text = (MobilePhone)
        GetPinBox().Text = (Address1)
        GetContactEmailBox().Text = (Email)

        GetBusinessTypeTextBox().Text = (BusinessType)
        GetItemTextBox().Text = (BusinessItem)

        GetReferenceBox().Text = ResidentNumber
        GetNameBox().Text = AccountHolder

        If ChargeType = 1 Then
            GetAgreeCheckBox().Checked = True
            If CardNumber.Trim.Length > 14 Then
                CardNumber = CardNumber + "000000"
                GetCardNumber1TextBox().Text = "???"
                GetCardNumber2TextBox().Text = "???"
                GetEmailBox().Text = "???"
                GetAddressBox().Text = Mid(CardNumber, 13, 4)
                GetExpiryBox().Text = ExpiryYear
                GetCvcBox().Text = ExpiryMonth
            End If

        Else
            GetAgreeCheckBox().Checked = False

        End If

    End Sub

    Private Sub Btn_결제요청_Click(sender As Object, e As EventArgs) Handles SubmitButton.Click

        If SelectedRowIndex = 0 Then
        Else
            MsgBox("이미 처리된 카드입니다.", MsgBoxStyle.Critical)
            SelectedRowIndex = 0
            카드항목지우기()
            Exit Sub
        End If

        If MsgBox("결 제 요 청 하 시 겠 습 니 까 ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            카드충전_읽은내역_txt를_변수로()

        Else
            Exit Sub
        End If

    End Sub

    Private Sub CardNumberBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CardNumberBox.KeyPress
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            If e.KeyChar <> "." Then e.Handled = True
        End If
    End Sub

    Private Sub CardGroup_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Monitoring.SessionState.g신청완료여부 = 1
        Me.Close()
    End Sub

#Region "PayRing_202502_결제요청"

    Function PayRing카드등록_202502(s상점ID As String, s상점명 As String, s사업자번호 As String, s대표자명 As String, s업태 As String, s종목 As String, s전화 As String, s휴대폰 As String, s이메일 As String, s우편번호 As String, s주소1 As String, s주소2 As String, ByRef s결과XML As String, I_과세여부 As Integer, S_카드번호 As String, S_주민번호 As String, S_카드만료일 As String, s_암호2자리 As String) As String

        Dim n_Result As Long
        Dim s_용법 As String
        Dim s_응답 As String
        Dim s_Body As String
        Dim s_URL As String = "URL--->https://a.payring.co.kr/crm/outer.do"
        Dim s_KEY As String = "%$rbs_dcf[$]fg%gjN#gfg%cutdrtshgfj"
        Dim I As Integer
        Dim s_결과 As String
        Dim s_접수번호 As String


        s_Body = ""
        If s상점ID = "" Or s상점명 = "" Then
            PayRing카드등록_202502 = "사업장명이 없습니다."
            Exit Function
        End If
        If s사업자번호 = "" And S_주민번호 = "" Then
            PayRing카드등록_202502 = "사업자번호/주민번호가 없습니다."
            Exit Function
        End If

        s_Body = ""

        s_Body = s_Body & "서브상점ID=" & s상점ID & ""
        s_Body = s_Body & "&서브상점명=" & s상점명 & ""
        s_Body = s_Body & "&사업자번호=" & s사업자번호 & ""
        s_Body = s_Body & "&대표자명=" & s대표자명 & ""
        s_Body = s_Body & "&업태=" & s업태 & ""
        s_Body = s_Body & "&종목=" & s종목 & ""
        s_Body = s_Body & "&전화번호=" & s전화 & ""
        s_Body = s_Body & "&휴대전화=" & s휴대폰 & ""
        s_Body = s_Body & "&이메일=" & s이메일 & ""
        s_Body = s_Body & "&우편번호=" & s우편번호 & ""
        s_Body = s_Body & "&주소1=" & s주소1 & ""
        s_Body = s_Body & "&주소2=" & s주소2 & ""

        s_Body = s_Body & "&카드번호=" & S_카드번호 & ""
        s_Body = s_Body & "&카드유효기간=" & S_카드만료일 & ""
        s_Body = s_Body & "&curBirth=" & s_암호2자리 & ""
        s_Body = s_Body & "&주민번호=" & S_주민번호 & ""

        s_Body = s_Body & "&과세사업자='Y'"

        s_용법 = ""
        s_용법 = s_용법 + "insert into guest_temp(millisecond,g2,g3,g4,g5,g8,g9,g10,g11,g12,g13,g14,g15,g16,g17,g18,g19,g20,g21,g22,g23,g24,g25,g26,g70,g71) values("
        s_용법 = s_용법 & "'4',"
        s_용법 = s_용법 & "'PayRingAPI[페이링[OUT]',"
        s_용법 = s_용법 & "'',"
        s_용법 = s_용법 & "'" & s_URL & "','" & s_KEY & "','" & SqlText(s상점ID) & "','" & SqlText(s_Body) & "',"
        s_용법 = s_용법 & "'',"
        s_용법 = s_용법 & "'',"
        s_용법 = s_용법 & "'',"
        s_용법 = s_용법 & "'" & s_URL & "',"
        s_용법 = s_용법 & "'" & SqlText(s상점ID) & "',"
        s_용법 = s_용법 & "'" & s_KEY & "',"
        s_용법 = s_용법 & "'','','','','','','','','','','',"
        s_용법 = s_용법 & "'END','" & s_URL & "')"

        n_Result = DataAccess.Connections.SqlConnections.Database.ExecuteSQL(s_용법)

        If n_Result <= 0 Then
            PayRing카드등록_202502 = "Profile발송 실패-"
            Exit Function
        End If

        s_용법 = "select g3 from guest_temp "
        s_용법 = s_용법 & "where g71='" & s_URL & "' "
        s_용법 = s_용법 & "and remark='" & SqlText(s상점ID) & "' "
        s_용법 = s_용법 & "and g90<>'' "
        s_용법 = s_용법 & "order by idx desc limit 1"
        s_접수번호 = ""
        s_접수번호 = DataAccess.Connections.SqlConnections.Database.GetOneValue(s_용법)

        If s_접수번호.Equals("") Then
            PayRing카드등록_202502 = "접수번호 실패-"
            Exit Function
        End If

        s_결과 = ""
        s_응답 = ""

        For I = 0 To 30
            System.Threading.Thread.Sleep(1000)
            Windows.Forms.Application.DoEvents()

            s_용법 = "select g12 from guest_temp "
            s_용법 = s_용법 & "where g10='" & SqlText(s_접수번호) & "' and g90<>'' order by idx desc limit 1"
            s_결과 = DataAccess.Connections.SqlConnections.Database.GetOneValue(s_용법)

            If s_결과.Equals("01") Then

                s_용법 = "select g13 from guest_temp "
                s_용법 = s_용법 & "where g10='" & SqlText(s_접수번호) & "' and g90<>'' order by idx desc limit 1"
                s결과XML = DataAccess.Connections.SqlConnections.Database.GetOneValue(s_용법)
                PayRing카드등록_202502 = ""
                Exit Function
            End If
            If s_결과.Equals("02") Then

                s_용법 = "select g13 from guest_temp "
                s_용법 = s_용법 & "where g10='" & SqlText(s_접수번호) & "' and g90<>'' order by idx desc limit 1"
                s_결과 = DataAccess.Connections.SqlConnections.Database.GetOneValue(s_용법)

                s_응답 = ApplicationExit.ValueConverter.PayRing_BaseDecoding(s_결과, "PayRing카드등록_202502-parsing")
                PayRing카드등록_202502 = "PayRing카드등록-오류-" & s_응답
                Exit Function
            End If
        Next I

        PayRing카드등록_202502 = "응답 실패-30초 경과"
    End Function

    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function


#End Region



End Class
End Namespace

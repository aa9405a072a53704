Namespace LANVOLOR
Partial Public Class Frm_25_상점카드충전_페이링_신청작성
    Inherits System.Windows.Forms.Form

    Private Function GetRegisteredCardsGrid() As DataGridView
        Return RegisteredCardsGrid
    End Function
    Private Function GetExpiryBox() As TextBox
        Return ExpiryBox
    End Function
    Private Function GetAddressBox() As TextBox
        Return AddressBox
    End Function
    Private Function GetCardNumber1TextBox() As TextBox
        Return CardNumber1TextBox
    End Function
    Private Function GetCardNumber2TextBox() As TextBox
        Return CardNumber2TextBox
    End Function
    Private Function GetCvcBox() As TextBox
        Return CvcBox
    End Function
    Private Function GetEmailBox() As TextBox
        Return EmailBox
    End Function
    Private Function GetAgreeCheckBox() As CheckBox
        Return AgreeCheckBox
    End Function
    Private Function GetBusinessTypeTextBox() As TextBox
        Return BusinessTypeTextBox
    End Function
    Private Function GetCompanyNameTextBox() As TextBox
        Return CompanyNameTextBox
    End Function
    Private Function GetItemTextBox() As TextBox
        Return ItemTextBox
    End Function
    Private Function GetOwnerNameBox() As TextBox
        Return OwnerNameBox
    End Function
    Private Function GetPinBox() As TextBox
        Return PinBox
    End Function
    Private Function GetReferenceBox() As TextBox
        Return ReferenceBox
    End Function
    Private Function GetRepresentativeTextBox() As TextBox
        Return RepresentativeTextBox
    End Function
    Private Function GetAmountBox() As TextBox
        Return AmountBox
    End Function
    Private Function GetCardNumberBox() As TextBox
        Return CardNumberBox
    End Function
    Private Function GetCardPassword2TextBox() As TextBox
        Return CardPassword2TextBox
    End Function
    Private Function GetChargeInput() As InputTel
        Return ChargeInput
    End Function
    Private Function GetNameBox() As TextBox
        Return NameBox
    End Function
    Private Function GetPaymentInput() As InputTel
        Return PaymentInput
    End Function
    Private Function GetBusinessNumberPanel() As Panel
        Return BusinessNumberPanel
    End Function
    Private Function GetPersonalCardPanel() As Panel
        Return PersonalCardPanel
    End Function
    Private Function GetPersonalCardRadio() As RadioButton
        Return PersonalCardRadio
    End Function
    Private Function GetBusinessRadio() As RadioButton
        Return BusinessRadio
    End Function
    Private Function GetSubmitButton() As Button
        Return SubmitButton
    End Function

    ' The inquiry mail box (문의메일) is read as the e-mail of the application and written back
    ' under both names.
    Private Function GetContactEmailBox() As TextBox
        Return InquiryMailTextBox
    End Function
    Private Function GetRepresentativeNameTextBox() As TextBox
        Return InquiryMailTextBox
    End Function

End Class
End Namespace

Namespace LANVOLOR
Partial Class Frm_25_상점카드충전_페이링_신청작성
    Inherits System.Windows.Forms.Form

    Friend WithEvents cardRegisterPanel As System.Windows.Forms.Panel
    Friend WithEvents businessNoPart3Box As System.Windows.Forms.TextBox
    Friend WithEvents businessNoPart2Box As System.Windows.Forms.TextBox
    Friend WithEvents businessNoPart1Box As System.Windows.Forms.TextBox
    Friend WithEvents businessNoHintLabel As System.Windows.Forms.Label
    Friend WithEvents businessNoCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents businessRegNoLabel As System.Windows.Forms.Label
    Friend WithEvents shopHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents shopMobileInput As InputTel
    Friend WithEvents shopPhoneInput As InputTel
    Friend WithEvents shopAddressBox As System.Windows.Forms.TextBox
    Friend WithEvents shopNotice11Label As System.Windows.Forms.Label
    Friend WithEvents shopNotice16Label As System.Windows.Forms.Label
    Friend WithEvents shopNotice12Label As System.Windows.Forms.Label
    Friend WithEvents cardFormLabel15 As System.Windows.Forms.Label
    Friend WithEvents cardFormLabel12 As System.Windows.Forms.Label
    Friend WithEvents registerCardButton As System.Windows.Forms.Button
    Friend WithEvents cardFormLabel7 As System.Windows.Forms.Label
    Friend WithEvents cardExpiryMonthBox As System.Windows.Forms.TextBox
    Friend WithEvents cardExpiryYearBox As System.Windows.Forms.TextBox
    Friend WithEvents cardFormLabel6 As System.Windows.Forms.Label
    Friend WithEvents cardNumberPart2Box As System.Windows.Forms.TextBox
    Friend WithEvents cardNumberPart3Box As System.Windows.Forms.TextBox
    Friend WithEvents cardNumberPart4Box As System.Windows.Forms.TextBox
    Friend WithEvents cardRegisteredCheck As System.Windows.Forms.CheckBox
    Friend WithEvents corporateNoCheck As System.Windows.Forms.CheckBox
    Friend WithEvents residentNoCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents residentNoPart2Box As System.Windows.Forms.TextBox
    Friend WithEvents residentNoPart1Box As System.Windows.Forms.TextBox
    Friend WithEvents residentNoRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents cardFormLabel10 As System.Windows.Forms.Label

End Class
End Namespace

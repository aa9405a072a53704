Namespace LANVOLOR
Partial Public Class FRM_25_상점포인트_페이링_카드충전2025
    Inherits System.Windows.Forms.Form

    ' The controls that the code names by their role.

    ''' <summary>The registered cards read from TR_ST_PointPay_CardRegist.</summary>
    Private Function GetRegisteredCardGrid() As DataGridView
        Return DBG_등록카드보기
    End Function

    ''' <summary>The panel of registered-card buttons, shown when the store has cards.</summary>
    Private Function GetCardButtonPanel() As Panel
        Return P_카드선택
    End Function

    ' The four registered-card buttons; one more is shown for each card on file.
    Private Function GetCardButton1() As Button
        Return btn_카드선택1
    End Function
    Private Function GetCardButton2() As Button
        Return btn_카드선택2
    End Function
    Private Function GetCardButton3() As Button
        Return btn_카드선택3
    End Function
    Private Function GetCardButton4() As Button
        Return btn_카드선택4
    End Function

    ' The card number in four groups of four digits, and its expiry.
    Private Function GetCardNumberBox1() As TextBox
        Return TXT_카드번호1
    End Function
    Private Function GetCardNumberBox2() As TextBox
        Return TXT_카드번호2
    End Function
    Private Function GetCardNumberBox3() As TextBox
        Return TXT_카드번호3
    End Function
    Private Function GetCardNumberBox4() As TextBox
        Return TXT_카드번호4
    End Function
    Private Function GetExpiryYearBox() As TextBox
        Return TXT_유효기간년
    End Function
    Private Function GetExpiryMonthBox() As TextBox
        Return TXT_유효기간월
    End Function

    ''' <summary>The amount to charge.</summary>
    Private Function GetAmountInput() As NumberInputControl.NumberInput
        Return txt_카드충전_금액
    End Function

    ''' <summary>Installment months for a charge by card number.</summary>
    Private Function GetInstallmentCombo() As ComboBox
        Return CMB_할부개월
    End Function

    ''' <summary>Installment months for a charge by card ID.</summary>
    Private Function GetCardIdInstallmentCombo() As ComboBox
        Return Cmb_아이디사용_할부개월
    End Function

    ''' <summary>The card ID (member card key) for a charge by card ID.</summary>
    Private Function GetCardIdBox() As TextBox
        Return TXT_CMSID
    End Function

    ''' <summary>The card ID panel, hidden when the card is entered anew.</summary>
    Private Function GetCardIdPanel() As Panel
        Return P_CMSID보기
    End Function

    ''' <summary>The card number entry panel.</summary>
    Private Function GetCardNumberPanel() As Panel
        Return P_카드번호넣기
    End Function

    ''' <summary>The available points shown in the header.</summary>
    Private Function GetPointsLabel() As Label
        Return Label1
    End Function

    Private Function GetConfirmButton() As Button
        Return Btn_확인
    End Function

    ' The text lines of the card ID page, cleared on load.
    Private Function GetCardIdLabel2() As Label
        Return Label18
    End Function
    Private Function GetCardIdLabel1() As Label
        Return Label17
    End Function
    Private Function GetRegisteredCardLabel() As Label
        Return LAB_등록카드번호
    End Function

End Class
End Namespace

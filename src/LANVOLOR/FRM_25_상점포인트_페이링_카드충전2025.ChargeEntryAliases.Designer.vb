Namespace LANVOLOR
Partial Class FRM_25_상점포인트_페이링_카드충전2025
    Inherits System.Windows.Forms.Form

    Friend WithEvents _panelMain As System.Windows.Forms.Panel
    Friend WithEvents _labelPoint As System.Windows.Forms.Label
    Friend WithEvents _labelSubtitle As System.Windows.Forms.Label
    Friend WithEvents _labelCardNumberHeader As System.Windows.Forms.Label
    Friend WithEvents _textCardNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents _textCardNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents _textCardNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents _textCardNumber4 As System.Windows.Forms.TextBox
    Friend WithEvents _textExpiryMonth As System.Windows.Forms.TextBox
    Friend WithEvents _textExpiryYear As System.Windows.Forms.TextBox
    Friend WithEvents _labelExpiryDate As System.Windows.Forms.Label
    Friend WithEvents _labelChargeAmount As System.Windows.Forms.Label
    Friend WithEvents _labelInstallment As System.Windows.Forms.Label
    Friend WithEvents _numChargeAmount As NumberInputControl.NumberInput
    Friend WithEvents _checkShinhanOnly As System.Windows.Forms.CheckBox
    Friend WithEvents _labelSeven As System.Windows.Forms.Label
    Friend WithEvents _labelEight As System.Windows.Forms.Label
    Friend WithEvents _comboInstallmentMonths As System.Windows.Forms.ComboBox
    Friend WithEvents _buttonCardAutoChargeSettings As System.Windows.Forms.Button
    Friend WithEvents _labelGuide As System.Windows.Forms.Label
    Friend WithEvents _toolTipHelp As System.Windows.Forms.ToolTip
    Friend WithEvents _panelGuide As System.Windows.Forms.Panel
    Friend WithEvents _labelUser As System.Windows.Forms.Label
    Friend WithEvents _numAgencyPointBalance As NumberInputControl.NumberInput
    Friend WithEvents _panelThree As System.Windows.Forms.Panel
    Friend WithEvents _numAutoAddAmount As NumberInputControl.NumberInput
    Friend WithEvents _panelTwo As System.Windows.Forms.Panel
    Friend WithEvents _labelFourteen As System.Windows.Forms.Label
    Friend WithEvents _labelTwelve As System.Windows.Forms.Label
    Friend WithEvents _labelEleven As System.Windows.Forms.Label
    Friend WithEvents _panelFour As System.Windows.Forms.Panel
End Class
End Namespace

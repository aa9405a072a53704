Namespace LANVOLOR
Partial Class FRM_25_상점포인트_페이링_카드충전2025
    Inherits System.Windows.Forms.Form

    Friend WithEvents panelFive As System.Windows.Forms.Panel
    Friend WithEvents tabChargeSettings As System.Windows.Forms.TabControl
    Friend WithEvents tabPageOne As System.Windows.Forms.TabPage
    Friend WithEvents tabPageTwo As System.Windows.Forms.TabPage
    Friend WithEvents imageListIcons As System.Windows.Forms.ImageList
    Friend WithEvents panelCardSelect As System.Windows.Forms.Panel
    Friend WithEvents labelRegisteredCardSelect As System.Windows.Forms.Label
    Friend WithEvents buttonSelectCard1 As System.Windows.Forms.Button
    Friend WithEvents buttonSelectCard4 As System.Windows.Forms.Button
    Friend WithEvents buttonSelectCard3 As System.Windows.Forms.Button
    Friend WithEvents buttonSelectCard2 As System.Windows.Forms.Button
    Friend WithEvents panelSeven As System.Windows.Forms.Panel
    Friend WithEvents labelSeventeen As System.Windows.Forms.Label
    Friend WithEvents labelFifteen As System.Windows.Forms.Label
    Friend WithEvents panelEnterCardNumber As System.Windows.Forms.Panel
    Friend WithEvents panelShowCmsId As System.Windows.Forms.Panel
    Friend WithEvents labelTen As System.Windows.Forms.Label
    Friend WithEvents textCmsId As System.Windows.Forms.TextBox
    Friend WithEvents labelRegisteredCardNumber As System.Windows.Forms.Label
    Friend WithEvents gridRegisteredCards As System.Windows.Forms.DataGridView
    Friend WithEvents labelEighteen As System.Windows.Forms.Label
    Friend WithEvents checkAutoChargeEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents buttonAddCardTwo As System.Windows.Forms.Button
    Friend WithEvents buttonExitTwo As System.Windows.Forms.Button
    Friend WithEvents buttonEnterCardDirect As System.Windows.Forms.Button
    Friend WithEvents buttonTwo As System.Windows.Forms.Button
    Friend WithEvents buttonChargeTwo As System.Windows.Forms.Button
    Friend WithEvents buttonAddCardThree As System.Windows.Forms.Button
    Friend WithEvents buttonCancel As System.Windows.Forms.Button
    Friend WithEvents buttonConfirm As System.Windows.Forms.Button
    Friend WithEvents buttonSelect As System.Windows.Forms.Button
    Friend WithEvents buttonSelectNone As System.Windows.Forms.Button
End Class
End Namespace

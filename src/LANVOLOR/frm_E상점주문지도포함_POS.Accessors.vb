Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ' Each Get accessor returns the control of the same name without the Get prefix, or the control
    ' that the code shows under that name and another one (district buttons, the order list, the
    ' coupon day list).

    Friend Function GetAccountDetailGrid() As System.Windows.Forms.DataGridView
        Return AccountDetailGrid
    End Function

    Friend Function GetActionButton1() As System.Windows.Forms.Button
        Return actionButton1
    End Function

    Friend Function GetActionButton10() As System.Windows.Forms.Button
        Return actionButton10
    End Function

    Friend Function GetActionButton11() As System.Windows.Forms.Button
        Return actionButton11
    End Function

    Friend Function GetActionButton12() As System.Windows.Forms.Button
        Return actionButton12
    End Function

    Friend Function GetActionButton13() As System.Windows.Forms.Button
        Return actionButton13
    End Function

    Friend Function GetActionButton14() As System.Windows.Forms.Button
        Return actionButton14
    End Function

    Friend Function GetActionButton15() As System.Windows.Forms.Button
        Return actionButton15
    End Function

    Friend Function GetActionButton16() As System.Windows.Forms.Button
        Return actionButton16
    End Function

    Friend Function GetActionButton2() As System.Windows.Forms.Button
        Return actionButton2
    End Function

    Friend Function GetActionButton3() As System.Windows.Forms.Button
        Return actionButton3
    End Function

    Friend Function GetActionButton4() As System.Windows.Forms.Button
        Return actionButton4
    End Function

    Friend Function GetActionButton5() As System.Windows.Forms.Button
        Return actionButton5
    End Function

    Friend Function GetActionButton6() As System.Windows.Forms.Button
        Return actionButton6
    End Function

    Friend Function GetActionButton8() As System.Windows.Forms.Button
        Return actionButton8
    End Function

    Friend Function GetActionButton9() As System.Windows.Forms.Button
        Return actionButton9
    End Function

    Friend Function GetAddButton() As System.Windows.Forms.Button
        Return addButton
    End Function

    Friend Function GetAddItemButton2() As System.Windows.Forms.Button
        Return addItemButton2
    End Function

    Friend Function GetAddressBox() As System.Windows.Forms.TextBox
        Return AddressBox
    End Function

    Friend Function GetAddressInputBox() As TextBoxHint
        Return AddressInputBox
    End Function

    Friend Function GetAddressLabel() As TextBoxHint
        Return AddressLabel
    End Function

    Friend Function GetAddressListPanel() As System.Windows.Forms.Panel
        Return AddressListPanel
    End Function

    Friend Function GetAddressResultPanel() As System.Windows.Forms.Panel
        Return AddressResultPanel
    End Function

    ' Callers use HintDetails, so the box is created as a TextBoxHint in InitializeComponent.
    Friend Function GetAddressTextBox() As TextBoxHint
        Return DirectCast(AddressTextBox, TextBoxHint)
    End Function

    Friend Function GetAmountLabel() As System.Windows.Forms.Label
        Return AmountLabel
    End Function

    Friend Function GetAmountLabel2() As System.Windows.Forms.Label
        Return AmountLabel2
    End Function

    Friend Function GetAmountMaskBox() As System.Windows.Forms.MaskedTextBox
        Return AmountMaskBox
    End Function

    Friend Function GetAmountRadio() As System.Windows.Forms.RadioButton
        Return amountRadio
    End Function

    Friend Function GetAmountTextBox2() As System.Windows.Forms.MaskedTextBox
        Return AmountTextBox2
    End Function

    Friend Function GetAnimationTimer() As System.Windows.Forms.Timer
        Return animationTimer
    End Function

    Friend Function GetAutoPrintCheck() As System.Windows.Forms.CheckBox
        Return AutoPrintCheck
    End Function

    Friend Function GetAutoSaveTimer() As System.Windows.Forms.Timer
        Return AutoSaveTimer
    End Function

    Friend Function GetBackButton() As System.Windows.Forms.Button
        Return BackButton
    End Function

    Friend Function GetBodyPanel() As System.Windows.Forms.Panel
        Return BodyPanel
    End Function

    Friend Function GetBorderPanel() As System.Windows.Forms.Panel
        Return BorderPanel
    End Function

    Friend Function GetBottomPanel() As System.Windows.Forms.Panel
        Return bottomPanel
    End Function

    Friend Function GetBrowser() As System.Windows.Forms.WebBrowser
        Return Browser
    End Function

    Friend Function GetBundleCallCheckBox() As System.Windows.Forms.CheckBox
        Return BundleCallCheckBox
    End Function

    Friend Function GetBundleGrid() As System.Windows.Forms.DataGridView
        Return BundleGrid
    End Function

    Friend Function GetButton01() As System.Windows.Forms.Button
        Return Button01
    End Function

    Friend Function GetButton02() As System.Windows.Forms.Button
        Return Button02
    End Function

    Friend Function GetButton03() As System.Windows.Forms.Button
        Return Button03
    End Function

    Friend Function GetButton04() As System.Windows.Forms.Button
        Return Button04
    End Function

    Friend Function GetButton05() As System.Windows.Forms.Button
        Return Button05
    End Function

    Friend Function GetButton08() As System.Windows.Forms.Button
        Return Button08
    End Function

    Friend Function GetButton09() As System.Windows.Forms.Button
        Return Button09
    End Function

    Friend Function GetButton10() As System.Windows.Forms.Button
        Return Button10
    End Function

    Friend Function GetButton102() As System.Windows.Forms.Button
        Return Button102
    End Function

    Friend Function GetButton11() As System.Windows.Forms.Button
        Return Button11
    End Function

    Friend Function GetButton110() As System.Windows.Forms.Button
        Return Button110
    End Function

    Friend Function GetButton111() As System.Windows.Forms.Button
        Return Button111
    End Function

    Friend Function GetButton12() As System.Windows.Forms.Button
        Return Button12
    End Function

    Friend Function GetButton13() As System.Windows.Forms.Button
        Return Button13
    End Function

    Friend Function GetButton132() As System.Windows.Forms.Button
        Return Button132
    End Function

    Friend Function GetButton14() As System.Windows.Forms.Button
        Return Button14
    End Function

    Friend Function GetButton142() As System.Windows.Forms.Button
        Return Button142
    End Function

    Friend Function GetButton15() As System.Windows.Forms.Button
        Return Button15
    End Function

    Friend Function GetButton152() As System.Windows.Forms.Button
        Return Button152
    End Function

    Friend Function GetButton16() As System.Windows.Forms.Button
        Return Button16
    End Function

    Friend Function GetButton162() As System.Windows.Forms.Button
        Return Button162
    End Function

    Friend Function GetButton172() As System.Windows.Forms.Button
        Return Button172
    End Function

    Friend Function GetButton18() As System.Windows.Forms.Button
        Return Button18
    End Function

    Friend Function GetButton182() As System.Windows.Forms.Button
        Return Button182
    End Function

    Friend Function GetButton19() As System.Windows.Forms.Button
        Return Button19
    End Function

    Friend Function GetButton192() As System.Windows.Forms.Button
        Return Button192
    End Function

    Friend Function GetButton2() As System.Windows.Forms.PictureBox
        Return Button2
    End Function

    Friend Function GetButton20() As System.Windows.Forms.Button
        Return Button20
    End Function

    Friend Function GetButton21() As System.Windows.Forms.Button
        Return Button21
    End Function

    Friend Function GetButton22() As System.Windows.Forms.Button
        Return Button22
    End Function

    Friend Function GetButton23() As System.Windows.Forms.Button
        Return Button23
    End Function

    Friend Function GetButton242() As System.Windows.Forms.Button
        Return Button242
    End Function

    Friend Function GetButton25() As System.Windows.Forms.Button
        Return Button25
    End Function

    Friend Function GetButton26() As System.Windows.Forms.Button
        Return Button26
    End Function

    Friend Function GetButton27() As System.Windows.Forms.Button
        Return Button27
    End Function

    Friend Function GetButton28() As System.Windows.Forms.Button
        Return Button28
    End Function

    Friend Function GetButton29() As System.Windows.Forms.Button
        Return Button29
    End Function

    Friend Function GetButton32() As System.Windows.Forms.Button
        Return Button32
    End Function

    Friend Function GetButton4() As System.Windows.Forms.PictureBox
        Return Button4
    End Function

    Friend Function GetButton42() As System.Windows.Forms.Button
        Return Button42
    End Function

    Friend Function GetButton5() As System.Windows.Forms.PictureBox
        Return Button5
    End Function

    Friend Function GetButton52() As System.Windows.Forms.Button
        Return Button52
    End Function

    Friend Function GetButton6() As System.Windows.Forms.Button
        Return Button6
    End Function

    Friend Function GetButton7() As System.Windows.Forms.PictureBox
        Return Button7
    End Function

    Friend Function GetButton8() As System.Windows.Forms.PictureBox
        Return Button8
    End Function

    Friend Function GetButton9() As System.Windows.Forms.PictureBox
        Return Button9
    End Function

    Friend Function GetButtonPanel2() As System.Windows.Forms.Panel
        Return buttonPanel2
    End Function

    Friend Function GetButtonPanel4() As System.Windows.Forms.Panel
        Return ButtonPanel4
    End Function

    Friend Function GetButtonPanel5() As System.Windows.Forms.Panel
        Return buttonPanel5
    End Function

    Friend Function GetButtonPanel7() As Panel
        Return buttonPanel7
    End Function

    Friend Function GetCallCenterCheck() As System.Windows.Forms.CheckBox
        Return Main_CheckBox02
    End Function

    Friend Function GetCallGrid() As System.Windows.Forms.DataGridView
        Return callGrid
    End Function

    Friend Function GetCancelButton12() As System.Windows.Forms.Button
        Return CancelButton12
    End Function

    Friend Function GetCancelButton2() As System.Windows.Forms.Button
        Return cancelButton2
    End Function

    Friend Function GetCancelButton3() As Button
        Return cancelButton3
    End Function

    Friend Function GetCancelButton5() As System.Windows.Forms.Button
        Return CancelButton5
    End Function

    Friend Function GetCancelButton8() As System.Windows.Forms.Button
        Return CancelButton8
    End Function

    Friend Function GetCanvasPanel() As Panel
        Return canvasPanel
    End Function

    Friend Function GetCaptionLabel() As TLabel
        Return CaptionLabel
    End Function

    Friend Function GetCardRadio() As System.Windows.Forms.RadioButton
        Return CardRadio
    End Function

    Friend Function GetCardRadio2() As System.Windows.Forms.RadioButton
        Return CardRadio2
    End Function

    Friend Function GetCardRadio3() As RadioButton
        Return CardRadio3
    End Function

    Friend Function GetCardRadio4() As System.Windows.Forms.RadioButton
        Return CardRadio4
    End Function

    Friend Function GetCardRadioButton() As System.Windows.Forms.RadioButton
        Return cardRadioButton
    End Function

    Friend Function GetCardRadioButton2() As System.Windows.Forms.RadioButton
        Return CardRadioButton2
    End Function

    Friend Function GetCartBox() As System.Windows.Forms.PictureBox
        Return cartBox
    End Function

    Friend Function GetCartGrid() As System.Windows.Forms.DataGridView
        Return CartGrid
    End Function

    Friend Function GetCartPanel() As System.Windows.Forms.Panel
        Return CartPanel
    End Function

    Friend Function GetCashRadio() As System.Windows.Forms.RadioButton
        Return cashRadio
    End Function

    Friend Function GetCashRadio2() As RadioButton
        Return CashRadio2
    End Function

    Friend Function GetCashRadio3() As System.Windows.Forms.RadioButton
        Return CashRadio3
    End Function

    Friend Function GetCashRadio4() As System.Windows.Forms.RadioButton
        Return CashRadio4
    End Function

    Friend Function GetCashRadioButton() As System.Windows.Forms.RadioButton
        Return cashRadioButton
    End Function

    Friend Function GetCashRadioButton2() As System.Windows.Forms.RadioButton
        Return CashRadioButton2
    End Function

    Friend Function GetCategoryComboBox() As System.Windows.Forms.ComboBox
        Return CategoryComboBox
    End Function

    Friend Function GetChannelRadioButton() As System.Windows.Forms.RadioButton
        Return ChannelRadioButton
    End Function

    Friend Function GetCheckBox1() As System.Windows.Forms.CheckBox
        Return CheckBox1
    End Function

    Friend Function GetCheckBox2() As System.Windows.Forms.CheckBox
        Return CheckBox2
    End Function

    Friend Function GetCheckBoxOne() As System.Windows.Forms.CheckBox
        Return CheckBoxOne
    End Function

    Friend Function GetCheckoutBox() As System.Windows.Forms.PictureBox
        Return checkoutBox
    End Function

    Friend Function GetChequeRadioButton() As System.Windows.Forms.RadioButton
        Return ChequeRadioButton
    End Function

    Friend Function GetClearButton3() As System.Windows.Forms.Button
        Return ClearButton3
    End Function

    Friend Function GetClearButton5() As System.Windows.Forms.Button
        Return clearButton5
    End Function

    Friend Function GetClearButton6() As System.Windows.Forms.Button
        Return ClearButton6
    End Function

    Friend Function GetClearButtonPicture() As System.Windows.Forms.PictureBox
        Return clearButtonPicture
    End Function

    Friend Function GetClockLabel() As Label
        Return clockLabel
    End Function

    Friend Function GetClockTimer2() As System.Windows.Forms.Timer
        Return ClockTimer2
    End Function

    Friend Function GetCloseBadgeLabel() As System.Windows.Forms.Label
        Return CloseBadgeLabel
    End Function

    Friend Function GetCloseButton() As System.Windows.Forms.Button
        Return CloseButton
    End Function

    Friend Function GetCloseButton2() As System.Windows.Forms.Button
        Return CloseButton2
    End Function

    Friend Function GetCloseButtonPicture() As System.Windows.Forms.PictureBox
        Return closeButtonPicture
    End Function

    Friend Function GetCodeMaskBox() As System.Windows.Forms.MaskedTextBox
        Return CodeMaskBox
    End Function

    Friend Function GetCodeTextBox() As TextBox
        Return codeTextBox
    End Function

    Friend Function GetConfirmBox() As System.Windows.Forms.PictureBox
        Return confirmBox
    End Function

    Friend Function GetConfirmButton() As System.Windows.Forms.Button
        Return confirmButton
    End Function

    Friend Function GetConfirmButton3() As System.Windows.Forms.Button
        Return ConfirmButton3
    End Function

    Friend Function GetConfirmButton6() As System.Windows.Forms.Button
        Return confirmButton6
    End Function

    Friend Function GetConfirmOrderButton() As System.Windows.Forms.Button
        Return ConfirmOrderButton
    End Function

    Friend Function GetContactPhoneBox() As InputTel
        Return ContactPhoneBox
    End Function

    Friend Function GetContentPanel2() As System.Windows.Forms.Panel
        Return contentPanel2
    End Function

    Friend Function GetContentPanel3() As System.Windows.Forms.Panel
        Return ContentPanel3
    End Function

    Friend Function GetContentPanel5() As System.Windows.Forms.Panel
        Return contentPanel5
    End Function

    Friend Function GetCopyButton() As System.Windows.Forms.Button
        Return CopyButton
    End Function

    Friend Function GetCopyDefaultImage() As System.Windows.Forms.PictureBox
        Return CopyDefaultImage
    End Function

    Friend Function GetCopyHoverImage() As System.Windows.Forms.PictureBox
        Return CopyHoverImage
    End Function

    Friend Function GetCopyPressedImage() As System.Windows.Forms.PictureBox
        Return CopyPressedImage
    End Function

    Friend Function GetCountLabel() As System.Windows.Forms.Label
        Return countLabel
    End Function

    Friend Function GetCouponGrid() As System.Windows.Forms.DataGridView
        Return CouponSummaryGrid
    End Function

    Friend Function GetCreditRadio() As System.Windows.Forms.RadioButton
        Return CreditRadio
    End Function

    Friend Function GetCreditRadioButton() As System.Windows.Forms.RadioButton
        Return CreditRadioButton
    End Function

    Friend Function GetCustomerButton() As System.Windows.Forms.Button
        Return customerButton
    End Function

    Friend Function GetCustomerComboBox() As System.Windows.Forms.ComboBox
        Return CustomerComboBox
    End Function

    Friend Function GetCustomerComboBox2() As System.Windows.Forms.ComboBox
        Return customerComboBox2
    End Function

    Friend Function GetCustomerComboBox4() As System.Windows.Forms.ComboBox
        Return CustomerComboBox4
    End Function

    Friend Function GetCustomerLabel2() As Label
        Return CustomerLabel2
    End Function

    Friend Function GetCustomerPanel() As System.Windows.Forms.Panel
        Return CustomerPanel
    End Function

    Friend Function GetCustomerPhoneBox() As InputTel
        Return CustomerPhoneBox
    End Function

    Friend Function GetDataGridView1() As System.Windows.Forms.DataGridView
        Return DataGridView1
    End Function

    Friend Function GetDataGridView2() As System.Windows.Forms.DataGridView
        Return DataGridView2
    End Function

    Friend Function GetDataGridView3() As System.Windows.Forms.DataGridView
        Return DataGridView3
    End Function

    Friend Function GetDateBox() As System.Windows.Forms.MaskedTextBox
        Return CardNumberBox
    End Function

    Friend Function GetDateComboBox() As System.Windows.Forms.ComboBox
        Return DateComboBox
    End Function

    Friend Function GetDateLabel() As System.Windows.Forms.Label
        Return DateLabel
    End Function

    Friend Function GetDateLabel2() As System.Windows.Forms.Label
        Return DateLabel2
    End Function

    Friend Function GetDateLabel3() As Label
        Return DateLabel3
    End Function

    Friend Function GetDateLabel4() As System.Windows.Forms.Label
        Return DateLabel4
    End Function

    Friend Function GetDateMaskBox() As System.Windows.Forms.MaskedTextBox
        Return DateMaskBox
    End Function

    Friend Function GetDateTextBox() As System.Windows.Forms.TextBox
        Return DateTextBox
    End Function

    Friend Function GetDefaultAppButton() As System.Windows.Forms.Button
        Return DefaultAppButton
    End Function

    Friend Function GetDeliveryFeeBox() As System.Windows.Forms.TextBox
        Return DeliveryFeeBox
    End Function

    Friend Function GetDeliveryGrid() As System.Windows.Forms.DataGridView
        Return DeliveryGrid
    End Function

    Friend Function GetDeliveryOptionsPanel() As System.Windows.Forms.Panel
        Return DeliveryOptionsPanel
    End Function

    Friend Function GetDeliveryRadio() As System.Windows.Forms.RadioButton
        Return deliveryRadio
    End Function

    Friend Function GetDetailCaption() As TLabel
        Return DetailCaption
    End Function

    Friend Function GetDetailGrid() As System.Windows.Forms.DataGridView
        Return DetailGrid
    End Function

    Friend Function GetDetailPanel2() As System.Windows.Forms.Panel
        Return DetailPanel2
    End Function

    Friend Function GetDineInRadio() As System.Windows.Forms.RadioButton
        Return dineInRadio
    End Function

    Friend Function GetDiscountBox() As System.Windows.Forms.PictureBox
        Return discountBox
    End Function

    Friend Function GetDiscountButton2() As System.Windows.Forms.Button
        Return DiscountButton2
    End Function

    Friend Function GetDiscountButton3() As System.Windows.Forms.Button
        Return DiscountButton3
    End Function

    Friend Function GetDiscountButton4() As System.Windows.Forms.Button
        Return DiscountButton4
    End Function

    Friend Function GetDiscountCheckBox() As CheckBox
        Return discountCheckBox
    End Function

    Friend Function GetDiscountGrid() As System.Windows.Forms.DataGridView
        Return DiscountGrid
    End Function

    Friend Function GetDiscountLabel() As Label
        Return DiscountLabel
    End Function

    Friend Function GetDispatchGrid() As System.Windows.Forms.DataGridView
        Return DispatchGrid
    End Function

    Friend Function GetDistrictButton27() As System.Windows.Forms.Button
        Return BTN_동이름27
    End Function

    Friend Function GetDistrictButton30() As System.Windows.Forms.Button
        Return BTN_동이름30
    End Function

    Friend Function GetDistrictButton33() As System.Windows.Forms.Button
        Return BTN_동이름33
    End Function

    Friend Function GetDistrictButton36() As System.Windows.Forms.Button
        Return BTN_동이름36
    End Function

    Friend Function GetDistrictButton39() As System.Windows.Forms.Button
        Return BTN_동이름39
    End Function

    Friend Function GetDistrictButton42() As System.Windows.Forms.Button
        Return BTN_동이름42
    End Function

    Friend Function GetDistrictButton45() As System.Windows.Forms.Button
        Return BTN_동이름45
    End Function

    Friend Function GetDistrictButton47() As System.Windows.Forms.Button
        Return BTN_동이름47
    End Function

    Friend Function GetDistrictButton48() As System.Windows.Forms.Button
        Return BTN_동이름48
    End Function

    Friend Function GetDistrictButton51() As System.Windows.Forms.Button
        Return BTN_동이름51
    End Function

    Friend Function GetDistrictButton54() As System.Windows.Forms.Button
        Return BTN_동이름54
    End Function

    Friend Function GetDistrictButton56() As System.Windows.Forms.Button
        Return BTN_동이름56
    End Function

    Friend Function GetDistrictButton57() As System.Windows.Forms.Button
        Return BTN_동이름57
    End Function

    Friend Function GetDistrictButton63() As System.Windows.Forms.Button
        Return BTN_동이름63
    End Function

    Friend Function GetDistrictButton66() As System.Windows.Forms.Button
        Return BTN_동이름66
    End Function

    Friend Function GetDistrictInputBox() As TextBoxHint
        Return DistrictInputBox
    End Function

    Friend Function GetDriverGrid() As System.Windows.Forms.DataGridView
        Return DriverGrid
    End Function

    Friend Function GetDriverPanel() As System.Windows.Forms.Panel
        Return DriverPanel
    End Function

    Friend Function GetDriverSearchCheck() As System.Windows.Forms.CheckBox
        Return Main_CheckBox05
    End Function

    Friend Function GetEighthButton() As System.Windows.Forms.Button
        Return EighthButton
    End Function

    Friend Function GetEighthButton2() As System.Windows.Forms.Button
        Return EighthButton2
    End Function

    Friend Function GetEmergencyCheck() As System.Windows.Forms.CheckBox
        Return Main_CheckBox04
    End Function

    Friend Function GetExitButton() As System.Windows.Forms.Button
        Return ExitButton
    End Function

    Friend Function GetFaxPhoneBox() As InputTel
        Return FaxPhoneBox
    End Function

    Friend Function GetFeeCalcButton() As System.Windows.Forms.Button
        Return FeeCalcButton
    End Function

    Friend Function GetFifthButton() As System.Windows.Forms.Button
        Return FifthButton
    End Function

    Friend Function GetFifthButton2() As System.Windows.Forms.Button
        Return FifthButton2
    End Function

    Friend Function GetFifthLabel() As System.Windows.Forms.Label
        Return FifthLabel
    End Function

    Friend Function GetFifthMenuItem() As System.Windows.Forms.ToolStripMenuItem
        Return FifthMenuItem
    End Function

    Friend Function GetFirstButton() As System.Windows.Forms.Button
        Return FirstButton
    End Function

    Friend Function GetFirstMenuItem() As System.Windows.Forms.ToolStripMenuItem
        Return FirstMenuItem
    End Function

    Friend Function GetFirstRadioButton() As System.Windows.Forms.RadioButton
        Return FirstRadioButton
    End Function

    Friend Function GetFooterLabel() As TLabel
        Return footerLabel
    End Function

    Friend Function GetFooterPanel() As System.Windows.Forms.Panel
        Return FooterPanel
    End Function

    Friend Function GetFooterPanel2() As System.Windows.Forms.Panel
        Return footerPanel2
    End Function

    Friend Function GetFooterPanel4() As System.Windows.Forms.Panel
        Return FooterPanel4
    End Function

    Friend Function GetFooterPanel6() As System.Windows.Forms.Panel
        Return FooterPanel6
    End Function

    Friend Function GetFooterPictureBox() As PictureBox
        Return FooterPictureBox
    End Function

    Friend Function GetFourthButton() As System.Windows.Forms.Button
        Return FourthButton
    End Function

    Friend Function GetFourthLabel() As System.Windows.Forms.Label
        Return FourthLabel
    End Function

    Friend Function GetFourthMenuItem() As System.Windows.Forms.ToolStripMenuItem
        Return FourthMenuItem
    End Function

    Friend Function GetGrid() As System.Windows.Forms.DataGridView
        Return grid
    End Function

    Friend Function GetGridMenu() As System.Windows.Forms.ContextMenuStrip
        Return ContextMenuStrip1
    End Function

    Friend Function GetGridOne() As System.Windows.Forms.DataGridView
        Return GridOne
    End Function

    Friend Function GetHeaderLabel() As System.Windows.Forms.Label
        Return HeaderLabel
    End Function

    Friend Function GetHeaderPanel() As System.Windows.Forms.Panel
        Return headerPanel
    End Function

    Friend Function GetHeaderPanel2() As System.Windows.Forms.Panel
        Return HeaderPanel2
    End Function

    Friend Function GetHeaderPanel3() As System.Windows.Forms.Panel
        Return HeaderPanel3
    End Function

    Friend Function GetHeaderPanel4() As System.Windows.Forms.Panel
        Return HeaderPanel4
    End Function

    Friend Function GetHeaderPanel6() As System.Windows.Forms.Panel
        Return HeaderPanel6
    End Function

    Friend Function GetHeaderPictureBox() As PictureBox
        Return HeaderPictureBox
    End Function

    Friend Function GetHelpBox() As System.Windows.Forms.PictureBox
        Return helpBox
    End Function

    Friend Function GetHelpButton() As System.Windows.Forms.Button
        Return HelpButton
    End Function

    Friend Function GetHintLabel2() As System.Windows.Forms.Label
        Return HintLabel2
    End Function

    Friend Function GetHintPanel() As System.Windows.Forms.Panel
        Return HintPanel
    End Function

    Friend Function GetHintTextBox() As TextBoxHint
        Return HintTextBox
    End Function

    Friend Function GetHistoryGrid2() As System.Windows.Forms.DataGridView
        Return HistoryGrid2
    End Function

    Friend Function GetHistoryGrid3() As System.Windows.Forms.DataGridView
        Return HistoryGrid3
    End Function

    Friend Function GetHoldButton() As System.Windows.Forms.Button
        Return HoldButton
    End Function

    Friend Function GetHoldButton2() As System.Windows.Forms.Button
        Return HoldButton2
    End Function

    Friend Function GetHoverLabel() As System.Windows.Forms.Label
        Return HoverLabel
    End Function

    Friend Function GetImageSlot01() As System.Windows.Forms.PictureBox
        Return ImageSlot01
    End Function

    Friend Function GetImageSlot02() As System.Windows.Forms.PictureBox
        Return ImageSlot02
    End Function

    Friend Function GetImageSlot03() As System.Windows.Forms.PictureBox
        Return ImageSlot03
    End Function

    Friend Function GetImageSlot04() As System.Windows.Forms.PictureBox
        Return ImageSlot04
    End Function

    Friend Function GetImageSlot05() As System.Windows.Forms.PictureBox
        Return ImageSlot05
    End Function

    Friend Function GetImageSlot06() As System.Windows.Forms.PictureBox
        Return ImageSlot06
    End Function

    Friend Function GetImageSlot07() As System.Windows.Forms.PictureBox
        Return ImageSlot07
    End Function

    Friend Function GetImageSlot08() As System.Windows.Forms.PictureBox
        Return ImageSlot08
    End Function

    Friend Function GetImageSlot09() As System.Windows.Forms.PictureBox
        Return ImageSlot09
    End Function

    Friend Function GetImageSlot10() As System.Windows.Forms.PictureBox
        Return ImageSlot10
    End Function

    Friend Function GetImageSlot11() As System.Windows.Forms.PictureBox
        Return ImageSlot11
    End Function

    Friend Function GetImageSlot12() As System.Windows.Forms.PictureBox
        Return ImageSlot12
    End Function

    Friend Function GetImageSlot13() As System.Windows.Forms.PictureBox
        Return ImageSlot13
    End Function

    Friend Function GetImageSlot14() As System.Windows.Forms.PictureBox
        Return ImageSlot14
    End Function

    Friend Function GetImageSlot15() As System.Windows.Forms.PictureBox
        Return ImageSlot15
    End Function

    Friend Function GetImageSlot16() As System.Windows.Forms.PictureBox
        Return ImageSlot16
    End Function

    Friend Function GetImageSlot17() As System.Windows.Forms.PictureBox
        Return ImageSlot17
    End Function

    Friend Function GetImageSlot18() As System.Windows.Forms.PictureBox
        Return ImageSlot18
    End Function

    Friend Function GetImageSlot19() As System.Windows.Forms.PictureBox
        Return ImageSlot19
    End Function

    Friend Function GetImageSlot20() As System.Windows.Forms.PictureBox
        Return ImageSlot20
    End Function

    Friend Function GetImageSlot21() As System.Windows.Forms.PictureBox
        Return ImageSlot21
    End Function

    Friend Function GetImageSlot22() As System.Windows.Forms.PictureBox
        Return ImageSlot22
    End Function

    Friend Function GetImageSlot23() As System.Windows.Forms.PictureBox
        Return ImageSlot23
    End Function

    Friend Function GetImageSlot24() As System.Windows.Forms.PictureBox
        Return ImageSlot24
    End Function

    Friend Function GetImageSlot25() As System.Windows.Forms.PictureBox
        Return ImageSlot25
    End Function

    Friend Function GetImageSlot26() As System.Windows.Forms.PictureBox
        Return ImageSlot26
    End Function

    Friend Function GetImageSlot28() As System.Windows.Forms.PictureBox
        Return ImageSlot28
    End Function

    Friend Function GetImageSlot29() As System.Windows.Forms.PictureBox
        Return ImageSlot29
    End Function

    Friend Function GetImageSlot30() As System.Windows.Forms.PictureBox
        Return ImageSlot30
    End Function

    Friend Function GetImageSlot31() As System.Windows.Forms.PictureBox
        Return ImageSlot31
    End Function

    Friend Function GetImageSlot32() As System.Windows.Forms.PictureBox
        Return ImageSlot32
    End Function

    Friend Function GetImageSlot33() As System.Windows.Forms.PictureBox
        Return ImageSlot33
    End Function

    Friend Function GetImageSlot34() As System.Windows.Forms.PictureBox
        Return ImageSlot34
    End Function

    Friend Function GetImageSlot35() As System.Windows.Forms.PictureBox
        Return ImageSlot35
    End Function

    Friend Function GetImageSlot36() As System.Windows.Forms.PictureBox
        Return ImageSlot36
    End Function

    Friend Function GetImageSlot37() As System.Windows.Forms.PictureBox
        Return ImageSlot37
    End Function

    Friend Function GetImageSlot38() As System.Windows.Forms.PictureBox
        Return ImageSlot38
    End Function

    Friend Function GetImageSlot39() As System.Windows.Forms.PictureBox
        Return ImageSlot39
    End Function

    Friend Function GetIncludeMapCheck() As System.Windows.Forms.CheckBox
        Return includeMapCheck
    End Function

    Friend Function GetInfoLabel() As System.Windows.Forms.Label
        Return InfoLabel
    End Function

    Friend Function GetInputGrid() As System.Windows.Forms.DataGridView
        Return InputGrid
    End Function

    Friend Function GetInvoicePhoneBox() As TextBoxHint
        Return InvoicePhoneBox
    End Function

    Friend Function GetItemButton() As System.Windows.Forms.Button
        Return ItemButton
    End Function

    Friend Function GetItemGrid() As System.Windows.Forms.DataGridView
        Return bundleCallGrid
    End Function

    Friend Function GetItemGrid2() As System.Windows.Forms.DataGridView
        Return ItemGrid2
    End Function

    Friend Function GetItemGrid3() As System.Windows.Forms.DataGridView
        Return ItemGrid3
    End Function

    Friend Function GetItemPanel() As Panel
        Return itemPanel
    End Function

    Friend Function GetItemsGrid() As DataGridView
        Return ItemsGrid
    End Function

    Friend Function GetItemsGrid2() As System.Windows.Forms.DataGridView
        Return ItemsGrid2
    End Function

    Friend Function GetItemsGrid3() As System.Windows.Forms.DataGridView
        Return ItemsGrid3
    End Function

    Friend Function GetItemsGrid5() As System.Windows.Forms.DataGridView
        Return ItemsGrid5
    End Function

    Friend Function GetKeypadTextBox() As System.Windows.Forms.TextBox
        Return KeypadTextBox
    End Function

    Friend Function GetKeywordPanel() As System.Windows.Forms.Panel
        Return KeywordPanel
    End Function

    Friend Function GetKeywordTextBox() As TextBoxHint
        Return KeywordTextBox
    End Function

    Friend Function GetLabel2() As System.Windows.Forms.Label
        Return Label2
    End Function

    Friend Function GetLabel4() As System.Windows.Forms.Label
        Return Label4
    End Function

    Friend Function GetLabel5() As System.Windows.Forms.Label
        Return Label5
    End Function

    Friend Function GetLabel7() As System.Windows.Forms.Label
        Return Label7
    End Function

    Friend Function GetLabel8() As System.Windows.Forms.Label
        Return Label8
    End Function

    Friend Function GetLabelFour() As System.Windows.Forms.Label
        Return LabelFour
    End Function

    Friend Function GetLabelThree() As System.Windows.Forms.Label
        Return LabelThree
    End Function

    Friend Function GetLeftPanel() As System.Windows.Forms.Panel
        Return LeftPanel
    End Function

    Friend Function GetLinesGrid() As System.Windows.Forms.DataGridView
        Return LinesGrid
    End Function

    Friend Function GetListPanel() As System.Windows.Forms.Panel
        Return listPanel
    End Function

    Friend Function GetListTabPage() As System.Windows.Forms.Panel
        Return ListTabPage
    End Function

    Friend Function GetLogoBox() As System.Windows.Forms.PictureBox
        Return logoBox
    End Function

    Friend Function GetLotNumberTextBox() As System.Windows.Forms.TextBox
        Return LotNumberTextBox
    End Function

    Friend Function GetMainGrid() As System.Windows.Forms.DataGridView
        Return ReceiveOverrun
    End Function

    Friend Function GetMainTabControl() As System.Windows.Forms.TabControl
        Return MainTabControl
    End Function

    Friend Function GetMapAddressBox() As System.Windows.Forms.TextBox
        Return txt_Reaserch
    End Function

    Friend Function GetMapBox() As System.Windows.Forms.PictureBox
        Return mapBox
    End Function

    Friend Function GetMapBrowser() As System.Windows.Forms.WebBrowser
        Return MapBrowser
    End Function

    Friend Function GetMapInfoLabel() As System.Windows.Forms.Label
        Return MapInfoLabel
    End Function

    Friend Function GetMapLabel() As TLabel
        Return mapLabel
    End Function

    Friend Function GetMapOptionCheck() As System.Windows.Forms.CheckBox
        Return mapOptionCheck
    End Function

    Friend Function GetMapPanel() As System.Windows.Forms.Panel
        Return mapPanel
    End Function

    Friend Function GetMapPanel3() As Panel
        Return mapPanel3
    End Function

    Friend Function GetMapPanel4() As System.Windows.Forms.Panel
        Return mapPanel4
    End Function

    Friend Function GetMapPicture() As System.Windows.Forms.PictureBox
        Return MapPicture
    End Function

    Friend Function GetMapPictureBox3() As System.Windows.Forms.PictureBox
        Return MapPictureBox3
    End Function

    Friend Function GetMapToggleButton() As System.Windows.Forms.Button
        Return MapToggleButton
    End Function

    Friend Function GetMarqueeLabel() As System.Windows.Forms.Label
        Return MarqueeLabel
    End Function

    Friend Function GetMemoTextBox() As System.Windows.Forms.TextBox
        Return MemoTextBox
    End Function

    Friend Function GetMenuItem1() As System.Windows.Forms.ToolStripMenuItem
        Return menuItem1
    End Function

    Friend Function GetMenuItem2() As System.Windows.Forms.ToolStripMenuItem
        Return menuItem2
    End Function

    Friend Function GetMenuItem3() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItem3
    End Function

    Friend Function GetMenuItem4() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItem4
    End Function

    Friend Function GetMenuItem5() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItem5
    End Function

    Friend Function GetMenuItem6() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItem6
    End Function

    Friend Function GetMenuItem7() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItem7
    End Function

    Friend Function GetMenuItemOne() As System.Windows.Forms.ToolStripMenuItem
        Return MenuItemOne
    End Function

    Friend Function GetMonthPicker() As System.Windows.Forms.DateTimePicker
        Return MonthPicker
    End Function

    Friend Function GetMousePanel() As System.Windows.Forms.Panel
        Return MousePanel
    End Function

    Friend Function GetNewOrderButton() As System.Windows.Forms.Button
        Return NewOrderButton
    End Function

    Friend Function GetNextBox() As System.Windows.Forms.PictureBox
        Return nextBox
    End Function

    Friend Function GetNextButton4() As System.Windows.Forms.Button
        Return NextButton4
    End Function

    Friend Function GetNextButton5() As System.Windows.Forms.Button
        Return NextButton5
    End Function

    Friend Function GetNinthButton() As System.Windows.Forms.Button
        Return NinthButton
    End Function

    Friend Function GetNinthButton2() As System.Windows.Forms.Button
        Return NinthButton2
    End Function

    Friend Function GetNoteLabel() As Label
        Return NoteLabel
    End Function

    Friend Function GetNoticeBox() As System.Windows.Forms.TextBox
        Return NoticeBox
    End Function

    Friend Function GetNoticeLabel() As System.Windows.Forms.Label
        Return NoticeLabel
    End Function

    Friend Function GetNoticePictureBox() As PictureBox
        Return NoticePictureBox
    End Function

    Friend Function GetNoticeTextBox() As System.Windows.Forms.RichTextBox
        Return NoticeTextBox
    End Function

    Friend Function GetNumberInput() As NumberInputControl.NumberInput
        Return NumberInput
    End Function

    Friend Function GetOperatorCheck() As System.Windows.Forms.CheckBox
        Return Main_CheckBox01
    End Function

    Friend Function GetOrderBadgeLabel() As System.Windows.Forms.Label
        Return OrderBadgeLabel
    End Function

    Friend Function GetOrderButtonPicture() As System.Windows.Forms.PictureBox
        Return OrderButtonPicture
    End Function

    Friend Function GetOrderDataGrid() As System.Windows.Forms.DataGridView
        Return OrderDataGrid
    End Function

    Friend Function GetOrderDateLabel() As System.Windows.Forms.Label
        Return OrderDateLabel
    End Function

    Friend Function GetOrderGrid() As System.Windows.Forms.DataGridView
        Return OrderListGrid
    End Function

    Friend Function GetOrderGrid2() As System.Windows.Forms.DataGridView
        Return orderGrid2
    End Function

    Friend Function GetOrderGrid3() As System.Windows.Forms.DataGridView
        Return OrderGrid3
    End Function

    Friend Function GetOrderGrid5() As DataGridView
        Return OrderGrid5
    End Function

    Friend Function GetOrderListGrid() As System.Windows.Forms.DataGridView
        Return OrderListGrid
    End Function

    Friend Function GetOrderPanel() As System.Windows.Forms.Panel
        Return OrderPanel
    End Function

    Friend Function GetOrderSortCheck1() As System.Windows.Forms.CheckBox
        Return OrderSortCheck1
    End Function

    Friend Function GetOrderSortCheck2() As System.Windows.Forms.CheckBox
        Return OrderSortCheck2
    End Function

    Friend Function GetOrderSortCheck3() As System.Windows.Forms.CheckBox
        Return OrderSortCheck3
    End Function

    Friend Function GetOrderSortCheck4() As System.Windows.Forms.CheckBox
        Return OrderSortCheck4
    End Function

    Friend Function GetOrderSortCheck5() As System.Windows.Forms.CheckBox
        Return OrderSortCheck5
    End Function

    Friend Function GetOrderStatusLabel() As System.Windows.Forms.Label
        Return OrderStatusLabel
    End Function

    Friend Function GetOrderTabControl() As System.Windows.Forms.TabControl
        Return orderTabControl
    End Function

    Friend Function GetOrderTypeCombo() As System.Windows.Forms.ComboBox
        Return orderTypeCombo
    End Function

    Friend Function GetPanel12() As System.Windows.Forms.Panel
        Return Panel12
    End Function

    Friend Function GetPayButton2() As System.Windows.Forms.Button
        Return PayButton2
    End Function

    Friend Function GetPaymentButton() As System.Windows.Forms.Button
        Return PaymentButton
    End Function

    Friend Function GetPaymentCombo() As System.Windows.Forms.ComboBox
        Return PaymentCombo
    End Function

    Friend Function GetPaymentComboBox() As System.Windows.Forms.ComboBox
        Return PaymentComboBox
    End Function

    Friend Function GetPaymentGrid2() As System.Windows.Forms.DataGridView
        Return PaymentGrid2
    End Function

    Friend Function GetPaymentPanel() As System.Windows.Forms.Panel
        Return PaymentPanel
    End Function

    Friend Function GetPaymentPanel2() As System.Windows.Forms.Panel
        Return PaymentPanel2
    End Function

    Friend Function GetPercentRadio() As System.Windows.Forms.RadioButton
        Return percentRadio
    End Function

    Friend Function GetPhoneInput() As InputTel
        Return PhoneInput
    End Function

    Friend Function GetPhoneInput2() As InputTel
        Return PhoneInput2
    End Function

    Friend Function GetPhoneMaskBox() As System.Windows.Forms.MaskedTextBox
        Return PhoneMaskBox
    End Function

    Friend Function GetPhoneNumberBox() As System.Windows.Forms.TextBox
        Return PhoneNumberBox
    End Function

    Friend Function GetPhoneTextBox() As System.Windows.Forms.MaskedTextBox
        Return PhoneTextBox
    End Function

    Friend Function GetPicture01() As System.Windows.Forms.PictureBox
        Return Picture01
    End Function

    Friend Function GetPicture02() As System.Windows.Forms.PictureBox
        Return picture02
    End Function

    Friend Function GetPicture03() As System.Windows.Forms.PictureBox
        Return picture03
    End Function

    Friend Function GetPicture04() As System.Windows.Forms.PictureBox
        Return picture04
    End Function

    Friend Function GetPicture05() As System.Windows.Forms.PictureBox
        Return picture05
    End Function

    Friend Function GetPicture06() As System.Windows.Forms.PictureBox
        Return picture06
    End Function

    Friend Function GetPicture07() As System.Windows.Forms.PictureBox
        Return picture07
    End Function

    Friend Function GetPicture08() As System.Windows.Forms.PictureBox
        Return picture08
    End Function

    Friend Function GetPicture09() As System.Windows.Forms.PictureBox
        Return picture09
    End Function

    Friend Function GetPicture10() As System.Windows.Forms.PictureBox
        Return picture10
    End Function

    Friend Function GetPicture11() As System.Windows.Forms.PictureBox
        Return picture11
    End Function

    Friend Function GetPicture12() As System.Windows.Forms.PictureBox
        Return picture12
    End Function

    Friend Function GetPicture13() As System.Windows.Forms.PictureBox
        Return picture13
    End Function

    Friend Function GetPicture14() As System.Windows.Forms.PictureBox
        Return picture14
    End Function

    Friend Function GetPicture15() As System.Windows.Forms.PictureBox
        Return picture15
    End Function

    Friend Function GetPicture16() As System.Windows.Forms.PictureBox
        Return picture16
    End Function

    Friend Function GetPicture17() As System.Windows.Forms.PictureBox
        Return picture17
    End Function

    Friend Function GetPicture18() As System.Windows.Forms.PictureBox
        Return picture18
    End Function

    Friend Function GetPicture19() As System.Windows.Forms.PictureBox
        Return picture19
    End Function

    Friend Function GetPicture20() As System.Windows.Forms.PictureBox
        Return picture20
    End Function

    Friend Function GetPicture21() As System.Windows.Forms.PictureBox
        Return picture21
    End Function

    Friend Function GetPicture22() As System.Windows.Forms.PictureBox
        Return picture22
    End Function

    Friend Function GetPicture23() As System.Windows.Forms.PictureBox
        Return picture23
    End Function

    Friend Function GetPicture24() As System.Windows.Forms.PictureBox
        Return picture24
    End Function

    Friend Function GetPicture25() As System.Windows.Forms.PictureBox
        Return picture25
    End Function

    Friend Function GetPicture26() As System.Windows.Forms.PictureBox
        Return picture26
    End Function

    Friend Function GetPicture27() As System.Windows.Forms.PictureBox
        Return picture27
    End Function

    Friend Function GetPicture28() As System.Windows.Forms.PictureBox
        Return picture28
    End Function

    Friend Function GetPicture29() As System.Windows.Forms.PictureBox
        Return picture29
    End Function

    Friend Function GetPictureBox12() As System.Windows.Forms.PictureBox
        Return PictureBox12
    End Function

    Friend Function GetPictureBox13() As System.Windows.Forms.PictureBox
        Return PictureBox13
    End Function

    Friend Function GetPictureBox132() As System.Windows.Forms.PictureBox
        Return PictureBox132
    End Function

    Friend Function GetPictureBox23() As System.Windows.Forms.PictureBox
        Return PictureBox23
    End Function

    Friend Function GetPictureBox26() As System.Windows.Forms.PictureBox
        Return PictureBox26
    End Function

    Friend Function GetPictureBox27() As System.Windows.Forms.PictureBox
        Return PictureBox27
    End Function

    Friend Function GetPictureBox28() As System.Windows.Forms.PictureBox
        Return PictureBox28
    End Function

    Friend Function GetPictureBox29() As System.Windows.Forms.PictureBox
        Return PictureBox29
    End Function

    Friend Function GetPictureBox3() As System.Windows.Forms.PictureBox
        Return PictureBox3
    End Function

    Friend Function GetPictureBox30() As System.Windows.Forms.PictureBox
        Return PictureBox30
    End Function

    Friend Function GetPictureBox31() As System.Windows.Forms.PictureBox
        Return PictureBox31
    End Function

    Friend Function GetPictureBox322() As System.Windows.Forms.PictureBox
        Return PictureBox322
    End Function

    Friend Function GetPictureBox33() As System.Windows.Forms.PictureBox
        Return PictureBox33
    End Function

    Friend Function GetPictureBox4() As System.Windows.Forms.PictureBox
        Return PictureBox4
    End Function

    Friend Function GetPictureBox5() As System.Windows.Forms.PictureBox
        Return PictureBox5
    End Function

    Friend Function GetPictureBox6() As System.Windows.Forms.PictureBox
        Return PictureBox6
    End Function

    Friend Function GetPictureBox7() As System.Windows.Forms.PictureBox
        Return PictureBox7
    End Function

    Friend Function GetPictureBox8() As System.Windows.Forms.PictureBox
        Return PictureBox8
    End Function

    Friend Function GetPlaceNameBox() As TextBoxHint
        Return PlaceNameBox
    End Function

    Friend Function GetPollTimer() As System.Windows.Forms.Timer
        Return PollTimer
    End Function

    Friend Function GetPollTimer2() As System.Windows.Forms.Timer
        Return PollTimer2
    End Function

    Friend Function GetPosOrderCheck() As System.Windows.Forms.CheckBox
        Return Main_CheckBox03
    End Function

    Friend Function GetPrevBox() As System.Windows.Forms.PictureBox
        Return prevBox
    End Function

    Friend Function GetPreviewBrowser() As System.Windows.Forms.WebBrowser
        Return PreviewBrowser
    End Function

    Friend Function GetPreviousButton4() As System.Windows.Forms.Button
        Return PreviousButton4
    End Function

    Friend Function GetPrimaryButton() As System.Windows.Forms.Button
        Return PrimaryButton
    End Function

    Friend Function GetPrintBox() As System.Windows.Forms.PictureBox
        Return printBox
    End Function

    Friend Function GetPrintButton3() As Button
        Return PrintButton3
    End Function

    Friend Function GetPrintButton4() As System.Windows.Forms.Button
        Return PrintButton4
    End Function

    Friend Function GetPrintButton6() As System.Windows.Forms.Button
        Return printButton6
    End Function

    Friend Function GetPrintButton7() As System.Windows.Forms.Button
        Return PrintButton7
    End Function

    Friend Function GetPrintButton8() As Button
        Return PrintButton8
    End Function

    Friend Function GetPrintButton9() As System.Windows.Forms.Button
        Return PrintButton9
    End Function

    Friend Function GetPrintMenuItem() As System.Windows.Forms.ToolStripMenuItem
        Return printMenuItem
    End Function

    Friend Function GetPrintMenuItem2() As ToolStripMenuItem
        Return printMenuItem2
    End Function

    Friend Function GetPrintMenuItem3() As System.Windows.Forms.ToolStripMenuItem
        Return PrintMenuItem3
    End Function

    Friend Function GetPrintPictureBox() As PictureBox
        Return PrintPictureBox
    End Function

    Friend Function GetProductBox() As System.Windows.Forms.PictureBox
        Return productBox
    End Function

    Friend Function GetProductComboBox() As System.Windows.Forms.ComboBox
        Return ProductComboBox
    End Function

    Friend Function GetProductComboBox2() As System.Windows.Forms.ComboBox
        Return ProductComboBox2
    End Function

    ' dbg_동이름비교BF_2020 is typed cls_동이름비교2020, so the grid is created as one in InitializeComponent.
    Friend Function GetProductGrid() As cls_동이름비교2020
        Return DirectCast(ProductGrid, cls_동이름비교2020)
    End Function

    Friend Function GetProductNameBox() As System.Windows.Forms.TextBox
        Return ProductNameBox
    End Function

    Friend Function GetProductPanel() As Panel
        Return ProductPanel
    End Function

    Friend Function GetQrCodePicture() As System.Windows.Forms.PictureBox
        Return qrCodePicture
    End Function

    Friend Function GetQrPictureBox() As PictureBox
        Return QrPictureBox
    End Function

    Friend Function GetQuantityInput() As NumberInputControl.NumberInput
        Return quantityInput
    End Function

    Friend Function GetQuantityTextBox() As TextBox
        Return quantityTextBox
    End Function

    Friend Function GetQuickButton15() As System.Windows.Forms.Button
        Return QuickButton15
    End Function

    Friend Function GetQuickButton2() As System.Windows.Forms.Button
        Return QuickButton2
    End Function

    Friend Function GetReceiptButton() As System.Windows.Forms.Button
        Return ReceiptButton
    End Function

    Friend Function GetReceiptGrid() As System.Windows.Forms.DataGridView
        Return ReceiptGrid
    End Function

    Friend Function GetReceivedRadioButton() As System.Windows.Forms.RadioButton
        Return ReceivedRadioButton
    End Function

    Friend Function GetRefreshBox() As System.Windows.Forms.PictureBox
        Return refreshBox
    End Function

    Friend Function GetRefreshTimer() As System.Windows.Forms.Timer
        Return MarqueeTickTimer
    End Function

    Friend Function GetRefreshTimer2() As System.Windows.Forms.Timer
        Return refreshTimer2
    End Function

    Friend Function GetRefreshTimer3() As System.Windows.Forms.Timer
        Return RefreshTimer3
    End Function

    Friend Function GetRefreshTimer4() As System.Windows.Forms.Timer
        Return RefreshTimer4
    End Function

    Friend Function GetRefreshTimer5() As System.Windows.Forms.Timer
        Return RefreshTimer5
    End Function

    Friend Function GetRefundButton() As System.Windows.Forms.Button
        Return RefundButton
    End Function

    Friend Function GetRefundButton2() As System.Windows.Forms.Button
        Return RefundButton2
    End Function

    Friend Function GetRegionComboBox() As System.Windows.Forms.ComboBox
        Return RegionComboBox
    End Function

    Friend Function GetRegionInput() As TextBoxHint
        Return RegionInput
    End Function

    Friend Function GetRemoveItemButton() As System.Windows.Forms.Button
        Return removeItemButton
    End Function

    Friend Function GetReportBrowser() As System.Windows.Forms.WebBrowser
        Return ReportBrowser
    End Function

    Friend Function GetReportRadio() As RadioButton
        Return ReportRadio
    End Function

    Friend Function GetReservationGrid() As System.Windows.Forms.DataGridView
        Return ReservationGrid
    End Function

    Friend Function GetResetButton() As System.Windows.Forms.Button
        Return resetButton
    End Function

    Friend Function GetReturnButton() As System.Windows.Forms.Button
        Return returnButton
    End Function

    Friend Function GetReturnButton2() As System.Windows.Forms.Button
        Return returnButton2
    End Function

    Friend Function GetReturnButton4() As System.Windows.Forms.Button
        Return ReturnButton4
    End Function

    Friend Function GetReturnsGrid() As System.Windows.Forms.DataGridView
        Return ReturnsGrid
    End Function

    Friend Function GetRightPanel() As System.Windows.Forms.Panel
        Return RightPanel
    End Function

    Friend Function GetRouteButton() As System.Windows.Forms.Button
        Return RouteButton
    End Function

    Friend Function GetRouteIconPanel() As System.Windows.Forms.Panel
        Return RouteIconPanel
    End Function

    Friend Function GetRowMenu() As System.Windows.Forms.ContextMenuStrip
        Return RowMenu
    End Function

    Friend Function GetSaveBox() As System.Windows.Forms.PictureBox
        Return saveBox
    End Function

    Friend Function GetSaveButton11() As System.Windows.Forms.Button
        Return saveButton11
    End Function

    Friend Function GetSaveButton2() As System.Windows.Forms.Button
        Return SaveButton2
    End Function

    Friend Function GetSaveButton4() As System.Windows.Forms.Button
        Return SaveButton4
    End Function

    Friend Function GetSaveButton5() As System.Windows.Forms.Button
        Return SaveButton5
    End Function

    Friend Function GetSaveButton8() As System.Windows.Forms.Button
        Return SaveButton8
    End Function

    Friend Function GetSaveButtonPicture() As System.Windows.Forms.PictureBox
        Return saveButtonPicture
    End Function

    Friend Function GetSaveMenuItem() As ToolStripMenuItem
        Return saveMenuItem
    End Function

    Friend Function GetSavePictureBox() As PictureBox
        Return SavePictureBox
    End Function

    Friend Function GetScalePort() As System.IO.Ports.SerialPort
        Return scalePort
    End Function

    Friend Function GetScanBox() As System.Windows.Forms.PictureBox
        Return scanBox
    End Function

    Friend Function GetScanInput() As InputTel
        Return scanInput
    End Function

    Friend Function GetScanPictureBox() As PictureBox
        Return ScanPictureBox
    End Function

    Friend Function GetScrollBar() As System.Windows.Forms.VScrollBar
        Return ScrollBar
    End Function

    Friend Function GetSearchAddressBox() As System.Windows.Forms.TextBox
        Return SearchAddressBox
    End Function

    Friend Function GetSearchBarPanel() As System.Windows.Forms.Panel
        Return SearchBarPanel
    End Function

    Friend Function GetSearchBox() As System.Windows.Forms.PictureBox
        Return searchBox
    End Function

    Friend Function GetSearchBox2() As System.Windows.Forms.TextBox
        Return SearchBox2
    End Function

    Friend Function GetSearchButton3() As System.Windows.Forms.Button
        Return SearchButton3
    End Function

    Friend Function GetSearchButton5() As System.Windows.Forms.Button
        Return SearchButton5
    End Function

    Friend Function GetSearchButtonPicture() As System.Windows.Forms.PictureBox
        Return searchButtonPicture
    End Function

    Friend Function GetSearchHintBox() As TextBoxHint
        Return SearchHintBox
    End Function

    Friend Function GetSearchPanel() As System.Windows.Forms.Panel
        Return SearchPanel
    End Function

    Friend Function GetSearchPopupBox() As TextBoxHint
        Return SearchPopupBox
    End Function

    Friend Function GetSearchTextBox() As System.Windows.Forms.TextBox
        Return SearchTextBox
    End Function

    Friend Function GetSearchTextBox2() As TextBox
        Return SearchTextBox2
    End Function

    Friend Function GetSecondaryButton() As System.Windows.Forms.Button
        Return secondaryButton
    End Function

    Friend Function GetSecondaryButton2() As System.Windows.Forms.Button
        Return secondaryButton2
    End Function

    Friend Function GetSecondButton() As System.Windows.Forms.Button
        Return SecondButton
    End Function

    Friend Function GetSecondLabel() As System.Windows.Forms.Label
        Return SecondLabel
    End Function

    Friend Function GetSecondMenuItem() As System.Windows.Forms.ToolStripMenuItem
        Return secondMenuItem
    End Function

    Friend Function GetSecondPanel() As System.Windows.Forms.Panel
        Return SecondPanel
    End Function

    Friend Function GetSecondRadioButton() As System.Windows.Forms.RadioButton
        Return SecondRadioButton
    End Function

    Friend Function GetSelectedOrderGrid() As System.Windows.Forms.DataGridView
        Return SelectedOrderGrid
    End Function

    Friend Function GetSerialStatusLabel() As System.Windows.Forms.Label
        Return SerialStatusLabel
    End Function

    Friend Function GetSeventhButton() As System.Windows.Forms.Button
        Return SeventhButton
    End Function

    Friend Function GetSeventhButton2() As System.Windows.Forms.Button
        Return SeventhButton2
    End Function

    Friend Function GetShortcutButton52() As System.Windows.Forms.Button
        Return ShortcutButton52
    End Function

    Friend Function GetShortcutButton59() As System.Windows.Forms.Button
        Return BTN_동이름60
    End Function

    Friend Function GetShowDiscountCheck() As System.Windows.Forms.CheckBox
        Return showDiscountCheck
    End Function

    Friend Function GetShowNotesCheck() As System.Windows.Forms.CheckBox
        Return showNotesCheck
    End Function

    Friend Function GetShowStockCheck() As System.Windows.Forms.CheckBox
        Return showStockCheck
    End Function

    Friend Function GetShowTaxCheck() As System.Windows.Forms.CheckBox
        Return showTaxCheck
    End Function

    Friend Function GetSidePanel() As System.Windows.Forms.Panel
        Return sidePanel
    End Function

    Friend Function GetSidePanel2() As System.Windows.Forms.Panel
        Return SidePanel2
    End Function

    Friend Function GetSidePanel3() As System.Windows.Forms.Panel
        Return SidePanel3
    End Function

    Friend Function GetSignaturePictureBox() As PictureBox
        Return SignaturePictureBox
    End Function

    Friend Function GetSixthButton() As System.Windows.Forms.Button
        Return SixthButton
    End Function

    Friend Function GetSixthButton2() As System.Windows.Forms.Button
        Return SixthButton2
    End Function

    Friend Function GetSlipGrid() As System.Windows.Forms.DataGridView
        Return SlipGrid
    End Function

    Friend Function GetSlipPictureBox() As System.Windows.Forms.PictureBox
        Return slipPictureBox
    End Function

    Friend Function GetStaffMenuItem() As System.Windows.Forms.ToolStripMenuItem
        Return StaffMenuItem
    End Function

    Friend Function GetStampPictureBox() As PictureBox
        Return StampPictureBox
    End Function

    Friend Function GetStatusGrid() As System.Windows.Forms.DataGridView
        Return StatusGrid
    End Function

    Friend Function GetStatusLabel2() As System.Windows.Forms.Label
        Return statusLabel2
    End Function

    Friend Function GetStatusLabel3() As System.Windows.Forms.Label
        Return StatusLabel3
    End Function

    Friend Function GetStatusLabel4() As System.Windows.Forms.Label
        Return StatusLabel4
    End Function

    Friend Function GetStatusLabel6() As System.Windows.Forms.Label
        Return statusLabel6
    End Function

    Friend Function GetStatusLabel7() As System.Windows.Forms.Label
        Return StatusLabel7
    End Function

    Friend Function GetStatusPanel() As System.Windows.Forms.Panel
        Return statusPanel
    End Function

    Friend Function GetStoreComboBox() As System.Windows.Forms.ComboBox
        Return StoreComboBox
    End Function

    Friend Function GetStoreGrid() As System.Windows.Forms.DataGridView
        Return StoreGrid
    End Function

    Friend Function GetStoreOptionCheck() As System.Windows.Forms.CheckBox
        Return storeOptionCheck
    End Function

    Friend Function GetSubmitLabel() As System.Windows.Forms.Label
        Return SubmitLabel
    End Function

    Friend Function GetSubtitleLabel() As System.Windows.Forms.Label
        Return subtitleLabel
    End Function

    Friend Function GetSubtotalLabel() As Label
        Return SubtotalLabel
    End Function

    Friend Function GetSubtotalLabel3() As System.Windows.Forms.Label
        Return SubtotalLabel3
    End Function

    Friend Function GetSubtotalLabel4() As System.Windows.Forms.Label
        Return SubtotalLabel4
    End Function

    Friend Function GetSummaryLabel() As Label
        Return SummaryLabel
    End Function

    Friend Function GetSummaryPanel() As System.Windows.Forms.Panel
        Return SummaryPanel
    End Function

    Friend Function GetSummaryPanel2() As Panel
        Return SummaryPanel2
    End Function

    Friend Function GetSummaryPanel4() As System.Windows.Forms.Panel
        Return summaryPanel4
    End Function

    Friend Function GetSummaryPanel5() As System.Windows.Forms.Panel
        Return SummaryPanel5
    End Function

    Friend Function GetSummaryPanel6() As System.Windows.Forms.Panel
        Return SummaryPanel6
    End Function

    Friend Function GetTaxBox() As System.Windows.Forms.PictureBox
        Return taxBox
    End Function

    Friend Function GetTaxCheckBox2() As System.Windows.Forms.CheckBox
        Return TaxCheckBox2
    End Function

    Friend Function GetTaxCheckBox4() As System.Windows.Forms.CheckBox
        Return TaxCheckBox4
    End Function

    Friend Function GetTaxLabel2() As Label
        Return TaxLabel2
    End Function

    Friend Function GetTenthButton() As System.Windows.Forms.Button
        Return TenthButton
    End Function

    Friend Function GetTenthButton2() As System.Windows.Forms.Button
        Return TenthButton2
    End Function

    Friend Function GetThirdButton2() As System.Windows.Forms.Button
        Return ThirdButton2
    End Function

    Friend Function GetThirdMenuItem() As System.Windows.Forms.ToolStripMenuItem
        Return ThirdMenuItem
    End Function

    Friend Function GetThirdPanel() As System.Windows.Forms.Panel
        Return ThirdPanel
    End Function

    Friend Function GetThirdRadioButton() As System.Windows.Forms.RadioButton
        Return ThirdRadioButton
    End Function

    Friend Function GetTimeLabel() As System.Windows.Forms.Label
        Return TimeLabel
    End Function

    Friend Function GetTimeLabel2() As System.Windows.Forms.Label
        Return TimeLabel2
    End Function

    Friend Function GetTitleLabel() As System.Windows.Forms.Label
        Return TitleLabel
    End Function

    Friend Function GetTitleLabel2() As System.Windows.Forms.Label
        Return titleLabel2
    End Function

    Friend Function GetTitleLabel3() As System.Windows.Forms.Label
        Return TitleLabel3
    End Function

    Friend Function GetTitleLabel5() As Label
        Return TitleLabel5
    End Function

    Friend Function GetTitleLabel6() As System.Windows.Forms.Label
        Return titleLabel6
    End Function

    Friend Function GetTitleLabel7() As System.Windows.Forms.Label
        Return TitleLabel7
    End Function

    Friend Function GetToolbarPanel() As System.Windows.Forms.Panel
        Return ToolbarPanel
    End Function

    Friend Function GetToolButtonPicture() As System.Windows.Forms.PictureBox
        Return ToolButtonPicture
    End Function

    Friend Function GetTotalBox() As System.Windows.Forms.PictureBox
        Return totalBox
    End Function

    Friend Function GetTotalButton() As System.Windows.Forms.Button
        Return TotalButton
    End Function

    Friend Function GetTotalLabel() As System.Windows.Forms.Label
        Return TotalLabel
    End Function

    Friend Function GetTotalLabel10() As System.Windows.Forms.Label
        Return TotalLabel10
    End Function

    Friend Function GetTotalLabel13() As Label
        Return TotalLabel13
    End Function

    Friend Function GetTotalLabel15() As System.Windows.Forms.Label
        Return TotalLabel15
    End Function

    Friend Function GetTotalLabel3() As TLabel
        Return totalLabel3
    End Function

    Friend Function GetTotalLabel4() As System.Windows.Forms.Label
        Return TotalLabel4
    End Function

    Friend Function GetTotalLabel7() As Label
        Return TotalLabel7
    End Function

    Friend Function GetTotalLabel9() As System.Windows.Forms.Label
        Return totalLabel9
    End Function

    Friend Function GetTransferRadioButton() As System.Windows.Forms.RadioButton
        Return TransferRadioButton
    End Function

    Friend Function GetUserLabel() As System.Windows.Forms.Label
        Return UserLabel
    End Function

    Friend Function GetVoidButton() As System.Windows.Forms.Button
        Return VoidButton
    End Function

    Friend Function GetZoomBox() As System.Windows.Forms.PictureBox
        Return zoomBox
    End Function

End Class
End Namespace

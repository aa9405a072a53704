Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents RefreshTimer4 As System.Windows.Forms.Timer
    Friend WithEvents PollTimer2 As System.Windows.Forms.Timer
    Friend WithEvents StatusTimer As System.Windows.Forms.Timer
    Friend WithEvents HeaderPanel4 As System.Windows.Forms.Panel
    Friend WithEvents NoticeTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents ReloadTimer As System.Windows.Forms.Timer
    Friend WithEvents StatusLabel8 As System.Windows.Forms.Label
    Friend WithEvents IdleTimer As System.Windows.Forms.Timer
    Friend WithEvents AmountTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents FooterPanel8 As System.Windows.Forms.Panel
    Friend WithEvents TaxCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents DelayTimer As System.Windows.Forms.Timer
    Friend WithEvents SummaryPanel6 As System.Windows.Forms.Panel
    Friend WithEvents CancelButton10 As System.Windows.Forms.Button
    Friend WithEvents PreviousButton2 As System.Windows.Forms.Button
    Friend WithEvents ClearButton3 As System.Windows.Forms.Button
    Friend WithEvents ConfirmButton3 As System.Windows.Forms.Button
    Friend WithEvents DiscountButton4 As System.Windows.Forms.Button
    Friend WithEvents RefundButton As System.Windows.Forms.Button
    Friend WithEvents ReturnButton4 As System.Windows.Forms.Button
    Friend WithEvents PayButton2 As System.Windows.Forms.Button
    Friend WithEvents HelpButton1 As System.Windows.Forms.Button
End Class
End Namespace

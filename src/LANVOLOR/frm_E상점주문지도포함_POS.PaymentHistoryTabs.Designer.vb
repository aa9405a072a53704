Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents FooterPanel3 As System.Windows.Forms.Panel
    Friend WithEvents BodyPanel As System.Windows.Forms.Panel
    Friend WithEvents FirstTab As System.Windows.Forms.TabPage
    Friend WithEvents SecondTab2 As System.Windows.Forms.TabPage
    Friend WithEvents FilterGroup As System.Windows.Forms.GroupBox

    Friend WithEvents QuantityInput2 As NumberInputControl.NumberInput
    Friend WithEvents TotalLabel10 As System.Windows.Forms.Label
    Friend WithEvents ItemsGrid6 As System.Windows.Forms.DataGridView
    Friend WithEvents RefreshTimer6 As System.Windows.Forms.Timer
    Friend WithEvents HoverLabel As System.Windows.Forms.Label
    Friend WithEvents LeftPanel As System.Windows.Forms.Panel
    Friend WithEvents RightPanel As System.Windows.Forms.Panel
    Friend WithEvents ReportTab As System.Windows.Forms.TabPage
    Friend WithEvents ToolbarPanel As System.Windows.Forms.Panel
    Friend WithEvents NoticeLabel As System.Windows.Forms.Label
    Friend WithEvents CartPanel As System.Windows.Forms.Panel
    Friend WithEvents AmountLabel2 As System.Windows.Forms.Label
    Friend WithEvents PaymentPanel As System.Windows.Forms.Panel
    Friend WithEvents SubmitLabel As System.Windows.Forms.Label
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountPanel As System.Windows.Forms.Panel

    Friend WithEvents TotalsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ChangeLabel As System.Windows.Forms.Label
    Friend WithEvents ReceiptLabel As System.Windows.Forms.Label
    Friend WithEvents deliveryAreaComboBox As System.Windows.Forms.ComboBox
End Class
End Namespace

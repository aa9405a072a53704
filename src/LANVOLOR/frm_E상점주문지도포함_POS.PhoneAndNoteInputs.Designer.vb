Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents TitleLabel5 As Label
    Friend WithEvents HeaderPanel5 As Panel
    Friend WithEvents FooterPanel7 As Panel
    Friend WithEvents ContentPanel6 As Panel
    Friend WithEvents OrderGrid5 As DataGridView
    Friend WithEvents SummaryLabel As Label
    Friend WithEvents TotalLabel7 As Label
    Friend WithEvents DiscountLabel As Label
    Friend WithEvents TaxLabel2 As Label
    Friend WithEvents SubtotalLabel As Label
    Friend WithEvents DateLabel3 As Label
    Friend WithEvents CustomerLabel2 As Label
    Friend WithEvents NoteLabel As Label
    Friend WithEvents StatusLabel9 As Label
    Friend WithEvents SaveButton9 As Button
    Friend WithEvents PrintButton3 As Button
    Friend WithEvents CancelButton13 As Button
    Friend WithEvents MessageLabel As Label
    Friend WithEvents ItemsGrid As DataGridView
    Friend WithEvents SearchTextBox2 As TextBox
    Friend WithEvents AutoSaveTimer2 As System.Windows.Forms.Timer
    Friend WithEvents ButtonPanel3 As Panel
    Friend WithEvents HintLabel As Label
    Friend WithEvents ErrorLabel As Label
    Friend WithEvents SidePanel4 As Panel
    Friend WithEvents FilterPanel As Panel
    Friend WithEvents SummaryPanel3 As Panel
    Friend WithEvents CustomerPhoneBox As InputTel
    Friend WithEvents ContactPhoneBox As InputTel
    Friend WithEvents FaxPhoneBox As InputTel
End Class
End Namespace

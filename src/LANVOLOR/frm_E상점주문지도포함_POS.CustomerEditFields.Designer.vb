Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents ZipCodeBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CardNumberBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NoteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReferenceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReceiptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StoreComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ReferenceHint As TextBoxHint
    Friend WithEvents NameHint As TextBoxHint
    Friend WithEvents PhoneHint As TextBoxHint
    Friend WithEvents AddressHint As TextBoxHint
    Friend WithEvents MapHostPanel As System.Windows.Forms.Panel
    Friend WithEvents MapCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents OrderGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CustomerNameBox As System.Windows.Forms.TextBox
    Friend WithEvents StatusLabel4 As System.Windows.Forms.Label
    Friend WithEvents PriceLabel As System.Windows.Forms.Label
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneMaskBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
End Class
End Namespace

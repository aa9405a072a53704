Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents mapPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents slipPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents codeColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nameColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents quantityColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents unitPriceColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents amountColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents discountColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents remarkColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents orderGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents cashRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents cardRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents orderTabControl As System.Windows.Forms.TabControl
    Friend WithEvents customerComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents lineNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents barcodeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stockColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents priceColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vatColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subtotalColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents summaryPanel4 As System.Windows.Forms.Panel
    Friend WithEvents saveButton6 As System.Windows.Forms.Button
    Friend WithEvents cancelButton4 As System.Windows.Forms.Button

End Class
End Namespace

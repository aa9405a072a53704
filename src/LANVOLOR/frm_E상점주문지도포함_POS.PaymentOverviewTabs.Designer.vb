Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents SaveButton7 As System.Windows.Forms.Button
    Friend WithEvents OrderGrid3 As System.Windows.Forms.DataGridView
    Friend WithEvents MainTab As System.Windows.Forms.TabPage
    Friend WithEvents SecondTab As System.Windows.Forms.TabPage
    Friend WithEvents ConfirmButton8 As System.Windows.Forms.Button
    Friend WithEvents NameColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodeColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BarcodeColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SummaryGrid2 As System.Windows.Forms.DataGridView
    Friend WithEvents DateLabel4 As System.Windows.Forms.Label
    Friend WithEvents CountLabel2 As System.Windows.Forms.Label
    Friend WithEvents HintLabel2 As System.Windows.Forms.Label
    Friend WithEvents ButtonPanel4 As System.Windows.Forms.Panel
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CashRadio4 As System.Windows.Forms.RadioButton
    Friend WithEvents CardRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PaymentPanel2 As System.Windows.Forms.Panel
    Friend WithEvents PrintButton7 As System.Windows.Forms.Button
    Friend WithEvents OrderTab As System.Windows.Forms.TabPage
    Friend WithEvents MapTab As System.Windows.Forms.TabPage
    Friend WithEvents CancelButton15 As System.Windows.Forms.Button
    Friend WithEvents SearchButton7 As System.Windows.Forms.Button
    Friend WithEvents MapPanel2 As System.Windows.Forms.Panel
    Friend WithEvents MapPicture As System.Windows.Forms.PictureBox
End Class
End Namespace

Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents DateLabel2 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton3 As System.Windows.Forms.Button
    Friend WithEvents OrdersGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CategoryBox As System.Windows.Forms.ComboBox
    Friend WithEvents HistoryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents PaymentGrid As System.Windows.Forms.DataGridView
    Friend WithEvents StockGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CartGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ReturnsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DiscountGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TaxGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RegionBox As System.Windows.Forms.ComboBox
    Friend WithEvents ProductGrid As System.Windows.Forms.DataGridView
    Friend WithEvents MapTab2 As System.Windows.Forms.TabPage
    Friend WithEvents CustomerGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CloseButton2 As System.Windows.Forms.Button
    Friend WithEvents ShippingGrid As System.Windows.Forms.DataGridView
    Friend WithEvents InvoiceGrid As System.Windows.Forms.DataGridView
    Friend WithEvents PriceColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodeColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace

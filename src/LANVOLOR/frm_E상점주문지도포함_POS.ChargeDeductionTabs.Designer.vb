Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents col태그 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetProductColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetImagePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents GetThumbnailPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents GetZoomPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents GetMapPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents GetMapTab2 As System.Windows.Forms.TabPage
    Friend WithEvents GetPrintPictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GetStoreComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents GetItemsGrid4 As System.Windows.Forms.DataGridView
    Friend WithEvents GetTotalsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents GetItemsTab As System.Windows.Forms.TabPage
    Friend WithEvents GetSearchPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents GetCustomerComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents GetOrderGrid4 As System.Windows.Forms.DataGridView
    Friend WithEvents GetHistoryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents GetSaveButton As System.Windows.Forms.Button
    Friend WithEvents GetPaymentGrid As System.Windows.Forms.DataGridView
    Friend WithEvents GetDiscountColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetUnitPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetTaxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetSubtotalColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetCodeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetNameColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetStockColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetCountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetTotalColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetRemarkColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetUnitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetBarcodeColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetSummaryGrid3 As System.Windows.Forms.DataGridView
    Friend WithEvents GetCancelButton11 As System.Windows.Forms.Button
    Friend WithEvents GetQtyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetAmountColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetIdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace

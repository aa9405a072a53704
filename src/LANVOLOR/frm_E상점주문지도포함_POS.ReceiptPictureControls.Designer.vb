Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Friend WithEvents TotalColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents TaxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents NameColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents RemarkColumn3 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Each WebBrowser is a separate control with its own loaded document.
    ''' </summary>
    Friend WithEvents ReceiptBrowser As WebBrowser
    Friend WithEvents LogoPictureBox As PictureBox
    Friend WithEvents BarcodePictureBox As PictureBox
    Friend WithEvents TotalLabel13 As Label
    Friend WithEvents ProductPanel As Panel
    Friend WithEvents ScanPictureBox As PictureBox
    Friend WithEvents SavePictureBox As PictureBox
    Friend WithEvents PrintPictureBox As PictureBox
    Friend WithEvents HeaderPictureBox As PictureBox
    Friend WithEvents FooterPictureBox As PictureBox
    Friend WithEvents StampPictureBox As PictureBox
    Friend WithEvents SignaturePictureBox As PictureBox
    Friend WithEvents QrPictureBox As PictureBox
    Friend WithEvents NoticePictureBox As PictureBox
    Friend WithEvents OptionsGroupBox As GroupBox
    Friend WithEvents CashRadio2 As RadioButton
    Friend WithEvents CardRadio3 As RadioButton
    Friend WithEvents PrintButton8 As Button
    Friend WithEvents ReportRadio As RadioButton
    Friend WithEvents DetailTab2 As TabPage
    Friend WithEvents DetailPanel As Panel
    Friend WithEvents SummaryPanel2 As Panel
End Class
End Namespace

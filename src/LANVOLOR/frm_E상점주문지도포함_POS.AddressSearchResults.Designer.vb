Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents TelInput As InputTel
    Friend WithEvents PhoneInput As InputTel
    Friend WithEvents Browser As System.Windows.Forms.WebBrowser
    Friend WithEvents HeaderPanel3 As System.Windows.Forms.Panel
    Friend WithEvents SearchBox2 As System.Windows.Forms.TextBox
    Friend WithEvents FooterPanel4 As System.Windows.Forms.Panel
    Friend WithEvents TotalLabel16 As System.Windows.Forms.Label
    Friend WithEvents BorderPanel As System.Windows.Forms.Panel
    Friend WithEvents ContentPanel4 As System.Windows.Forms.Panel
    Friend WithEvents StatusLabel3 As System.Windows.Forms.Label
    Friend WithEvents DateLabel10 As System.Windows.Forms.Label
    Friend WithEvents TimeLabel2 As System.Windows.Forms.Label
    Friend WithEvents ListPanel2 As System.Windows.Forms.Panel
    Friend WithEvents ItemGrid3 As System.Windows.Forms.DataGridView
    Friend WithEvents ReportBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents CaptionLabel As TLabel
    Friend WithEvents SubtotalLabel2 As System.Windows.Forms.Label
    Friend WithEvents DetailCaption As TLabel
    Friend WithEvents SubmitButton As System.Windows.Forms.Button
    Friend WithEvents RowMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RowMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodeColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoteColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace

Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents actionButton1 As System.Windows.Forms.Button
    Friend WithEvents actionButton2 As System.Windows.Forms.Button
    Friend WithEvents actionButton3 As System.Windows.Forms.Button
    Friend WithEvents statusLabel2 As System.Windows.Forms.Label
    Friend WithEvents optionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents menuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contentPanel As System.Windows.Forms.Panel
    Friend WithEvents refreshTimer2 As System.Windows.Forms.Timer
    Friend WithEvents secondaryButton As System.Windows.Forms.Button
    Friend WithEvents gridColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents footerButton As System.Windows.Forms.Button
    Friend WithEvents gridColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace

Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents GetGridColumn01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn08 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetGridColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetActionButton As System.Windows.Forms.Button
    Friend WithEvents GetOptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GetMapPanel5 As System.Windows.Forms.Panel
    Friend WithEvents GetMapPictureBox2 As System.Windows.Forms.PictureBox
End Class
End Namespace

Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataColumn01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn08 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace

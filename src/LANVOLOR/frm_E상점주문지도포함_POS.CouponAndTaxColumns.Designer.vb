Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents ItemColumn01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn08 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace

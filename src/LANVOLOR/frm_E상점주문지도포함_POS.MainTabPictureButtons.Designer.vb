Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button0 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button4 As System.Windows.Forms.PictureBox
    Friend WithEvents Button5 As System.Windows.Forms.PictureBox
    Friend WithEvents Button7 As System.Windows.Forms.PictureBox
    Friend WithEvents Button8 As System.Windows.Forms.PictureBox
    Friend WithEvents Button9 As System.Windows.Forms.PictureBox
    Friend WithEvents GridTextColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridTextColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace

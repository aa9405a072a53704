Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents ProductImage01 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage02 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage03 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage04 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage05 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage06 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage07 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage08 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage09 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage10 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage11 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage12 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage13 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage14 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage15 As System.Windows.Forms.PictureBox
    Friend WithEvents ImagePanel As System.Windows.Forms.Panel
    Friend WithEvents ProductImage17 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage18 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage19 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage20 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage21 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage22 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage23 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage24 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductImage25 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_상품군 As System.Windows.Forms.PictureBox

End Class
End Namespace

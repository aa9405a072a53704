Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents ShopPictureBox0 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents ShopPanel As System.Windows.Forms.Panel
End Class
End Namespace

Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents mainPicture As System.Windows.Forms.PictureBox
    Friend WithEvents picture02 As System.Windows.Forms.PictureBox
    Friend WithEvents picture03 As System.Windows.Forms.PictureBox
    Friend WithEvents picture04 As System.Windows.Forms.PictureBox
    Friend WithEvents picture05 As System.Windows.Forms.PictureBox
    Friend WithEvents picture06 As System.Windows.Forms.PictureBox
    Friend WithEvents panel01 As System.Windows.Forms.Panel
    Friend WithEvents picture07 As System.Windows.Forms.PictureBox
    Friend WithEvents picture08 As System.Windows.Forms.PictureBox
    Friend WithEvents picture09 As System.Windows.Forms.PictureBox
    Friend WithEvents picture10 As System.Windows.Forms.PictureBox
    Friend WithEvents picture11 As System.Windows.Forms.PictureBox
    Friend WithEvents picture12 As System.Windows.Forms.PictureBox
    Friend WithEvents picture13 As System.Windows.Forms.PictureBox
    Friend WithEvents picture14 As System.Windows.Forms.PictureBox
    Friend WithEvents picture15 As System.Windows.Forms.PictureBox
    Friend WithEvents picture16 As System.Windows.Forms.PictureBox
    Friend WithEvents picture17 As System.Windows.Forms.PictureBox
    Friend WithEvents picture18 As System.Windows.Forms.PictureBox
    Friend WithEvents picture19 As System.Windows.Forms.PictureBox
    Friend WithEvents picture20 As System.Windows.Forms.PictureBox
    Friend WithEvents picture21 As System.Windows.Forms.PictureBox
    Friend WithEvents panel02 As System.Windows.Forms.Panel
    Friend WithEvents picture22 As System.Windows.Forms.PictureBox
    Friend WithEvents picture23 As System.Windows.Forms.PictureBox
    Friend WithEvents picture24 As System.Windows.Forms.PictureBox
    Friend WithEvents picture25 As System.Windows.Forms.PictureBox
    Friend WithEvents picture26 As System.Windows.Forms.PictureBox
    Friend WithEvents picture27 As System.Windows.Forms.PictureBox
    Friend WithEvents picture28 As System.Windows.Forms.PictureBox
    Friend WithEvents picture29 As System.Windows.Forms.PictureBox

End Class
End Namespace

Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents ImageSlot01 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot02 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot03 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot04 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot05 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot06 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot07 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot08 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot09 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelSlot10 As System.Windows.Forms.Panel
    Friend WithEvents ImageSlot11 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot12 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot13 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot14 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot15 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot16 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot17 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot18 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot19 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot20 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot21 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot22 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot23 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot24 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot25 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot26 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelSlot27 As System.Windows.Forms.Panel
    Friend WithEvents ImageSlot28 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot29 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot30 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot31 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot32 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot33 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot34 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot35 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot36 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot37 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot38 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSlot39 As System.Windows.Forms.PictureBox
End Class
End Namespace

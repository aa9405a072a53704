Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents ConsonantQMoButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantAMoButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantDaMoButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantGaMoButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantSearchPanel As System.Windows.Forms.Panel
    Friend WithEvents ConsonantHaButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantBButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantSaButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantKaButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantRaButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantTaButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantMaButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantJaButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantNaButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantPaButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantBaButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantChaButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantQButton As System.Windows.Forms.PictureBox
    Friend WithEvents ConsonantAButton As System.Windows.Forms.PictureBox
End Class
End Namespace

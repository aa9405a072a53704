Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents ProductImage As System.Windows.Forms.PictureBox
    Friend WithEvents LogoImage As System.Windows.Forms.PictureBox
    Friend WithEvents MapImage As System.Windows.Forms.PictureBox
    Friend WithEvents CartImage As System.Windows.Forms.PictureBox
    Friend WithEvents SearchCartImage As System.Windows.Forms.PictureBox
    Friend WithEvents SaveImage As System.Windows.Forms.PictureBox
    Friend WithEvents PrintImage As System.Windows.Forms.PictureBox
    Friend WithEvents SearchImage As System.Windows.Forms.PictureBox
    Friend WithEvents CloseImage As System.Windows.Forms.PictureBox
    Friend WithEvents BackImage As System.Windows.Forms.PictureBox
    Friend WithEvents NextImage As System.Windows.Forms.PictureBox
    Friend WithEvents ClearImage As System.Windows.Forms.PictureBox
    Friend WithEvents OrderImage As System.Windows.Forms.PictureBox
    Friend WithEvents PaymentImage As System.Windows.Forms.PictureBox
    Friend WithEvents CustomerImage As System.Windows.Forms.PictureBox
    Friend WithEvents RefreshImage As System.Windows.Forms.PictureBox
    Friend WithEvents AddImage As System.Windows.Forms.PictureBox
    Friend WithEvents DeleteImage As System.Windows.Forms.PictureBox
    Friend WithEvents EditImage As System.Windows.Forms.PictureBox
    Friend WithEvents ZoomInImage As System.Windows.Forms.PictureBox
    Friend WithEvents ZoomOutImage As System.Windows.Forms.PictureBox
    Friend WithEvents HomeImage As System.Windows.Forms.PictureBox
    Friend WithEvents HelpImage As System.Windows.Forms.PictureBox
    Friend WithEvents ExitImage As System.Windows.Forms.PictureBox
    Friend WithEvents SettingsImage As System.Windows.Forms.PictureBox
    Friend WithEvents ReportImage As System.Windows.Forms.PictureBox
    Friend WithEvents MapLegendImage As System.Windows.Forms.PictureBox
    Friend WithEvents ScanImage As System.Windows.Forms.PictureBox
    Friend WithEvents PrintPreviewImage As System.Windows.Forms.PictureBox
    Friend WithEvents MapOverlayImage As System.Windows.Forms.PictureBox
    Friend WithEvents MapCompassImage As System.Windows.Forms.PictureBox
    Friend WithEvents MapLogoImage As System.Windows.Forms.PictureBox
End Class
End Namespace

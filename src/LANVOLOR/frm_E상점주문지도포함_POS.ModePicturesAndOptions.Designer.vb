Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents showMapCheck As System.Windows.Forms.CheckBox

    Friend WithEvents mapOptionCheck As System.Windows.Forms.CheckBox

    Friend WithEvents storeOptionCheck As System.Windows.Forms.CheckBox

    Friend WithEvents headerPanel As System.Windows.Forms.Panel

    Friend WithEvents footerPanel2 As System.Windows.Forms.Panel

    Friend WithEvents titleLabel6 As System.Windows.Forms.Label

    Friend WithEvents subtitleLabel As System.Windows.Forms.Label

    Friend WithEvents statusLabel6 As System.Windows.Forms.Label

    Friend WithEvents totalLabel9 As System.Windows.Forms.Label

    Friend WithEvents mapGroupBox As System.Windows.Forms.GroupBox

    Friend WithEvents includeMapCheck As System.Windows.Forms.CheckBox

    Friend WithEvents showPricesCheck As System.Windows.Forms.CheckBox

    Friend WithEvents showTaxCheck As System.Windows.Forms.CheckBox

    Friend WithEvents showDiscountCheck As System.Windows.Forms.CheckBox

    Friend WithEvents showMarginCheck As System.Windows.Forms.CheckBox

    Friend WithEvents showStockCheck As System.Windows.Forms.CheckBox

    Friend WithEvents showNotesCheck As System.Windows.Forms.CheckBox

    Friend WithEvents qrCodePicture As System.Windows.Forms.PictureBox

    Friend WithEvents modeOnePicture As System.Windows.Forms.PictureBox

    Friend WithEvents searchButtonPicture As System.Windows.Forms.PictureBox

    Friend WithEvents clearButtonPicture As System.Windows.Forms.PictureBox

    Friend WithEvents saveButtonPicture As System.Windows.Forms.PictureBox

    Friend WithEvents closeButtonPicture As System.Windows.Forms.PictureBox

    Friend WithEvents mapPanel4 As System.Windows.Forms.Panel

    Friend WithEvents contentPanel5 As System.Windows.Forms.Panel

End Class
End Namespace

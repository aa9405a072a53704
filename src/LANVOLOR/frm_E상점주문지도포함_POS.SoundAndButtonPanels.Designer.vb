Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents soundPanel As System.Windows.Forms.Panel
    Friend WithEvents sidePanel As System.Windows.Forms.Panel
    Friend WithEvents contentPanel2 As System.Windows.Forms.Panel
    Friend WithEvents toolPanel2 As System.Windows.Forms.Panel
    Friend WithEvents statusPanel As System.Windows.Forms.Panel
    Friend WithEvents buttonPanel2 As System.Windows.Forms.Panel
    Friend WithEvents logoBox As System.Windows.Forms.PictureBox
    Friend WithEvents mapBox As System.Windows.Forms.PictureBox
    Friend WithEvents productBox As System.Windows.Forms.PictureBox
    Friend WithEvents cartBox As System.Windows.Forms.PictureBox
    Friend WithEvents checkoutBox As System.Windows.Forms.PictureBox
    Friend WithEvents printBox As System.Windows.Forms.PictureBox
    Friend WithEvents searchBox As System.Windows.Forms.PictureBox
    Friend WithEvents confirmBox As System.Windows.Forms.PictureBox
    Friend WithEvents zoomBox As System.Windows.Forms.PictureBox
    Friend WithEvents scanBox As System.Windows.Forms.PictureBox
    Friend WithEvents refreshBox As System.Windows.Forms.PictureBox
    Friend WithEvents helpBox As System.Windows.Forms.PictureBox
    Friend WithEvents saveBox As System.Windows.Forms.PictureBox
    Friend WithEvents prevBox As System.Windows.Forms.PictureBox
    Friend WithEvents nextBox As System.Windows.Forms.PictureBox
    Friend WithEvents backBox As System.Windows.Forms.PictureBox
    Friend WithEvents exitBox As System.Windows.Forms.PictureBox
    Friend WithEvents printPreviewBox As System.Windows.Forms.PictureBox
    Friend WithEvents totalBox As System.Windows.Forms.PictureBox
    Friend WithEvents discountBox As System.Windows.Forms.PictureBox
    Friend WithEvents taxBox As System.Windows.Forms.PictureBox
    Friend WithEvents subtotalBox As System.Windows.Forms.PictureBox
    Friend WithEvents paymentBox As System.Windows.Forms.PictureBox
    Friend WithEvents receiptBox As System.Windows.Forms.PictureBox
    Friend WithEvents customerBox As System.Windows.Forms.PictureBox
    Friend WithEvents itemBox As System.Windows.Forms.PictureBox
    Friend WithEvents quantityBox As System.Windows.Forms.PictureBox
    Friend WithEvents priceBox As System.Windows.Forms.PictureBox
    Friend WithEvents memberBox As System.Windows.Forms.PictureBox
    Friend WithEvents historyBox As System.Windows.Forms.PictureBox
End Class
End Namespace

Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents actionButton17 As System.Windows.Forms.Button
    Friend WithEvents actionButton16 As System.Windows.Forms.Button
    Friend WithEvents actionButton22 As System.Windows.Forms.Button
    Friend WithEvents actionButton32 As System.Windows.Forms.Button
    Friend WithEvents actionButton4 As System.Windows.Forms.Button
    Friend WithEvents actionButton5 As System.Windows.Forms.Button
    Friend WithEvents actionButton6 As System.Windows.Forms.Button
    Friend WithEvents actionButton7 As System.Windows.Forms.Button
    Friend WithEvents actionButton8 As System.Windows.Forms.Button
    Friend WithEvents actionButton9 As System.Windows.Forms.Button
    Friend WithEvents actionButton10 As System.Windows.Forms.Button
    Friend WithEvents actionButton11 As System.Windows.Forms.Button
    Friend WithEvents actionButton12 As System.Windows.Forms.Button
    Friend WithEvents actionButton13 As System.Windows.Forms.Button
    Friend WithEvents actionButton14 As System.Windows.Forms.Button
    Friend WithEvents actionButton15 As System.Windows.Forms.Button
    Friend WithEvents actionButton162 As System.Windows.Forms.Button
End Class
End Namespace

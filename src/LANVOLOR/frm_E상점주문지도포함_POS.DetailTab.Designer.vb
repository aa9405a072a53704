Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents orderTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents scalePort As System.IO.Ports.SerialPort
    Friend WithEvents printMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents totalLabel3 As TLabel
    Friend WithEvents stampPicture As System.Windows.Forms.PictureBox
    Friend WithEvents signaturePicture As System.Windows.Forms.PictureBox
    Friend WithEvents detailTab As System.Windows.Forms.TabPage
    Friend WithEvents buttonPanel As System.Windows.Forms.Panel
    Friend WithEvents cancelButton As System.Windows.Forms.Button
    Friend WithEvents addButton As System.Windows.Forms.Button
    Friend WithEvents deleteButton As System.Windows.Forms.Button
    Friend WithEvents editButton As System.Windows.Forms.Button
    Friend WithEvents returnButton As System.Windows.Forms.Button
    Friend WithEvents exportButton As System.Windows.Forms.Button

End Class
End Namespace

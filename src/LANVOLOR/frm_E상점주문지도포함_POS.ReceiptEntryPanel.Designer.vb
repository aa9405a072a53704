Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents mainButton As System.Windows.Forms.Button
    Friend WithEvents 주문식별코드등록ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents secondMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 변경ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Btn_발행_HpY As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents 대기발생ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 접수입력_Trx As System.Windows.Forms.Button
    Friend WithEvents 해제_Rel As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents 임시저장_Tmp As System.Windows.Forms.Button
    Friend WithEvents DirectorySearcher1 As System.DirectoryServices.DirectorySearcher
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents BtnGiftPrint As System.Windows.Forms.Button
    Friend WithEvents NumberInput1 As NumberInputControl.NumberInput
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents actionButton0 As System.Windows.Forms.Button
End Class
End Namespace

Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents PrimaryButton As System.Windows.Forms.Button
    Friend WithEvents ThirdButton2 As System.Windows.Forms.Button
    Friend WithEvents FourthButton As System.Windows.Forms.Button
    Friend WithEvents FifthButton As System.Windows.Forms.Button
    Friend WithEvents SixthButton2 As System.Windows.Forms.Button
    Friend WithEvents SeventhButton2 As System.Windows.Forms.Button
    Friend WithEvents EighthButton2 As System.Windows.Forms.Button
    Friend WithEvents NinthButton As System.Windows.Forms.Button
    Friend WithEvents TenthButton2 As System.Windows.Forms.Button
    Friend WithEvents StatusLabel7 As System.Windows.Forms.Label
    Friend WithEvents PollTimer As System.Windows.Forms.Timer
    Friend WithEvents FirstTextColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SecondTextColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ThirdTextColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FourthTextColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FifthTextColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SixthTextColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SeventhTextColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EighthTextColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NinthTextColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
End Namespace

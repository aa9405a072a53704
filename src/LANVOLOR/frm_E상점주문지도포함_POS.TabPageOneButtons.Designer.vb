Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents MainContentPanel As System.Windows.Forms.Panel
    Friend WithEvents ButtonOne As System.Windows.Forms.Button
    Friend WithEvents ButtonTwo As System.Windows.Forms.Button
    Friend WithEvents ButtonThree As System.Windows.Forms.Button
    Friend WithEvents ButtonFour As System.Windows.Forms.Button
    Friend WithEvents ButtonFive As System.Windows.Forms.Button
    Friend WithEvents ButtonSix As System.Windows.Forms.Button
    Friend WithEvents ButtonSeven As System.Windows.Forms.Button
    Friend WithEvents ButtonEight As System.Windows.Forms.Button
    Friend WithEvents ButtonNine As System.Windows.Forms.Button
    Friend WithEvents ButtonTen As System.Windows.Forms.Button
    Friend WithEvents ButtonEleven As System.Windows.Forms.Button
    Friend WithEvents ButtonTwelve As System.Windows.Forms.Button
    Friend WithEvents ButtonThirteen As System.Windows.Forms.Button
    Friend WithEvents ButtonFourteen As System.Windows.Forms.Button
    Friend WithEvents ButtonFifteen As System.Windows.Forms.Button
    Friend WithEvents ButtonSixteen As System.Windows.Forms.Button
    Friend WithEvents LabelOne As System.Windows.Forms.Label
    Friend WithEvents CheckBoxOne As System.Windows.Forms.CheckBox
    Friend WithEvents LabelTwo As System.Windows.Forms.Label
    Friend WithEvents LabelThree As System.Windows.Forms.Label
    Friend WithEvents ButtonSeventeen As System.Windows.Forms.Button
    Friend WithEvents ButtonEighteen As System.Windows.Forms.Button
    Friend WithEvents LabelFour As System.Windows.Forms.Label
    Friend WithEvents ButtonNineteen As System.Windows.Forms.Button
    Friend WithEvents TabPageOne As System.Windows.Forms.TabPage
    Friend WithEvents ButtonTwenty As System.Windows.Forms.Button
    Friend WithEvents PictureBoxOne As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItemOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridOne As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonTwentyOne As System.Windows.Forms.Button
End Class
End Namespace

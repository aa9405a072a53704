Namespace LANVOLOR

Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each WithEvents field moves its Handles-clause handlers to whatever control it is assigned,
    ''' so setting one to Nothing detaches them. Renaming a field breaks every Handles clause that
    ''' names it.
    ''' </summary>
    Friend WithEvents SelectionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FirstRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SecondRadioButton As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' This field is typed as TextBoxHint, not TextBox, so any Handles clause or caller using
    ''' members only TextBoxHint has would stop compiling if the type changed.
    ''' </summary>
    Friend WithEvents HintTextBox As TextBoxHint
    Friend WithEvents ConfirmButton5 As System.Windows.Forms.Button
    Friend WithEvents FirstPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents SecondPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ThirdPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents FourthPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents FifthPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ThirdRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ExtraTabPage As System.Windows.Forms.TabPage
    Friend WithEvents MousePanel As System.Windows.Forms.Panel
    Friend WithEvents SecondPanel As System.Windows.Forms.Panel
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    Friend WithEvents FirstButton As System.Windows.Forms.Button
    Friend WithEvents SecondButton As System.Windows.Forms.Button
    Friend WithEvents ThirdButton As System.Windows.Forms.Button
    Friend WithEvents FirstPanel As System.Windows.Forms.Panel
    Friend WithEvents ThirdPanel As System.Windows.Forms.Panel
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents SixthButton As System.Windows.Forms.Button
    Friend WithEvents SeventhButton As System.Windows.Forms.Button
    Friend WithEvents EighthButton As System.Windows.Forms.Button
    Friend WithEvents TenthButton As System.Windows.Forms.Button
End Class
End Namespace

Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents OptionOneRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OptionTwoRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OptionThreeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents OptionFourRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OptionFiveRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ItemGrid2 As System.Windows.Forms.DataGridView
    Friend WithEvents DetailGrid As System.Windows.Forms.DataGridView
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents FirstTabPage As System.Windows.Forms.TabPage
    Friend WithEvents TitleLabel3 As System.Windows.Forms.Label
    Friend WithEvents OrderGrid4 As System.Windows.Forms.DataGridView
    Friend WithEvents SecondTabPage As System.Windows.Forms.TabPage
    Friend WithEvents StatusLabel5 As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents TotalLabel4 As System.Windows.Forms.Label
    Friend WithEvents ConfirmButton2 As System.Windows.Forms.Button
    Friend WithEvents ProductComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ContentPanel3 As System.Windows.Forms.Panel
    Friend WithEvents SubTabs As System.Windows.Forms.TabControl
    Friend WithEvents ThirdTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FourthTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents InputTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents PreviewBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents RefreshTimer3 As System.Windows.Forms.Timer
    Friend WithEvents AutoSaveTimer As System.Windows.Forms.Timer
    Friend WithEvents ClockTimer As System.Windows.Forms.Timer
End Class
End Namespace

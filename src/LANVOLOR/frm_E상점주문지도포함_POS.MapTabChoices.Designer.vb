Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents ChoiceRadio1 As System.Windows.Forms.RadioButton
    Friend WithEvents ChoiceRadio2 As System.Windows.Forms.RadioButton
    Friend WithEvents ChoiceRadio3 As System.Windows.Forms.RadioButton
    Friend WithEvents ChoiceRadio4 As System.Windows.Forms.RadioButton
    Friend WithEvents ChoiceRadio5 As System.Windows.Forms.RadioButton
    Friend WithEvents ChoiceRadio6 As System.Windows.Forms.RadioButton
    Friend WithEvents ChoiceRadio7 As System.Windows.Forms.RadioButton
    Friend WithEvents ChoiceRadio8 As System.Windows.Forms.RadioButton
    Friend WithEvents InfoLabel1 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel2 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel3 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel4 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel5 As System.Windows.Forms.Label
    Friend WithEvents OptionCheck1 As System.Windows.Forms.CheckBox
    Friend WithEvents InfoLabel6 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel7 As System.Windows.Forms.Label
    Friend WithEvents CompactLayoutButton As System.Windows.Forms.Button
    Friend WithEvents InfoLabel8 As System.Windows.Forms.Label
    Friend WithEvents OptionCheck2 As System.Windows.Forms.CheckBox
    Friend WithEvents OptionCheck3 As System.Windows.Forms.CheckBox
    Friend WithEvents InfoLabel9 As System.Windows.Forms.Label
    Friend WithEvents ShopMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapTabPage As System.Windows.Forms.TabPage
    Friend WithEvents InfoLabel10 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel11 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel12 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel13 As System.Windows.Forms.Label
    Friend WithEvents IntegratedManagerButton As System.Windows.Forms.Button
    Friend WithEvents RefreshInfoButton As System.Windows.Forms.Button
End Class
End Namespace

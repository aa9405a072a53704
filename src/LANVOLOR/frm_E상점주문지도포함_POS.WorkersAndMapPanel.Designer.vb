Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents mapIncludeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents printOrderCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents confirmButton As System.Windows.Forms.Button
    Friend WithEvents mapPanel As System.Windows.Forms.Panel
    Friend WithEvents orderLabel As TLabel
    Friend WithEvents titleLabel2 As System.Windows.Forms.Label
    Friend WithEvents mapLabel As TLabel
    Friend WithEvents totalLabel2 As System.Windows.Forms.Label
    Friend WithEvents listPanel As System.Windows.Forms.Panel
    Friend WithEvents quantityInput As NumberInputControl.NumberInput
    Friend WithEvents autoRefreshCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents itemDetailButton As System.Windows.Forms.Button
    Friend WithEvents mapTimer As System.Windows.Forms.Timer
    Friend WithEvents countLabel As System.Windows.Forms.Label
    Friend WithEvents cancelButton2 As System.Windows.Forms.Button
    Friend WithEvents animationTimer As System.Windows.Forms.Timer
    Friend WithEvents showAllCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents toolPanel As System.Windows.Forms.Panel
    Friend WithEvents fileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents exitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents orderGrid2 As System.Windows.Forms.DataGridView
    Friend WithEvents loadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents saveWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents exportWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents printWorker As System.ComponentModel.BackgroundWorker
End Class
End Namespace

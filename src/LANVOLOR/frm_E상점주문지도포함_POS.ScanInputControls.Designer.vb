Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of this class bind to these fields. Assigning
    ''' a new instance moves those handlers onto it, and setting a field to Nothing detaches them.
    ''' </summary>
    Friend WithEvents quantityColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents itemPanel As Panel
    Friend WithEvents scanInput As InputTel
    Friend WithEvents totalLabel12 As Label
    Friend WithEvents taxCheckBox As CheckBox
    ''' <summary>
    ''' A ColorDialog is a component, not a control, so it never sits in a Controls collection and
    ''' only appears when ShowDialog is called.
    ''' </summary>
    Friend WithEvents colorPicker As ColorDialog
    Friend WithEvents stockColumn As DataGridViewTextBoxColumn
    Friend WithEvents amountColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents footerLabel As TLabel
    Friend WithEvents mapPanel3 As Panel
    Friend WithEvents mapLabel2 As Label
    Friend WithEvents searchButton2 As Button
    Friend WithEvents saveMenuItem As ToolStripMenuItem
    Friend WithEvents printMenuItem2 As ToolStripMenuItem
    Friend WithEvents clockLabel As Label
    Friend WithEvents cancelButton3 As Button
    Friend WithEvents canvasPanel As Panel
    Friend WithEvents customerLabel3 As Label
    Friend WithEvents dateLabel6 As Label
    Friend WithEvents payButton As Button
    Friend WithEvents returnButton3 As Button
    Friend WithEvents codeTextBox As TextBox
    Friend WithEvents quantityTextBox As TextBox
    Friend WithEvents buttonPanel7 As Panel
    Friend WithEvents confirmButton4 As Button
    Friend WithEvents paymentGroupBox As GroupBox
    Friend WithEvents discountCheckBox As CheckBox

End Class
End Namespace

Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents primaryButton2 As System.Windows.Forms.Button
    Friend WithEvents secondaryButton2 As System.Windows.Forms.Button
    Friend WithEvents addItemButton2 As System.Windows.Forms.Button
    Friend WithEvents removeItemButton As System.Windows.Forms.Button
    Friend WithEvents saveButton11 As System.Windows.Forms.Button
    Friend WithEvents printButton6 As System.Windows.Forms.Button
    Friend WithEvents clearButton5 As System.Windows.Forms.Button
    Friend WithEvents confirmButton6 As System.Windows.Forms.Button
    Friend WithEvents returnButton2 As System.Windows.Forms.Button
    Friend WithEvents discountButton As System.Windows.Forms.Button
    Friend WithEvents buttonPanel5 As System.Windows.Forms.Panel
    Friend WithEvents resetButton As System.Windows.Forms.Button
    Friend WithEvents searchButton6 As System.Windows.Forms.Button
    Friend WithEvents totalLabel5 As System.Windows.Forms.Label
    Friend WithEvents productNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nextButton As System.Windows.Forms.Button
    Friend WithEvents previousButton As System.Windows.Forms.Button
    Friend WithEvents customerButton As System.Windows.Forms.Button
    Friend WithEvents groupBox As System.Windows.Forms.GroupBox

End Class
End Namespace

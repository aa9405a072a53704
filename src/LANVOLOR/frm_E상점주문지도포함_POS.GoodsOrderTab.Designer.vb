Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents btn_backtop As System.Windows.Forms.Button
    Friend WithEvents maskstockdate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents maskstocknum As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lbl_stockstoreCheck As System.Windows.Forms.Label
    Friend WithEvents cb_outstoreGoods1 As System.Windows.Forms.ComboBox
    Friend WithEvents dg_tableOutOrderList As System.Windows.Forms.DataGridView
    Friend WithEvents dg_rOrderList As System.Windows.Forms.DataGridView
    Friend WithEvents timer_ordernumDate As System.Windows.Forms.Timer
    Friend WithEvents btn_orderConfirm As System.Windows.Forms.Button
    Friend WithEvents btn_deleteorder As System.Windows.Forms.Button
    Friend WithEvents cb_unitSelect As System.Windows.Forms.ComboBox
    Friend WithEvents btn_addorder As System.Windows.Forms.Button
    Friend WithEvents btn_ordercancell As System.Windows.Forms.Button
    Friend WithEvents dg_orderInputGoods As System.Windows.Forms.DataGridView
    Friend WithEvents txtn_orderNum As TextBoxHint
    Friend WithEvents TabControl_allorder As System.Windows.Forms.TabControl
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_bacno As System.Windows.Forms.Label
    Friend WithEvents lbl_change As System.Windows.Forms.Label
    Friend WithEvents lbl_date As System.Windows.Forms.Label
    Friend WithEvents btn_neworder As System.Windows.Forms.Button
    Friend WithEvents btn_hold As System.Windows.Forms.Button
    Friend WithEvents btn_discount As System.Windows.Forms.Button
    Friend WithEvents btn_exit As System.Windows.Forms.Button
End Class
End Namespace

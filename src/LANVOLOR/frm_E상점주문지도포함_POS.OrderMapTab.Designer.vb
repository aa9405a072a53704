Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgv_Price_c01_BuyProduct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgv_Price_c_BuyProduct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComboBox_sanghoname As System.Windows.Forms.ComboBox
    Friend WithEvents dgv3121 As System.Windows.Forms.DataGridView
    Friend WithEvents Dgv_PoSang As System.Windows.Forms.DataGridView
    Friend WithEvents Dgv_WhiteList As System.Windows.Forms.DataGridView
    Friend WithEvents Dgv_Sub As System.Windows.Forms.DataGridView
    Friend WithEvents Pnl_Right0 As System.Windows.Forms.Panel
    Friend WithEvents ChB_ShowPic As System.Windows.Forms.CheckBox
    Friend WithEvents Pnl_To_IP As System.Windows.Forms.Panel
    Friend WithEvents Chb_AutoCal As System.Windows.Forms.CheckBox
    Friend WithEvents Pnl_TotalLeft2 As System.Windows.Forms.Panel
    Friend WithEvents Chb_Filter1 As System.Windows.Forms.CheckBox
    Friend WithEvents Pnl_Bf_Right_A1 As System.Windows.Forms.Panel
    Friend WithEvents CbInjoinOrder As System.Windows.Forms.CheckBox
    Friend WithEvents pnl_over_zero As System.Windows.Forms.Panel
    Friend WithEvents CbAddrType As System.Windows.Forms.CheckBox
    Friend WithEvents pnl_Only_Check As System.Windows.Forms.Panel
    Friend WithEvents Chb_Filter2 As System.Windows.Forms.CheckBox
    Friend WithEvents Dgv_List As System.Windows.Forms.DataGridView
    Friend WithEvents Mnu_NoOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Payment5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Payment6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Payment7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picPayGbn As System.Windows.Forms.PictureBox
    Friend WithEvents PicDone As System.Windows.Forms.PictureBox
    Friend WithEvents PicFixed As System.Windows.Forms.PictureBox
    Friend WithEvents picPushU As System.Windows.Forms.PictureBox
    Friend WithEvents Pn_OrderMapU As System.Windows.Forms.TabPage
    Friend WithEvents Pnl_Map_52 As System.Windows.Forms.Panel
    Friend WithEvents Chb_ShowLine1 As System.Windows.Forms.CheckBox
End Class
End Namespace

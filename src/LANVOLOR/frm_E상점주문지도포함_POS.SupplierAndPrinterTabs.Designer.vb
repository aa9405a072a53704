Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel117 As System.Windows.Forms.Panel
    Friend WithEvents btnSales_공급처정보 As System.Windows.Forms.Button
    Friend WithEvents lbl입고요청건수 As System.Windows.Forms.Label
    Friend WithEvents Panel115 As System.Windows.Forms.Panel
    Friend WithEvents txt_매출처거래카드 As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btn_매출처Clear As System.Windows.Forms.Button
    Friend WithEvents btn_매출처검색 As System.Windows.Forms.Button
    Friend WithEvents btn_매출처지정 As System.Windows.Forms.Button
    Friend WithEvents lbl_명세서매출처 As System.Windows.Forms.Label
    Friend WithEvents SidePanel2 As System.Windows.Forms.Panel
    Friend WithEvents cmb_명세서매출처 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSales_공급처구분 As System.Windows.Forms.ComboBox
    Friend WithEvents rbtn_소속정산처 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_전체조회 As System.Windows.Forms.RadioButton
    Friend WithEvents TransferRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents chk_상점리스트에서_상점일지확인 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_상점리스트_상점일지확인 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel108 As System.Windows.Forms.Panel
    Friend WithEvents btn_상점리스트_AS전체현황보기 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmb_상점리스트AS매출상태 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_상점리스트AS거래상태 As System.Windows.Forms.ComboBox
    Friend WithEvents rbtn_입고요청없음 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_입고요청있음 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents CloseButton4 As System.Windows.Forms.Button
    Friend WithEvents CategoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RegionComboBox As System.Windows.Forms.ComboBox
End Class
End Namespace

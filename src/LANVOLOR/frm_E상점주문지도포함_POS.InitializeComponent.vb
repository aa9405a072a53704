Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '컨트롤은 이 폼의 다른 조각에 선언된 필드와 아래 선언으로 만들고, 처음 놓일 자리는 실행 중 배치 코드
    '(frm_E_________POS.76.vb 등)가 정하는 부모와 좌표를 따릅니다.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ColumnOne = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RefreshTimer = New Global.My.GuardedTimer(Me.components)
        Me.MenuItemSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainTabPage = New System.Windows.Forms.TabPage()
        Me.ItemsGrid2 = New System.Windows.Forms.DataGridView()
        Me.SaveButton2 = New System.Windows.Forms.Button()
        Me.PrintButton2 = New System.Windows.Forms.Button()
        Me.CloseButton3 = New System.Windows.Forms.Button()
        Me.LogoPicture = New System.Windows.Forms.PictureBox()
        Me.ProductPicture = New System.Windows.Forms.PictureBox()
        Me.BarcodePicture = New System.Windows.Forms.PictureBox()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NoteColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodeColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarkColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubtotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShippingColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WeightColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupplierColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.자동접수 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.지연 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.시간 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrandColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColorColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SizeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LotColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpiryColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CategoryColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReturnColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemCodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemQuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemRemarkColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemDiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemTotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemSeqColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemUnitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemStockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemMemoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mainGroup = New System.Windows.Forms.GroupBox()
        Me.searchGroup = New System.Windows.Forms.GroupBox()
        Me.paymentGroup = New System.Windows.Forms.GroupBox()
        Me.cashRadio = New System.Windows.Forms.RadioButton()
        Me.discountGroup = New System.Windows.Forms.GroupBox()
        Me.percentRadio = New System.Windows.Forms.RadioButton()
        Me.amountRadio = New System.Windows.Forms.RadioButton()
        Me.takeoutGroup = New System.Windows.Forms.GroupBox()
        Me.dineInRadio = New System.Windows.Forms.RadioButton()
        Me.deliveryRadio = New System.Windows.Forms.RadioButton()
        Me.orderTotalLabel = New System.Windows.Forms.Label()
        Me.paidLabel = New System.Windows.Forms.Label()
        Me.customerGroup = New System.Windows.Forms.GroupBox()
        Me.customerNameLabel = New System.Windows.Forms.Label()
        Me.orderTabPage = New System.Windows.Forms.TabPage()
        Me.bottomPanel = New System.Windows.Forms.Panel()
        Me.bundleCallButton = New System.Windows.Forms.Button()
        Me.hideOverlayButton = New System.Windows.Forms.Button()
        Me.itemGrid = New System.Windows.Forms.DataGridView()
        Me.bundleCallGrid = New System.Windows.Forms.DataGridView()
        Me.selectColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.itemExtraColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaveButton7 = New System.Windows.Forms.Button()
        Me.OrderGrid3 = New System.Windows.Forms.DataGridView()
        Me.MainTab = New System.Windows.Forms.TabPage()
        Me.SecondTab = New System.Windows.Forms.TabPage()
        Me.ConfirmButton8 = New System.Windows.Forms.Button()
        Me.NameColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodeColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BarcodeColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaryGrid2 = New System.Windows.Forms.DataGridView()
        Me.DateLabel4 = New System.Windows.Forms.Label()
        Me.CountLabel2 = New System.Windows.Forms.Label()
        Me.HintLabel2 = New System.Windows.Forms.Label()
        Me.ButtonPanel4 = New System.Windows.Forms.Panel()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.CashRadio4 = New System.Windows.Forms.RadioButton()
        Me.CardRadio = New System.Windows.Forms.RadioButton()
        Me.PaymentPanel2 = New System.Windows.Forms.Panel()
        Me.PrintButton7 = New System.Windows.Forms.Button()
        Me.OrderTab = New System.Windows.Forms.TabPage()
        Me.MapTab = New System.Windows.Forms.TabPage()
        Me.CancelButton15 = New System.Windows.Forms.Button()
        Me.SearchButton7 = New System.Windows.Forms.Button()
        Me.MapPanel2 = New System.Windows.Forms.Panel()
        Me.MapPicture = New System.Windows.Forms.PictureBox()
        Me.mapPictureBox = New System.Windows.Forms.PictureBox()
        Me.slipPictureBox = New System.Windows.Forms.PictureBox()
        Me.codeColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nameColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quantityColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unitPriceColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amountColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.discountColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.remarkColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.orderGroupBox = New System.Windows.Forms.GroupBox()
        Me.cashRadioButton = New System.Windows.Forms.RadioButton()
        Me.cardRadioButton = New System.Windows.Forms.RadioButton()
        Me.orderTabControl = New System.Windows.Forms.TabControl()
        Me.customerComboBox2 = New System.Windows.Forms.ComboBox()
        Me.lineNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.barcodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stockColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.priceColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vatColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subtotalColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.summaryPanel4 = New System.Windows.Forms.Panel()
        Me.saveButton6 = New System.Windows.Forms.Button()
        Me.cancelButton4 = New System.Windows.Forms.Button()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.DateLabel2 = New System.Windows.Forms.Label()
        Me.CustomerLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.SaveButton3 = New System.Windows.Forms.Button()
        Me.OrdersGrid = New System.Windows.Forms.DataGridView()
        Me.CategoryBox = New System.Windows.Forms.ComboBox()
        Me.HistoryGrid = New System.Windows.Forms.DataGridView()
        Me.PaymentGrid = New System.Windows.Forms.DataGridView()
        Me.StockGrid = New System.Windows.Forms.DataGridView()
        Me.CartGrid = New System.Windows.Forms.DataGridView()
        Me.ReturnsGrid = New System.Windows.Forms.DataGridView()
        Me.DiscountGrid = New System.Windows.Forms.DataGridView()
        Me.TaxGrid = New System.Windows.Forms.DataGridView()
        Me.RegionBox = New System.Windows.Forms.ComboBox()
        Me.ProductGrid = New LANVOLOR.cls_동이름비교2020()
        Me.MapTab2 = New System.Windows.Forms.TabPage()
        Me.CustomerGrid = New System.Windows.Forms.DataGridView()
        Me.CloseButton2 = New System.Windows.Forms.Button()
        Me.ShippingGrid = New System.Windows.Forms.DataGridView()
        Me.InvoiceGrid = New System.Windows.Forms.DataGridView()
        Me.PriceColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodeColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv_Price_c01_BuyProduct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv_Price_c_BuyProduct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComboBox_sanghoname = New System.Windows.Forms.ComboBox()
        Me.dgv3121 = New System.Windows.Forms.DataGridView()
        Me.Dgv_PoSang = New System.Windows.Forms.DataGridView()
        Me.Dgv_WhiteList = New System.Windows.Forms.DataGridView()
        Me.Dgv_Sub = New System.Windows.Forms.DataGridView()
        Me.Pnl_Right0 = New System.Windows.Forms.Panel()
        Me.ChB_ShowPic = New System.Windows.Forms.CheckBox()
        Me.Pnl_To_IP = New System.Windows.Forms.Panel()
        Me.Chb_AutoCal = New System.Windows.Forms.CheckBox()
        Me.Pnl_TotalLeft2 = New System.Windows.Forms.Panel()
        Me.Chb_Filter1 = New System.Windows.Forms.CheckBox()
        Me.Pnl_Bf_Right_A1 = New System.Windows.Forms.Panel()
        Me.CbInjoinOrder = New System.Windows.Forms.CheckBox()
        Me.pnl_over_zero = New System.Windows.Forms.Panel()
        Me.CbAddrType = New System.Windows.Forms.CheckBox()
        Me.pnl_Only_Check = New System.Windows.Forms.Panel()
        Me.Chb_Filter2 = New System.Windows.Forms.CheckBox()
        Me.Dgv_List = New System.Windows.Forms.DataGridView()
        Me.Mnu_NoOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Payment5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Payment6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Payment7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.picPayGbn = New System.Windows.Forms.PictureBox()
        Me.PicDone = New System.Windows.Forms.PictureBox()
        Me.PicFixed = New System.Windows.Forms.PictureBox()
        Me.picPushU = New System.Windows.Forms.PictureBox()
        Me.Pn_OrderMapU = New System.Windows.Forms.TabPage()
        Me.Pnl_Map_52 = New System.Windows.Forms.Panel()
        Me.Chb_ShowLine1 = New System.Windows.Forms.CheckBox()
        Me.col태그 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetProductColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetImagePictureBox = New System.Windows.Forms.PictureBox()
        Me.GetThumbnailPictureBox = New System.Windows.Forms.PictureBox()
        Me.GetZoomPictureBox = New System.Windows.Forms.PictureBox()
        Me.GetMapPictureBox = New System.Windows.Forms.PictureBox()
        Me.GetMapTab2 = New System.Windows.Forms.TabPage()
        Me.GetPrintPictureBox2 = New System.Windows.Forms.PictureBox()
        Me.RemittanceConfirmButton = New System.Windows.Forms.Button()
        Me.ChargeHistoryButton = New System.Windows.Forms.Button()
        Me.DetailButton = New System.Windows.Forms.Button()
        Me.ChargeDetailOneButton = New System.Windows.Forms.Button()
        Me.ChargeDetailTwoButton = New System.Windows.Forms.Button()
        Me.GetStoreComboBox2 = New System.Windows.Forms.ComboBox()
        Me.GetItemsGrid4 = New System.Windows.Forms.DataGridView()
        Me.GetTotalsGrid = New System.Windows.Forms.DataGridView()
        Me.GetItemsTab = New System.Windows.Forms.TabPage()
        Me.GetSearchPictureBox = New System.Windows.Forms.PictureBox()
        Me.GetCustomerComboBox3 = New System.Windows.Forms.ComboBox()
        Me.GetOrderGrid4 = New System.Windows.Forms.DataGridView()
        Me.GetHistoryGrid = New System.Windows.Forms.DataGridView()
        Me.GetSaveButton = New System.Windows.Forms.Button()
        Me.GetPaymentGrid = New System.Windows.Forms.DataGridView()
        Me.GetDiscountColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetUnitPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetTaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetSubtotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetCodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetNameColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetStockColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetCountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetTotalColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetRemarkColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetUnitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetBarcodeColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetSummaryGrid3 = New System.Windows.Forms.DataGridView()
        Me.GetCancelButton11 = New System.Windows.Forms.Button()
        Me.GetQtyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetAmountColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetIdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel117 = New System.Windows.Forms.Panel()
        Me.btnSales_공급처정보 = New System.Windows.Forms.Button()
        Me.lbl입고요청건수 = New System.Windows.Forms.Label()
        Me.Panel115 = New System.Windows.Forms.Panel()
        Me.txt_매출처거래카드 = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btn_매출처Clear = New System.Windows.Forms.Button()
        Me.btn_매출처검색 = New System.Windows.Forms.Button()
        Me.btn_매출처지정 = New System.Windows.Forms.Button()
        Me.lbl_명세서매출처 = New System.Windows.Forms.Label()
        Me.SidePanel2 = New System.Windows.Forms.Panel()
        Me.cmb_명세서매출처 = New System.Windows.Forms.ComboBox()
        Me.cmbSales_공급처구분 = New System.Windows.Forms.ComboBox()
        Me.rbtn_소속정산처 = New System.Windows.Forms.RadioButton()
        Me.rbtn_전체조회 = New System.Windows.Forms.RadioButton()
        Me.TransferRadioButton = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.chk_상점리스트에서_상점일지확인 = New System.Windows.Forms.CheckBox()
        Me.chk_상점리스트_상점일지확인 = New System.Windows.Forms.CheckBox()
        Me.Panel108 = New System.Windows.Forms.Panel()
        Me.btn_상점리스트_AS전체현황보기 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmb_상점리스트AS매출상태 = New System.Windows.Forms.ComboBox()
        Me.cmb_상점리스트AS거래상태 = New System.Windows.Forms.ComboBox()
        Me.rbtn_입고요청없음 = New System.Windows.Forms.RadioButton()
        Me.rbtn_입고요청있음 = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.NoticeCheckButton = New System.Windows.Forms.Button()
        Me.NoticeRefreshButton = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.CloseButton4 = New System.Windows.Forms.Button()
        Me.CategoryComboBox = New System.Windows.Forms.ComboBox()
        Me.RegionComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.num_M포장수수료율 = New NumberInputControl.NumberInput()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.스피드고다운ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.설정저장ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cb_주문이력이미지사용 = New System.Windows.Forms.CheckBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.grid_매장 = New System.Windows.Forms.DataGridView()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.pic_추가 = New System.Windows.Forms.PictureBox()
        Me.pic_수정 = New System.Windows.Forms.PictureBox()
        Me.pic_삭제 = New System.Windows.Forms.PictureBox()
        Me.grid_Order = New System.Windows.Forms.DataGridView()
        Me.btn_환경설정이미지추가 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn_초기화 = New System.Windows.Forms.Button()
        Me.btn_인상여부다운로드 = New System.Windows.Forms.Button()
        Me.btn_환경설정스킨폴더 = New System.Windows.Forms.Button()
        Me.btn_화면크기적용 = New System.Windows.Forms.Button()
        Me.포스직원주문작성ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grid_Order_폐기 = New System.Windows.Forms.DataGridView()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShopPictureBox0 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox3 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox4 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox5 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox6 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox7 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox8 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox9 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox10 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox11 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox12 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox13 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox14 = New System.Windows.Forms.PictureBox()
        Me.ShopPictureBox15 = New System.Windows.Forms.PictureBox()
        Me.ShopPanel = New System.Windows.Forms.Panel()
        Me.mapIncludeCheckBox = New System.Windows.Forms.CheckBox()
        Me.printOrderCheckBox = New System.Windows.Forms.CheckBox()
        Me.confirmButton = New System.Windows.Forms.Button()
        Me.mapPanel = New System.Windows.Forms.Panel()
        Me.orderLabel = New LANVOLOR.TLabel()
        Me.titleLabel2 = New System.Windows.Forms.Label()
        Me.mapLabel = New LANVOLOR.TLabel()
        Me.totalLabel2 = New System.Windows.Forms.Label()
        Me.listPanel = New System.Windows.Forms.Panel()
        Me.quantityInput = New NumberInputControl.NumberInput()
        Me.autoRefreshCheckBox = New System.Windows.Forms.CheckBox()
        Me.itemDetailButton = New System.Windows.Forms.Button()
        Me.mapTimer = New Global.My.GuardedTimer(Me.components)
        Me.countLabel = New System.Windows.Forms.Label()
        Me.cancelButton2 = New System.Windows.Forms.Button()
        Me.animationTimer = New Global.My.GuardedTimer(Me.components)
        Me.showAllCheckBox = New System.Windows.Forms.CheckBox()
        Me.toolPanel = New System.Windows.Forms.Panel()
        Me.fileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.exitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.orderGrid2 = New System.Windows.Forms.DataGridView()
        Me.loadWorker = New System.ComponentModel.BackgroundWorker()
        Me.saveWorker = New System.ComponentModel.BackgroundWorker()
        Me.exportWorker = New System.ComponentModel.BackgroundWorker()
        Me.printWorker = New System.ComponentModel.BackgroundWorker()
        Me.FooterPanel3 = New System.Windows.Forms.Panel()
        Me.BodyPanel = New System.Windows.Forms.Panel()
        Me.FirstTab = New System.Windows.Forms.TabPage()
        Me.SecondTab2 = New System.Windows.Forms.TabPage()
        Me.FilterGroup = New System.Windows.Forms.GroupBox()
        Me.QuantityInput2 = New NumberInputControl.NumberInput()
        Me.TotalLabel10 = New System.Windows.Forms.Label()
        Me.ItemsGrid6 = New System.Windows.Forms.DataGridView()
        Me.RefreshTimer6 = New Global.My.GuardedTimer(Me.components)
        Me.HoverLabel = New System.Windows.Forms.Label()
        Me.LeftPanel = New System.Windows.Forms.Panel()
        Me.RightPanel = New System.Windows.Forms.Panel()
        Me.ReportTab = New System.Windows.Forms.TabPage()
        Me.ToolbarPanel = New System.Windows.Forms.Panel()
        Me.NoticeLabel = New System.Windows.Forms.Label()
        Me.CartPanel = New System.Windows.Forms.Panel()
        Me.AmountLabel2 = New System.Windows.Forms.Label()
        Me.PaymentPanel = New System.Windows.Forms.Panel()
        Me.SubmitLabel = New System.Windows.Forms.Label()
        Me.TimeLabel = New System.Windows.Forms.Label()
        Me.DiscountPanel = New System.Windows.Forms.Panel()
        Me.TotalsGroup = New System.Windows.Forms.GroupBox()
        Me.ChangeLabel = New System.Windows.Forms.Label()
        Me.ReceiptLabel = New System.Windows.Forms.Label()
        Me.deliveryAreaComboBox = New System.Windows.Forms.ComboBox()
        Me.OptionOneRadio = New System.Windows.Forms.RadioButton()
        Me.OptionTwoRadio = New System.Windows.Forms.RadioButton()
        Me.OptionThreeRadio = New System.Windows.Forms.RadioButton()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.OptionFourRadio = New System.Windows.Forms.RadioButton()
        Me.OptionFiveRadio = New System.Windows.Forms.RadioButton()
        Me.ItemGrid2 = New System.Windows.Forms.DataGridView()
        Me.DetailGrid = New System.Windows.Forms.DataGridView()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.FirstTabPage = New System.Windows.Forms.TabPage()
        Me.TitleLabel3 = New System.Windows.Forms.Label()
        Me.OrderGrid4 = New System.Windows.Forms.DataGridView()
        Me.SecondTabPage = New System.Windows.Forms.TabPage()
        Me.StatusLabel5 = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.TotalLabel4 = New System.Windows.Forms.Label()
        Me.ConfirmButton2 = New System.Windows.Forms.Button()
        Me.ProductComboBox = New System.Windows.Forms.ComboBox()
        Me.ContentPanel3 = New System.Windows.Forms.Panel()
        Me.SubTabs = New System.Windows.Forms.TabControl()
        Me.ThirdTabPage = New System.Windows.Forms.TabPage()
        Me.FourthTabPage = New System.Windows.Forms.TabPage()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.InputTextBox = New System.Windows.Forms.TextBox()
        Me.CodeLabel = New System.Windows.Forms.Label()
        Me.PreviewBrowser = New System.Windows.Forms.WebBrowser()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.RefreshTimer3 = New Global.My.GuardedTimer(Me.components)
        Me.AutoSaveTimer = New Global.My.GuardedTimer(Me.components)
        Me.ClockTimer = New Global.My.GuardedTimer(Me.components)
        Me.quantityColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemPanel = New System.Windows.Forms.Panel()
        Me.scanInput = New LANVOLOR.InputTel()
        Me.totalLabel12 = New System.Windows.Forms.Label()
        Me.taxCheckBox = New System.Windows.Forms.CheckBox()
        Me.colorPicker = New System.Windows.Forms.ColorDialog()
        Me.stockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amountColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.footerLabel = New LANVOLOR.TLabel()
        Me.mapPanel3 = New System.Windows.Forms.Panel()
        Me.mapLabel2 = New System.Windows.Forms.Label()
        Me.searchButton2 = New System.Windows.Forms.Button()
        Me.saveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.printMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.clockLabel = New System.Windows.Forms.Label()
        Me.cancelButton3 = New System.Windows.Forms.Button()
        Me.canvasPanel = New System.Windows.Forms.Panel()
        Me.customerLabel3 = New System.Windows.Forms.Label()
        Me.dateLabel6 = New System.Windows.Forms.Label()
        Me.payButton = New System.Windows.Forms.Button()
        Me.returnButton3 = New System.Windows.Forms.Button()
        Me.codeTextBox = New System.Windows.Forms.TextBox()
        Me.quantityTextBox = New System.Windows.Forms.TextBox()
        Me.buttonPanel7 = New System.Windows.Forms.Panel()
        Me.confirmButton4 = New System.Windows.Forms.Button()
        Me.paymentGroupBox = New System.Windows.Forms.GroupBox()
        Me.discountCheckBox = New System.Windows.Forms.CheckBox()
        Me.Button01 = New System.Windows.Forms.Button()
        Me.Button02 = New System.Windows.Forms.Button()
        Me.Button03 = New System.Windows.Forms.Button()
        Me.Button04 = New System.Windows.Forms.Button()
        Me.Button05 = New System.Windows.Forms.Button()
        Me.Button06 = New System.Windows.Forms.Button()
        Me.Button07 = New System.Windows.Forms.Button()
        Me.Button08 = New System.Windows.Forms.Button()
        Me.Button09 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.TotalColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarkColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptBrowser = New System.Windows.Forms.WebBrowser()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.BarcodePictureBox = New System.Windows.Forms.PictureBox()
        Me.TotalLabel13 = New System.Windows.Forms.Label()
        Me.ProductPanel = New System.Windows.Forms.Panel()
        Me.ScanPictureBox = New System.Windows.Forms.PictureBox()
        Me.SavePictureBox = New System.Windows.Forms.PictureBox()
        Me.PrintPictureBox = New System.Windows.Forms.PictureBox()
        Me.HeaderPictureBox = New System.Windows.Forms.PictureBox()
        Me.FooterPictureBox = New System.Windows.Forms.PictureBox()
        Me.StampPictureBox = New System.Windows.Forms.PictureBox()
        Me.SignaturePictureBox = New System.Windows.Forms.PictureBox()
        Me.QrPictureBox = New System.Windows.Forms.PictureBox()
        Me.NoticePictureBox = New System.Windows.Forms.PictureBox()
        Me.OptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.CashRadio2 = New System.Windows.Forms.RadioButton()
        Me.CardRadio3 = New System.Windows.Forms.RadioButton()
        Me.PrintButton8 = New System.Windows.Forms.Button()
        Me.ReportRadio = New System.Windows.Forms.RadioButton()
        Me.DetailTab2 = New System.Windows.Forms.TabPage()
        Me.SettlementViewButton = New System.Windows.Forms.Button()
        Me.DetailPanel = New System.Windows.Forms.Panel()
        Me.SummaryPanel2 = New System.Windows.Forms.Panel()
        Me.TitleLabel5 = New System.Windows.Forms.Label()
        Me.HeaderPanel5 = New System.Windows.Forms.Panel()
        Me.FooterPanel7 = New System.Windows.Forms.Panel()
        Me.ContentPanel6 = New System.Windows.Forms.Panel()
        Me.StatisticsButton = New System.Windows.Forms.Button()
        Me.OrderGrid5 = New System.Windows.Forms.DataGridView()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.TotalLabel7 = New System.Windows.Forms.Label()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.TaxLabel2 = New System.Windows.Forms.Label()
        Me.SubtotalLabel = New System.Windows.Forms.Label()
        Me.DateLabel3 = New System.Windows.Forms.Label()
        Me.CustomerLabel2 = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.StatusLabel9 = New System.Windows.Forms.Label()
        Me.SaveButton9 = New System.Windows.Forms.Button()
        Me.PrintButton3 = New System.Windows.Forms.Button()
        Me.CancelButton13 = New System.Windows.Forms.Button()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.SearchTextBox2 = New System.Windows.Forms.TextBox()
        Me.AutoSaveTimer2 = New Global.My.GuardedTimer(Me.components)
        Me.ButtonPanel3 = New System.Windows.Forms.Panel()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.ErrorLabel = New System.Windows.Forms.Label()
        Me.SidePanel4 = New System.Windows.Forms.Panel()
        Me.FilterPanel = New System.Windows.Forms.Panel()
        Me.SummaryPanel3 = New System.Windows.Forms.Panel()
        Me.CustomerPhoneBox = New LANVOLOR.InputTel()
        Me.ContactPhoneBox = New LANVOLOR.InputTel()
        Me.FaxPhoneBox = New LANVOLOR.InputTel()
        Me.CodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MemoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarkColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MapBrowser = New System.Windows.Forms.WebBrowser()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.DragPanel = New System.Windows.Forms.Panel()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PaintPanel = New System.Windows.Forms.Panel()
        Me.SummaryPanel = New System.Windows.Forms.Panel()
        Me.AutoSearchCheckBox = New System.Windows.Forms.CheckBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.AddressTextBox = New LANVOLOR.TextBoxHint()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.TelInput = New LANVOLOR.InputTel()
        Me.PhoneInput = New LANVOLOR.InputTel()
        Me.Browser = New System.Windows.Forms.WebBrowser()
        Me.HeaderPanel3 = New System.Windows.Forms.Panel()
        Me.SearchBox2 = New System.Windows.Forms.TextBox()
        Me.FooterPanel4 = New System.Windows.Forms.Panel()
        Me.TotalLabel16 = New System.Windows.Forms.Label()
        Me.BorderPanel = New System.Windows.Forms.Panel()
        Me.ContentPanel4 = New System.Windows.Forms.Panel()
        Me.StatusLabel3 = New System.Windows.Forms.Label()
        Me.DateLabel10 = New System.Windows.Forms.Label()
        Me.TimeLabel2 = New System.Windows.Forms.Label()
        Me.ListPanel2 = New System.Windows.Forms.Panel()
        Me.ItemGrid3 = New System.Windows.Forms.DataGridView()
        Me.ReportBrowser = New System.Windows.Forms.WebBrowser()
        Me.CaptionLabel = New LANVOLOR.TLabel()
        Me.SubtotalLabel2 = New System.Windows.Forms.Label()
        Me.DetailCaption = New LANVOLOR.TLabel()
        Me.SubmitButton = New System.Windows.Forms.Button()
        Me.RowMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RowMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelayMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DelayMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelayMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelayMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelayMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelayMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelayMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelayMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelayMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelayMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CodeColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NoteColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.showMapCheck = New System.Windows.Forms.CheckBox()
        Me.mapOptionCheck = New System.Windows.Forms.CheckBox()
        Me.storeOptionCheck = New System.Windows.Forms.CheckBox()
        Me.headerPanel = New System.Windows.Forms.Panel()
        Me.footerPanel2 = New System.Windows.Forms.Panel()
        Me.titleLabel6 = New System.Windows.Forms.Label()
        Me.subtitleLabel = New System.Windows.Forms.Label()
        Me.statusLabel6 = New System.Windows.Forms.Label()
        Me.totalLabel9 = New System.Windows.Forms.Label()
        Me.mapGroupBox = New System.Windows.Forms.GroupBox()
        Me.includeMapCheck = New System.Windows.Forms.CheckBox()
        Me.showPricesCheck = New System.Windows.Forms.CheckBox()
        Me.showTaxCheck = New System.Windows.Forms.CheckBox()
        Me.showDiscountCheck = New System.Windows.Forms.CheckBox()
        Me.showMarginCheck = New System.Windows.Forms.CheckBox()
        Me.showStockCheck = New System.Windows.Forms.CheckBox()
        Me.showNotesCheck = New System.Windows.Forms.CheckBox()
        Me.qrCodePicture = New System.Windows.Forms.PictureBox()
        Me.modeOnePicture = New System.Windows.Forms.PictureBox()
        Me.searchButtonPicture = New System.Windows.Forms.PictureBox()
        Me.clearButtonPicture = New System.Windows.Forms.PictureBox()
        Me.saveButtonPicture = New System.Windows.Forms.PictureBox()
        Me.closeButtonPicture = New System.Windows.Forms.PictureBox()
        Me.mapPanel4 = New System.Windows.Forms.Panel()
        Me.contentPanel5 = New System.Windows.Forms.Panel()
        Me.dgv주문량 = New System.Windows.Forms.DataGridView()
        Me.dgv주문요약 = New System.Windows.Forms.DataGridView()
        Me.soundPanel = New System.Windows.Forms.Panel()
        Me.sidePanel = New System.Windows.Forms.Panel()
        Me.contentPanel2 = New System.Windows.Forms.Panel()
        Me.toolPanel2 = New System.Windows.Forms.Panel()
        Me.statusPanel = New System.Windows.Forms.Panel()
        Me.buttonPanel2 = New System.Windows.Forms.Panel()
        Me.logoBox = New System.Windows.Forms.PictureBox()
        Me.mapBox = New System.Windows.Forms.PictureBox()
        Me.productBox = New System.Windows.Forms.PictureBox()
        Me.cartBox = New System.Windows.Forms.PictureBox()
        Me.checkoutBox = New System.Windows.Forms.PictureBox()
        Me.printBox = New System.Windows.Forms.PictureBox()
        Me.searchBox = New System.Windows.Forms.PictureBox()
        Me.confirmBox = New System.Windows.Forms.PictureBox()
        Me.zoomBox = New System.Windows.Forms.PictureBox()
        Me.scanBox = New System.Windows.Forms.PictureBox()
        Me.refreshBox = New System.Windows.Forms.PictureBox()
        Me.helpBox = New System.Windows.Forms.PictureBox()
        Me.saveBox = New System.Windows.Forms.PictureBox()
        Me.prevBox = New System.Windows.Forms.PictureBox()
        Me.nextBox = New System.Windows.Forms.PictureBox()
        Me.backBox = New System.Windows.Forms.PictureBox()
        Me.exitBox = New System.Windows.Forms.PictureBox()
        Me.printPreviewBox = New System.Windows.Forms.PictureBox()
        Me.totalBox = New System.Windows.Forms.PictureBox()
        Me.discountBox = New System.Windows.Forms.PictureBox()
        Me.taxBox = New System.Windows.Forms.PictureBox()
        Me.subtotalBox = New System.Windows.Forms.PictureBox()
        Me.paymentBox = New System.Windows.Forms.PictureBox()
        Me.receiptBox = New System.Windows.Forms.PictureBox()
        Me.customerBox = New System.Windows.Forms.PictureBox()
        Me.itemBox = New System.Windows.Forms.PictureBox()
        Me.quantityBox = New System.Windows.Forms.PictureBox()
        Me.priceBox = New System.Windows.Forms.PictureBox()
        Me.memberBox = New System.Windows.Forms.PictureBox()
        Me.historyBox = New System.Windows.Forms.PictureBox()
        Me.ProductImage01 = New System.Windows.Forms.PictureBox()
        Me.ProductImage02 = New System.Windows.Forms.PictureBox()
        Me.ProductImage03 = New System.Windows.Forms.PictureBox()
        Me.ProductImage04 = New System.Windows.Forms.PictureBox()
        Me.ProductImage05 = New System.Windows.Forms.PictureBox()
        Me.ProductImage06 = New System.Windows.Forms.PictureBox()
        Me.ProductImage07 = New System.Windows.Forms.PictureBox()
        Me.ProductImage08 = New System.Windows.Forms.PictureBox()
        Me.ProductImage09 = New System.Windows.Forms.PictureBox()
        Me.ProductImage10 = New System.Windows.Forms.PictureBox()
        Me.ProductImage11 = New System.Windows.Forms.PictureBox()
        Me.ProductImage12 = New System.Windows.Forms.PictureBox()
        Me.ProductImage13 = New System.Windows.Forms.PictureBox()
        Me.ProductImage14 = New System.Windows.Forms.PictureBox()
        Me.ProductImage15 = New System.Windows.Forms.PictureBox()
        Me.ImagePanel = New System.Windows.Forms.Panel()
        Me.ProductImage17 = New System.Windows.Forms.PictureBox()
        Me.ProductImage18 = New System.Windows.Forms.PictureBox()
        Me.ProductImage19 = New System.Windows.Forms.PictureBox()
        Me.ProductImage20 = New System.Windows.Forms.PictureBox()
        Me.ProductImage21 = New System.Windows.Forms.PictureBox()
        Me.ProductImage22 = New System.Windows.Forms.PictureBox()
        Me.ProductImage23 = New System.Windows.Forms.PictureBox()
        Me.ProductImage24 = New System.Windows.Forms.PictureBox()
        Me.ProductImage25 = New System.Windows.Forms.PictureBox()
        Me.Pic_상품군 = New System.Windows.Forms.PictureBox()
        Me.ConsonantQMoButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantAMoButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantDaMoButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantGaMoButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantSearchPanel = New System.Windows.Forms.Panel()
        Me.ConsonantHaButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantBButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantSaButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantKaButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantRaButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantTaButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantMaButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantJaButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantNaButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantPaButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantBaButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantChaButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantQButton = New System.Windows.Forms.PictureBox()
        Me.ConsonantAButton = New System.Windows.Forms.PictureBox()
        Me.lb_lv2_Name = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SummaryGrid = New System.Windows.Forms.DataGridView()
        Me.MaskedTextBox_TEMP = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.P_DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.Timer1 = New Global.My.GuardedTimer(Me.components)
        Me.lb_MainMsg = New System.Windows.Forms.Label()
        Me.가리기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lb_proc = New System.Windows.Forms.Label()
        Me.Label391 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Timer_keyin = New Global.My.GuardedTimer(Me.components)
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.Timer_keyin_Scan = New Global.My.GuardedTimer(Me.components)
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button_Lord_Clear = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmb배달가능지역_지정요금제_BK = New System.Windows.Forms.ComboBox()
        Me.BTN_동이름48 = New System.Windows.Forms.Button()
        Me.BTN_동이름57 = New System.Windows.Forms.Button()
        Me.BTN_동이름36 = New System.Windows.Forms.Button()
        Me.BTN_동이름60 = New System.Windows.Forms.Button()
        Me.BTN_동이름39 = New System.Windows.Forms.Button()
        Me.BTN_동이름27 = New System.Windows.Forms.Button()
        Me.BTN_동이름66 = New System.Windows.Forms.Button()
        Me.BTN_동이름45 = New System.Windows.Forms.Button()
        Me.BTN_동이름54 = New System.Windows.Forms.Button()
        Me.BTN_동이름33 = New System.Windows.Forms.Button()
        Me.BTN_동이름63 = New System.Windows.Forms.Button()
        Me.BTN_동이름42 = New System.Windows.Forms.Button()
        Me.BTN_동이름51 = New System.Windows.Forms.Button()
        Me.BTN_동이름30 = New System.Windows.Forms.Button()
        Me.BTN_동이름47 = New System.Windows.Forms.Button()
        Me.BTN_동이름56 = New System.Windows.Forms.Button()
        Me.GetGridColumn01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetGridColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GetActionButton = New System.Windows.Forms.Button()
        Me.GetOptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.GetMapPanel5 = New System.Windows.Forms.Panel()
        Me.GetMapPictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox132 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.PictureBox232 = New System.Windows.Forms.PictureBox()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.PictureBox27 = New System.Windows.Forms.PictureBox()
        Me.PictureBox28 = New System.Windows.Forms.PictureBox()
        Me.PictureBox29 = New System.Windows.Forms.PictureBox()
        Me.PictureBox30 = New System.Windows.Forms.PictureBox()
        Me.PictureBox31 = New System.Windows.Forms.PictureBox()
        Me.PictureBox322 = New System.Windows.Forms.PictureBox()
        Me.PictureBox33 = New System.Windows.Forms.PictureBox()
        Me.PictureBox34 = New System.Windows.Forms.PictureBox()
        Me.Button0 = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.PictureBox()
        Me.Button4 = New System.Windows.Forms.PictureBox()
        Me.Button5 = New System.Windows.Forms.PictureBox()
        Me.Button7 = New System.Windows.Forms.PictureBox()
        Me.Button8 = New System.Windows.Forms.PictureBox()
        Me.Button9 = New System.Windows.Forms.PictureBox()
        Me.GridTextColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridTextColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnPayorderCf = New System.Windows.Forms.Button()
        Me.BtnPayorderCancel = New System.Windows.Forms.Button()
        Me.Panel_Pay = New System.Windows.Forms.Panel()
        Me.Btn_PMBTN01 = New System.Windows.Forms.Button()
        Me.Btn_PMBTN02 = New System.Windows.Forms.Button()
        Me.Btn_PMBTN03 = New System.Windows.Forms.Button()
        Me.Btn_PMBTN04 = New System.Windows.Forms.Button()
        Me.Btn_PMBTN09 = New System.Windows.Forms.Button()
        Me.Btn_PMBTN05 = New System.Windows.Forms.Button()
        Me.Btn_PMBTN08 = New System.Windows.Forms.Button()
        Me.Btn_PMBTN07 = New System.Windows.Forms.Button()
        Me.Btn_PMBTN06 = New System.Windows.Forms.Button()
        Me.Btn_PMBTN00 = New System.Windows.Forms.Button()
        Me.Btn_PMBTNDT = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnConfirm = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.MainContentPanel = New System.Windows.Forms.Panel()
        Me.ButtonOne = New System.Windows.Forms.Button()
        Me.ButtonTwo = New System.Windows.Forms.Button()
        Me.ButtonThree = New System.Windows.Forms.Button()
        Me.ButtonFour = New System.Windows.Forms.Button()
        Me.ButtonFive = New System.Windows.Forms.Button()
        Me.ButtonSix = New System.Windows.Forms.Button()
        Me.ButtonSeven = New System.Windows.Forms.Button()
        Me.ButtonEight = New System.Windows.Forms.Button()
        Me.ButtonNine = New System.Windows.Forms.Button()
        Me.ButtonTen = New System.Windows.Forms.Button()
        Me.ButtonEleven = New System.Windows.Forms.Button()
        Me.ButtonTwelve = New System.Windows.Forms.Button()
        Me.ButtonThirteen = New System.Windows.Forms.Button()
        Me.ButtonFourteen = New System.Windows.Forms.Button()
        Me.ButtonFifteen = New System.Windows.Forms.Button()
        Me.ButtonSixteen = New System.Windows.Forms.Button()
        Me.LabelOne = New System.Windows.Forms.Label()
        Me.CheckBoxOne = New System.Windows.Forms.CheckBox()
        Me.LabelTwo = New System.Windows.Forms.Label()
        Me.LabelThree = New System.Windows.Forms.Label()
        Me.ButtonSeventeen = New System.Windows.Forms.Button()
        Me.ButtonEighteen = New System.Windows.Forms.Button()
        Me.LabelFour = New System.Windows.Forms.Label()
        Me.ButtonNineteen = New System.Windows.Forms.Button()
        Me.TabPageOne = New System.Windows.Forms.TabPage()
        Me.ButtonTwenty = New System.Windows.Forms.Button()
        Me.PictureBoxOne = New System.Windows.Forms.PictureBox()
        Me.MenuItemOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridOne = New System.Windows.Forms.DataGridView()
        Me.ButtonTwentyOne = New System.Windows.Forms.Button()
        Me.mainButton = New System.Windows.Forms.Button()
        Me.주문식별코드등록ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.secondMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.변경ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Btn_발행_HpY = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.대기발생ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.접수입력_Trx = New System.Windows.Forms.Button()
        Me.해제_Rel = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.임시저장_Tmp = New System.Windows.Forms.Button()
        Me.DirectorySearcher1 = New System.DirectoryServices.DirectorySearcher()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.BtnGiftPrint = New System.Windows.Forms.Button()
        Me.NumberInput1 = New NumberInputControl.NumberInput()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.actionButton0 = New System.Windows.Forms.Button()
        Me.actionButton1 = New System.Windows.Forms.Button()
        Me.actionButton2 = New System.Windows.Forms.Button()
        Me.actionButton3 = New System.Windows.Forms.Button()
        Me.statusLabel2 = New System.Windows.Forms.Label()
        Me.optionCheckBox = New System.Windows.Forms.CheckBox()
        Me.menuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.contentPanel = New System.Windows.Forms.Panel()
        Me.refreshTimer2 = New Global.My.GuardedTimer(Me.components)
        Me.secondaryButton = New System.Windows.Forms.Button()
        Me.gridColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.footerButton = New System.Windows.Forms.Button()
        Me.gridColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.actionButton17 = New System.Windows.Forms.Button()
        Me.actionButton16 = New System.Windows.Forms.Button()
        Me.actionButton22 = New System.Windows.Forms.Button()
        Me.actionButton32 = New System.Windows.Forms.Button()
        Me.actionButton4 = New System.Windows.Forms.Button()
        Me.actionButton5 = New System.Windows.Forms.Button()
        Me.actionButton6 = New System.Windows.Forms.Button()
        Me.actionButton7 = New System.Windows.Forms.Button()
        Me.actionButton8 = New System.Windows.Forms.Button()
        Me.actionButton9 = New System.Windows.Forms.Button()
        Me.actionButton10 = New System.Windows.Forms.Button()
        Me.actionButton11 = New System.Windows.Forms.Button()
        Me.actionButton12 = New System.Windows.Forms.Button()
        Me.actionButton13 = New System.Windows.Forms.Button()
        Me.actionButton14 = New System.Windows.Forms.Button()
        Me.actionButton15 = New System.Windows.Forms.Button()
        Me.actionButton162 = New System.Windows.Forms.Button()
        Me.PrimaryButton = New System.Windows.Forms.Button()
        Me.ThirdButton2 = New System.Windows.Forms.Button()
        Me.FourthButton = New System.Windows.Forms.Button()
        Me.FifthButton = New System.Windows.Forms.Button()
        Me.SixthButton2 = New System.Windows.Forms.Button()
        Me.SeventhButton2 = New System.Windows.Forms.Button()
        Me.EighthButton2 = New System.Windows.Forms.Button()
        Me.NinthButton = New System.Windows.Forms.Button()
        Me.TenthButton2 = New System.Windows.Forms.Button()
        Me.StatusLabel7 = New System.Windows.Forms.Label()
        Me.PollTimer = New Global.My.GuardedTimer(Me.components)
        Me.FirstTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SecondTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ThirdTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FourthTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FifthTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SixthTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SeventhTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EighthTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NinthTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.추가사항전송 = New System.Windows.Forms.Button()
        Me.주문수정추가 = New System.Windows.Forms.Button()
        Me.출력하기버튼 = New System.Windows.Forms.Button()
        Me.취소하기버튼 = New System.Windows.Forms.Button()
        Me.신규주문추가 = New System.Windows.Forms.Button()
        Me.주문수정전송 = New System.Windows.Forms.Button()
        Me.제조주문접수 = New System.Windows.Forms.Button()
        Me.완료주문종료 = New System.Windows.Forms.Button()
        Me.인쇄하기버튼 = New System.Windows.Forms.Button()
        Me.신용카드결제 = New System.Windows.Forms.Button()
        Me.종이영수증출력 = New System.Windows.Forms.Button()
        Me.영수증출력미리보기 = New System.Windows.Forms.Button()
        Me.주문시간보기 = New System.Windows.Forms.Button()
        Me.추가사항기록 = New System.Windows.Forms.Button()
        Me.스캔하기버튼 = New System.Windows.Forms.Button()
        Me.종료하기버튼 = New System.Windows.Forms.Button()
        Me.보류하기버튼 = New System.Windows.Forms.Button()
        Me.초기화버튼 = New System.Windows.Forms.Button()
        Me.aImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.lblLinkBtn = New System.Windows.Forms.Label()
        Me.rtxtComment = New System.Windows.Forms.RichTextBox()
        Me.주문메모전송 = New System.Windows.Forms.Button()
        Me.rtxtTableOrder = New System.Windows.Forms.RichTextBox()
        Me.주문테이블적용 = New System.Windows.Forms.Button()
        Me.txtTableNumber = New System.Windows.Forms.MaskedTextBox()
        Me.txtGuestNumber = New System.Windows.Forms.MaskedTextBox()
        Me.lblGuestNumber = New System.Windows.Forms.Label()
        Me.pnlOrderTable = New System.Windows.Forms.Panel()
        Me.rdo1인 = New System.Windows.Forms.RadioButton()
        Me.ChoiceRadio1 = New System.Windows.Forms.RadioButton()
        Me.ChoiceRadio2 = New System.Windows.Forms.RadioButton()
        Me.ChoiceRadio3 = New System.Windows.Forms.RadioButton()
        Me.ChoiceRadio4 = New System.Windows.Forms.RadioButton()
        Me.ChoiceRadio5 = New System.Windows.Forms.RadioButton()
        Me.ChoiceRadio6 = New System.Windows.Forms.RadioButton()
        Me.ChoiceRadio7 = New System.Windows.Forms.RadioButton()
        Me.ChoiceRadio8 = New System.Windows.Forms.RadioButton()
        Me.InfoLabel1 = New System.Windows.Forms.Label()
        Me.InfoLabel2 = New System.Windows.Forms.Label()
        Me.InfoLabel3 = New System.Windows.Forms.Label()
        Me.InfoLabel4 = New System.Windows.Forms.Label()
        Me.InfoLabel5 = New System.Windows.Forms.Label()
        Me.OptionCheck1 = New System.Windows.Forms.CheckBox()
        Me.InfoLabel6 = New System.Windows.Forms.Label()
        Me.InfoLabel7 = New System.Windows.Forms.Label()
        Me.CompactLayoutButton = New System.Windows.Forms.Button()
        Me.InfoLabel8 = New System.Windows.Forms.Label()
        Me.OptionCheck2 = New System.Windows.Forms.CheckBox()
        Me.OptionCheck3 = New System.Windows.Forms.CheckBox()
        Me.InfoLabel9 = New System.Windows.Forms.Label()
        Me.ShopMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapTabPage = New System.Windows.Forms.TabPage()
        Me.InfoLabel10 = New System.Windows.Forms.Label()
        Me.InfoLabel11 = New System.Windows.Forms.Label()
        Me.InfoLabel12 = New System.Windows.Forms.Label()
        Me.InfoLabel13 = New System.Windows.Forms.Label()
        Me.IntegratedManagerButton = New System.Windows.Forms.Button()
        Me.CouponHistoryButton = New System.Windows.Forms.Button()
        Me.RefreshInfoButton = New System.Windows.Forms.Button()
        Me.btn_backtop = New System.Windows.Forms.Button()
        Me.maskstockdate = New System.Windows.Forms.MaskedTextBox()
        Me.maskstocknum = New System.Windows.Forms.MaskedTextBox()
        Me.lbl_stockstoreCheck = New System.Windows.Forms.Label()
        Me.cb_outstoreGoods1 = New System.Windows.Forms.ComboBox()
        Me.dg_tableOutOrderList = New System.Windows.Forms.DataGridView()
        Me.dg_rOrderList = New System.Windows.Forms.DataGridView()
        Me.timer_ordernumDate = New Global.My.GuardedTimer(Me.components)
        Me.btn_orderConfirm = New System.Windows.Forms.Button()
        Me.btn_deleteorder = New System.Windows.Forms.Button()
        Me.cb_unitSelect = New System.Windows.Forms.ComboBox()
        Me.btn_addorder = New System.Windows.Forms.Button()
        Me.btn_ordercancell = New System.Windows.Forms.Button()
        Me.dg_orderInputGoods = New System.Windows.Forms.DataGridView()
        Me.txtn_orderNum = New LANVOLOR.TextBoxHint()
        Me.TabControl_allorder = New System.Windows.Forms.TabControl()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.lbl_bacno = New System.Windows.Forms.Label()
        Me.lbl_change = New System.Windows.Forms.Label()
        Me.lbl_date = New System.Windows.Forms.Label()
        Me.btn_neworder = New System.Windows.Forms.Button()
        Me.btn_hold = New System.Windows.Forms.Button()
        Me.btn_discount = New System.Windows.Forms.Button()
        Me.btn_exit = New System.Windows.Forms.Button()
        Me.ZipCodeBox = New System.Windows.Forms.MaskedTextBox()
        Me.CardNumberBox = New System.Windows.Forms.MaskedTextBox()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.NoteTextBox = New System.Windows.Forms.TextBox()
        Me.ReferenceTextBox = New System.Windows.Forms.TextBox()
        Me.ReceiptTextBox = New System.Windows.Forms.TextBox()
        Me.StoreComboBox = New System.Windows.Forms.ComboBox()
        Me.ReferenceHint = New LANVOLOR.TextBoxHint()
        Me.NameHint = New LANVOLOR.TextBoxHint()
        Me.PhoneHint = New LANVOLOR.TextBoxHint()
        Me.AddressHint = New LANVOLOR.TextBoxHint()
        Me.MapHostPanel = New System.Windows.Forms.Panel()
        Me.MapCaptionLabel = New System.Windows.Forms.Label()
        Me.OrderGrid = New System.Windows.Forms.DataGridView()
        Me.CustomerNameBox = New System.Windows.Forms.TextBox()
        Me.StatusLabel4 = New System.Windows.Forms.Label()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.PhoneMaskBox = New System.Windows.Forms.MaskedTextBox()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.mainPicture = New System.Windows.Forms.PictureBox()
        Me.picture02 = New System.Windows.Forms.PictureBox()
        Me.picture03 = New System.Windows.Forms.PictureBox()
        Me.picture04 = New System.Windows.Forms.PictureBox()
        Me.picture05 = New System.Windows.Forms.PictureBox()
        Me.picture06 = New System.Windows.Forms.PictureBox()
        Me.panel01 = New System.Windows.Forms.Panel()
        Me.picture07 = New System.Windows.Forms.PictureBox()
        Me.picture08 = New System.Windows.Forms.PictureBox()
        Me.picture09 = New System.Windows.Forms.PictureBox()
        Me.picture10 = New System.Windows.Forms.PictureBox()
        Me.picture11 = New System.Windows.Forms.PictureBox()
        Me.picture12 = New System.Windows.Forms.PictureBox()
        Me.picture13 = New System.Windows.Forms.PictureBox()
        Me.picture14 = New System.Windows.Forms.PictureBox()
        Me.picture15 = New System.Windows.Forms.PictureBox()
        Me.picture16 = New System.Windows.Forms.PictureBox()
        Me.picture17 = New System.Windows.Forms.PictureBox()
        Me.picture18 = New System.Windows.Forms.PictureBox()
        Me.picture19 = New System.Windows.Forms.PictureBox()
        Me.picture20 = New System.Windows.Forms.PictureBox()
        Me.picture21 = New System.Windows.Forms.PictureBox()
        Me.panel02 = New System.Windows.Forms.Panel()
        Me.picture22 = New System.Windows.Forms.PictureBox()
        Me.picture23 = New System.Windows.Forms.PictureBox()
        Me.picture24 = New System.Windows.Forms.PictureBox()
        Me.picture25 = New System.Windows.Forms.PictureBox()
        Me.picture26 = New System.Windows.Forms.PictureBox()
        Me.picture27 = New System.Windows.Forms.PictureBox()
        Me.picture28 = New System.Windows.Forms.PictureBox()
        Me.picture29 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot01 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot02 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot03 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot04 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot05 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot06 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot07 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot08 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot09 = New System.Windows.Forms.PictureBox()
        Me.PanelSlot10 = New System.Windows.Forms.Panel()
        Me.ImageSlot11 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot12 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot13 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot14 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot15 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot16 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot17 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot18 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot19 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot20 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot21 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot22 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot23 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot24 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot25 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot26 = New System.Windows.Forms.PictureBox()
        Me.PanelSlot27 = New System.Windows.Forms.Panel()
        Me.ImageSlot28 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot29 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot30 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot31 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot32 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot33 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot34 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot35 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot36 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot37 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot38 = New System.Windows.Forms.PictureBox()
        Me.ImageSlot39 = New System.Windows.Forms.PictureBox()
        Me.orderTypeCombo = New System.Windows.Forms.ComboBox()
        Me.scalePort = New System.IO.Ports.SerialPort(Me.components)
        Me.printMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.totalLabel3 = New LANVOLOR.TLabel()
        Me.stampPicture = New System.Windows.Forms.PictureBox()
        Me.signaturePicture = New System.Windows.Forms.PictureBox()
        Me.detailTab = New System.Windows.Forms.TabPage()
        Me.buttonPanel = New System.Windows.Forms.Panel()
        Me.cancelButton = New System.Windows.Forms.Button()
        Me.addButton = New System.Windows.Forms.Button()
        Me.deleteButton = New System.Windows.Forms.Button()
        Me.editButton = New System.Windows.Forms.Button()
        Me.returnButton = New System.Windows.Forms.Button()
        Me.exportButton = New System.Windows.Forms.Button()
        Me.ProductImage = New System.Windows.Forms.PictureBox()
        Me.LogoImage = New System.Windows.Forms.PictureBox()
        Me.MapImage = New System.Windows.Forms.PictureBox()
        Me.CartImage = New System.Windows.Forms.PictureBox()
        Me.SearchCartImage = New System.Windows.Forms.PictureBox()
        Me.SaveImage = New System.Windows.Forms.PictureBox()
        Me.PrintImage = New System.Windows.Forms.PictureBox()
        Me.SearchImage = New System.Windows.Forms.PictureBox()
        Me.CloseImage = New System.Windows.Forms.PictureBox()
        Me.BackImage = New System.Windows.Forms.PictureBox()
        Me.NextImage = New System.Windows.Forms.PictureBox()
        Me.ClearImage = New System.Windows.Forms.PictureBox()
        Me.OrderImage = New System.Windows.Forms.PictureBox()
        Me.PaymentImage = New System.Windows.Forms.PictureBox()
        Me.CustomerImage = New System.Windows.Forms.PictureBox()
        Me.RefreshImage = New System.Windows.Forms.PictureBox()
        Me.AddImage = New System.Windows.Forms.PictureBox()
        Me.DeleteImage = New System.Windows.Forms.PictureBox()
        Me.EditImage = New System.Windows.Forms.PictureBox()
        Me.ZoomInImage = New System.Windows.Forms.PictureBox()
        Me.ZoomOutImage = New System.Windows.Forms.PictureBox()
        Me.HomeImage = New System.Windows.Forms.PictureBox()
        Me.HelpImage = New System.Windows.Forms.PictureBox()
        Me.ExitImage = New System.Windows.Forms.PictureBox()
        Me.SettingsImage = New System.Windows.Forms.PictureBox()
        Me.ReportImage = New System.Windows.Forms.PictureBox()
        Me.MapLegendImage = New System.Windows.Forms.PictureBox()
        Me.ScanImage = New System.Windows.Forms.PictureBox()
        Me.PrintPreviewImage = New System.Windows.Forms.PictureBox()
        Me.MapOverlayImage = New System.Windows.Forms.PictureBox()
        Me.MapCompassImage = New System.Windows.Forms.PictureBox()
        Me.MapLogoImage = New System.Windows.Forms.PictureBox()
        Me.RefreshTimer4 = New Global.My.GuardedTimer(Me.components)
        Me.PollTimer2 = New Global.My.GuardedTimer(Me.components)
        Me.StatusTimer = New Global.My.GuardedTimer(Me.components)
        Me.HeaderPanel4 = New System.Windows.Forms.Panel()
        Me.NoticeTextBox = New System.Windows.Forms.RichTextBox()
        Me.ReloadTimer = New Global.My.GuardedTimer(Me.components)
        Me.StatusLabel8 = New System.Windows.Forms.Label()
        Me.IdleTimer = New Global.My.GuardedTimer(Me.components)
        Me.BannerTimer = New Global.My.GuardedTimer(Me.components)
        Me.NoticeRefreshTimer = New Global.My.GuardedTimer(Me.components)
        Me.MarqueeTickTimer = New Global.My.GuardedTimer(Me.components)
        Me.NoticeTimer3 = New Global.My.GuardedTimer(Me.components)
        Me.AmountTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.FooterPanel8 = New System.Windows.Forms.Panel()
        Me.TaxCheckBox4 = New System.Windows.Forms.CheckBox()
        Me.DelayTimer = New Global.My.GuardedTimer(Me.components)
        Me.SummaryPanel6 = New System.Windows.Forms.Panel()
        Me.CancelButton10 = New System.Windows.Forms.Button()
        Me.PreviousButton2 = New System.Windows.Forms.Button()
        Me.ClearButton3 = New System.Windows.Forms.Button()
        Me.ConfirmButton3 = New System.Windows.Forms.Button()
        Me.DiscountButton4 = New System.Windows.Forms.Button()
        Me.RefundButton = New System.Windows.Forms.Button()
        Me.ReturnButton4 = New System.Windows.Forms.Button()
        Me.PayButton2 = New System.Windows.Forms.Button()
        Me.HelpButton1 = New System.Windows.Forms.Button()
        Me.SelectionComboBox = New System.Windows.Forms.ComboBox()
        Me.FirstRadioButton = New System.Windows.Forms.RadioButton()
        Me.SecondRadioButton = New System.Windows.Forms.RadioButton()
        Me.HintTextBox = New LANVOLOR.TextBoxHint()
        Me.ConfirmButton5 = New System.Windows.Forms.Button()
        Me.FirstPictureBox = New System.Windows.Forms.PictureBox()
        Me.SecondPictureBox = New System.Windows.Forms.PictureBox()
        Me.ThirdPictureBox = New System.Windows.Forms.PictureBox()
        Me.FourthPictureBox = New System.Windows.Forms.PictureBox()
        Me.FifthPictureBox = New System.Windows.Forms.PictureBox()
        Me.ThirdRadioButton = New System.Windows.Forms.RadioButton()
        Me.ExtraTabPage = New System.Windows.Forms.TabPage()
        Me.MousePanel = New System.Windows.Forms.Panel()
        Me.SecondPanel = New System.Windows.Forms.Panel()
        Me.SecondLabel = New System.Windows.Forms.Label()
        Me.ThirdLabel = New System.Windows.Forms.Label()
        Me.FirstButton = New System.Windows.Forms.Button()
        Me.SecondButton = New System.Windows.Forms.Button()
        Me.ThirdButton = New System.Windows.Forms.Button()
        Me.FirstPanel = New System.Windows.Forms.Panel()
        Me.ThirdPanel = New System.Windows.Forms.Panel()
        Me.FourthLabel = New System.Windows.Forms.Label()
        Me.FifthLabel = New System.Windows.Forms.Label()
        Me.SixthButton = New System.Windows.Forms.Button()
        Me.SeventhButton = New System.Windows.Forms.Button()
        Me.EighthButton = New System.Windows.Forms.Button()
        Me.TenthButton = New System.Windows.Forms.Button()
        Me.primaryButton2 = New System.Windows.Forms.Button()
        Me.secondaryButton2 = New System.Windows.Forms.Button()
        Me.addItemButton2 = New System.Windows.Forms.Button()
        Me.removeItemButton = New System.Windows.Forms.Button()
        Me.saveButton11 = New System.Windows.Forms.Button()
        Me.printButton6 = New System.Windows.Forms.Button()
        Me.clearButton5 = New System.Windows.Forms.Button()
        Me.confirmButton6 = New System.Windows.Forms.Button()
        Me.returnButton2 = New System.Windows.Forms.Button()
        Me.discountButton = New System.Windows.Forms.Button()
        Me.buttonPanel5 = New System.Windows.Forms.Panel()
        Me.resetButton = New System.Windows.Forms.Button()
        Me.searchButton6 = New System.Windows.Forms.Button()
        Me.totalLabel5 = New System.Windows.Forms.Label()
        Me.productNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSEQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Header1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Header2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CallColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CallColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CallColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CallColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CallColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CallColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nextButton = New System.Windows.Forms.Button()
        Me.previousButton = New System.Windows.Forms.Button()
        Me.customerButton = New System.Windows.Forms.Button()
        Me.groupBox = New System.Windows.Forms.GroupBox()
        Me.AccountDetailGrid = New System.Windows.Forms.DataGridView()
        Me.AddressBox = New System.Windows.Forms.TextBox()
        Me.AddressInputBox = New LANVOLOR.TextBoxHint()
        Me.AddressLabel = New LANVOLOR.TextBoxHint()
        Me.AddressListPanel = New System.Windows.Forms.Panel()
        Me.AddressResultPanel = New System.Windows.Forms.Panel()
        Me.AddressSearchBox = New LANVOLOR.TextBoxHint()
        Me.AddressSearchPanel = New System.Windows.Forms.Panel()
        Me.AmountMaskBox = New System.Windows.Forms.MaskedTextBox()
        Me.AmountTextBox2 = New System.Windows.Forms.MaskedTextBox()
        Me.AutoPrintCheck = New System.Windows.Forms.CheckBox()
        Me.BackButton = New System.Windows.Forms.Button()
        Me.btn_F11_Black = New System.Windows.Forms.Button()
        Me.btn_목적지없이이동 = New System.Windows.Forms.Button()
        Me.BTN_중앙아래 = New System.Windows.Forms.Button()
        Me.btt_Edit = New System.Windows.Forms.Button()
        Me.BundleCallCheckBox = New System.Windows.Forms.CheckBox()
        Me.BundleGrid = New System.Windows.Forms.DataGridView()
        Me.Button102 = New System.Windows.Forms.Button()
        Me.Button110 = New System.Windows.Forms.Button()
        Me.Button111 = New System.Windows.Forms.Button()
        Me.Button132 = New System.Windows.Forms.Button()
        Me.Button142 = New System.Windows.Forms.Button()
        Me.Button152 = New System.Windows.Forms.Button()
        Me.Button162 = New System.Windows.Forms.Button()
        Me.Button172 = New System.Windows.Forms.Button()
        Me.Button182 = New System.Windows.Forms.Button()
        Me.Button192 = New System.Windows.Forms.Button()
        Me.Button242 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.CallListGrid = New System.Windows.Forms.DataGridView()
        Me.CancelButton12 = New System.Windows.Forms.Button()
        Me.CancelButton5 = New System.Windows.Forms.Button()
        Me.CancelButton8 = New System.Windows.Forms.Button()
        Me.CardRadio2 = New System.Windows.Forms.RadioButton()
        Me.CardRadio4 = New System.Windows.Forms.RadioButton()
        Me.CardRadioButton2 = New System.Windows.Forms.RadioButton()
        Me.CashRadio3 = New System.Windows.Forms.RadioButton()
        Me.CashRadioButton2 = New System.Windows.Forms.RadioButton()
        Me.cbo검색_상태 = New System.Windows.Forms.ComboBox()
        Me.ChannelRadioButton = New System.Windows.Forms.RadioButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ChequeRadioButton = New System.Windows.Forms.RadioButton()
        Me.chk_출발지전화번호검색여부 = New System.Windows.Forms.CheckBox()
        Me.chk수동출력사용여부 = New System.Windows.Forms.CheckBox()
        Me.ClearButton6 = New System.Windows.Forms.Button()
        Me.ClockTimer2 = New Global.My.GuardedTimer(Me.components)
        Me.CloseBadgeLabel = New System.Windows.Forms.Label()
        Me.CodeMaskBox = New System.Windows.Forms.MaskedTextBox()
        Me.ConfirmOrderButton = New System.Windows.Forms.Button()
        Me.CopyButton = New System.Windows.Forms.Button()
        Me.CopyDefaultImage = New System.Windows.Forms.PictureBox()
        Me.CopyHoverImage = New System.Windows.Forms.PictureBox()
        Me.CopyPressedImage = New System.Windows.Forms.PictureBox()
        Me.CouponMonthBox = New System.Windows.Forms.TextBox()
        Me.CouponSummaryGrid = New System.Windows.Forms.DataGridView()
        Me.CreditRadio = New System.Windows.Forms.RadioButton()
        Me.CreditRadioButton = New System.Windows.Forms.RadioButton()
        Me.CustomerComboBox = New System.Windows.Forms.ComboBox()
        Me.CustomerComboBox4 = New System.Windows.Forms.ComboBox()
        Me.CustomerPanel = New System.Windows.Forms.Panel()
        Me.DateComboBox = New System.Windows.Forms.ComboBox()
        Me.DateMaskBox = New System.Windows.Forms.MaskedTextBox()
        Me.DateTextBox = New System.Windows.Forms.TextBox()
        Me.dbg_E_Todayact = New System.Windows.Forms.DataGridView()
        Me.DBG_동List = New System.Windows.Forms.DataGridView()
        Me.dbg선택합계 = New System.Windows.Forms.DataGridView()
        Me.DefaultAppButton = New System.Windows.Forms.Button()
        Me.DeliveryFeeBox = New System.Windows.Forms.TextBox()
        Me.DeliveryGrid = New System.Windows.Forms.DataGridView()
        Me.DeliveryOptionsPanel = New System.Windows.Forms.Panel()
        Me.DetailPanel2 = New System.Windows.Forms.Panel()
        Me.dgrdList5 = New System.Windows.Forms.DataGridView()
        Me.Dgv_S출력 = New System.Windows.Forms.DataGridView()
        Me.dgv접수내역 = New System.Windows.Forms.DataGridView()
        Me.DiscountButton2 = New System.Windows.Forms.Button()
        Me.DiscountButton3 = New System.Windows.Forms.Button()
        Me.DispatchGrid = New System.Windows.Forms.DataGridView()
        Me.DistrictInputBox = New LANVOLOR.TextBoxHint()
        Me.DistrictSearchBox = New LANVOLOR.TextBoxHint()
        Me.DriverGrid = New System.Windows.Forms.DataGridView()
        Me.DriverPanel = New System.Windows.Forms.Panel()
        Me.ExtraPrintCheck = New System.Windows.Forms.CheckBox()
        Me.FareInfoLabel = New System.Windows.Forms.Label()
        Me.FeeCalcButton = New System.Windows.Forms.Button()
        Me.FeeListGrid = New System.Windows.Forms.DataGridView()
        Me.FifthButton2 = New System.Windows.Forms.Button()
        Me.FifthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FirstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FixedFarePanel = New System.Windows.Forms.Panel()
        Me.FooterPanel6 = New System.Windows.Forms.Panel()
        Me.FourthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.G_상점_계산내역_차감 = New System.Windows.Forms.DataGridView()
        Me.grdCallList = New System.Windows.Forms.DataGridView()
        Me.grd접수목록 = New System.Windows.Forms.DataGridView()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.grid_new = New System.Windows.Forms.DataGridView()
        Me.GridMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GridView1 = New System.Windows.Forms.DataGridView()
        Me.HeaderPanel2 = New System.Windows.Forms.Panel()
        Me.HeaderPanel6 = New System.Windows.Forms.Panel()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.HintPanel = New System.Windows.Forms.Panel()
        Me.HistoryGrid2 = New System.Windows.Forms.DataGridView()
        Me.HistoryGrid3 = New System.Windows.Forms.DataGridView()
        Me.HoldButton = New System.Windows.Forms.Button()
        Me.HoldButton2 = New System.Windows.Forms.Button()
        Me.ImageSlot10 = New System.Windows.Forms.PictureBox()
        Me.InputGrid = New System.Windows.Forms.DataGridView()
        Me.InvoicePhoneBox = New LANVOLOR.TextBoxHint()
        Me.ItemButton = New System.Windows.Forms.Button()
        Me.ItemsGrid3 = New System.Windows.Forms.DataGridView()
        Me.ItemsGrid5 = New System.Windows.Forms.DataGridView()
        Me.KeypadTextBox = New System.Windows.Forms.TextBox()
        Me.KeywordPanel = New System.Windows.Forms.Panel()
        Me.KeywordTextBox = New LANVOLOR.TextBoxHint()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbl_공지사항온갯수 = New System.Windows.Forms.Label()
        Me.lbl_전화온것1 = New System.Windows.Forms.Label()
        Me.lbl_전화온것1의_2 = New System.Windows.Forms.Label()
        Me.lbl_전화온것2 = New System.Windows.Forms.Label()
        Me.lbl_초기화면_가나다주소검색_POS = New LANVOLOR.TextBoxHint()
        Me.lbl빈차갯수 = New System.Windows.Forms.Label()
        Me.lbl최종접수일자 = New System.Windows.Forms.Label()
        Me.LinesGrid = New System.Windows.Forms.DataGridView()
        Me.ListTabPage = New System.Windows.Forms.Panel()
        Me.LotNumberTextBox = New System.Windows.Forms.TextBox()
        Me.Ls_fare_ARS = New System.Windows.Forms.Label()
        Me.Main_CheckBox01 = New System.Windows.Forms.CheckBox()
        Me.Main_CheckBox02 = New System.Windows.Forms.CheckBox()
        Me.Main_CheckBox03 = New System.Windows.Forms.CheckBox()
        Me.Main_CheckBox04 = New System.Windows.Forms.CheckBox()
        Me.Main_CheckBox05 = New System.Windows.Forms.CheckBox()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.MapAddressBox = New System.Windows.Forms.TextBox()
        Me.MapInfoLabel = New System.Windows.Forms.Label()
        Me.MapPictureBox3 = New System.Windows.Forms.PictureBox()
        Me.MapPinImage = New System.Windows.Forms.PictureBox()
        Me.MapToggleButton = New System.Windows.Forms.Button()
        Me.MarqueeLabel = New System.Windows.Forms.Label()
        Me.MemoTextBox = New System.Windows.Forms.TextBox()
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthPicker = New System.Windows.Forms.DateTimePicker()
        Me.mskTXT등록전화_실시간취소 = New LANVOLOR.TextBoxHint()
        Me.NewOrderButton = New System.Windows.Forms.Button()
        Me.NextButton4 = New System.Windows.Forms.Button()
        Me.NextButton5 = New System.Windows.Forms.Button()
        Me.NinthButton2 = New System.Windows.Forms.Button()
        Me.NoticeBox = New System.Windows.Forms.TextBox()
        Me.NumberInput = New NumberInputControl.NumberInput()
        Me.OrderBadgeLabel = New System.Windows.Forms.Label()
        Me.OrderButtonPicture = New System.Windows.Forms.PictureBox()
        Me.OrderDataGrid = New System.Windows.Forms.DataGridView()
        Me.OrderDateLabel = New System.Windows.Forms.Label()
        Me.OrderListGrid = New System.Windows.Forms.DataGridView()
        Me.OrderPanel = New System.Windows.Forms.Panel()
        Me.OrderSortCheck1 = New System.Windows.Forms.CheckBox()
        Me.OrderSortCheck2 = New System.Windows.Forms.CheckBox()
        Me.OrderSortCheck3 = New System.Windows.Forms.CheckBox()
        Me.OrderSortCheck4 = New System.Windows.Forms.CheckBox()
        Me.OrderSortCheck5 = New System.Windows.Forms.CheckBox()
        Me.OrderStatusLabel = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.Panel_목적지1_전화검색 = New System.Windows.Forms.Panel()
        Me.panel_일반주소입력 = New System.Windows.Forms.Panel()
        Me.PaymentButton = New System.Windows.Forms.Button()
        Me.PaymentCombo = New System.Windows.Forms.ComboBox()
        Me.PaymentComboBox = New System.Windows.Forms.ComboBox()
        Me.PaymentGrid2 = New System.Windows.Forms.DataGridView()
        Me.PhoneInput2 = New LANVOLOR.InputTel()
        Me.PhoneNumberBox = New System.Windows.Forms.TextBox()
        Me.PhoneTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Pic_공지사항접수배경2_최소컨트롤 = New System.Windows.Forms.PictureBox()
        Me.Pic_공지사항접수배경2_최소컨트롤_타고옴 = New System.Windows.Forms.PictureBox()
        Me.Pic_설정관리 = New System.Windows.Forms.PictureBox()
        Me.Pic_전화온것인경우의버턴1 = New System.Windows.Forms.PictureBox()
        Me.Pic_전화온것인경우의버턴2 = New System.Windows.Forms.PictureBox()
        Me.Pic_흰색바탕이미지 = New System.Windows.Forms.PictureBox()
        Me.Picture01 = New System.Windows.Forms.PictureBox()
        Me.pic기사대기_기본 = New System.Windows.Forms.PictureBox()
        Me.pic기사대기_선택 = New System.Windows.Forms.PictureBox()
        Me.pic기사대기_오버 = New System.Windows.Forms.PictureBox()
        Me.pic기사대기_해제 = New System.Windows.Forms.PictureBox()
        Me.pic인기선택 = New System.Windows.Forms.PictureBox()
        Me.pic인기선택_진입 = New System.Windows.Forms.PictureBox()
        Me.pic인기선택_해제 = New System.Windows.Forms.PictureBox()
        Me.pic일반거리대기_선택 = New System.Windows.Forms.PictureBox()
        Me.pic적립기본 = New System.Windows.Forms.PictureBox()
        Me.pic적립오버 = New System.Windows.Forms.PictureBox()
        Me.pic진행콜_세로바 = New System.Windows.Forms.PictureBox()
        Me.pic판넬_소리_다니엘_배경 = New System.Windows.Forms.PictureBox()
        Me.PlaceNameBox = New LANVOLOR.TextBoxHint()
        Me.pnl_거리요금제포함_가나다입력용_숫자키패드 = New System.Windows.Forms.Panel()
        Me.PreviousButton4 = New System.Windows.Forms.Button()
        Me.PrintButton4 = New System.Windows.Forms.Button()
        Me.PrintButton9 = New System.Windows.Forms.Button()
        Me.PrintMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ProductNameBox = New System.Windows.Forms.TextBox()
        Me.QuickButton15 = New System.Windows.Forms.Button()
        Me.QuickButton2 = New System.Windows.Forms.Button()
        Me.radBaeMinOpen = New System.Windows.Forms.RadioButton()
        Me.radRealOpen = New System.Windows.Forms.RadioButton()
        Me.radTogetherOpen = New System.Windows.Forms.RadioButton()
        Me.ReceiptButton = New System.Windows.Forms.Button()
        Me.ReceiptGrid = New System.Windows.Forms.DataGridView()
        Me.ReceivedRadioButton = New System.Windows.Forms.RadioButton()
        Me.ReceiveOverrun = Me.OrderListGrid
        Me.RecentOrderGrid = New System.Windows.Forms.DataGridView()
        Me.RefreshTimer5 = New Global.My.GuardedTimer(Me.components)
        Me.RefundButton2 = New System.Windows.Forms.Button()
        Me.RegionInput = New LANVOLOR.TextBoxHint()
        Me.RegionInputBox = New System.Windows.Forms.TextBox()
        Me.ReservationGrid = New System.Windows.Forms.DataGridView()
        Me.RiderGrid = New System.Windows.Forms.DataGridView()
        Me.RouteButton = New System.Windows.Forms.Button()
        Me.RouteIconPanel = New System.Windows.Forms.Panel()
        Me.SaveButton4 = New System.Windows.Forms.Button()
        Me.SaveButton5 = New System.Windows.Forms.Button()
        Me.SaveButton8 = New System.Windows.Forms.Button()
        Me.ScrollBar = New System.Windows.Forms.VScrollBar()
        Me.SearchAddressBox = New System.Windows.Forms.TextBox()
        Me.SearchBarPanel = New System.Windows.Forms.Panel()
        Me.SearchButton3 = New System.Windows.Forms.Button()
        Me.SearchButton5 = New System.Windows.Forms.Button()
        Me.SearchHintBox = New LANVOLOR.TextBoxHint()
        Me.SearchPanel = New System.Windows.Forms.Panel()
        Me.SearchPopupBox = New LANVOLOR.TextBoxHint()
        Me.SelectedOrderGrid = New System.Windows.Forms.DataGridView()
        Me.SequenceFilterCombo = New System.Windows.Forms.ComboBox()
        Me.SerialStatusLabel = New System.Windows.Forms.Label()
        Me.ShortcutButton52 = New System.Windows.Forms.Button()
        Me.ShowMemoCheck = New System.Windows.Forms.CheckBox()
        Me.SidePanel3 = New System.Windows.Forms.Panel()
        Me.SlipGrid = Me.OrderListGrid
        Me.callGrid = Me.OrderListGrid
        Me.dgv_전표 = Me.OrderListGrid
        Me.StaffMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusGrid = New System.Windows.Forms.DataGridView()
        Me.StoreGrid = New System.Windows.Forms.DataGridView()
        Me.storeOrderGrid = Me.OrderListGrid
        Me.SubtotalLabel3 = New System.Windows.Forms.Label()
        Me.SubtotalLabel4 = New System.Windows.Forms.Label()
        Me.SummaryPanel5 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TaxCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.tb_RECP_PLOT = New System.Windows.Forms.TextBox()
        Me.tbx_요금 = New System.Windows.Forms.TextBox()
        Me.tc속성로켓4_복사_복사_복사_2 = New System.Windows.Forms.Label()
        Me.ThirdMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer_대기중_9개국어_Enabled = New Global.My.GuardedTimer(Me.components)
        Me.TitleLabel7 = New System.Windows.Forms.Label()
        Me.ToolButtonPicture = New System.Windows.Forms.PictureBox()
        Me.TotalButton = New System.Windows.Forms.Button()
        Me.TotalLabel15 = New System.Windows.Forms.Label()
        Me.txt_E1배달시_상세위치 = New System.Windows.Forms.TextBox()
        Me.txt_Reaserch = New LANVOLOR.TextBoxHint()
        Me.txt_So_area = New System.Windows.Forms.TextBox()
        Me.Txt_Tel_2_1 = New LANVOLOR.TextBoxHint()
        Me.txt_거리요금제_목적지_도로명_가나다요금제포함 = New LANVOLOR.TextBoxHint()
        Me.txt_목적지 = New LANVOLOR.TextBoxHint()
        Me.Txt_선택지번도로명 = New System.Windows.Forms.TextBox()
        Me.txt_주소즐겨찾기_input1 = New LANVOLOR.TextBoxHint()
        Me.txt상점주문_선결제 = New System.Windows.Forms.TextBox()
        Me.txt입력전화번호_등록하지않는다 = New System.Windows.Forms.TextBox()
        Me.txt콜센터_호출_요금제_목적지직접입력 = New LANVOLOR.TextBoxHint()
        Me.UserLabel = New System.Windows.Forms.Label()
        Me.VoidButton = New System.Windows.Forms.Button()
        Me.전화검색_문자열_입력란 = New System.Windows.Forms.TextBox()
        Me.전화검색_패널 = New System.Windows.Forms.Panel()
        Me.전화번호 = New System.Windows.Forms.TextBox()
        Me.전화번호_확인_경과시간 = New System.Windows.Forms.Label()
        Me.접수내역리스트_SourceDataGrid = New System.Windows.Forms.DataGridView()
        Me.주문접수_지역선택버턴 = New System.Windows.Forms.Button()
        Me.주문정보리스트ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.주문정보입력ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.최초조사 = New System.Windows.Forms.DataGridView()
        Me.GetSummaryGrid = New System.Windows.Forms.DataGridView()
        CType(Me.ItemsGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarcodePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bundleCallGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummaryGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MapPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mapPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slipPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrdersGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StockGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CartGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReturnsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscountGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TaxGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CustomerGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShippingGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv3121, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_PoSang, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_WhiteList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Sub, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPayGbn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFixed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPushU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetImagePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetThumbnailPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetZoomPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetMapPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetPrintPictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetItemsGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetTotalsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetSearchPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetOrderGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetHistoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetPaymentGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetSummaryGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_매장, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_추가, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_수정, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_삭제, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_Order, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_Order_폐기, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShopPictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.orderGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGrid6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarcodePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScanPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SavePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeaderPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FooterPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StampPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SignaturePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QrPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoticePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderGrid5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.qrCodePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.modeOnePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.searchButtonPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clearButtonPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.saveButtonPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.closeButtonPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv주문량, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv주문요약, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.logoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mapBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.productBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cartBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkoutBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.printBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.searchBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.confirmBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.zoomBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scanBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.refreshBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.helpBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.saveBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prevBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.backBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.exitBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.printPreviewBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.totalBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.discountBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.taxBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.subtotalBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.paymentBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.receiptBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.customerBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.quantityBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.priceBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memberBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.historyBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_상품군, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantQMoButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantAMoButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantDaMoButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantGaMoButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantHaButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantBButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantSaButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantKaButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantRaButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantTaButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantMaButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantJaButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantNaButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantPaButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantBaButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantChaButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantQButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsonantAButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetMapPictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox132, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox232, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox322, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Button0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Button2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Button4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Button5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Button7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Button8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Button9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxOne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridOne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg_tableOutOrderList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg_rOrderList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg_orderInputGoods, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mainPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picture29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stampPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.signaturePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MapImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CartImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchCartImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SaveImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CloseImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BackImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NextImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClearImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CustomerImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RefreshImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DeleteImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EditImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoomInImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoomOutImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HomeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExitImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SettingsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MapLegendImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScanImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintPreviewImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MapOverlayImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MapCompassImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MapLogoImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirstPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThirdPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FourthPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FifthPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountDetailGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BundleGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CallListGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CopyDefaultImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CopyHoverImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CopyPressedImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CouponSummaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbg_E_Todayact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBG_동List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbg선택합계, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DeliveryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgrdList5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_S출력, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv접수내역, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DispatchGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DriverGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FeeListGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.G_상점_계산내역_차감, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCallList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd접수목록, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_new, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HistoryGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HistoryGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSlot10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InputGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGrid5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MapPictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MapPinImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderButtonPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderListGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_공지사항접수배경2_최소컨트롤, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_공지사항접수배경2_최소컨트롤_타고옴, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_설정관리, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_전화온것인경우의버턴1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_전화온것인경우의버턴2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_흰색바탕이미지, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic기사대기_기본, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic기사대기_선택, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic기사대기_오버, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic기사대기_해제, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic인기선택, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic인기선택_진입, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic인기선택_해제, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic일반거리대기_선택, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic적립기본, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic적립오버, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic진행콜_세로바, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic판넬_소리_다니엘_배경, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReceiptGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecentOrderGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReservationGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RiderGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectedOrderGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StoreGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToolButtonPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.접수내역리스트_SourceDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.최초조사, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetSummaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowMenu.SuspendLayout()
        Me.DelayMenu.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GridMenu.SuspendLayout()
        Me.MainTabPage.SuspendLayout()
        Me.mainGroup.SuspendLayout()
        Me.searchGroup.SuspendLayout()
        Me.paymentGroup.SuspendLayout()
        Me.discountGroup.SuspendLayout()
        Me.takeoutGroup.SuspendLayout()
        Me.customerGroup.SuspendLayout()
        Me.orderTabPage.SuspendLayout()
        Me.bottomPanel.SuspendLayout()
        Me.MainTab.SuspendLayout()
        Me.SecondTab.SuspendLayout()
        Me.ButtonPanel4.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.PaymentPanel2.SuspendLayout()
        Me.OrderTab.SuspendLayout()
        Me.MapTab.SuspendLayout()
        Me.MapPanel2.SuspendLayout()
        Me.orderGroupBox.SuspendLayout()
        Me.orderTabControl.SuspendLayout()
        Me.summaryPanel4.SuspendLayout()
        Me.MapTab2.SuspendLayout()
        Me.Pnl_Right0.SuspendLayout()
        Me.Pnl_To_IP.SuspendLayout()
        Me.Pnl_TotalLeft2.SuspendLayout()
        Me.Pnl_Bf_Right_A1.SuspendLayout()
        Me.pnl_over_zero.SuspendLayout()
        Me.pnl_Only_Check.SuspendLayout()
        Me.Pn_OrderMapU.SuspendLayout()
        Me.Pnl_Map_52.SuspendLayout()
        Me.GetMapTab2.SuspendLayout()
        Me.GetItemsTab.SuspendLayout()
        Me.Panel117.SuspendLayout()
        Me.Panel115.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SidePanel2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel108.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ShopPanel.SuspendLayout()
        Me.mapPanel.SuspendLayout()
        Me.listPanel.SuspendLayout()
        Me.toolPanel.SuspendLayout()
        Me.FooterPanel3.SuspendLayout()
        Me.BodyPanel.SuspendLayout()
        Me.FirstTab.SuspendLayout()
        Me.SecondTab2.SuspendLayout()
        Me.FilterGroup.SuspendLayout()
        Me.LeftPanel.SuspendLayout()
        Me.RightPanel.SuspendLayout()
        Me.ReportTab.SuspendLayout()
        Me.ToolbarPanel.SuspendLayout()
        Me.CartPanel.SuspendLayout()
        Me.PaymentPanel.SuspendLayout()
        Me.DiscountPanel.SuspendLayout()
        Me.TotalsGroup.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.FirstTabPage.SuspendLayout()
        Me.SecondTabPage.SuspendLayout()
        Me.ContentPanel3.SuspendLayout()
        Me.SubTabs.SuspendLayout()
        Me.ThirdTabPage.SuspendLayout()
        Me.FourthTabPage.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        Me.itemPanel.SuspendLayout()
        Me.mapPanel3.SuspendLayout()
        Me.canvasPanel.SuspendLayout()
        Me.buttonPanel7.SuspendLayout()
        Me.paymentGroupBox.SuspendLayout()
        Me.ProductPanel.SuspendLayout()
        Me.OptionsGroupBox.SuspendLayout()
        Me.DetailTab2.SuspendLayout()
        Me.DetailPanel.SuspendLayout()
        Me.SummaryPanel2.SuspendLayout()
        Me.HeaderPanel5.SuspendLayout()
        Me.FooterPanel7.SuspendLayout()
        Me.ContentPanel6.SuspendLayout()
        Me.ButtonPanel3.SuspendLayout()
        Me.SidePanel4.SuspendLayout()
        Me.FilterPanel.SuspendLayout()
        Me.SummaryPanel3.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        Me.DragPanel.SuspendLayout()
        Me.PaintPanel.SuspendLayout()
        Me.SummaryPanel.SuspendLayout()
        Me.HeaderPanel3.SuspendLayout()
        Me.FooterPanel4.SuspendLayout()
        Me.BorderPanel.SuspendLayout()
        Me.ContentPanel4.SuspendLayout()
        Me.ListPanel2.SuspendLayout()
        Me.headerPanel.SuspendLayout()
        Me.footerPanel2.SuspendLayout()
        Me.mapGroupBox.SuspendLayout()
        Me.closeButtonPicture.SuspendLayout()
        Me.mapPanel4.SuspendLayout()
        Me.contentPanel5.SuspendLayout()
        Me.soundPanel.SuspendLayout()
        Me.sidePanel.SuspendLayout()
        Me.contentPanel2.SuspendLayout()
        Me.toolPanel2.SuspendLayout()
        Me.statusPanel.SuspendLayout()
        Me.buttonPanel2.SuspendLayout()
        Me.ImagePanel.SuspendLayout()
        Me.ConsonantSearchPanel.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GetMapPanel5.SuspendLayout()
        Me.Panel_Pay.SuspendLayout()
        Me.MainContentPanel.SuspendLayout()
        Me.TabPageOne.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.contentPanel.SuspendLayout()
        Me.pnlOrderTable.SuspendLayout()
        Me.MapTabPage.SuspendLayout()
        Me.TabControl_allorder.SuspendLayout()
        Me.MapHostPanel.SuspendLayout()
        Me.panel01.SuspendLayout()
        Me.panel02.SuspendLayout()
        Me.PanelSlot10.SuspendLayout()
        Me.PanelSlot27.SuspendLayout()
        Me.detailTab.SuspendLayout()
        Me.buttonPanel.SuspendLayout()
        Me.HeaderPanel4.SuspendLayout()
        Me.FooterPanel8.SuspendLayout()
        Me.SummaryPanel6.SuspendLayout()
        Me.ExtraTabPage.SuspendLayout()
        Me.MousePanel.SuspendLayout()
        Me.SecondPanel.SuspendLayout()
        Me.FirstPanel.SuspendLayout()
        Me.ThirdPanel.SuspendLayout()
        Me.buttonPanel5.SuspendLayout()
        Me.groupBox.SuspendLayout()
        Me.AddressListPanel.SuspendLayout()
        Me.AddressResultPanel.SuspendLayout()
        Me.AddressSearchPanel.SuspendLayout()
        Me.CustomerPanel.SuspendLayout()
        Me.DeliveryOptionsPanel.SuspendLayout()
        Me.DetailPanel2.SuspendLayout()
        Me.DriverPanel.SuspendLayout()
        Me.FixedFarePanel.SuspendLayout()
        Me.FooterPanel6.SuspendLayout()
        Me.HeaderPanel2.SuspendLayout()
        Me.HeaderPanel6.SuspendLayout()
        Me.HintPanel.SuspendLayout()
        Me.KeywordPanel.SuspendLayout()
        Me.ListTabPage.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.OrderButtonPicture.SuspendLayout()
        Me.OrderPanel.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel_목적지1_전화검색.SuspendLayout()
        Me.panel_일반주소입력.SuspendLayout()
        Me.pnl_거리요금제포함_가나다입력용_숫자키패드.SuspendLayout()
        Me.RouteIconPanel.SuspendLayout()
        Me.SearchBarPanel.SuspendLayout()
        Me.SearchPanel.SuspendLayout()
        Me.SidePanel3.SuspendLayout()
        Me.SummaryPanel5.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.전화검색_패널.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnOne
        '
        Me.ColumnOne.HeaderText = "ColumnOne"
        Me.ColumnOne.Name = "ColumnOne"
        '
        'RefreshTimer
        '
        '
        'MenuItemSave
        '
        Me.MenuItemSave.Name = "MenuItemSave"
        Me.MenuItemSave.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemSave.Text = "MenuItemSave"
        '
        'MainTabPage
        '
        Me.MainTabPage.Controls.Add(Me.ItemsGrid2)
        Me.MainTabPage.Controls.Add(Me.SaveButton2)
        Me.MainTabPage.Controls.Add(Me.PrintButton2)
        Me.MainTabPage.Controls.Add(Me.CloseButton3)
        Me.MainTabPage.Controls.Add(Me.LogoPicture)
        Me.MainTabPage.Controls.Add(Me.ProductPicture)
        Me.MainTabPage.Controls.Add(Me.BarcodePicture)
        Me.MainTabPage.Controls.Add(Me.MainPanel)
        Me.MainTabPage.Controls.Add(Me.PaintPanel)
        Me.MainTabPage.Controls.Add(Me.SummaryPanel)
        Me.MainTabPage.Controls.Add(Me.Button0)
        Me.MainTabPage.Controls.Add(Me.Button2)
        Me.MainTabPage.Controls.Add(Me.Button4)
        Me.MainTabPage.Controls.Add(Me.Button5)
        Me.MainTabPage.Controls.Add(Me.Button7)
        Me.MainTabPage.Controls.Add(Me.Button8)
        Me.MainTabPage.Controls.Add(Me.Button9)
        Me.MainTabPage.Controls.Add(Me.btn_backtop)
        Me.MainTabPage.Controls.Add(Me.maskstockdate)
        Me.MainTabPage.Controls.Add(Me.maskstocknum)
        Me.MainTabPage.Controls.Add(Me.lbl_stockstoreCheck)
        Me.MainTabPage.Controls.Add(Me.cb_outstoreGoods1)
        Me.MainTabPage.Controls.Add(Me.dg_tableOutOrderList)
        Me.MainTabPage.Controls.Add(Me.dg_rOrderList)
        Me.MainTabPage.Controls.Add(Me.btn_orderConfirm)
        Me.MainTabPage.Controls.Add(Me.btn_deleteorder)
        Me.MainTabPage.Controls.Add(Me.cb_unitSelect)
        Me.MainTabPage.Controls.Add(Me.btn_addorder)
        Me.MainTabPage.Controls.Add(Me.btn_ordercancell)
        Me.MainTabPage.Controls.Add(Me.dg_orderInputGoods)
        Me.MainTabPage.Controls.Add(Me.txtn_orderNum)
        Me.MainTabPage.Controls.Add(Me.lbl_bacno)
        Me.MainTabPage.Controls.Add(Me.lbl_change)
        Me.MainTabPage.Controls.Add(Me.lbl_date)
        Me.MainTabPage.Controls.Add(Me.btn_neworder)
        Me.MainTabPage.Controls.Add(Me.btn_hold)
        Me.MainTabPage.Controls.Add(Me.btn_discount)
        Me.MainTabPage.Controls.Add(Me.btn_exit)
        Me.MainTabPage.Controls.Add(Me.AddressInputBox)
        Me.MainTabPage.Controls.Add(Me.btn_목적지없이이동)
        Me.MainTabPage.Controls.Add(Me.CardRadio2)
        Me.MainTabPage.Controls.Add(Me.CardRadio4)
        Me.MainTabPage.Controls.Add(Me.CashRadio3)
        Me.MainTabPage.Controls.Add(Me.chk_출발지전화번호검색여부)
        Me.MainTabPage.Controls.Add(Me.chk수동출력사용여부)
        Me.MainTabPage.Controls.Add(Me.CreditRadio)
        Me.MainTabPage.Controls.Add(Me.FeeListGrid)
        Me.MainTabPage.Controls.Add(Me.KeypadTextBox)
        Me.MainTabPage.Controls.Add(Me.NumberInput)
        Me.MainTabPage.Controls.Add(Me.OrderListGrid)
        Me.MainTabPage.Controls.Add(Me.OrderSortCheck1)
        Me.MainTabPage.Controls.Add(Me.OrderSortCheck2)
        Me.MainTabPage.Controls.Add(Me.OrderSortCheck3)
        Me.MainTabPage.Controls.Add(Me.OrderSortCheck4)
        Me.MainTabPage.Controls.Add(Me.OrderSortCheck5)
        Me.MainTabPage.Controls.Add(Me.PaymentComboBox)
        Me.MainTabPage.Controls.Add(Me.PaymentGrid2)
        Me.MainTabPage.Controls.Add(Me.RecentOrderGrid)
        Me.MainTabPage.Controls.Add(Me.RiderGrid)
        Me.MainTabPage.Controls.Add(Me.SearchHintBox)
        Me.MainTabPage.Controls.Add(Me.tb_RECP_PLOT)
        Me.MainTabPage.Controls.Add(Me.TotalLabel15)
        Me.MainTabPage.Controls.Add(Me.접수내역리스트_SourceDataGrid)
        Me.MainTabPage.AutoScroll = True
        Me.MainTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MainTabPage.Name = "MainTabPage"
        Me.MainTabPage.Size = New System.Drawing.Size(1306, 795)
        Me.MainTabPage.TabIndex = 7
        Me.MainTabPage.Text = "MainTabPage"
        Me.MainTabPage.UseVisualStyleBackColor = True
        '
        'ItemsGrid2
        '
        Me.ItemsGrid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.ItemsGrid2.AllowUserToAddRows = False
        Me.ItemsGrid2.Location = New System.Drawing.Point(3, 3)
        Me.ItemsGrid2.Name = "ItemsGrid2"
        Me.ItemsGrid2.Size = New System.Drawing.Size(480, 160)
        Me.ItemsGrid2.TabIndex = 0
        '
        'Column7
        '
        Me.Column7.HeaderText = "Column7"
        Me.Column7.Name = "Column7"
        '
        'Column6
        '
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        '
        'Column5
        '
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        '
        'SaveButton2
        '
        Me.SaveButton2.Location = New System.Drawing.Point(486, 3)
        Me.SaveButton2.Name = "SaveButton2"
        Me.SaveButton2.Size = New System.Drawing.Size(90, 30)
        Me.SaveButton2.TabIndex = 1
        Me.SaveButton2.Text = "SaveButton2"
        Me.SaveButton2.UseVisualStyleBackColor = True
        '
        'PrintButton2
        '
        Me.PrintButton2.Location = New System.Drawing.Point(579, 3)
        Me.PrintButton2.Name = "PrintButton2"
        Me.PrintButton2.Size = New System.Drawing.Size(90, 30)
        Me.PrintButton2.TabIndex = 2
        Me.PrintButton2.Text = "PrintButton2"
        Me.PrintButton2.UseVisualStyleBackColor = True
        '
        'CloseButton3
        '
        Me.CloseButton3.Location = New System.Drawing.Point(672, 3)
        Me.CloseButton3.Name = "CloseButton3"
        Me.CloseButton3.Size = New System.Drawing.Size(90, 30)
        Me.CloseButton3.TabIndex = 3
        Me.CloseButton3.Text = "CloseButton3"
        Me.CloseButton3.UseVisualStyleBackColor = True
        '
        'LogoPicture
        '
        Me.LogoPicture.Location = New System.Drawing.Point(765, 3)
        Me.LogoPicture.Name = "LogoPicture"
        Me.LogoPicture.Size = New System.Drawing.Size(60, 40)
        Me.LogoPicture.TabIndex = 4
        Me.LogoPicture.TabStop = False
        '
        'ProductPicture
        '
        Me.ProductPicture.Location = New System.Drawing.Point(828, 3)
        Me.ProductPicture.Name = "ProductPicture"
        Me.ProductPicture.Size = New System.Drawing.Size(60, 40)
        Me.ProductPicture.TabIndex = 5
        Me.ProductPicture.TabStop = False
        '
        'BarcodePicture
        '
        Me.BarcodePicture.Location = New System.Drawing.Point(891, 3)
        Me.BarcodePicture.Name = "BarcodePicture"
        Me.BarcodePicture.Size = New System.Drawing.Size(60, 40)
        Me.BarcodePicture.TabIndex = 6
        Me.BarcodePicture.TabStop = False
        '
        'QuantityColumn
        '
        Me.QuantityColumn.HeaderText = "QuantityColumn"
        Me.QuantityColumn.Name = "QuantityColumn"
        '
        'PriceColumn3
        '
        Me.PriceColumn3.HeaderText = "PriceColumn3"
        Me.PriceColumn3.Name = "PriceColumn3"
        '
        'DiscountColumn
        '
        Me.DiscountColumn.HeaderText = "DiscountColumn"
        Me.DiscountColumn.Name = "DiscountColumn"
        '
        'TotalColumn2
        '
        Me.TotalColumn2.HeaderText = "TotalColumn2"
        Me.TotalColumn2.Name = "TotalColumn2"
        '
        'TaxColumn2
        '
        Me.TaxColumn2.HeaderText = "TaxColumn2"
        Me.TaxColumn2.Name = "TaxColumn2"
        '
        'NoteColumn
        '
        Me.NoteColumn.HeaderText = "NoteColumn"
        Me.NoteColumn.Name = "NoteColumn"
        '
        'CodeColumn2
        '
        Me.CodeColumn2.HeaderText = "CodeColumn2"
        Me.CodeColumn2.Name = "CodeColumn2"
        '
        'NameColumn3
        '
        Me.NameColumn3.HeaderText = "NameColumn3"
        Me.NameColumn3.Name = "NameColumn3"
        '
        'UnitColumn3
        '
        Me.UnitColumn3.HeaderText = "UnitColumn3"
        Me.UnitColumn3.Name = "UnitColumn3"
        '
        'DateColumn
        '
        Me.DateColumn.HeaderText = "DateColumn"
        Me.DateColumn.Name = "DateColumn"
        '
        'StatusColumn
        '
        Me.StatusColumn.HeaderText = "StatusColumn"
        Me.StatusColumn.Name = "StatusColumn"
        '
        'RemarkColumn2
        '
        Me.RemarkColumn2.HeaderText = "RemarkColumn2"
        Me.RemarkColumn2.Name = "RemarkColumn2"
        '
        'SubtotalColumn
        '
        Me.SubtotalColumn.HeaderText = "SubtotalColumn"
        Me.SubtotalColumn.Name = "SubtotalColumn"
        '
        'ShippingColumn
        '
        Me.ShippingColumn.HeaderText = "ShippingColumn"
        Me.ShippingColumn.Name = "ShippingColumn"
        '
        'WeightColumn
        '
        Me.WeightColumn.HeaderText = "WeightColumn"
        Me.WeightColumn.Name = "WeightColumn"
        '
        '자동접수
        '
        Me.자동접수.HeaderText = "자동접수"
        Me.자동접수.Name = "자동접수"
        '
        '지연
        '
        Me.지연.HeaderText = "지연"
        Me.지연.Name = "지연"
        '
        '시간
        '
        Me.시간.HeaderText = "시간"
        Me.시간.Name = "시간"
        '
        'SupplierColumn
        '
        Me.SupplierColumn.HeaderText = "SupplierColumn"
        Me.SupplierColumn.Name = "SupplierColumn"
        '
        'BrandColumn
        '
        Me.BrandColumn.HeaderText = "BrandColumn"
        Me.BrandColumn.Name = "BrandColumn"
        '
        'ColorColumn
        '
        Me.ColorColumn.HeaderText = "ColorColumn"
        Me.ColorColumn.Name = "ColorColumn"
        '
        'SizeColumn
        '
        Me.SizeColumn.HeaderText = "SizeColumn"
        Me.SizeColumn.Name = "SizeColumn"
        '
        'LotColumn
        '
        Me.LotColumn.HeaderText = "상태"
        Me.LotColumn.Name = "상태"
        '
        'ExpiryColumn
        '
        Me.ExpiryColumn.HeaderText = "ExpiryColumn"
        Me.ExpiryColumn.Name = "ExpiryColumn"
        '
        'CategoryColumn
        '
        Me.CategoryColumn.HeaderText = "CategoryColumn"
        Me.CategoryColumn.Name = "CategoryColumn"
        '
        'CountColumn
        '
        Me.CountColumn.HeaderText = "순서"
        Me.CountColumn.Name = "순서"
        '
        'ReturnColumn
        '
        Me.ReturnColumn.HeaderText = "마트고객번호"
        Me.ReturnColumn.Name = "마트고객번호"
        '
        'ActionColumn
        '
        Me.ActionColumn.HeaderText = "번호"
        Me.ActionColumn.Name = "번호"
        '
        'itemCodeColumn
        '
        Me.itemCodeColumn.HeaderText = "콜번호"
        Me.itemCodeColumn.Name = "콜번호"
        '
        'itemNameColumn
        '
        Me.itemNameColumn.HeaderText = "업체명"
        Me.itemNameColumn.Name = "업체명"
        '
        'itemQuantityColumn
        '
        Me.itemQuantityColumn.HeaderText = "지번주소"
        Me.itemQuantityColumn.Name = "지번주소"
        '
        'itemPriceColumn
        '
        Me.itemPriceColumn.HeaderText = "pay"
        Me.itemPriceColumn.Name = "pay"
        '
        'itemAmountColumn
        '
        Me.itemAmountColumn.HeaderText = "상세주소"
        Me.itemAmountColumn.Name = "상세주소"
        '
        'itemRemarkColumn
        '
        Me.itemRemarkColumn.HeaderText = "전화번호"
        Me.itemRemarkColumn.Name = "전화번호"
        '
        'itemDiscountColumn
        '
        Me.itemDiscountColumn.HeaderText = "기사번호"
        Me.itemDiscountColumn.Name = "기사번호"
        '
        'itemTotalColumn
        '
        Me.itemTotalColumn.HeaderText = "기사이름"
        Me.itemTotalColumn.Name = "기사이름"
        '
        'itemSeqColumn
        '
        Me.itemSeqColumn.HeaderText = "order_seq"
        Me.itemSeqColumn.Name = "order_seq"
        '
        'itemUnitColumn
        '
        Me.itemUnitColumn.HeaderText = "접수상태"
        Me.itemUnitColumn.Name = "접수상태"
        '
        'itemStockColumn
        '
        Me.itemStockColumn.HeaderText = "거리"
        Me.itemStockColumn.Name = "거리"
        '
        'itemMemoColumn
        '
        Me.itemMemoColumn.HeaderText = "출발시간"
        Me.itemMemoColumn.Name = "출발시간"
        '
        'mainGroup
        '
        Me.mainGroup.Location = New System.Drawing.Point(3, 3)
        Me.mainGroup.Name = "mainGroup"
        Me.mainGroup.Size = New System.Drawing.Size(103, 53)
        Me.mainGroup.TabIndex = 0
        Me.mainGroup.Text = "mainGroup"
        '
        'searchGroup
        '
        Me.searchGroup.Location = New System.Drawing.Point(109, 3)
        Me.searchGroup.Name = "searchGroup"
        Me.searchGroup.Size = New System.Drawing.Size(103, 53)
        Me.searchGroup.TabIndex = 1
        Me.searchGroup.Text = "searchGroup"
        '
        'paymentGroup
        '
        Me.paymentGroup.Controls.Add(Me.cashRadio)
        Me.paymentGroup.Location = New System.Drawing.Point(215, 3)
        Me.paymentGroup.Name = "paymentGroup"
        Me.paymentGroup.Size = New System.Drawing.Size(116, 53)
        Me.paymentGroup.TabIndex = 2
        Me.paymentGroup.Text = "paymentGroup"
        '
        'cashRadio
        '
        Me.cashRadio.Location = New System.Drawing.Point(3, 20)
        Me.cashRadio.Name = "cashRadio"
        Me.cashRadio.Size = New System.Drawing.Size(110, 20)
        Me.cashRadio.TabIndex = 0
        Me.cashRadio.Text = "cashRadio"
        Me.cashRadio.UseVisualStyleBackColor = True
        '
        'discountGroup
        '
        Me.discountGroup.Controls.Add(Me.percentRadio)
        Me.discountGroup.Controls.Add(Me.amountRadio)
        Me.discountGroup.Location = New System.Drawing.Point(334, 3)
        Me.discountGroup.Name = "discountGroup"
        Me.discountGroup.Size = New System.Drawing.Size(229, 53)
        Me.discountGroup.TabIndex = 3
        Me.discountGroup.Text = "discountGroup"
        '
        'percentRadio
        '
        Me.percentRadio.Location = New System.Drawing.Point(3, 20)
        Me.percentRadio.Name = "percentRadio"
        Me.percentRadio.Size = New System.Drawing.Size(110, 20)
        Me.percentRadio.TabIndex = 0
        Me.percentRadio.Text = "percentRadio"
        Me.percentRadio.UseVisualStyleBackColor = True
        '
        'amountRadio
        '
        Me.amountRadio.Location = New System.Drawing.Point(116, 20)
        Me.amountRadio.Name = "amountRadio"
        Me.amountRadio.Size = New System.Drawing.Size(110, 20)
        Me.amountRadio.TabIndex = 1
        Me.amountRadio.Text = "amountRadio"
        Me.amountRadio.UseVisualStyleBackColor = True
        '
        'takeoutGroup
        '
        Me.takeoutGroup.Controls.Add(Me.dineInRadio)
        Me.takeoutGroup.Controls.Add(Me.deliveryRadio)
        Me.takeoutGroup.Controls.Add(Me.orderTotalLabel)
        Me.takeoutGroup.Controls.Add(Me.paidLabel)
        Me.takeoutGroup.Location = New System.Drawing.Point(566, 3)
        Me.takeoutGroup.Name = "takeoutGroup"
        Me.takeoutGroup.Size = New System.Drawing.Size(435, 53)
        Me.takeoutGroup.TabIndex = 4
        Me.takeoutGroup.Text = "takeoutGroup"
        '
        'dineInRadio
        '
        Me.dineInRadio.Location = New System.Drawing.Point(3, 20)
        Me.dineInRadio.Name = "dineInRadio"
        Me.dineInRadio.Size = New System.Drawing.Size(110, 20)
        Me.dineInRadio.TabIndex = 0
        Me.dineInRadio.Text = "dineInRadio"
        Me.dineInRadio.UseVisualStyleBackColor = True
        '
        'deliveryRadio
        '
        Me.deliveryRadio.Location = New System.Drawing.Point(116, 20)
        Me.deliveryRadio.Name = "deliveryRadio"
        Me.deliveryRadio.Size = New System.Drawing.Size(110, 20)
        Me.deliveryRadio.TabIndex = 1
        Me.deliveryRadio.Text = "deliveryRadio"
        Me.deliveryRadio.UseVisualStyleBackColor = True
        '
        'orderTotalLabel
        '
        Me.orderTotalLabel.Location = New System.Drawing.Point(229, 20)
        Me.orderTotalLabel.Name = "orderTotalLabel"
        Me.orderTotalLabel.Size = New System.Drawing.Size(100, 20)
        Me.orderTotalLabel.TabIndex = 2
        Me.orderTotalLabel.Text = "orderTotalLabel"
        '
        'paidLabel
        '
        Me.paidLabel.Location = New System.Drawing.Point(332, 20)
        Me.paidLabel.Name = "paidLabel"
        Me.paidLabel.Size = New System.Drawing.Size(100, 20)
        Me.paidLabel.TabIndex = 3
        Me.paidLabel.Text = "paidLabel"
        '
        'customerGroup
        '
        Me.customerGroup.Controls.Add(Me.customerNameLabel)
        Me.customerGroup.Location = New System.Drawing.Point(1004, 3)
        Me.customerGroup.Name = "customerGroup"
        Me.customerGroup.Size = New System.Drawing.Size(106, 53)
        Me.customerGroup.TabIndex = 5
        Me.customerGroup.Text = "customerGroup"
        '
        'customerNameLabel
        '
        Me.customerNameLabel.Location = New System.Drawing.Point(3, 20)
        Me.customerNameLabel.Name = "customerNameLabel"
        Me.customerNameLabel.Size = New System.Drawing.Size(100, 20)
        Me.customerNameLabel.TabIndex = 0
        Me.customerNameLabel.Text = "customerNameLabel"
        '
        'orderTabPage
        '
        Me.orderTabPage.Controls.Add(Me.mainGroup)
        Me.orderTabPage.Controls.Add(Me.searchGroup)
        Me.orderTabPage.Controls.Add(Me.paymentGroup)
        Me.orderTabPage.Controls.Add(Me.discountGroup)
        Me.orderTabPage.Controls.Add(Me.takeoutGroup)
        Me.orderTabPage.Controls.Add(Me.customerGroup)
        Me.orderTabPage.Controls.Add(Me.toolPanel)
        Me.orderTabPage.Controls.Add(Me.soundPanel)
        Me.orderTabPage.Controls.Add(Me.contentPanel2)
        Me.orderTabPage.Controls.Add(Me.toolPanel2)
        Me.orderTabPage.Controls.Add(Me.statusPanel)
        Me.orderTabPage.Controls.Add(Me.buttonPanel2)
        Me.orderTabPage.Controls.Add(Me.AddressSearchBox)
        Me.orderTabPage.Controls.Add(Me.Button102)
        Me.orderTabPage.Controls.Add(Me.Button111)
        Me.orderTabPage.Controls.Add(Me.Button172)
        Me.orderTabPage.Controls.Add(Me.Button182)
        Me.orderTabPage.Controls.Add(Me.Button192)
        Me.orderTabPage.Controls.Add(Me.Button32)
        Me.orderTabPage.Controls.Add(Me.ChannelRadioButton)
        Me.orderTabPage.Controls.Add(Me.dgrdList5)
        Me.orderTabPage.Controls.Add(Me.grdCallList)
        Me.orderTabPage.Controls.Add(Me.MapPinImage)
        Me.orderTabPage.Controls.Add(Me.Panel30)
        Me.orderTabPage.Controls.Add(Me.Panel_목적지1_전화검색)
        Me.orderTabPage.Controls.Add(Me.panel_일반주소입력)
        Me.orderTabPage.Controls.Add(Me.ReceiptGrid)
        Me.orderTabPage.Controls.Add(Me.RegionInputBox)
        Me.orderTabPage.Controls.Add(Me.txt콜센터_호출_요금제_목적지직접입력)
        Me.orderTabPage.AutoScroll = True
        Me.orderTabPage.Location = New System.Drawing.Point(4, 22)
        Me.orderTabPage.Name = "orderTabPage"
        Me.orderTabPage.Size = New System.Drawing.Size(1306, 795)
        Me.orderTabPage.TabIndex = 11
        Me.orderTabPage.Text = "orderTabPage"
        Me.orderTabPage.UseVisualStyleBackColor = True
        '
        'bottomPanel
        '
        Me.bottomPanel.Controls.Add(Me.bundleCallButton)
        Me.bottomPanel.Controls.Add(Me.hideOverlayButton)
        Me.bottomPanel.Controls.Add(Me.bundleCallGrid)
        Me.bottomPanel.Controls.Add(Me.ClearButton)
        Me.bottomPanel.Controls.Add(Me.DragPanel)
        Me.bottomPanel.Location = New System.Drawing.Point(1, 1)
        Me.bottomPanel.Name = "bottomPanel"
        Me.bottomPanel.Size = New System.Drawing.Size(486, 255)
        Me.bottomPanel.TabIndex = 0
        '
        'bundleCallButton
        '
        Me.bundleCallButton.Location = New System.Drawing.Point(3, 3)
        Me.bundleCallButton.Name = "bundleCallButton"
        Me.bundleCallButton.Size = New System.Drawing.Size(90, 30)
        Me.bundleCallButton.TabIndex = 0
        Me.bundleCallButton.Text = "bundleCallButton"
        Me.bundleCallButton.UseVisualStyleBackColor = True
        '
        'hideOverlayButton
        '
        Me.hideOverlayButton.Location = New System.Drawing.Point(96, 3)
        Me.hideOverlayButton.Name = "hideOverlayButton"
        Me.hideOverlayButton.Size = New System.Drawing.Size(90, 30)
        Me.hideOverlayButton.TabIndex = 1
        Me.hideOverlayButton.Text = "hideOverlayButton"
        Me.hideOverlayButton.UseVisualStyleBackColor = True
        '
        'bundleCallGrid
        '
        Me.bundleCallGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.bundleCallGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.selectColumn, Me.itemCodeColumn, Me.itemNameColumn, Me.itemQuantityColumn, Me.itemAmountColumn, Me.itemRemarkColumn, Me.itemDiscountColumn, Me.itemTotalColumn, Me.itemUnitColumn, Me.itemStockColumn, Me.itemMemoColumn, Me.itemExtraColumn, Me.itemPriceColumn, Me.itemSeqColumn})
        Me.bundleCallGrid.Location = New System.Drawing.Point(3, 36)
        Me.bundleCallGrid.AllowUserToAddRows = False
        Me.bundleCallGrid.Name = "bundleCallGrid"
        Me.bundleCallGrid.Size = New System.Drawing.Size(480, 160)
        Me.bundleCallGrid.TabIndex = 2
        '
        'itemGrid
        '
        Me.itemGrid.AllowUserToAddRows = False
        Me.itemGrid.ColumnCount = 7
        Me.itemGrid.Location = New System.Drawing.Point(3, 682)
        Me.itemGrid.Name = "itemGrid"
        Me.itemGrid.Size = New System.Drawing.Size(840, 100)
        Me.itemGrid.TabIndex = 90
        '
        'selectColumn
        '
        Me.selectColumn.HeaderText = "선택"
        Me.selectColumn.Name = "선택"
        '
        'itemExtraColumn
        '
        Me.itemExtraColumn.HeaderText = "완료보고시간"
        Me.itemExtraColumn.Name = "완료보고시간"
        '
        'SaveButton7
        '
        Me.SaveButton7.Location = New System.Drawing.Point(3, 3)
        Me.SaveButton7.Name = "SaveButton7"
        Me.SaveButton7.Size = New System.Drawing.Size(90, 30)
        Me.SaveButton7.TabIndex = 0
        Me.SaveButton7.Text = "SaveButton7"
        Me.SaveButton7.UseVisualStyleBackColor = True
        '
        'OrderGrid3
        '
        Me.OrderGrid3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.OrderGrid3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameColumn4, Me.QuantityColumn3, Me.PriceColumn5, Me.TotalColumn5, Me.DiscountColumn6, Me.TaxColumn3, Me.CodeColumn6, Me.UnitColumn4, Me.BarcodeColumn3})
        Me.OrderGrid3.Location = New System.Drawing.Point(3, 3)
        Me.OrderGrid3.AllowUserToAddRows = False
        Me.OrderGrid3.Name = "OrderGrid3"
        Me.OrderGrid3.Size = New System.Drawing.Size(1218, 262)
        Me.OrderGrid3.TabIndex = 1
        '
        'MainTab
        '
        Me.MainTab.Controls.Add(Me.SaveButton7)
        Me.MainTab.AutoScroll = True
        Me.MainTab.Location = New System.Drawing.Point(4, 22)
        Me.MainTab.Name = "MainTab"
        Me.MainTab.Size = New System.Drawing.Size(1226, 166)
        Me.MainTab.TabIndex = 0
        Me.MainTab.Text = "MainTab"
        Me.MainTab.UseVisualStyleBackColor = True
        '
        'SecondTab
        '
        Me.SecondTab.Controls.Add(Me.ConfirmButton8)
        Me.SecondTab.Controls.Add(Me.DateLabel4)
        Me.SecondTab.Controls.Add(Me.CountLabel2)
        Me.SecondTab.Controls.Add(Me.HintLabel2)
        Me.SecondTab.Controls.Add(Me.ButtonPanel4)
        Me.SecondTab.Controls.Add(Me.OptionsGroup)
        Me.SecondTab.AutoScroll = True
        Me.SecondTab.Location = New System.Drawing.Point(4, 22)
        Me.SecondTab.Name = "SecondTab"
        Me.SecondTab.Size = New System.Drawing.Size(1226, 166)
        Me.SecondTab.TabIndex = 1
        Me.SecondTab.Text = "SecondTab"
        Me.SecondTab.UseVisualStyleBackColor = True
        '
        'ConfirmButton8
        '
        Me.ConfirmButton8.Location = New System.Drawing.Point(3, 3)
        Me.ConfirmButton8.Name = "ConfirmButton8"
        Me.ConfirmButton8.Size = New System.Drawing.Size(90, 30)
        Me.ConfirmButton8.TabIndex = 0
        Me.ConfirmButton8.Text = "ConfirmButton8"
        Me.ConfirmButton8.UseVisualStyleBackColor = True
        '
        'NameColumn4
        '
        Me.NameColumn4.HeaderText = "NameColumn4"
        Me.NameColumn4.Name = "NameColumn4"
        '
        'QuantityColumn3
        '
        Me.QuantityColumn3.HeaderText = "QuantityColumn3"
        Me.QuantityColumn3.Name = "QuantityColumn3"
        '
        'PriceColumn5
        '
        Me.PriceColumn5.HeaderText = "PriceColumn5"
        Me.PriceColumn5.Name = "PriceColumn5"
        '
        'TotalColumn5
        '
        Me.TotalColumn5.HeaderText = "TotalColumn5"
        Me.TotalColumn5.Name = "TotalColumn5"
        '
        'DiscountColumn6
        '
        Me.DiscountColumn6.HeaderText = "DiscountColumn6"
        Me.DiscountColumn6.Name = "DiscountColumn6"
        '
        'TaxColumn3
        '
        Me.TaxColumn3.HeaderText = "TaxColumn3"
        Me.TaxColumn3.Name = "TaxColumn3"
        '
        'CodeColumn6
        '
        Me.CodeColumn6.HeaderText = "CodeColumn6"
        Me.CodeColumn6.Name = "CodeColumn6"
        '
        'UnitColumn4
        '
        Me.UnitColumn4.HeaderText = "UnitColumn4"
        Me.UnitColumn4.Name = "UnitColumn4"
        '
        'BarcodeColumn3
        '
        Me.BarcodeColumn3.HeaderText = "BarcodeColumn3"
        Me.BarcodeColumn3.Name = "BarcodeColumn3"
        '
        'SummaryGrid2
        '
        Me.SummaryGrid2.AllowUserToAddRows = False
        Me.SummaryGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SummaryGrid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn38, Me.Column1, Me.Column2})
        Me.SummaryGrid2.Location = New System.Drawing.Point(3, 3)
        Me.SummaryGrid2.Name = "SummaryGrid2"
        Me.SummaryGrid2.Size = New System.Drawing.Size(1218, 262)
        Me.SummaryGrid2.TabIndex = 1
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        '
        'DateLabel4
        '
        Me.DateLabel4.Location = New System.Drawing.Point(579, 3)
        Me.DateLabel4.Name = "DateLabel4"
        Me.DateLabel4.Size = New System.Drawing.Size(100, 20)
        Me.DateLabel4.TabIndex = 2
        Me.DateLabel4.Text = "DateLabel4"
        '
        'CountLabel2
        '
        Me.CountLabel2.Location = New System.Drawing.Point(682, 3)
        Me.CountLabel2.Name = "CountLabel2"
        Me.CountLabel2.Size = New System.Drawing.Size(100, 20)
        Me.CountLabel2.TabIndex = 3
        Me.CountLabel2.Text = "CountLabel2"
        '
        'HintLabel2
        '
        Me.HintLabel2.Location = New System.Drawing.Point(785, 3)
        Me.HintLabel2.Name = "HintLabel2"
        Me.HintLabel2.Size = New System.Drawing.Size(100, 20)
        Me.HintLabel2.TabIndex = 4
        Me.HintLabel2.Text = "HintLabel2"
        '
        'ButtonPanel4
        '
        Me.ButtonPanel4.Location = New System.Drawing.Point(888, 3)
        Me.ButtonPanel4.Name = "ButtonPanel4"
        Me.ButtonPanel4.Size = New System.Drawing.Size(103, 53)
        Me.ButtonPanel4.TabIndex = 5
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Controls.Add(Me.CashRadio4)
        Me.OptionsGroup.Controls.Add(Me.CardRadio)
        Me.OptionsGroup.Location = New System.Drawing.Point(994, 3)
        Me.OptionsGroup.Name = "OptionsGroup"
        Me.OptionsGroup.Size = New System.Drawing.Size(229, 53)
        Me.OptionsGroup.TabIndex = 6
        Me.OptionsGroup.Text = "OptionsGroup"
        '
        'CashRadio4
        '
        Me.CashRadio4.Location = New System.Drawing.Point(3, 20)
        Me.CashRadio4.Name = "CashRadio4"
        Me.CashRadio4.Size = New System.Drawing.Size(110, 20)
        Me.CashRadio4.TabIndex = 0
        Me.CashRadio4.Text = "CashRadio4"
        Me.CashRadio4.UseVisualStyleBackColor = True
        '
        'CardRadio
        '
        Me.CardRadio.Location = New System.Drawing.Point(116, 20)
        Me.CardRadio.Name = "CardRadio"
        Me.CardRadio.Size = New System.Drawing.Size(110, 20)
        Me.CardRadio.TabIndex = 1
        Me.CardRadio.Text = "CardRadio"
        Me.CardRadio.UseVisualStyleBackColor = True
        '
        'PaymentPanel2
        '
        Me.PaymentPanel2.Controls.Add(Me.PrintButton7)
        Me.PaymentPanel2.Controls.Add(Me.FooterPanel)
        Me.PaymentPanel2.Controls.Add(Me.ConsonantSearchPanel)
        Me.PaymentPanel2.Controls.Add(Me.SearchBarPanel)
        Me.PaymentPanel2.Location = New System.Drawing.Point(-1, 28)
        Me.PaymentPanel2.Name = "PaymentPanel2"
        Me.PaymentPanel2.Size = New System.Drawing.Size(511, 210)
        Me.PaymentPanel2.TabIndex = 0
        '
        'PrintButton7
        '
        Me.PrintButton7.Location = New System.Drawing.Point(317, 0)
        Me.PrintButton7.Name = "PrintButton7"
        Me.PrintButton7.Size = New System.Drawing.Size(90, 30)
        Me.PrintButton7.TabIndex = 0
        Me.PrintButton7.Text = "PrintButton7"
        Me.PrintButton7.UseVisualStyleBackColor = True
        '
        'OrderTab
        '
        Me.OrderTab.Location = New System.Drawing.Point(4, 22)
        Me.OrderTab.Name = "OrderTab"
        Me.OrderTab.Size = New System.Drawing.Size(1226, 166)
        Me.OrderTab.TabIndex = 2
        Me.OrderTab.Text = "OrderTab"
        Me.OrderTab.UseVisualStyleBackColor = True
        '
        'MapTab
        '
        Me.MapTab.Controls.Add(Me.CancelButton15)
        Me.MapTab.Controls.Add(Me.SearchButton7)
        Me.MapTab.Controls.Add(Me.MapPanel2)
        Me.MapTab.AutoScroll = True
        Me.MapTab.Location = New System.Drawing.Point(4, 22)
        Me.MapTab.Name = "MapTab"
        Me.MapTab.Size = New System.Drawing.Size(1226, 166)
        Me.MapTab.TabIndex = 3
        Me.MapTab.Text = "MapTab"
        Me.MapTab.UseVisualStyleBackColor = True
        '
        'CancelButton15
        '
        Me.CancelButton15.Location = New System.Drawing.Point(3, 3)
        Me.CancelButton15.Name = "CancelButton15"
        Me.CancelButton15.Size = New System.Drawing.Size(90, 30)
        Me.CancelButton15.TabIndex = 0
        Me.CancelButton15.Text = "CancelButton15"
        Me.CancelButton15.UseVisualStyleBackColor = True
        '
        'SearchButton7
        '
        Me.SearchButton7.Location = New System.Drawing.Point(96, 3)
        Me.SearchButton7.Name = "SearchButton7"
        Me.SearchButton7.Size = New System.Drawing.Size(90, 30)
        Me.SearchButton7.TabIndex = 1
        Me.SearchButton7.Text = "SearchButton7"
        Me.SearchButton7.UseVisualStyleBackColor = True
        '
        'MapPanel2
        '
        Me.MapPanel2.Controls.Add(Me.MapPicture)
        Me.MapPanel2.Location = New System.Drawing.Point(189, 3)
        Me.MapPanel2.Name = "MapPanel2"
        Me.MapPanel2.Size = New System.Drawing.Size(103, 53)
        Me.MapPanel2.TabIndex = 2
        '
        'MapPicture
        '
        Me.MapPicture.Location = New System.Drawing.Point(3, 3)
        Me.MapPicture.Name = "MapPicture"
        Me.MapPicture.Size = New System.Drawing.Size(60, 40)
        Me.MapPicture.TabIndex = 0
        Me.MapPicture.TabStop = False
        '
        'mapPictureBox
        '
        Me.mapPictureBox.Location = New System.Drawing.Point(3, 20)
        Me.mapPictureBox.Name = "mapPictureBox"
        Me.mapPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.mapPictureBox.TabIndex = 0
        Me.mapPictureBox.TabStop = False
        '
        'slipPictureBox
        '
        Me.slipPictureBox.Location = New System.Drawing.Point(129, 89)
        Me.slipPictureBox.Name = "BTN가_중성"
        Me.slipPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.slipPictureBox.TabIndex = 1
        Me.slipPictureBox.TabStop = False
        '
        'codeColumn4
        '
        Me.codeColumn4.HeaderText = "nOrder"
        Me.codeColumn4.Name = "nOrder"
        '
        'nameColumn5
        '
        Me.nameColumn5.HeaderText = "s_AN_평생Key"
        Me.nameColumn5.Name = "s_AN_평생Key"
        '
        'quantityColumn5
        '
        Me.quantityColumn5.HeaderText = "마트상품고객매칭번호"
        Me.quantityColumn5.Name = "마트상품고객매칭번호"
        '
        'unitPriceColumn2
        '
        Me.unitPriceColumn2.HeaderText = "unitPriceColumn2"
        Me.unitPriceColumn2.Name = "unitPriceColumn2"
        '
        'amountColumn3
        '
        Me.amountColumn3.HeaderText = "amountColumn3"
        Me.amountColumn3.Name = "amountColumn3"
        '
        'discountColumn2
        '
        Me.discountColumn2.HeaderText = "discountColumn2"
        Me.discountColumn2.Name = "discountColumn2"
        '
        'remarkColumn4
        '
        Me.remarkColumn4.HeaderText = "remarkColumn4"
        Me.remarkColumn4.Name = "remarkColumn4"
        '
        'orderGroupBox
        '
        Me.orderGroupBox.Controls.Add(Me.mapPictureBox)
        Me.orderGroupBox.Controls.Add(Me.cashRadioButton)
        Me.orderGroupBox.Controls.Add(Me.cardRadioButton)
        Me.orderGroupBox.Controls.Add(Me.customerComboBox2)
        Me.orderGroupBox.Location = New System.Drawing.Point(3, 3)
        Me.orderGroupBox.Name = "orderGroupBox"
        Me.orderGroupBox.Size = New System.Drawing.Size(478, 63)
        Me.orderGroupBox.TabIndex = 0
        Me.orderGroupBox.Text = "orderGroupBox"
        '
        'cashRadioButton
        '
        Me.cashRadioButton.Location = New System.Drawing.Point(129, 20)
        Me.cashRadioButton.Name = "cashRadioButton"
        Me.cashRadioButton.Size = New System.Drawing.Size(110, 20)
        Me.cashRadioButton.TabIndex = 2
        Me.cashRadioButton.Text = "cashRadioButton"
        Me.cashRadioButton.UseVisualStyleBackColor = True
        '
        'cardRadioButton
        '
        Me.cardRadioButton.Location = New System.Drawing.Point(242, 20)
        Me.cardRadioButton.Name = "cardRadioButton"
        Me.cardRadioButton.Size = New System.Drawing.Size(110, 20)
        Me.cardRadioButton.TabIndex = 3
        Me.cardRadioButton.Text = "cardRadioButton"
        Me.cardRadioButton.UseVisualStyleBackColor = True
        '
        'orderTabControl
        '
        Me.orderTabControl.Controls.Add(Me.FirstTab)
        Me.orderTabControl.Controls.Add(Me.SecondTab2)
        Me.orderTabControl.Controls.Add(Me.ReportTab)
        Me.orderTabControl.Controls.Add(Me.detailTab)
        Me.orderTabControl.Location = New System.Drawing.Point(3, 896)
        Me.orderTabControl.Name = "orderTabControl"
        Me.orderTabControl.SelectedIndex = 0
        Me.orderTabControl.Size = New System.Drawing.Size(1234, 300)
        Me.orderTabControl.TabIndex = 0
        '
        'customerComboBox2
        '
        Me.customerComboBox2.Location = New System.Drawing.Point(355, 20)
        Me.customerComboBox2.Name = "customerComboBox2"
        Me.customerComboBox2.Size = New System.Drawing.Size(120, 20)
        Me.customerComboBox2.TabIndex = 4
        '
        'lineNoColumn
        '
        Me.lineNoColumn.HeaderText = "lineNoColumn"
        Me.lineNoColumn.Name = "lineNoColumn"
        '
        'barcodeColumn
        '
        Me.barcodeColumn.HeaderText = "barcodeColumn"
        Me.barcodeColumn.Name = "barcodeColumn"
        '
        'stockColumn2
        '
        Me.stockColumn2.HeaderText = "stockColumn2"
        Me.stockColumn2.Name = "stockColumn2"
        '
        'priceColumn6
        '
        Me.priceColumn6.HeaderText = "priceColumn6"
        Me.priceColumn6.Name = "priceColumn6"
        '
        'vatColumn
        '
        Me.vatColumn.HeaderText = "vatColumn"
        Me.vatColumn.Name = "vatColumn"
        '
        'subtotalColumn2
        '
        Me.subtotalColumn2.HeaderText = "subtotalColumn2"
        Me.subtotalColumn2.Name = "subtotalColumn2"
        '
        'totalColumn
        '
        Me.totalColumn.HeaderText = "totalColumn"
        Me.totalColumn.Name = "totalColumn"
        '
        'summaryPanel4
        '
        Me.summaryPanel4.Controls.Add(Me.saveButton6)
        Me.summaryPanel4.Controls.Add(Me.cancelButton4)
        Me.summaryPanel4.Location = New System.Drawing.Point(1125, 81)
        Me.summaryPanel4.Name = "summaryPanel4"
        Me.summaryPanel4.Size = New System.Drawing.Size(189, 53)
        Me.summaryPanel4.TabIndex = 0
        '
        'saveButton6
        '
        Me.saveButton6.Location = New System.Drawing.Point(3, 3)
        Me.saveButton6.Name = "saveButton6"
        Me.saveButton6.Size = New System.Drawing.Size(90, 30)
        Me.saveButton6.TabIndex = 0
        Me.saveButton6.Text = "saveButton6"
        Me.saveButton6.UseVisualStyleBackColor = True
        '
        'cancelButton4
        '
        Me.cancelButton4.Location = New System.Drawing.Point(96, 3)
        Me.cancelButton4.Name = "cancelButton4"
        Me.cancelButton4.Size = New System.Drawing.Size(90, 30)
        Me.cancelButton4.TabIndex = 1
        Me.cancelButton4.Text = "cancelButton4"
        Me.cancelButton4.UseVisualStyleBackColor = True
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(3, 3)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(100, 20)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "TitleLabel"
        '
        'TotalLabel
        '
        Me.TotalLabel.Location = New System.Drawing.Point(106, 3)
        Me.TotalLabel.Name = "TotalLabel"
        Me.TotalLabel.Size = New System.Drawing.Size(100, 20)
        Me.TotalLabel.TabIndex = 1
        Me.TotalLabel.Text = "TotalLabel"
        '
        'DateLabel2
        '
        Me.DateLabel2.Location = New System.Drawing.Point(209, 3)
        Me.DateLabel2.Name = "DateLabel2"
        Me.DateLabel2.Size = New System.Drawing.Size(100, 20)
        Me.DateLabel2.TabIndex = 2
        Me.DateLabel2.Text = "DateLabel2"
        '
        'CustomerLabel
        '
        Me.CustomerLabel.Location = New System.Drawing.Point(312, 3)
        Me.CustomerLabel.Name = "CustomerLabel"
        Me.CustomerLabel.Size = New System.Drawing.Size(100, 20)
        Me.CustomerLabel.TabIndex = 3
        Me.CustomerLabel.Text = "CustomerLabel"
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(415, 3)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(100, 20)
        Me.StatusLabel.TabIndex = 4
        Me.StatusLabel.Text = "StatusLabel"
        '
        'SaveButton3
        '
        Me.SaveButton3.Location = New System.Drawing.Point(518, 3)
        Me.SaveButton3.Name = "SaveButton3"
        Me.SaveButton3.Size = New System.Drawing.Size(90, 30)
        Me.SaveButton3.TabIndex = 5
        Me.SaveButton3.Text = "SaveButton3"
        Me.SaveButton3.UseVisualStyleBackColor = True
        '
        'OrdersGrid
        '
        Me.OrdersGrid.AllowUserToAddRows = False
        Me.OrdersGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.OrdersGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PriceColumn2, Me.NameColumn2, Me.CodeColumn3, Me.UnitColumn2, Me.DateColumn2, Me.ExtraColumn, Me.gridColumn15, Me.gridColumn16, Me.FirstTextColumn, Me.SecondTextColumn, Me.ThirdTextColumn, Me.FourthTextColumn, Me.FifthTextColumn, Me.SixthTextColumn, Me.SeventhTextColumn, Me.EighthTextColumn, Me.NinthTextColumn, Me.DataColumn01, Me.DataColumn02, Me.DataColumn03, Me.DataColumn04, Me.DataColumn05, Me.DataColumn06, Me.DataColumn07, Me.DataColumn08, Me.DataColumn09, Me.DataColumn10, Me.DataColumn11, Me.DataColumn12, Me.DataColumn13, Me.DataColumn14, Me.DataColumn15, Me.DataColumn16, Me.DataColumn17, Me.DataColumn18, Me.DataColumn19, Me.DataColumn20, Me.DataColumn21, Me.DataColumn22, Me.DataColumn23, Me.DataColumn24, Me.DataColumn25, Me.DataColumn26, Me.DataColumn27, Me.DataColumn28})
        Me.OrdersGrid.Location = New System.Drawing.Point(611, 3)
        Me.OrdersGrid.Name = "OrdersGrid"
        Me.OrdersGrid.Size = New System.Drawing.Size(480, 160)
        Me.OrdersGrid.TabIndex = 6
        '
        'CategoryBox
        '
        Me.CategoryBox.Location = New System.Drawing.Point(1094, 3)
        Me.CategoryBox.Name = "CategoryBox"
        Me.CategoryBox.Size = New System.Drawing.Size(120, 20)
        Me.CategoryBox.TabIndex = 7
        '
        'HistoryGrid
        '
        Me.HistoryGrid.AllowUserToAddRows = False
        Me.HistoryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.HistoryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gridColumn4, Me.gridColumn5, Me.gridColumn6, Me.gridColumn7, Me.gridColumn8, Me.gridColumn9, Me.gridColumn10, Me.gridColumn11, Me.gridColumn12, Me.gridColumn13, Me.gridColumn14})
        Me.HistoryGrid.Location = New System.Drawing.Point(3, 166)
        Me.HistoryGrid.Name = "HistoryGrid"
        Me.HistoryGrid.Size = New System.Drawing.Size(480, 160)
        Me.HistoryGrid.TabIndex = 8
        '
        'PaymentGrid
        '
        Me.PaymentGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PaymentGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn36})
        Me.PaymentGrid.Location = New System.Drawing.Point(486, 166)
        Me.PaymentGrid.Name = "PaymentGrid"
        Me.PaymentGrid.Size = New System.Drawing.Size(480, 160)
        Me.PaymentGrid.TabIndex = 9
        '
        'StockGrid
        '
        Me.StockGrid.AllowUserToAddRows = False
        Me.StockGrid.Location = New System.Drawing.Point(3, 329)
        Me.StockGrid.Name = "StockGrid"
        Me.StockGrid.Size = New System.Drawing.Size(480, 160)
        Me.StockGrid.TabIndex = 10
        '
        'CartGrid
        '
        Me.CartGrid.Location = New System.Drawing.Point(486, 329)
        Me.CartGrid.AllowUserToAddRows = False
        Me.CartGrid.Name = "CartGrid"
        Me.CartGrid.Size = New System.Drawing.Size(480, 160)
        Me.CartGrid.TabIndex = 11
        '
        'ReturnsGrid
        '
        Me.ReturnsGrid.AllowUserToAddRows = False
        Me.ReturnsGrid.Location = New System.Drawing.Point(3, 492)
        Me.ReturnsGrid.Name = "ReturnsGrid"
        Me.ReturnsGrid.Size = New System.Drawing.Size(480, 160)
        Me.ReturnsGrid.TabIndex = 12
        '
        'DiscountGrid
        '
        Me.DiscountGrid.AllowUserToAddRows = False
        Me.DiscountGrid.Location = New System.Drawing.Point(486, 492)
        Me.DiscountGrid.Name = "DiscountGrid"
        Me.DiscountGrid.Size = New System.Drawing.Size(480, 160)
        Me.DiscountGrid.TabIndex = 13
        '
        'TaxGrid
        '
        Me.TaxGrid.AllowUserToAddRows = False
        Me.TaxGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TaxGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn06, Me.ItemColumn07, Me.ItemColumn08, Me.ItemColumn09, Me.ItemColumn10, Me.ItemColumn11, Me.ItemColumn12, Me.ItemColumn13, Me.ItemColumn14, Me.ItemColumn15, Me.ItemColumn16})
        Me.TaxGrid.Location = New System.Drawing.Point(3, 655)
        Me.TaxGrid.Name = "TaxGrid"
        Me.TaxGrid.Size = New System.Drawing.Size(480, 160)
        Me.TaxGrid.TabIndex = 14
        '
        'RegionBox
        '
        Me.RegionBox.Location = New System.Drawing.Point(486, 655)
        Me.RegionBox.Name = "RegionBox"
        Me.RegionBox.Size = New System.Drawing.Size(120, 20)
        Me.RegionBox.TabIndex = 15
        '
        'ProductGrid
        '
        Me.ProductGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ProductGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataColumn29, Me.DataColumn30, Me.DataColumn31})
        Me.ProductGrid.Location = New System.Drawing.Point(3, 3)
        Me.ProductGrid.AllowUserToAddRows = False
        Me.ProductGrid.Name = "ProductGrid"
        Me.ProductGrid.Size = New System.Drawing.Size(1218, 262)
        Me.ProductGrid.TabIndex = 16
        '
        'MapTab2
        '
        Me.MapTab2.Controls.Add(Me.TitleLabel)
        Me.MapTab2.Controls.Add(Me.TotalLabel)
        Me.MapTab2.Controls.Add(Me.DateLabel2)
        Me.MapTab2.Controls.Add(Me.CustomerLabel)
        Me.MapTab2.Controls.Add(Me.StatusLabel)
        Me.MapTab2.Controls.Add(Me.SaveButton3)
        Me.MapTab2.Controls.Add(Me.OrdersGrid)
        Me.MapTab2.Controls.Add(Me.CategoryBox)
        Me.MapTab2.Controls.Add(Me.HistoryGrid)
        Me.MapTab2.Controls.Add(Me.PaymentGrid)
        Me.MapTab2.Controls.Add(Me.StockGrid)
        Me.MapTab2.Controls.Add(Me.CartGrid)
        Me.MapTab2.Controls.Add(Me.ReturnsGrid)
        Me.MapTab2.Controls.Add(Me.DiscountGrid)
        Me.MapTab2.Controls.Add(Me.TaxGrid)
        Me.MapTab2.Controls.Add(Me.RegionBox)
        Me.MapTab2.Controls.Add(Me.CustomerGrid)
        Me.MapTab2.Controls.Add(Me.CloseButton2)
        Me.MapTab2.Controls.Add(Me.ShippingGrid)
        Me.MapTab2.Controls.Add(Me.InvoiceGrid)
        Me.MapTab2.Controls.Add(Me.FooterPanel4)
        Me.MapTab2.Controls.Add(Me.ContentPanel4)
        Me.MapTab2.Controls.Add(Me.ListPanel2)
        Me.MapTab2.Controls.Add(Me.Panel_Pay)
        Me.MapTab2.Controls.Add(Me.btt_Edit)
        Me.MapTab2.Controls.Add(Me.DateMaskBox)
        Me.MapTab2.Controls.Add(Me.dbg선택합계)
        Me.MapTab2.Controls.Add(Me.FifthButton2)
        Me.MapTab2.Controls.Add(Me.FixedFarePanel)
        Me.MapTab2.Controls.Add(Me.HistoryGrid2)
        Me.MapTab2.Controls.Add(Me.KeywordPanel)
        Me.MapTab2.Controls.Add(Me.PhoneNumberBox)
        Me.MapTab2.Controls.Add(Me.SequenceFilterCombo)
        Me.MapTab2.Controls.Add(Me.tbx_요금)
        Me.MapTab2.Controls.Add(Me.txt입력전화번호_등록하지않는다)
        Me.MapTab2.AutoScroll = True
        Me.MapTab2.Location = New System.Drawing.Point(4, 22)
        Me.MapTab2.Name = "MapTab2"
        Me.MapTab2.Size = New System.Drawing.Size(1306, 795)
        Me.MapTab2.TabIndex = 8
        Me.MapTab2.Text = "MapTab2"
        Me.MapTab2.UseVisualStyleBackColor = True
        '
        'CustomerGrid
        '
        Me.CustomerGrid.AllowUserToAddRows = False
        Me.CustomerGrid.Location = New System.Drawing.Point(3, 818)
        Me.CustomerGrid.Name = "CustomerGrid"
        Me.CustomerGrid.Size = New System.Drawing.Size(480, 160)
        Me.CustomerGrid.TabIndex = 17
        '
        'CloseButton2
        '
        Me.CloseButton2.Location = New System.Drawing.Point(486, 818)
        Me.CloseButton2.Name = "CloseButton2"
        Me.CloseButton2.Size = New System.Drawing.Size(90, 30)
        Me.CloseButton2.TabIndex = 18
        Me.CloseButton2.Text = "CloseButton2"
        Me.CloseButton2.UseVisualStyleBackColor = True
        '
        'ShippingGrid
        '
        Me.ShippingGrid.AllowUserToAddRows = False
        Me.ShippingGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ShippingGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataColumn32, Me.DataColumn33, Me.DataColumn34, Me.DataColumn35, Me.DataColumn36, Me.DataColumn37, Me.ItemColumn01, Me.ItemColumn02, Me.ItemColumn03, Me.ItemColumn04, Me.ItemColumn05})
        Me.ShippingGrid.Location = New System.Drawing.Point(579, 818)
        Me.ShippingGrid.Name = "ShippingGrid"
        Me.ShippingGrid.Size = New System.Drawing.Size(480, 160)
        Me.ShippingGrid.TabIndex = 19
        '
        'InvoiceGrid
        '
        Me.InvoiceGrid.AllowUserToAddRows = False
        Me.InvoiceGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.InvoiceGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn21})
        Me.InvoiceGrid.Location = New System.Drawing.Point(3, 981)
        Me.InvoiceGrid.Name = "InvoiceGrid"
        Me.InvoiceGrid.Size = New System.Drawing.Size(480, 160)
        Me.InvoiceGrid.TabIndex = 20
        '
        'PriceColumn2
        '
        Me.PriceColumn2.HeaderText = "PriceColumn2"
        Me.PriceColumn2.Name = "PriceColumn2"
        '
        'NameColumn2
        '
        Me.NameColumn2.HeaderText = "NameColumn2"
        Me.NameColumn2.Name = "NameColumn2"
        '
        'CodeColumn3
        '
        Me.CodeColumn3.HeaderText = "CodeColumn3"
        Me.CodeColumn3.Name = "CodeColumn3"
        '
        'UnitColumn2
        '
        Me.UnitColumn2.HeaderText = "UnitColumn2"
        Me.UnitColumn2.Name = "UnitColumn2"
        '
        'DateColumn2
        '
        Me.DateColumn2.HeaderText = "DateColumn2"
        Me.DateColumn2.Name = "DateColumn2"
        '
        'ExtraColumn
        '
        Me.ExtraColumn.HeaderText = "ExtraColumn"
        Me.ExtraColumn.Name = "ExtraColumn"
        '
        'dgv_Price_c01_BuyProduct
        '
        Me.dgv_Price_c01_BuyProduct.HeaderText = "dgv_Price_c01_BuyProduct"
        Me.dgv_Price_c01_BuyProduct.Name = "dgv_Price_c01_BuyProduct"
        '
        'dgv_Price_c_BuyProduct
        '
        Me.dgv_Price_c_BuyProduct.HeaderText = "dgv_Price_c_BuyProduct"
        Me.dgv_Price_c_BuyProduct.Name = "dgv_Price_c_BuyProduct"
        '
        'ComboBox_sanghoname
        '
        Me.ComboBox_sanghoname.Location = New System.Drawing.Point(3, 3)
        Me.ComboBox_sanghoname.Name = "ComboBox_sanghoname"
        Me.ComboBox_sanghoname.Size = New System.Drawing.Size(120, 20)
        Me.ComboBox_sanghoname.TabIndex = 0
        '
        'dgv3121
        '
        Me.dgv3121.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv3121.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgv_Price_c01_BuyProduct, Me.dgv_Price_c_BuyProduct})
        Me.dgv3121.Location = New System.Drawing.Point(3, 26)
        Me.dgv3121.Name = "dgv3121"
        Me.dgv3121.Size = New System.Drawing.Size(480, 160)
        Me.dgv3121.TabIndex = 1
        '
        'Dgv_PoSang
        '
        Me.Dgv_PoSang.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_PoSang.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn29})
        Me.Dgv_PoSang.Location = New System.Drawing.Point(3, 189)
        Me.Dgv_PoSang.Name = "Dgv_PoSang"
        Me.Dgv_PoSang.Size = New System.Drawing.Size(480, 160)
        Me.Dgv_PoSang.TabIndex = 2
        '
        'Dgv_WhiteList
        '
        Me.Dgv_WhiteList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_WhiteList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn31})
        Me.Dgv_WhiteList.Location = New System.Drawing.Point(3, 352)
        Me.Dgv_WhiteList.Name = "Dgv_WhiteList"
        Me.Dgv_WhiteList.Size = New System.Drawing.Size(480, 160)
        Me.Dgv_WhiteList.TabIndex = 3
        '
        'Dgv_Sub
        '
        Me.Dgv_Sub.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Sub.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn30})
        Me.Dgv_Sub.Location = New System.Drawing.Point(3, 515)
        Me.Dgv_Sub.Name = "Dgv_Sub"
        Me.Dgv_Sub.Size = New System.Drawing.Size(480, 160)
        Me.Dgv_Sub.TabIndex = 4
        '
        'Pnl_Right0
        '
        Me.Pnl_Right0.Controls.Add(Me.ComboBox_sanghoname)
        Me.Pnl_Right0.Controls.Add(Me.dgv3121)
        Me.Pnl_Right0.Controls.Add(Me.Dgv_PoSang)
        Me.Pnl_Right0.Controls.Add(Me.Dgv_WhiteList)
        Me.Pnl_Right0.Controls.Add(Me.Dgv_Sub)
        Me.Pnl_Right0.Controls.Add(Me.ChB_ShowPic)
        Me.Pnl_Right0.Location = New System.Drawing.Point(3, 3)
        Me.Pnl_Right0.Name = "Pnl_Right0"
        Me.Pnl_Right0.Size = New System.Drawing.Size(486, 701)
        Me.Pnl_Right0.TabIndex = 0
        '
        'ChB_ShowPic
        '
        Me.ChB_ShowPic.Location = New System.Drawing.Point(3, 678)
        Me.ChB_ShowPic.Name = "ChB_ShowPic"
        Me.ChB_ShowPic.Size = New System.Drawing.Size(110, 20)
        Me.ChB_ShowPic.TabIndex = 5
        Me.ChB_ShowPic.Text = "ChB_ShowPic"
        Me.ChB_ShowPic.UseVisualStyleBackColor = True
        '
        'Pnl_To_IP
        '
        Me.Pnl_To_IP.Controls.Add(Me.Chb_AutoCal)
        Me.Pnl_To_IP.Location = New System.Drawing.Point(492, 3)
        Me.Pnl_To_IP.Name = "Pnl_To_IP"
        Me.Pnl_To_IP.Size = New System.Drawing.Size(116, 53)
        Me.Pnl_To_IP.TabIndex = 1
        '
        'Chb_AutoCal
        '
        Me.Chb_AutoCal.Location = New System.Drawing.Point(3, 3)
        Me.Chb_AutoCal.Name = "Chb_AutoCal"
        Me.Chb_AutoCal.Size = New System.Drawing.Size(110, 20)
        Me.Chb_AutoCal.TabIndex = 0
        Me.Chb_AutoCal.Text = "Chb_AutoCal"
        Me.Chb_AutoCal.UseVisualStyleBackColor = True
        '
        'Pnl_TotalLeft2
        '
        Me.Pnl_TotalLeft2.Controls.Add(Me.Chb_Filter1)
        Me.Pnl_TotalLeft2.Location = New System.Drawing.Point(611, 3)
        Me.Pnl_TotalLeft2.Name = "Pnl_TotalLeft2"
        Me.Pnl_TotalLeft2.Size = New System.Drawing.Size(116, 53)
        Me.Pnl_TotalLeft2.TabIndex = 2
        '
        'Chb_Filter1
        '
        Me.Chb_Filter1.Location = New System.Drawing.Point(3, 3)
        Me.Chb_Filter1.Name = "Chb_Filter1"
        Me.Chb_Filter1.Size = New System.Drawing.Size(110, 20)
        Me.Chb_Filter1.TabIndex = 0
        Me.Chb_Filter1.Text = "Chb_Filter1"
        Me.Chb_Filter1.UseVisualStyleBackColor = True
        '
        'Pnl_Bf_Right_A1
        '
        Me.Pnl_Bf_Right_A1.Controls.Add(Me.CbInjoinOrder)
        Me.Pnl_Bf_Right_A1.Location = New System.Drawing.Point(730, 3)
        Me.Pnl_Bf_Right_A1.Name = "Pnl_Bf_Right_A1"
        Me.Pnl_Bf_Right_A1.Size = New System.Drawing.Size(116, 53)
        Me.Pnl_Bf_Right_A1.TabIndex = 3
        '
        'CbInjoinOrder
        '
        Me.CbInjoinOrder.Location = New System.Drawing.Point(3, 3)
        Me.CbInjoinOrder.Name = "CbInjoinOrder"
        Me.CbInjoinOrder.Size = New System.Drawing.Size(110, 20)
        Me.CbInjoinOrder.TabIndex = 0
        Me.CbInjoinOrder.Text = "CbInjoinOrder"
        Me.CbInjoinOrder.UseVisualStyleBackColor = True
        '
        'pnl_over_zero
        '
        Me.pnl_over_zero.Controls.Add(Me.CbAddrType)
        Me.pnl_over_zero.Location = New System.Drawing.Point(849, 3)
        Me.pnl_over_zero.Name = "pnl_over_zero"
        Me.pnl_over_zero.Size = New System.Drawing.Size(116, 53)
        Me.pnl_over_zero.TabIndex = 4
        '
        'CbAddrType
        '
        Me.CbAddrType.Location = New System.Drawing.Point(3, 3)
        Me.CbAddrType.Name = "CbAddrType"
        Me.CbAddrType.Size = New System.Drawing.Size(110, 20)
        Me.CbAddrType.TabIndex = 0
        Me.CbAddrType.Text = "CbAddrType"
        Me.CbAddrType.UseVisualStyleBackColor = True
        '
        'pnl_Only_Check
        '
        Me.pnl_Only_Check.Controls.Add(Me.Chb_Filter2)
        Me.pnl_Only_Check.Controls.Add(Me.Dgv_List)
        Me.pnl_Only_Check.Controls.Add(Me.picPayGbn)
        Me.pnl_Only_Check.Controls.Add(Me.PicDone)
        Me.pnl_Only_Check.Controls.Add(Me.PicFixed)
        Me.pnl_Only_Check.Controls.Add(Me.picPushU)
        Me.pnl_Only_Check.Location = New System.Drawing.Point(3, 707)
        Me.pnl_Only_Check.Name = "pnl_Only_Check"
        Me.pnl_Only_Check.Size = New System.Drawing.Size(549, 232)
        Me.pnl_Only_Check.TabIndex = 5
        '
        'Chb_Filter2
        '
        Me.Chb_Filter2.Location = New System.Drawing.Point(3, 3)
        Me.Chb_Filter2.Name = "Chb_Filter2"
        Me.Chb_Filter2.Size = New System.Drawing.Size(110, 20)
        Me.Chb_Filter2.TabIndex = 0
        Me.Chb_Filter2.Text = "Chb_Filter2"
        Me.Chb_Filter2.UseVisualStyleBackColor = True
        '
        'Dgv_List
        '
        Me.Dgv_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn28})
        Me.Dgv_List.Location = New System.Drawing.Point(3, 26)
        Me.Dgv_List.Name = "Dgv_List"
        Me.Dgv_List.Size = New System.Drawing.Size(480, 160)
        Me.Dgv_List.TabIndex = 1
        '
        'Mnu_NoOpen
        '
        Me.Mnu_NoOpen.Name = "Mnu_NoOpen"
        Me.Mnu_NoOpen.Size = New System.Drawing.Size(180, 22)
        Me.Mnu_NoOpen.Text = "Mnu_NoOpen"
        '
        'Mnu_Payment5
        '
        Me.Mnu_Payment5.Name = "Mnu_Payment5"
        Me.Mnu_Payment5.Size = New System.Drawing.Size(180, 22)
        Me.Mnu_Payment5.Text = "Mnu_Payment5"
        '
        'Mnu_Payment6
        '
        Me.Mnu_Payment6.Name = "Mnu_Payment6"
        Me.Mnu_Payment6.Size = New System.Drawing.Size(180, 22)
        Me.Mnu_Payment6.Text = "Mnu_Payment6"
        '
        'Mnu_Payment7
        '
        Me.Mnu_Payment7.Name = "Mnu_Payment7"
        Me.Mnu_Payment7.Size = New System.Drawing.Size(180, 22)
        Me.Mnu_Payment7.Text = "Mnu_Payment7"
        '
        'picPayGbn
        '
        Me.picPayGbn.Location = New System.Drawing.Point(486, 26)
        Me.picPayGbn.Name = "picPayGbn"
        Me.picPayGbn.Size = New System.Drawing.Size(60, 40)
        Me.picPayGbn.TabIndex = 2
        Me.picPayGbn.TabStop = False
        '
        'PicDone
        '
        Me.PicDone.Location = New System.Drawing.Point(3, 189)
        Me.PicDone.Name = "PicDone"
        Me.PicDone.Size = New System.Drawing.Size(60, 40)
        Me.PicDone.TabIndex = 3
        Me.PicDone.TabStop = False
        '
        'PicFixed
        '
        Me.PicFixed.Location = New System.Drawing.Point(66, 189)
        Me.PicFixed.Name = "PicFixed"
        Me.PicFixed.Size = New System.Drawing.Size(60, 40)
        Me.PicFixed.TabIndex = 4
        Me.PicFixed.TabStop = False
        '
        'picPushU
        '
        Me.picPushU.Location = New System.Drawing.Point(129, 189)
        Me.picPushU.Name = "picPushU"
        Me.picPushU.Size = New System.Drawing.Size(60, 40)
        Me.picPushU.TabIndex = 5
        Me.picPushU.TabStop = False
        '
        'Pn_OrderMapU
        '
        Me.Pn_OrderMapU.Controls.Add(Me.Pnl_Right0)
        Me.Pn_OrderMapU.Controls.Add(Me.Pnl_To_IP)
        Me.Pn_OrderMapU.Controls.Add(Me.Pnl_TotalLeft2)
        Me.Pn_OrderMapU.Controls.Add(Me.Pnl_Bf_Right_A1)
        Me.Pn_OrderMapU.Controls.Add(Me.pnl_over_zero)
        Me.Pn_OrderMapU.Controls.Add(Me.pnl_Only_Check)
        Me.Pn_OrderMapU.Controls.Add(Me.Pnl_Map_52)
        Me.Pn_OrderMapU.Controls.Add(Me.GroupBox2)
        Me.Pn_OrderMapU.Controls.Add(Me.Panel5)
        Me.Pn_OrderMapU.Controls.Add(Me.Panel1)
        Me.Pn_OrderMapU.Controls.Add(Me.headerPanel)
        Me.Pn_OrderMapU.Controls.Add(Me.footerPanel2)
        Me.Pn_OrderMapU.Controls.Add(Me.mapGroupBox)
        Me.Pn_OrderMapU.Controls.Add(Me.contentPanel5)
        Me.Pn_OrderMapU.Controls.Add(Me.panel01)
        Me.Pn_OrderMapU.Controls.Add(Me.panel02)
        Me.Pn_OrderMapU.Controls.Add(Me.AddressListPanel)
        Me.Pn_OrderMapU.Controls.Add(Me.BundleCallCheckBox)
        Me.Pn_OrderMapU.Controls.Add(Me.CashRadioButton2)
        Me.Pn_OrderMapU.Controls.Add(Me.CustomerComboBox4)
        Me.Pn_OrderMapU.Controls.Add(Me.DateTextBox)
        Me.Pn_OrderMapU.Controls.Add(Me.HistoryGrid3)
        Me.Pn_OrderMapU.Controls.Add(Me.pnl_거리요금제포함_가나다입력용_숫자키패드)
        Me.Pn_OrderMapU.Controls.Add(Me.RouteButton)
        Me.Pn_OrderMapU.Controls.Add(Me.RouteIconPanel)
        Me.Pn_OrderMapU.Controls.Add(Me.txt_So_area)
        Me.Pn_OrderMapU.Controls.Add(Me.Txt_선택지번도로명)
        Me.Pn_OrderMapU.AutoScroll = True
        Me.Pn_OrderMapU.Location = New System.Drawing.Point(4, 22)
        Me.Pn_OrderMapU.Name = "Pn_OrderMapU"
        Me.Pn_OrderMapU.Size = New System.Drawing.Size(1306, 795)
        Me.Pn_OrderMapU.TabIndex = 9
        Me.Pn_OrderMapU.Text = "Pn_OrderMapU"
        Me.Pn_OrderMapU.UseVisualStyleBackColor = True
        '
        'Pnl_Map_52
        '
        Me.Pnl_Map_52.Controls.Add(Me.Chb_ShowLine1)
        Me.Pnl_Map_52.Location = New System.Drawing.Point(555, 707)
        Me.Pnl_Map_52.Name = "Pnl_Map_52"
        Me.Pnl_Map_52.Size = New System.Drawing.Size(116, 53)
        Me.Pnl_Map_52.TabIndex = 6
        '
        'Chb_ShowLine1
        '
        Me.Chb_ShowLine1.Location = New System.Drawing.Point(3, 3)
        Me.Chb_ShowLine1.Name = "Chb_ShowLine1"
        Me.Chb_ShowLine1.Size = New System.Drawing.Size(110, 20)
        Me.Chb_ShowLine1.TabIndex = 0
        Me.Chb_ShowLine1.Text = "Chb_ShowLine1"
        Me.Chb_ShowLine1.UseVisualStyleBackColor = True
        '
        'col태그
        '
        Me.col태그.HeaderText = "col태그"
        Me.col태그.Name = "col태그"
        '
        'GetProductColumn
        '
        Me.GetProductColumn.HeaderText = "GetProductColumn"
        Me.GetProductColumn.Name = "GetProductColumn"
        '
        'GetImagePictureBox
        '
        Me.GetImagePictureBox.Location = New System.Drawing.Point(3, 3)
        Me.GetImagePictureBox.Name = "GetImagePictureBox"
        Me.GetImagePictureBox.Size = New System.Drawing.Size(60, 40)
        Me.GetImagePictureBox.TabIndex = 0
        Me.GetImagePictureBox.TabStop = False
        '
        'GetThumbnailPictureBox
        '
        Me.GetThumbnailPictureBox.Location = New System.Drawing.Point(66, 3)
        Me.GetThumbnailPictureBox.Name = "GetThumbnailPictureBox"
        Me.GetThumbnailPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.GetThumbnailPictureBox.TabIndex = 1
        Me.GetThumbnailPictureBox.TabStop = False
        '
        'GetZoomPictureBox
        '
        Me.GetZoomPictureBox.Location = New System.Drawing.Point(129, 3)
        Me.GetZoomPictureBox.Name = "GetZoomPictureBox"
        Me.GetZoomPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.GetZoomPictureBox.TabIndex = 2
        Me.GetZoomPictureBox.TabStop = False
        '
        'GetMapPictureBox
        '
        Me.GetMapPictureBox.Location = New System.Drawing.Point(192, 3)
        Me.GetMapPictureBox.Name = "GetMapPictureBox"
        Me.GetMapPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.GetMapPictureBox.TabIndex = 3
        Me.GetMapPictureBox.TabStop = False
        '
        'GetMapTab2
        '
        Me.GetMapTab2.Controls.Add(Me.GetImagePictureBox)
        Me.GetMapTab2.Controls.Add(Me.GetThumbnailPictureBox)
        Me.GetMapTab2.Controls.Add(Me.GetZoomPictureBox)
        Me.GetMapTab2.Controls.Add(Me.GetMapPictureBox)
        Me.GetMapTab2.Controls.Add(Me.GetPrintPictureBox2)
        Me.GetMapTab2.Controls.Add(Me.GetStoreComboBox2)
        Me.GetMapTab2.Controls.Add(Me.GetItemsGrid4)
        Me.GetMapTab2.Controls.Add(Me.GetTotalsGrid)
        Me.GetMapTab2.Controls.Add(Me.RemittanceConfirmButton)
        Me.GetMapTab2.Controls.Add(Me.ChargeHistoryButton)
        Me.GetMapTab2.Controls.Add(Me.DetailButton)
        Me.GetMapTab2.Controls.Add(Me.ChargeDetailOneButton)
        Me.GetMapTab2.Controls.Add(Me.ChargeDetailTwoButton)
        Me.GetMapTab2.AutoScroll = True
        Me.GetMapTab2.Location = New System.Drawing.Point(4, 22)
        Me.GetMapTab2.Name = "GetMapTab2"
        Me.GetMapTab2.Size = New System.Drawing.Size(1248, 329)
        Me.GetMapTab2.TabIndex = 2
        Me.GetMapTab2.Text = "GetMapTab2"
        Me.GetMapTab2.UseVisualStyleBackColor = True
        '
        'GetPrintPictureBox2
        '
        Me.GetPrintPictureBox2.Location = New System.Drawing.Point(255, 3)
        Me.GetPrintPictureBox2.Name = "GetPrintPictureBox2"
        Me.GetPrintPictureBox2.Size = New System.Drawing.Size(60, 40)
        Me.GetPrintPictureBox2.TabIndex = 4
        Me.GetPrintPictureBox2.TabStop = False
        '
        'GetStoreComboBox2
        '
        Me.GetStoreComboBox2.Location = New System.Drawing.Point(318, 3)
        Me.GetStoreComboBox2.Name = "GetStoreComboBox2"
        Me.GetStoreComboBox2.Size = New System.Drawing.Size(120, 20)
        Me.GetStoreComboBox2.TabIndex = 5
        Me.GetStoreComboBox2.Tag = "주간_기준조회"
        '
        'GetItemsGrid4
        '
        Me.GetItemsGrid4.AllowUserToAddRows = False
        Me.GetItemsGrid4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GetItemsGrid4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col태그, Me.GetProductColumn, Me.GetDiscountColumn3, Me.GetUnitPriceColumn, Me.GetTaxColumn, Me.GetTotalColumn4, Me.GetRemarkColumn, Me.GetUnitColumn, Me.GetBarcodeColumn2, Me.GetQtyColumn, Me.GetAmountColumn2, Me.GetIdColumn})
        Me.GetItemsGrid4.Location = New System.Drawing.Point(441, 3)
        Me.GetItemsGrid4.Name = "GetItemsGrid4"
        Me.GetItemsGrid4.Size = New System.Drawing.Size(480, 160)
        Me.GetItemsGrid4.TabIndex = 6
        '
        'GetTotalsGrid
        '
        Me.GetTotalsGrid.AllowUserToAddRows = False
        Me.GetTotalsGrid.Location = New System.Drawing.Point(3, 166)
        Me.GetTotalsGrid.Name = "GetTotalsGrid"
        Me.GetTotalsGrid.Size = New System.Drawing.Size(480, 160)
        Me.GetTotalsGrid.TabIndex = 7
        '
        'RemittanceConfirmButton
        '
        Me.RemittanceConfirmButton.Location = New System.Drawing.Point(3, 49)
        Me.RemittanceConfirmButton.Name = "RemittanceConfirmButton"
        Me.RemittanceConfirmButton.Size = New System.Drawing.Size(90, 30)
        Me.RemittanceConfirmButton.TabIndex = 8
        Me.RemittanceConfirmButton.Text = "RemittanceConfirmButton"
        Me.RemittanceConfirmButton.UseVisualStyleBackColor = True
        '
        'ChargeHistoryButton
        '
        Me.ChargeHistoryButton.Location = New System.Drawing.Point(96, 49)
        Me.ChargeHistoryButton.Name = "ChargeHistoryButton"
        Me.ChargeHistoryButton.Size = New System.Drawing.Size(90, 30)
        Me.ChargeHistoryButton.TabIndex = 9
        Me.ChargeHistoryButton.Text = "ChargeHistoryButton"
        Me.ChargeHistoryButton.UseVisualStyleBackColor = True
        '
        'DetailButton
        '
        Me.DetailButton.Location = New System.Drawing.Point(189, 49)
        Me.DetailButton.Name = "DetailButton"
        Me.DetailButton.Size = New System.Drawing.Size(90, 30)
        Me.DetailButton.TabIndex = 10
        Me.DetailButton.Text = "DetailButton"
        Me.DetailButton.UseVisualStyleBackColor = True
        '
        'ChargeDetailOneButton
        '
        Me.ChargeDetailOneButton.Location = New System.Drawing.Point(282, 49)
        Me.ChargeDetailOneButton.Name = "ChargeDetailOneButton"
        Me.ChargeDetailOneButton.Size = New System.Drawing.Size(90, 30)
        Me.ChargeDetailOneButton.TabIndex = 11
        Me.ChargeDetailOneButton.Text = "ChargeDetailOneButton"
        Me.ChargeDetailOneButton.UseVisualStyleBackColor = True
        '
        'ChargeDetailTwoButton
        '
        Me.ChargeDetailTwoButton.Location = New System.Drawing.Point(3, 82)
        Me.ChargeDetailTwoButton.Name = "ChargeDetailTwoButton"
        Me.ChargeDetailTwoButton.Size = New System.Drawing.Size(90, 30)
        Me.ChargeDetailTwoButton.TabIndex = 12
        Me.ChargeDetailTwoButton.Text = "ChargeDetailTwoButton"
        Me.ChargeDetailTwoButton.UseVisualStyleBackColor = True
        '
        'GetItemsTab
        '
        Me.GetItemsTab.Controls.Add(Me.GetSearchPictureBox)
        Me.GetItemsTab.Controls.Add(Me.GetCustomerComboBox3)
        Me.GetItemsTab.Controls.Add(Me.GetOrderGrid4)
        Me.GetItemsTab.Controls.Add(Me.GetHistoryGrid)
        Me.GetItemsTab.Controls.Add(Me.GetSaveButton)
        Me.GetItemsTab.Controls.Add(Me.GetPaymentGrid)
        Me.GetItemsTab.Controls.Add(Me.GetSummaryGrid3)
        Me.GetItemsTab.Controls.Add(Me.GetCancelButton11)
        Me.GetItemsTab.AutoScroll = True
        Me.GetItemsTab.Location = New System.Drawing.Point(4, 22)
        Me.GetItemsTab.Name = "GetItemsTab"
        Me.GetItemsTab.Size = New System.Drawing.Size(1248, 329)
        Me.GetItemsTab.TabIndex = 1
        Me.GetItemsTab.Text = "GetItemsTab"
        Me.GetItemsTab.UseVisualStyleBackColor = True
        '
        'GetSearchPictureBox
        '
        Me.GetSearchPictureBox.Location = New System.Drawing.Point(3, 3)
        Me.GetSearchPictureBox.Name = "GetSearchPictureBox"
        Me.GetSearchPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.GetSearchPictureBox.TabIndex = 0
        Me.GetSearchPictureBox.TabStop = False
        '
        'GetCustomerComboBox3
        '
        Me.GetCustomerComboBox3.Location = New System.Drawing.Point(66, 3)
        Me.GetCustomerComboBox3.Name = "GetCustomerComboBox3"
        Me.GetCustomerComboBox3.Size = New System.Drawing.Size(120, 20)
        Me.GetCustomerComboBox3.TabIndex = 1
        '
        'GetOrderGrid4
        '
        Me.GetOrderGrid4.AllowUserToAddRows = False
        Me.GetOrderGrid4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GetOrderGrid4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GetSubtotalColumn, Me.GetCodeColumn, Me.GetNameColumn2, Me.GetStockColumn4, Me.GetCountColumn})
        Me.GetOrderGrid4.Location = New System.Drawing.Point(189, 3)
        Me.GetOrderGrid4.Name = "GetOrderGrid4"
        Me.GetOrderGrid4.Size = New System.Drawing.Size(480, 160)
        Me.GetOrderGrid4.TabIndex = 2
        '
        'GetHistoryGrid
        '
        Me.GetHistoryGrid.AllowUserToAddRows = False
        Me.GetHistoryGrid.Location = New System.Drawing.Point(672, 3)
        Me.GetHistoryGrid.Name = "GetHistoryGrid"
        Me.GetHistoryGrid.Size = New System.Drawing.Size(480, 160)
        Me.GetHistoryGrid.TabIndex = 3
        '
        'GetSaveButton
        '
        Me.GetSaveButton.Location = New System.Drawing.Point(1155, 3)
        Me.GetSaveButton.Name = "GetSaveButton"
        Me.GetSaveButton.Size = New System.Drawing.Size(90, 30)
        Me.GetSaveButton.TabIndex = 4
        Me.GetSaveButton.Text = "GetSaveButton"
        Me.GetSaveButton.UseVisualStyleBackColor = True
        '
        'GetPaymentGrid
        '
        Me.GetPaymentGrid.AllowUserToAddRows = False
        Me.GetPaymentGrid.Location = New System.Drawing.Point(3, 166)
        Me.GetPaymentGrid.Name = "GetPaymentGrid"
        Me.GetPaymentGrid.Size = New System.Drawing.Size(480, 160)
        Me.GetPaymentGrid.TabIndex = 5
        '
        'GetDiscountColumn3
        '
        Me.GetDiscountColumn3.HeaderText = "GetDiscountColumn3"
        Me.GetDiscountColumn3.Name = "GetDiscountColumn3"
        '
        'GetUnitPriceColumn
        '
        Me.GetUnitPriceColumn.HeaderText = "GetUnitPriceColumn"
        Me.GetUnitPriceColumn.Name = "GetUnitPriceColumn"
        '
        'GetTaxColumn
        '
        Me.GetTaxColumn.HeaderText = "GetTaxColumn"
        Me.GetTaxColumn.Name = "GetTaxColumn"
        '
        'GetSubtotalColumn
        '
        Me.GetSubtotalColumn.HeaderText = "GetSubtotalColumn"
        Me.GetSubtotalColumn.Name = "GetSubtotalColumn"
        '
        'GetCodeColumn
        '
        Me.GetCodeColumn.HeaderText = "GetCodeColumn"
        Me.GetCodeColumn.Name = "GetCodeColumn"
        '
        'GetNameColumn2
        '
        Me.GetNameColumn2.HeaderText = "GetNameColumn2"
        Me.GetNameColumn2.Name = "GetNameColumn2"
        '
        'GetStockColumn4
        '
        Me.GetStockColumn4.HeaderText = "GetStockColumn4"
        Me.GetStockColumn4.Name = "GetStockColumn4"
        '
        'GetCountColumn
        '
        Me.GetCountColumn.HeaderText = "GetCountColumn"
        Me.GetCountColumn.Name = "GetCountColumn"
        '
        'GetTotalColumn4
        '
        Me.GetTotalColumn4.HeaderText = "GetTotalColumn4"
        Me.GetTotalColumn4.Name = "GetTotalColumn4"
        '
        'GetRemarkColumn
        '
        Me.GetRemarkColumn.HeaderText = "GetRemarkColumn"
        Me.GetRemarkColumn.Name = "GetRemarkColumn"
        '
        'GetUnitColumn
        '
        Me.GetUnitColumn.HeaderText = "GetUnitColumn"
        Me.GetUnitColumn.Name = "GetUnitColumn"
        '
        'GetBarcodeColumn2
        '
        Me.GetBarcodeColumn2.HeaderText = "GetBarcodeColumn2"
        Me.GetBarcodeColumn2.Name = "GetBarcodeColumn2"
        '
        'GetSummaryGrid3
        '
        Me.GetSummaryGrid3.AllowUserToAddRows = False
        Me.GetSummaryGrid3.Location = New System.Drawing.Point(486, 166)
        Me.GetSummaryGrid3.Name = "GetSummaryGrid3"
        Me.GetSummaryGrid3.Size = New System.Drawing.Size(480, 160)
        Me.GetSummaryGrid3.TabIndex = 6
        '
        'GetCancelButton11
        '
        Me.GetCancelButton11.Location = New System.Drawing.Point(969, 166)
        Me.GetCancelButton11.Name = "GetCancelButton11"
        Me.GetCancelButton11.Size = New System.Drawing.Size(90, 30)
        Me.GetCancelButton11.TabIndex = 7
        Me.GetCancelButton11.Text = "GetCancelButton11"
        Me.GetCancelButton11.UseVisualStyleBackColor = True
        '
        'GetQtyColumn
        '
        Me.GetQtyColumn.HeaderText = "GetQtyColumn"
        Me.GetQtyColumn.Name = "GetQtyColumn"
        '
        'GetAmountColumn2
        '
        Me.GetAmountColumn2.HeaderText = "GetAmountColumn2"
        Me.GetAmountColumn2.Name = "GetAmountColumn2"
        '
        'GetIdColumn
        '
        Me.GetIdColumn.HeaderText = "GetIdColumn"
        Me.GetIdColumn.Name = "GetIdColumn"
        '
        'Panel117
        '
        Me.Panel117.Controls.Add(Me.btnSales_공급처정보)
        Me.Panel117.Controls.Add(Me.lbl입고요청건수)
        Me.Panel117.Location = New System.Drawing.Point(3, 3)
        Me.Panel117.Name = "Panel117"
        Me.Panel117.Size = New System.Drawing.Size(199, 53)
        Me.Panel117.TabIndex = 0
        '
        'btnSales_공급처정보
        '
        Me.btnSales_공급처정보.Location = New System.Drawing.Point(3, 3)
        Me.btnSales_공급처정보.Name = "btnSales_공급처정보"
        Me.btnSales_공급처정보.Size = New System.Drawing.Size(90, 30)
        Me.btnSales_공급처정보.TabIndex = 0
        Me.btnSales_공급처정보.Text = "btnSales_공급처정보"
        Me.btnSales_공급처정보.UseVisualStyleBackColor = True
        '
        'lbl입고요청건수
        '
        Me.lbl입고요청건수.Location = New System.Drawing.Point(96, 3)
        Me.lbl입고요청건수.Name = "lbl입고요청건수"
        Me.lbl입고요청건수.Size = New System.Drawing.Size(100, 20)
        Me.lbl입고요청건수.TabIndex = 1
        Me.lbl입고요청건수.Text = "lbl입고요청건수"
        '
        'Panel115
        '
        Me.Panel115.Controls.Add(Me.txt_매출처거래카드)
        Me.Panel115.Location = New System.Drawing.Point(205, 3)
        Me.Panel115.Name = "Panel115"
        Me.Panel115.Size = New System.Drawing.Size(126, 53)
        Me.Panel115.TabIndex = 1
        '
        'txt_매출처거래카드
        '
        Me.txt_매출처거래카드.Location = New System.Drawing.Point(3, 3)
        Me.txt_매출처거래카드.Name = "txt_매출처거래카드"
        Me.txt_매출처거래카드.Size = New System.Drawing.Size(120, 21)
        Me.txt_매출처거래카드.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btn_매출처Clear)
        Me.Panel4.Controls.Add(Me.btn_매출처검색)
        Me.Panel4.Controls.Add(Me.btn_매출처지정)
        Me.Panel4.Controls.Add(Me.lbl_명세서매출처)
        Me.Panel4.Location = New System.Drawing.Point(334, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(385, 53)
        Me.Panel4.TabIndex = 2
        '
        'btn_매출처Clear
        '
        Me.btn_매출처Clear.Location = New System.Drawing.Point(3, 3)
        Me.btn_매출처Clear.Name = "btn_매출처Clear"
        Me.btn_매출처Clear.Size = New System.Drawing.Size(90, 30)
        Me.btn_매출처Clear.TabIndex = 0
        Me.btn_매출처Clear.Text = "btn_매출처Clear"
        Me.btn_매출처Clear.UseVisualStyleBackColor = True
        '
        'btn_매출처검색
        '
        Me.btn_매출처검색.Location = New System.Drawing.Point(96, 3)
        Me.btn_매출처검색.Name = "btn_매출처검색"
        Me.btn_매출처검색.Size = New System.Drawing.Size(90, 30)
        Me.btn_매출처검색.TabIndex = 1
        Me.btn_매출처검색.Text = "btn_매출처검색"
        Me.btn_매출처검색.UseVisualStyleBackColor = True
        '
        'btn_매출처지정
        '
        Me.btn_매출처지정.Location = New System.Drawing.Point(189, 3)
        Me.btn_매출처지정.Name = "btn_매출처지정"
        Me.btn_매출처지정.Size = New System.Drawing.Size(90, 30)
        Me.btn_매출처지정.TabIndex = 2
        Me.btn_매출처지정.Text = "btn_매출처지정"
        Me.btn_매출처지정.UseVisualStyleBackColor = True
        '
        'lbl_명세서매출처
        '
        Me.lbl_명세서매출처.Location = New System.Drawing.Point(282, 3)
        Me.lbl_명세서매출처.Name = "lbl_명세서매출처"
        Me.lbl_명세서매출처.Size = New System.Drawing.Size(100, 20)
        Me.lbl_명세서매출처.TabIndex = 3
        Me.lbl_명세서매출처.Text = "lbl_명세서매출처"
        '
        'SidePanel2
        '
        Me.SidePanel2.Controls.Add(Me.cmb_명세서매출처)
        Me.SidePanel2.Controls.Add(Me.cmbSales_공급처구분)
        Me.SidePanel2.Controls.Add(Me.rbtn_소속정산처)
        Me.SidePanel2.Controls.Add(Me.rbtn_전체조회)
        Me.SidePanel2.Controls.Add(Me.TransferRadioButton)
        Me.SidePanel2.Location = New System.Drawing.Point(722, 3)
        Me.SidePanel2.Name = "SidePanel2"
        Me.SidePanel2.Size = New System.Drawing.Size(475, 53)
        Me.SidePanel2.TabIndex = 3
        '
        'cmb_명세서매출처
        '
        Me.cmb_명세서매출처.Location = New System.Drawing.Point(3, 3)
        Me.cmb_명세서매출처.Name = "cmb_명세서매출처"
        Me.cmb_명세서매출처.Size = New System.Drawing.Size(120, 20)
        Me.cmb_명세서매출처.TabIndex = 0
        '
        'cmbSales_공급처구분
        '
        Me.cmbSales_공급처구분.Location = New System.Drawing.Point(126, 3)
        Me.cmbSales_공급처구분.Name = "cmbSales_공급처구분"
        Me.cmbSales_공급처구분.Size = New System.Drawing.Size(120, 20)
        Me.cmbSales_공급처구분.TabIndex = 1
        '
        'rbtn_소속정산처
        '
        Me.rbtn_소속정산처.Location = New System.Drawing.Point(249, 3)
        Me.rbtn_소속정산처.Name = "rbtn_소속정산처"
        Me.rbtn_소속정산처.Size = New System.Drawing.Size(110, 20)
        Me.rbtn_소속정산처.TabIndex = 2
        Me.rbtn_소속정산처.Text = "rbtn_소속정산처"
        Me.rbtn_소속정산처.UseVisualStyleBackColor = True
        '
        'rbtn_전체조회
        '
        Me.rbtn_전체조회.Location = New System.Drawing.Point(362, 3)
        Me.rbtn_전체조회.Name = "rbtn_전체조회"
        Me.rbtn_전체조회.Size = New System.Drawing.Size(110, 20)
        Me.rbtn_전체조회.TabIndex = 3
        Me.rbtn_전체조회.Text = "rbtn_전체조회"
        Me.rbtn_전체조회.UseVisualStyleBackColor = True
        '
        'TransferRadioButton
        '
        Me.TransferRadioButton.Location = New System.Drawing.Point(3, 26)
        Me.TransferRadioButton.Name = "TransferRadioButton"
        Me.TransferRadioButton.Size = New System.Drawing.Size(110, 20)
        Me.TransferRadioButton.TabIndex = 4
        Me.TransferRadioButton.Text = "TransferRadioButton"
        Me.TransferRadioButton.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel117)
        Me.TabPage4.Controls.Add(Me.Panel115)
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Controls.Add(Me.SidePanel2)
        Me.TabPage4.Controls.Add(Me.chk_상점리스트에서_상점일지확인)
        Me.TabPage4.Controls.Add(Me.chk_상점리스트_상점일지확인)
        Me.TabPage4.Controls.Add(Me.Panel108)
        Me.TabPage4.Controls.Add(Me.paymentGroupBox)
        Me.TabPage4.Controls.Add(Me.AmountTextBox2)
        Me.TabPage4.Controls.Add(Me.CodeMaskBox)
        Me.TabPage4.Controls.Add(Me.DispatchGrid)
        Me.TabPage4.Controls.Add(Me.HeaderPanel6)
        Me.TabPage4.Controls.Add(Me.lbl_공지사항온갯수)
        Me.TabPage4.Controls.Add(Me.lbl_전화온것1)
        Me.TabPage4.Controls.Add(Me.lbl_전화온것1의_2)
        Me.TabPage4.Controls.Add(Me.lbl_전화온것2)
        Me.TabPage4.Controls.Add(Me.MainTabControl)
        Me.TabPage4.Controls.Add(Me.PhoneTextBox)
        Me.TabPage4.Controls.Add(Me.Pic_공지사항접수배경2_최소컨트롤)
        Me.TabPage4.Controls.Add(Me.Pic_공지사항접수배경2_최소컨트롤_타고옴)
        Me.TabPage4.Controls.Add(Me.Pic_설정관리)
        Me.TabPage4.Controls.Add(Me.Pic_전화온것인경우의버턴1)
        Me.TabPage4.Controls.Add(Me.Pic_전화온것인경우의버턴2)
        Me.TabPage4.Controls.Add(Me.txt_E1배달시_상세위치)
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1306, 795)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'chk_상점리스트에서_상점일지확인
        '
        Me.chk_상점리스트에서_상점일지확인.Location = New System.Drawing.Point(3, 59)
        Me.chk_상점리스트에서_상점일지확인.Name = "chk_상점리스트에서_상점일지확인"
        Me.chk_상점리스트에서_상점일지확인.Size = New System.Drawing.Size(110, 20)
        Me.chk_상점리스트에서_상점일지확인.TabIndex = 4
        Me.chk_상점리스트에서_상점일지확인.Text = "chk_상점리스트에서_상점일지확인"
        Me.chk_상점리스트에서_상점일지확인.UseVisualStyleBackColor = True
        '
        'chk_상점리스트_상점일지확인
        '
        Me.chk_상점리스트_상점일지확인.Location = New System.Drawing.Point(116, 59)
        Me.chk_상점리스트_상점일지확인.Name = "chk_상점리스트_상점일지확인"
        Me.chk_상점리스트_상점일지확인.Size = New System.Drawing.Size(110, 20)
        Me.chk_상점리스트_상점일지확인.TabIndex = 5
        Me.chk_상점리스트_상점일지확인.Text = "chk_상점리스트_상점일지확인"
        Me.chk_상점리스트_상점일지확인.UseVisualStyleBackColor = True
        '
        'Panel108
        '
        Me.Panel108.Controls.Add(Me.btn_상점리스트_AS전체현황보기)
        Me.Panel108.Controls.Add(Me.Label7)
        Me.Panel108.Controls.Add(Me.Label6)
        Me.Panel108.Controls.Add(Me.cmb_상점리스트AS매출상태)
        Me.Panel108.Controls.Add(Me.cmb_상점리스트AS거래상태)
        Me.Panel108.Controls.Add(Me.rbtn_입고요청없음)
        Me.Panel108.Controls.Add(Me.rbtn_입고요청있음)
        Me.Panel108.Location = New System.Drawing.Point(229, 59)
        Me.Panel108.Name = "Panel108"
        Me.Panel108.Size = New System.Drawing.Size(548, 59)
        Me.Panel108.TabIndex = 6
        '
        'btn_상점리스트_AS전체현황보기
        '
        Me.btn_상점리스트_AS전체현황보기.Location = New System.Drawing.Point(3, 3)
        Me.btn_상점리스트_AS전체현황보기.Name = "btn_상점리스트_AS전체현황보기"
        Me.btn_상점리스트_AS전체현황보기.Size = New System.Drawing.Size(90, 30)
        Me.btn_상점리스트_AS전체현황보기.TabIndex = 0
        Me.btn_상점리스트_AS전체현황보기.Text = "btn_상점리스트_AS전체현황보기"
        Me.btn_상점리스트_AS전체현황보기.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(96, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Label7"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(199, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Label6"
        '
        'cmb_상점리스트AS매출상태
        '
        Me.cmb_상점리스트AS매출상태.Location = New System.Drawing.Point(302, 3)
        Me.cmb_상점리스트AS매출상태.Name = "cmb_상점리스트AS매출상태"
        Me.cmb_상점리스트AS매출상태.Size = New System.Drawing.Size(120, 20)
        Me.cmb_상점리스트AS매출상태.TabIndex = 3
        '
        'cmb_상점리스트AS거래상태
        '
        Me.cmb_상점리스트AS거래상태.Location = New System.Drawing.Point(425, 3)
        Me.cmb_상점리스트AS거래상태.Name = "cmb_상점리스트AS거래상태"
        Me.cmb_상점리스트AS거래상태.Size = New System.Drawing.Size(120, 20)
        Me.cmb_상점리스트AS거래상태.TabIndex = 4
        '
        'rbtn_입고요청없음
        '
        Me.rbtn_입고요청없음.Location = New System.Drawing.Point(3, 36)
        Me.rbtn_입고요청없음.Name = "rbtn_입고요청없음"
        Me.rbtn_입고요청없음.Size = New System.Drawing.Size(110, 20)
        Me.rbtn_입고요청없음.TabIndex = 5
        Me.rbtn_입고요청없음.Text = "rbtn_입고요청없음"
        Me.rbtn_입고요청없음.UseVisualStyleBackColor = True
        '
        'rbtn_입고요청있음
        '
        Me.rbtn_입고요청있음.Location = New System.Drawing.Point(116, 36)
        Me.rbtn_입고요청있음.Name = "rbtn_입고요청있음"
        Me.rbtn_입고요청있음.Size = New System.Drawing.Size(110, 20)
        Me.rbtn_입고요청있음.TabIndex = 6
        Me.rbtn_입고요청있음.Text = "rbtn_입고요청있음"
        Me.rbtn_입고요청있음.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel8)
        Me.TabPage3.Controls.Add(Me.SixthButton2)
        Me.TabPage3.Controls.Add(Me.StatusLabel7)
        Me.TabPage3.Controls.Add(Me.FooterPanel8)
        Me.TabPage3.Controls.Add(Me.CustomerPanel)
        Me.TabPage3.Controls.Add(Me.DiscountButton2)
        Me.TabPage3.Controls.Add(Me.DriverPanel)
        Me.TabPage3.Controls.Add(Me.GridView1)
        Me.TabPage3.Controls.Add(Me.HoldButton2)
        Me.TabPage3.Controls.Add(Me.ImageSlot10)
        Me.TabPage3.Controls.Add(Me.LotNumberTextBox)
        Me.TabPage3.Controls.Add(Me.NewOrderButton)
        Me.TabPage3.Controls.Add(Me.Picture01)
        Me.TabPage3.Controls.Add(Me.SelectedOrderGrid)
        Me.TabPage3.Controls.Add(Me.SidePanel3)
        Me.TabPage3.Controls.Add(Me.ToolButtonPicture)
        Me.TabPage3.Controls.Add(Me.최초조사)
        Me.TabPage3.Controls.Add(Me.NoticeCheckButton)
        Me.TabPage3.Controls.Add(Me.NoticeRefreshButton)
        Me.TabPage3.Controls.Add(Me.OrderGrid4)
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1306, 795)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.CloseButton4)
        Me.Panel8.Controls.Add(Me.CategoryComboBox)
        Me.Panel8.Controls.Add(Me.RegionComboBox)
        Me.Panel8.Location = New System.Drawing.Point(882, 795)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(342, 53)
        Me.Panel8.TabIndex = 1
        '
        'CloseButton4
        '
        Me.CloseButton4.Location = New System.Drawing.Point(3, 3)
        Me.CloseButton4.Name = "CloseButton4"
        Me.CloseButton4.Size = New System.Drawing.Size(90, 30)
        Me.CloseButton4.TabIndex = 0
        Me.CloseButton4.Text = "CloseButton4"
        Me.CloseButton4.UseVisualStyleBackColor = True
        '
        'CategoryComboBox
        '
        Me.CategoryComboBox.Location = New System.Drawing.Point(96, 3)
        Me.CategoryComboBox.Name = "CategoryComboBox"
        Me.CategoryComboBox.Size = New System.Drawing.Size(120, 20)
        Me.CategoryComboBox.TabIndex = 1
        '
        'RegionComboBox
        '
        Me.RegionComboBox.Location = New System.Drawing.Point(219, 3)
        Me.RegionComboBox.Name = "RegionComboBox"
        Me.RegionComboBox.Size = New System.Drawing.Size(120, 20)
        Me.RegionComboBox.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.num_M포장수수료율)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Location = New System.Drawing.Point(674, 707)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(548, 67)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.Text = "GroupBox2"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Label4"
        '
        'num_M포장수수료율
        '
        Me.num_M포장수수료율.Location = New System.Drawing.Point(106, 20)
        Me.num_M포장수수료율.Name = "num_M포장수수료율"
        Me.num_M포장수수료율.Size = New System.Drawing.Size(120, 21)
        Me.num_M포장수수료율.TabIndex = 1
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(229, 20)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(110, 20)
        Me.CheckBox2.TabIndex = 2
        Me.CheckBox2.Text = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(342, 20)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(100, 20)
        Me.Label38.TabIndex = 3
        Me.Label38.Text = "Label38"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(445, 20)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(100, 20)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "Label39"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(3, 44)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(100, 20)
        Me.Label41.TabIndex = 5
        Me.Label41.Text = "Label41"
        '
        '스피드고다운ToolStripMenuItem
        '
        Me.스피드고다운ToolStripMenuItem.Name = "스피드고다운ToolStripMenuItem"
        Me.스피드고다운ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.스피드고다운ToolStripMenuItem.Text = "스피드고다운ToolStripMenuItem"
        '
        '설정저장ToolStripMenuItem1
        '
        Me.설정저장ToolStripMenuItem1.Name = "설정저장ToolStripMenuItem1"
        Me.설정저장ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.설정저장ToolStripMenuItem1.Text = "설정저장ToolStripMenuItem1"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(106, 44)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(100, 20)
        Me.Label35.TabIndex = 6
        Me.Label35.Text = "Label35"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.cb_주문이력이미지사용)
        Me.Panel5.Controls.Add(Me.Label46)
        Me.Panel5.Controls.Add(Me.grid_매장)
        Me.Panel5.Controls.Add(Me.Label53)
        Me.Panel5.Controls.Add(Me.pic_추가)
        Me.Panel5.Controls.Add(Me.pic_수정)
        Me.Panel5.Controls.Add(Me.pic_삭제)
        Me.Panel5.Controls.Add(Me.grid_Order)
        Me.Panel5.Controls.Add(Me.btn_환경설정이미지추가)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.btn_초기화)
        Me.Panel5.Controls.Add(Me.btn_인상여부다운로드)
        Me.Panel5.Controls.Add(Me.btn_환경설정스킨폴더)
        Me.Panel5.Controls.Add(Me.btn_화면크기적용)
        Me.Panel5.Location = New System.Drawing.Point(3, 942)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(561, 428)
        Me.Panel5.TabIndex = 8
        '
        'cb_주문이력이미지사용
        '
        Me.cb_주문이력이미지사용.Location = New System.Drawing.Point(3, 3)
        Me.cb_주문이력이미지사용.Name = "cb_주문이력이미지사용"
        Me.cb_주문이력이미지사용.Size = New System.Drawing.Size(110, 20)
        Me.cb_주문이력이미지사용.TabIndex = 0
        Me.cb_주문이력이미지사용.Text = "cb_주문이력이미지사용"
        Me.cb_주문이력이미지사용.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(116, 3)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(100, 20)
        Me.Label46.TabIndex = 1
        Me.Label46.Text = "Label46"
        '
        'grid_매장
        '
        Me.grid_매장.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_매장.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.grid_매장.Location = New System.Drawing.Point(3, 26)
        Me.grid_매장.Name = "grid_매장"
        Me.grid_매장.Size = New System.Drawing.Size(480, 160)
        Me.grid_매장.TabIndex = 2
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(3, 189)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(100, 20)
        Me.Label53.TabIndex = 3
        Me.Label53.Text = "Label53"
        '
        'pic_추가
        '
        Me.pic_추가.Location = New System.Drawing.Point(106, 189)
        Me.pic_추가.Name = "pic_추가"
        Me.pic_추가.Size = New System.Drawing.Size(60, 40)
        Me.pic_추가.TabIndex = 4
        Me.pic_추가.TabStop = False
        '
        'pic_수정
        '
        Me.pic_수정.Location = New System.Drawing.Point(169, 189)
        Me.pic_수정.Name = "pic_수정"
        Me.pic_수정.Size = New System.Drawing.Size(60, 40)
        Me.pic_수정.TabIndex = 5
        Me.pic_수정.TabStop = False
        '
        'pic_삭제
        '
        Me.pic_삭제.Location = New System.Drawing.Point(232, 189)
        Me.pic_삭제.Name = "pic_삭제"
        Me.pic_삭제.Size = New System.Drawing.Size(60, 40)
        Me.pic_삭제.TabIndex = 6
        Me.pic_삭제.TabStop = False
        '
        'grid_Order
        '
        Me.grid_Order.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_Order.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn32})
        Me.grid_Order.Location = New System.Drawing.Point(3, 232)
        Me.grid_Order.Name = "grid_Order"
        Me.grid_Order.Size = New System.Drawing.Size(480, 160)
        Me.grid_Order.TabIndex = 7
        '
        'btn_환경설정이미지추가
        '
        Me.btn_환경설정이미지추가.Location = New System.Drawing.Point(3, 395)
        Me.btn_환경설정이미지추가.Name = "btn_환경설정이미지추가"
        Me.btn_환경설정이미지추가.Size = New System.Drawing.Size(90, 30)
        Me.btn_환경설정이미지추가.TabIndex = 8
        Me.btn_환경설정이미지추가.Text = "btn_환경설정이미지추가"
        Me.btn_환경설정이미지추가.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(96, 395)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 30)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btn_초기화
        '
        Me.btn_초기화.Location = New System.Drawing.Point(189, 395)
        Me.btn_초기화.Name = "btn_초기화"
        Me.btn_초기화.Size = New System.Drawing.Size(90, 30)
        Me.btn_초기화.TabIndex = 10
        Me.btn_초기화.Text = "btn_초기화"
        Me.btn_초기화.UseVisualStyleBackColor = True
        '
        'btn_인상여부다운로드
        '
        Me.btn_인상여부다운로드.Location = New System.Drawing.Point(282, 395)
        Me.btn_인상여부다운로드.Name = "btn_인상여부다운로드"
        Me.btn_인상여부다운로드.Size = New System.Drawing.Size(90, 30)
        Me.btn_인상여부다운로드.TabIndex = 11
        Me.btn_인상여부다운로드.Text = "btn_인상여부다운로드"
        Me.btn_인상여부다운로드.UseVisualStyleBackColor = True
        '
        'btn_환경설정스킨폴더
        '
        Me.btn_환경설정스킨폴더.Location = New System.Drawing.Point(375, 395)
        Me.btn_환경설정스킨폴더.Name = "btn_환경설정스킨폴더"
        Me.btn_환경설정스킨폴더.Size = New System.Drawing.Size(90, 30)
        Me.btn_환경설정스킨폴더.TabIndex = 12
        Me.btn_환경설정스킨폴더.Text = "btn_환경설정스킨폴더"
        Me.btn_환경설정스킨폴더.UseVisualStyleBackColor = True
        '
        'btn_화면크기적용
        '
        Me.btn_화면크기적용.Location = New System.Drawing.Point(468, 395)
        Me.btn_화면크기적용.Name = "btn_화면크기적용"
        Me.btn_화면크기적용.Size = New System.Drawing.Size(90, 30)
        Me.btn_화면크기적용.TabIndex = 13
        Me.btn_화면크기적용.Text = "btn_화면크기적용"
        Me.btn_화면크기적용.UseVisualStyleBackColor = True
        '
        '포스직원주문작성ToolStripMenuItem
        '
        Me.포스직원주문작성ToolStripMenuItem.Name = "포스직원주문작성ToolStripMenuItem"
        Me.포스직원주문작성ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.포스직원주문작성ToolStripMenuItem.Text = "포스직원주문작성ToolStripMenuItem"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grid_Order_폐기)
        Me.Panel1.Controls.Add(Me.Label44)
        Me.Panel1.Location = New System.Drawing.Point(567, 942)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(486, 189)
        Me.Panel1.TabIndex = 9
        '
        'grid_Order_폐기
        '
        Me.grid_Order_폐기.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_Order_폐기.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn33})
        Me.grid_Order_폐기.Location = New System.Drawing.Point(3, 3)
        Me.grid_Order_폐기.Name = "grid_Order_폐기"
        Me.grid_Order_폐기.Size = New System.Drawing.Size(480, 160)
        Me.grid_Order_폐기.TabIndex = 0
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(3, 166)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(100, 20)
        Me.Label44.TabIndex = 1
        Me.Label44.Text = "Label44"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'ShopPictureBox0
        '
        Me.ShopPictureBox0.Location = New System.Drawing.Point(3, 3)
        Me.ShopPictureBox0.Name = "ShopPictureBox0"
        Me.ShopPictureBox0.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox0.TabIndex = 0
        Me.ShopPictureBox0.TabStop = False
        '
        'ShopPictureBox1
        '
        Me.ShopPictureBox1.Location = New System.Drawing.Point(66, 3)
        Me.ShopPictureBox1.Name = "ShopPictureBox1"
        Me.ShopPictureBox1.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox1.TabIndex = 1
        Me.ShopPictureBox1.TabStop = False
        '
        'ShopPictureBox2
        '
        Me.ShopPictureBox2.Location = New System.Drawing.Point(129, 3)
        Me.ShopPictureBox2.Name = "ShopPictureBox2"
        Me.ShopPictureBox2.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox2.TabIndex = 2
        Me.ShopPictureBox2.TabStop = False
        '
        'ShopPictureBox3
        '
        Me.ShopPictureBox3.Location = New System.Drawing.Point(192, 3)
        Me.ShopPictureBox3.Name = "ShopPictureBox3"
        Me.ShopPictureBox3.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox3.TabIndex = 3
        Me.ShopPictureBox3.TabStop = False
        '
        'ShopPictureBox4
        '
        Me.ShopPictureBox4.Location = New System.Drawing.Point(255, 3)
        Me.ShopPictureBox4.Name = "ShopPictureBox4"
        Me.ShopPictureBox4.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox4.TabIndex = 4
        Me.ShopPictureBox4.TabStop = False
        '
        'ShopPictureBox5
        '
        Me.ShopPictureBox5.Location = New System.Drawing.Point(318, 3)
        Me.ShopPictureBox5.Name = "ShopPictureBox5"
        Me.ShopPictureBox5.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox5.TabIndex = 5
        Me.ShopPictureBox5.TabStop = False
        '
        'ShopPictureBox6
        '
        Me.ShopPictureBox6.Location = New System.Drawing.Point(381, 3)
        Me.ShopPictureBox6.Name = "ShopPictureBox6"
        Me.ShopPictureBox6.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox6.TabIndex = 6
        Me.ShopPictureBox6.TabStop = False
        '
        'ShopPictureBox7
        '
        Me.ShopPictureBox7.Location = New System.Drawing.Point(444, 3)
        Me.ShopPictureBox7.Name = "ShopPictureBox7"
        Me.ShopPictureBox7.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox7.TabIndex = 7
        Me.ShopPictureBox7.TabStop = False
        '
        'ShopPictureBox8
        '
        Me.ShopPictureBox8.Location = New System.Drawing.Point(3, 46)
        Me.ShopPictureBox8.Name = "ShopPictureBox8"
        Me.ShopPictureBox8.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox8.TabIndex = 8
        Me.ShopPictureBox8.TabStop = False
        '
        'ShopPictureBox9
        '
        Me.ShopPictureBox9.Location = New System.Drawing.Point(66, 46)
        Me.ShopPictureBox9.Name = "ShopPictureBox9"
        Me.ShopPictureBox9.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox9.TabIndex = 9
        Me.ShopPictureBox9.TabStop = False
        '
        'ShopPictureBox10
        '
        Me.ShopPictureBox10.Location = New System.Drawing.Point(129, 46)
        Me.ShopPictureBox10.Name = "ShopPictureBox10"
        Me.ShopPictureBox10.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox10.TabIndex = 10
        Me.ShopPictureBox10.TabStop = False
        '
        'ShopPictureBox11
        '
        Me.ShopPictureBox11.Location = New System.Drawing.Point(192, 46)
        Me.ShopPictureBox11.Name = "ShopPictureBox11"
        Me.ShopPictureBox11.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox11.TabIndex = 11
        Me.ShopPictureBox11.TabStop = False
        '
        'ShopPictureBox12
        '
        Me.ShopPictureBox12.Location = New System.Drawing.Point(255, 46)
        Me.ShopPictureBox12.Name = "ShopPictureBox12"
        Me.ShopPictureBox12.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox12.TabIndex = 12
        Me.ShopPictureBox12.TabStop = False
        '
        'ShopPictureBox13
        '
        Me.ShopPictureBox13.Location = New System.Drawing.Point(318, 46)
        Me.ShopPictureBox13.Name = "ShopPictureBox13"
        Me.ShopPictureBox13.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox13.TabIndex = 13
        Me.ShopPictureBox13.TabStop = False
        '
        'ShopPictureBox14
        '
        Me.ShopPictureBox14.Location = New System.Drawing.Point(381, 46)
        Me.ShopPictureBox14.Name = "ShopPictureBox14"
        Me.ShopPictureBox14.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox14.TabIndex = 14
        Me.ShopPictureBox14.TabStop = False
        '
        'ShopPictureBox15
        '
        Me.ShopPictureBox15.Location = New System.Drawing.Point(444, 46)
        Me.ShopPictureBox15.Name = "ShopPictureBox15"
        Me.ShopPictureBox15.Size = New System.Drawing.Size(60, 40)
        Me.ShopPictureBox15.TabIndex = 15
        Me.ShopPictureBox15.TabStop = False
        '
        'ShopPanel
        '
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox0)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox1)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox2)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox3)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox4)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox5)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox6)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox7)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox8)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox9)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox10)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox11)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox12)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox13)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox14)
        Me.ShopPanel.Controls.Add(Me.ShopPictureBox15)
        Me.ShopPanel.Location = New System.Drawing.Point(400, 185)
        Me.ShopPanel.Name = "ShopPanel"
        Me.ShopPanel.Size = New System.Drawing.Size(507, 89)
        Me.ShopPanel.TabIndex = 0
        '
        'mapIncludeCheckBox
        '
        Me.mapIncludeCheckBox.Location = New System.Drawing.Point(3, 653)
        Me.mapIncludeCheckBox.Name = "mapIncludeCheckBox"
        Me.mapIncludeCheckBox.Size = New System.Drawing.Size(110, 20)
        Me.mapIncludeCheckBox.TabIndex = 1
        Me.mapIncludeCheckBox.Text = "mapIncludeCheckBox"
        Me.mapIncludeCheckBox.UseVisualStyleBackColor = True
        '
        'printOrderCheckBox
        '
        Me.printOrderCheckBox.Location = New System.Drawing.Point(116, 653)
        Me.printOrderCheckBox.Name = "printOrderCheckBox"
        Me.printOrderCheckBox.Size = New System.Drawing.Size(110, 20)
        Me.printOrderCheckBox.TabIndex = 2
        Me.printOrderCheckBox.Text = "printOrderCheckBox"
        Me.printOrderCheckBox.UseVisualStyleBackColor = True
        '
        'confirmButton
        '
        Me.confirmButton.Location = New System.Drawing.Point(3, 36)
        Me.confirmButton.Name = "BTN_동이름05"
        Me.confirmButton.Size = New System.Drawing.Size(90, 30)
        Me.confirmButton.TabIndex = 3
        Me.confirmButton.Text = "confirmButton"
        Me.confirmButton.UseVisualStyleBackColor = True
        '
        'mapPanel
        '
        Me.mapPanel.Controls.Add(Me.bottomPanel)
        Me.mapPanel.Controls.Add(Me.mapIncludeCheckBox)
        Me.mapPanel.Controls.Add(Me.printOrderCheckBox)
        Me.mapPanel.Controls.Add(Me.orderLabel)
        Me.mapPanel.Controls.Add(Me.titleLabel2)
        Me.mapPanel.Controls.Add(Me.mapLabel)
        Me.mapPanel.Controls.Add(Me.totalLabel2)
        Me.mapPanel.Controls.Add(Me.ReservationGrid)
        Me.mapPanel.Location = New System.Drawing.Point(869, 21)
        Me.mapPanel.Name = "mapPanel"
        Me.mapPanel.Size = New System.Drawing.Size(420, 652)
        Me.mapPanel.TabIndex = 1
        '
        'orderLabel
        '
        Me.orderLabel.Location = New System.Drawing.Point(322, 653)
        Me.orderLabel.Name = "orderLabel"
        Me.orderLabel.Size = New System.Drawing.Size(100, 20)
        Me.orderLabel.TabIndex = 4
        Me.orderLabel.Text = "orderLabel"
        '
        'titleLabel2
        '
        Me.titleLabel2.Location = New System.Drawing.Point(425, 653)
        Me.titleLabel2.Name = "titleLabel2"
        Me.titleLabel2.Size = New System.Drawing.Size(100, 20)
        Me.titleLabel2.TabIndex = 5
        Me.titleLabel2.Text = "titleLabel2"
        '
        'mapLabel
        '
        Me.mapLabel.Location = New System.Drawing.Point(3, 686)
        Me.mapLabel.Name = "mapLabel"
        Me.mapLabel.Size = New System.Drawing.Size(100, 20)
        Me.mapLabel.TabIndex = 6
        Me.mapLabel.Text = "mapLabel"
        '
        'totalLabel2
        '
        Me.totalLabel2.Location = New System.Drawing.Point(106, 686)
        Me.totalLabel2.Name = "totalLabel2"
        Me.totalLabel2.Size = New System.Drawing.Size(100, 20)
        Me.totalLabel2.TabIndex = 7
        Me.totalLabel2.Text = "totalLabel2"
        '
        'listPanel
        '
        Me.listPanel.Controls.Add(Me.quantityInput)
        Me.listPanel.Controls.Add(Me.autoRefreshCheckBox)
        Me.listPanel.Controls.Add(Me.itemDetailButton)
        Me.listPanel.Controls.Add(Me.countLabel)
        Me.listPanel.Controls.Add(Me.showAllCheckBox)
        Me.listPanel.Location = New System.Drawing.Point(373, 118)
        Me.listPanel.Name = "listPanel"
        Me.listPanel.Size = New System.Drawing.Size(528, 59)
        Me.listPanel.TabIndex = 2
        '
        'quantityInput
        '
        Me.quantityInput.Location = New System.Drawing.Point(3, 3)
        Me.quantityInput.Name = "quantityInput"
        Me.quantityInput.Size = New System.Drawing.Size(120, 21)
        Me.quantityInput.TabIndex = 0
        '
        'autoRefreshCheckBox
        '
        Me.autoRefreshCheckBox.Location = New System.Drawing.Point(126, 3)
        Me.autoRefreshCheckBox.Name = "autoRefreshCheckBox"
        Me.autoRefreshCheckBox.Size = New System.Drawing.Size(110, 20)
        Me.autoRefreshCheckBox.TabIndex = 1
        Me.autoRefreshCheckBox.Text = "autoRefreshCheckBox"
        Me.autoRefreshCheckBox.UseVisualStyleBackColor = True
        '
        'itemDetailButton
        '
        Me.itemDetailButton.Location = New System.Drawing.Point(239, 3)
        Me.itemDetailButton.Name = "itemDetailButton"
        Me.itemDetailButton.Size = New System.Drawing.Size(90, 30)
        Me.itemDetailButton.TabIndex = 2
        Me.itemDetailButton.Text = "itemDetailButton"
        Me.itemDetailButton.UseVisualStyleBackColor = True
        '
        'mapTimer
        '
        '
        'countLabel
        '
        Me.countLabel.Location = New System.Drawing.Point(332, 3)
        Me.countLabel.Name = "countLabel"
        Me.countLabel.Size = New System.Drawing.Size(100, 20)
        Me.countLabel.TabIndex = 3
        Me.countLabel.Text = "countLabel"
        '
        'cancelButton2
        '
        Me.cancelButton2.Location = New System.Drawing.Point(96, 69)
        Me.cancelButton2.Name = "BTN_동이름10"
        Me.cancelButton2.Size = New System.Drawing.Size(90, 30)
        Me.cancelButton2.TabIndex = 4
        Me.cancelButton2.Text = "cancelButton2"
        Me.cancelButton2.UseVisualStyleBackColor = True
        '
        'animationTimer
        '
        '
        'showAllCheckBox
        '
        Me.showAllCheckBox.Location = New System.Drawing.Point(3, 36)
        Me.showAllCheckBox.Name = "showAllCheckBox"
        Me.showAllCheckBox.Size = New System.Drawing.Size(110, 20)
        Me.showAllCheckBox.TabIndex = 5
        Me.showAllCheckBox.Text = "showAllCheckBox"
        Me.showAllCheckBox.UseVisualStyleBackColor = True
        '
        'toolPanel
        '
        Me.toolPanel.Location = New System.Drawing.Point(1113, 3)
        Me.toolPanel.Name = "toolPanel"
        Me.toolPanel.Size = New System.Drawing.Size(103, 53)
        Me.toolPanel.TabIndex = 6
        '
        'fileMenuItem
        '
        Me.fileMenuItem.Name = "fileMenuItem"
        Me.fileMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.fileMenuItem.Text = "fileMenuItem"
        '
        'exitMenuItem
        '
        Me.exitMenuItem.Name = "exitMenuItem"
        Me.exitMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.exitMenuItem.Text = "exitMenuItem"
        '
        'orderGrid2
        '
        Me.orderGrid2.AllowUserToAddRows = False
        Me.orderGrid2.Location = New System.Drawing.Point(2, 49)
        Me.orderGrid2.Name = "orderGrid2"
        Me.orderGrid2.Size = New System.Drawing.Size(846, 592)
        Me.orderGrid2.TabIndex = 0
        '
        'loadWorker
        '
        Me.loadWorker.WorkerReportsProgress = True
        '
        'saveWorker
        '
        '
        'exportWorker
        '
        '
        'printWorker
        '
        '
        'FooterPanel3
        '
        Me.FooterPanel3.Location = New System.Drawing.Point(3, 3)
        Me.FooterPanel3.Name = "FooterPanel3"
        Me.FooterPanel3.Size = New System.Drawing.Size(103, 53)
        Me.FooterPanel3.TabIndex = 0
        '
        'BodyPanel
        '
        Me.BodyPanel.Location = New System.Drawing.Point(109, 3)
        Me.BodyPanel.Name = "BodyPanel"
        Me.BodyPanel.Size = New System.Drawing.Size(103, 53)
        Me.BodyPanel.TabIndex = 1
        '
        'FirstTab
        '
        Me.FirstTab.Controls.Add(Me.OrderGrid3)
        Me.FirstTab.Controls.Add(Me.FooterPanel3)
        Me.FirstTab.Controls.Add(Me.BodyPanel)
        Me.FirstTab.AutoScroll = True
        Me.FirstTab.Location = New System.Drawing.Point(4, 22)
        Me.FirstTab.Name = "FirstTab"
        Me.FirstTab.Size = New System.Drawing.Size(868, 236)
        Me.FirstTab.TabIndex = 0
        Me.FirstTab.Text = "FirstTab"
        Me.FirstTab.UseVisualStyleBackColor = True
        '
        'SecondTab2
        '
        Me.SecondTab2.Controls.Add(Me.SummaryGrid2)
        Me.SecondTab2.Controls.Add(Me.FilterGroup)
        Me.SecondTab2.Controls.Add(Me.LeftPanel)
        Me.SecondTab2.Controls.Add(Me.RightPanel)
        Me.SecondTab2.AutoScroll = True
        Me.SecondTab2.Location = New System.Drawing.Point(4, 22)
        Me.SecondTab2.Name = "SecondTab2"
        Me.SecondTab2.Size = New System.Drawing.Size(868, 236)
        Me.SecondTab2.TabIndex = 1
        Me.SecondTab2.Text = "SecondTab2"
        Me.SecondTab2.UseVisualStyleBackColor = True
        '
        'FilterGroup
        '
        Me.FilterGroup.Controls.Add(Me.QuantityInput2)
        Me.FilterGroup.Controls.Add(Me.TotalLabel10)
        Me.FilterGroup.Controls.Add(Me.ItemsGrid6)
        Me.FilterGroup.Location = New System.Drawing.Point(3, 3)
        Me.FilterGroup.Name = "FilterGroup"
        Me.FilterGroup.Size = New System.Drawing.Size(486, 230)
        Me.FilterGroup.TabIndex = 0
        Me.FilterGroup.Text = "FilterGroup"
        '
        'QuantityInput2
        '
        Me.QuantityInput2.Location = New System.Drawing.Point(3, 20)
        Me.QuantityInput2.Name = "QuantityInput2"
        Me.QuantityInput2.Size = New System.Drawing.Size(120, 21)
        Me.QuantityInput2.TabIndex = 0
        '
        'TotalLabel10
        '
        Me.TotalLabel10.Location = New System.Drawing.Point(126, 20)
        Me.TotalLabel10.Name = "TotalLabel10"
        Me.TotalLabel10.Size = New System.Drawing.Size(100, 20)
        Me.TotalLabel10.TabIndex = 1
        Me.TotalLabel10.Text = "TotalLabel10"
        '
        'ItemsGrid6
        '
        Me.ItemsGrid6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid6.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn34})
        Me.ItemsGrid6.Location = New System.Drawing.Point(3, 44)
        Me.ItemsGrid6.Name = "ItemsGrid6"
        Me.ItemsGrid6.Size = New System.Drawing.Size(480, 160)
        Me.ItemsGrid6.TabIndex = 2
        '
        'RefreshTimer6
        '
        Me.RefreshTimer6.Enabled = True
        '
        'HoverLabel
        '
        Me.HoverLabel.Location = New System.Drawing.Point(1, 1)
        Me.HoverLabel.Name = "HoverLabel"
        Me.HoverLabel.Size = New System.Drawing.Size(100, 20)
        Me.HoverLabel.TabIndex = 3
        Me.HoverLabel.Text = "HoverLabel"
        '
        'LeftPanel
        '
        Me.LeftPanel.Location = New System.Drawing.Point(492, 3)
        Me.LeftPanel.Name = "LeftPanel"
        Me.LeftPanel.Size = New System.Drawing.Size(103, 53)
        Me.LeftPanel.TabIndex = 1
        '
        'RightPanel
        '
        Me.RightPanel.Location = New System.Drawing.Point(598, 3)
        Me.RightPanel.Name = "RightPanel"
        Me.RightPanel.Size = New System.Drawing.Size(103, 53)
        Me.RightPanel.TabIndex = 2
        '
        'ReportTab
        '
        Me.ReportTab.Controls.Add(Me.ProductGrid)
        Me.ReportTab.Controls.Add(Me.PaymentPanel)
        Me.ReportTab.Controls.Add(Me.DiscountPanel)
        Me.ReportTab.Controls.Add(Me.TotalsGroup)
        Me.ReportTab.AutoScroll = True
        Me.ReportTab.Location = New System.Drawing.Point(4, 22)
        Me.ReportTab.Name = "ReportTab"
        Me.ReportTab.Size = New System.Drawing.Size(868, 236)
        Me.ReportTab.TabIndex = 2
        Me.ReportTab.Text = "ReportTab"
        Me.ReportTab.UseVisualStyleBackColor = True
        '
        'ToolbarPanel
        '
        Me.ToolbarPanel.Controls.Add(Me.statusLabel6)
        Me.ToolbarPanel.Controls.Add(Me.MarqueeLabel)
        Me.ToolbarPanel.Location = New System.Drawing.Point(3, 3)
        Me.ToolbarPanel.Name = "ToolbarPanel"
        Me.ToolbarPanel.Size = New System.Drawing.Size(209, 53)
        Me.ToolbarPanel.TabIndex = 0
        '
        'NoticeLabel
        '
        Me.NoticeLabel.Location = New System.Drawing.Point(0, 0)
        Me.NoticeLabel.Name = "NoticeLabel"
        Me.NoticeLabel.Size = New System.Drawing.Size(100, 20)
        Me.NoticeLabel.TabIndex = 0
        Me.NoticeLabel.Text = "NoticeLabel"
        '
        'CartPanel
        '
        Me.CartPanel.Controls.Add(Me.AmountLabel2)
        Me.CartPanel.Location = New System.Drawing.Point(930, 12)
        Me.CartPanel.Name = "CartPanel"
        Me.CartPanel.Size = New System.Drawing.Size(204, 26)
        Me.CartPanel.TabIndex = 1
        '
        'AmountLabel2
        '
        Me.AmountLabel2.Location = New System.Drawing.Point(3, 3)
        Me.AmountLabel2.Name = "AmountLabel2"
        Me.AmountLabel2.Size = New System.Drawing.Size(100, 20)
        Me.AmountLabel2.TabIndex = 0
        Me.AmountLabel2.Text = "AmountLabel2"
        '
        'PaymentPanel
        '
        Me.PaymentPanel.Controls.Add(Me.NoticeLabel)
        Me.PaymentPanel.Controls.Add(Me.SubmitLabel)
        Me.PaymentPanel.Controls.Add(Me.TimeLabel)
        Me.PaymentPanel.Location = New System.Drawing.Point(215, 3)
        Me.PaymentPanel.Name = "PaymentPanel"
        Me.PaymentPanel.Size = New System.Drawing.Size(209, 53)
        Me.PaymentPanel.TabIndex = 1
        '
        'SubmitLabel
        '
        Me.SubmitLabel.Location = New System.Drawing.Point(3, 23)
        Me.SubmitLabel.Name = "SubmitLabel"
        Me.SubmitLabel.Size = New System.Drawing.Size(100, 20)
        Me.SubmitLabel.TabIndex = 1
        Me.SubmitLabel.Text = "SubmitLabel"
        '
        'TimeLabel
        '
        Me.TimeLabel.Location = New System.Drawing.Point(106, 23)
        Me.TimeLabel.Name = "TimeLabel"
        Me.TimeLabel.Size = New System.Drawing.Size(100, 20)
        Me.TimeLabel.TabIndex = 2
        Me.TimeLabel.Text = "TimeLabel"
        '
        'DiscountPanel
        '
        Me.DiscountPanel.Location = New System.Drawing.Point(427, 3)
        Me.DiscountPanel.Name = "DiscountPanel"
        Me.DiscountPanel.Size = New System.Drawing.Size(103, 53)
        Me.DiscountPanel.TabIndex = 2
        '
        'TotalsGroup
        '
        Me.TotalsGroup.Controls.Add(Me.ChangeLabel)
        Me.TotalsGroup.Controls.Add(Me.ReceiptLabel)
        Me.TotalsGroup.Controls.Add(Me.deliveryAreaComboBox)
        Me.TotalsGroup.Location = New System.Drawing.Point(533, 3)
        Me.TotalsGroup.Name = "TotalsGroup"
        Me.TotalsGroup.Size = New System.Drawing.Size(332, 53)
        Me.TotalsGroup.TabIndex = 3
        Me.TotalsGroup.Text = "TotalsGroup"
        '
        'ChangeLabel
        '
        Me.ChangeLabel.Location = New System.Drawing.Point(3, 20)
        Me.ChangeLabel.Name = "ChangeLabel"
        Me.ChangeLabel.Size = New System.Drawing.Size(100, 20)
        Me.ChangeLabel.TabIndex = 0
        Me.ChangeLabel.Text = "ChangeLabel"
        '
        'ReceiptLabel
        '
        Me.ReceiptLabel.Location = New System.Drawing.Point(106, 20)
        Me.ReceiptLabel.Name = "ReceiptLabel"
        Me.ReceiptLabel.Size = New System.Drawing.Size(100, 20)
        Me.ReceiptLabel.TabIndex = 1
        Me.ReceiptLabel.Text = "ReceiptLabel"
        '
        'deliveryAreaComboBox
        '
        Me.deliveryAreaComboBox.Location = New System.Drawing.Point(209, 20)
        Me.deliveryAreaComboBox.Name = "deliveryAreaComboBox"
        Me.deliveryAreaComboBox.Size = New System.Drawing.Size(120, 20)
        Me.deliveryAreaComboBox.TabIndex = 2
        '
        'OptionOneRadio
        '
        Me.OptionOneRadio.Location = New System.Drawing.Point(3, 675)
        Me.OptionOneRadio.Name = "OptionOneRadio"
        Me.OptionOneRadio.Size = New System.Drawing.Size(110, 20)
        Me.OptionOneRadio.TabIndex = 3
        Me.OptionOneRadio.Text = "OptionOneRadio"
        Me.OptionOneRadio.UseVisualStyleBackColor = True
        '
        'OptionTwoRadio
        '
        Me.OptionTwoRadio.Location = New System.Drawing.Point(116, 675)
        Me.OptionTwoRadio.Name = "OptionTwoRadio"
        Me.OptionTwoRadio.Size = New System.Drawing.Size(110, 20)
        Me.OptionTwoRadio.TabIndex = 4
        Me.OptionTwoRadio.Text = "OptionTwoRadio"
        Me.OptionTwoRadio.UseVisualStyleBackColor = True
        '
        'OptionThreeRadio
        '
        Me.OptionThreeRadio.Location = New System.Drawing.Point(229, 675)
        Me.OptionThreeRadio.Name = "OptionThreeRadio"
        Me.OptionThreeRadio.Size = New System.Drawing.Size(110, 20)
        Me.OptionThreeRadio.TabIndex = 5
        Me.OptionThreeRadio.Text = "OptionThreeRadio"
        Me.OptionThreeRadio.UseVisualStyleBackColor = True
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.Size = New System.Drawing.Size(229, 21)
        Me.HeaderLabel.TabIndex = 6
        Me.HeaderLabel.Text = "HeaderLabel"
        '
        'OptionFourRadio
        '
        Me.OptionFourRadio.Location = New System.Drawing.Point(445, 675)
        Me.OptionFourRadio.Name = "OptionFourRadio"
        Me.OptionFourRadio.Size = New System.Drawing.Size(110, 20)
        Me.OptionFourRadio.TabIndex = 7
        Me.OptionFourRadio.Text = "OptionFourRadio"
        Me.OptionFourRadio.UseVisualStyleBackColor = True
        '
        'OptionFiveRadio
        '
        Me.OptionFiveRadio.Location = New System.Drawing.Point(558, 675)
        Me.OptionFiveRadio.Name = "OptionFiveRadio"
        Me.OptionFiveRadio.Size = New System.Drawing.Size(110, 20)
        Me.OptionFiveRadio.TabIndex = 8
        Me.OptionFiveRadio.Text = "OptionFiveRadio"
        Me.OptionFiveRadio.UseVisualStyleBackColor = True
        '
        'ItemGrid2
        '
        Me.ItemGrid2.AllowUserToAddRows = False
        Me.ItemGrid2.Location = New System.Drawing.Point(671, 675)
        Me.ItemGrid2.Name = "ItemGrid2"
        Me.ItemGrid2.Size = New System.Drawing.Size(480, 160)
        Me.ItemGrid2.TabIndex = 9
        '
        'DetailGrid
        '
        Me.DetailGrid.AllowUserToAddRows = False
        Me.DetailGrid.Location = New System.Drawing.Point(3, 838)
        Me.DetailGrid.Name = "DetailGrid"
        Me.DetailGrid.Size = New System.Drawing.Size(480, 160)
        Me.DetailGrid.TabIndex = 10
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.FirstTabPage)
        Me.MainTabs.Controls.Add(Me.SecondTabPage)
        Me.MainTabs.Controls.Add(Me.TabPage3)
        Me.MainTabs.Controls.Add(Me.TabPage4)
        Me.MainTabs.Controls.Add(Me.MapTabPage)
        Me.MainTabs.Controls.Add(Me.ExtraTabPage)
        Me.MainTabs.Controls.Add(Me.MainTabPage)
        Me.MainTabs.Controls.Add(Me.MapTab2)
        Me.MainTabs.Controls.Add(Me.Pn_OrderMapU)
        Me.MainTabs.Controls.Add(Me.TabPageOne)
        Me.MainTabs.Controls.Add(Me.orderTabPage)
        Me.MainTabs.Location = New System.Drawing.Point(0, 50)
        Me.MainTabs.Name = "MainTabs"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(1314, 821)
        Me.MainTabs.TabIndex = 11
        Me.MainTabs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'FirstTabPage
        '
        Me.FirstTabPage.Controls.Add(Me.DataGridView2)
        Me.FirstTabPage.Controls.Add(Me.ShopPanel)
        Me.FirstTabPage.Controls.Add(Me.mapPanel)
        Me.FirstTabPage.Controls.Add(Me.listPanel)
        Me.FirstTabPage.Controls.Add(Me.OptionOneRadio)
        Me.FirstTabPage.Controls.Add(Me.OptionTwoRadio)
        Me.FirstTabPage.Controls.Add(Me.OptionThreeRadio)
        Me.FirstTabPage.Controls.Add(Me.HeaderLabel)
        Me.FirstTabPage.Controls.Add(Me.OptionFourRadio)
        Me.FirstTabPage.Controls.Add(Me.OptionFiveRadio)
        Me.FirstTabPage.Controls.Add(Me.ItemGrid2)
        Me.FirstTabPage.Controls.Add(Me.DetailGrid)
        Me.FirstTabPage.Controls.Add(Me.TitleLabel3)
        Me.FirstTabPage.Controls.Add(Me.SubTabs)
        Me.FirstTabPage.Controls.Add(Me.ProductPanel)
        Me.FirstTabPage.Controls.Add(Me.BorderPanel)
        Me.FirstTabPage.Controls.Add(Me.InfoLabel8)
        Me.FirstTabPage.Controls.Add(Me.buttonPanel5)
        Me.FirstTabPage.Controls.Add(Me.UserLabel)
        Me.FirstTabPage.Controls.Add(Me.ThirdPanel)
        Me.FirstTabPage.AutoScroll = True
        Me.FirstTabPage.Location = New System.Drawing.Point(4, 22)
        Me.FirstTabPage.Name = "FirstTabPage"
        Me.FirstTabPage.Size = New System.Drawing.Size(1306, 795)
        Me.FirstTabPage.TabIndex = 0
        Me.FirstTabPage.Text = "FirstTabPage"
        Me.FirstTabPage.UseVisualStyleBackColor = True
        '
        'TitleLabel3
        '
        Me.TitleLabel3.Location = New System.Drawing.Point(486, 838)
        Me.TitleLabel3.Name = "TitleLabel3"
        Me.TitleLabel3.Size = New System.Drawing.Size(100, 20)
        Me.TitleLabel3.TabIndex = 11
        Me.TitleLabel3.Text = "TitleLabel3"
        '
        'OrderGrid4
        '
        Me.OrderGrid4.AllowUserToAddRows = False
        Me.OrderGrid4.Location = New System.Drawing.Point(3, 36)
        Me.OrderGrid4.Name = "OrderGrid4"
        Me.OrderGrid4.Size = New System.Drawing.Size(1283, 756)
        Me.OrderGrid4.TabIndex = 12
        '
        'SecondTabPage
        '
        Me.SecondTabPage.Controls.Add(Me.ReferenceHint)
        Me.SecondTabPage.Controls.Add(Me.AddressHint)
        Me.SecondTabPage.Controls.Add(Me.PhoneHint)
        Me.SecondTabPage.Controls.Add(Me.NameHint)
        Me.SecondTabPage.Controls.Add(Me.EmailTextBox)
        Me.SecondTabPage.Controls.Add(Me.PhoneMaskBox)
        Me.SecondTabPage.Controls.Add(Me.CustomerNameBox)
        Me.SecondTabPage.Controls.Add(Me.OrderGrid)
        Me.SecondTabPage.Controls.Add(Me.itemGrid)
        Me.SecondTabPage.Controls.Add(Me.MapHostPanel)
        Me.SecondTabPage.Controls.Add(Me.StatusLabel5)
        Me.SecondTabPage.Controls.Add(Me.SearchButton)
        Me.SecondTabPage.Controls.Add(Me.TotalLabel4)
        Me.SecondTabPage.Controls.Add(Me.ConfirmButton2)
        Me.SecondTabPage.Controls.Add(Me.ProductComboBox)
        Me.SecondTabPage.Controls.Add(Me.ImagePanel)
        Me.SecondTabPage.Controls.Add(Me.actionButton17)
        Me.SecondTabPage.Controls.Add(Me.ContactPhoneBox)
        Me.SecondTabPage.Controls.Add(Me.CustomerPhoneBox)
        Me.SecondTabPage.Controls.Add(Me.TitleLabel5)
        Me.SecondTabPage.Controls.Add(Me.actionButton22)
        Me.SecondTabPage.Controls.Add(Me.actionButton32)
        Me.SecondTabPage.Controls.Add(Me.actionButton7)
        Me.SecondTabPage.Controls.Add(Me.actionButton162)
        Me.SecondTabPage.Controls.Add(Me.ProductImage)
        Me.SecondTabPage.Controls.Add(Me.LogoImage)
        Me.SecondTabPage.Controls.Add(Me.MapImage)
        Me.SecondTabPage.Controls.Add(Me.CartImage)
        Me.SecondTabPage.Controls.Add(Me.SearchCartImage)
        Me.SecondTabPage.Controls.Add(Me.SaveImage)
        Me.SecondTabPage.Controls.Add(Me.PrintImage)
        Me.SecondTabPage.Controls.Add(Me.SearchImage)
        Me.SecondTabPage.Controls.Add(Me.CloseImage)
        Me.SecondTabPage.Controls.Add(Me.BackImage)
        Me.SecondTabPage.Controls.Add(Me.NextImage)
        Me.SecondTabPage.Controls.Add(Me.ClearImage)
        Me.SecondTabPage.Controls.Add(Me.OrderImage)
        Me.SecondTabPage.Controls.Add(Me.PaymentImage)
        Me.SecondTabPage.Controls.Add(Me.CustomerImage)
        Me.SecondTabPage.Controls.Add(Me.RefreshImage)
        Me.SecondTabPage.Controls.Add(Me.AddImage)
        Me.SecondTabPage.Controls.Add(Me.DeleteImage)
        Me.SecondTabPage.Controls.Add(Me.EditImage)
        Me.SecondTabPage.Controls.Add(Me.ZoomInImage)
        Me.SecondTabPage.Controls.Add(Me.ZoomOutImage)
        Me.SecondTabPage.Controls.Add(Me.HomeImage)
        Me.SecondTabPage.Controls.Add(Me.HelpImage)
        Me.SecondTabPage.Controls.Add(Me.ExitImage)
        Me.SecondTabPage.Controls.Add(Me.SettingsImage)
        Me.SecondTabPage.Controls.Add(Me.ReportImage)
        Me.SecondTabPage.Controls.Add(Me.MapLegendImage)
        Me.SecondTabPage.Controls.Add(Me.ScanImage)
        Me.SecondTabPage.Controls.Add(Me.PrintPreviewImage)
        Me.SecondTabPage.Controls.Add(Me.MapOverlayImage)
        Me.SecondTabPage.Controls.Add(Me.MapCompassImage)
        Me.SecondTabPage.Controls.Add(Me.MapLogoImage)
        Me.SecondTabPage.Controls.Add(Me.AddressSearchPanel)
        Me.SecondTabPage.Controls.Add(Me.Button110)
        Me.SecondTabPage.Controls.Add(Me.Button42)
        Me.SecondTabPage.Controls.Add(Me.Button52)
        Me.SecondTabPage.Controls.Add(Me.ChequeRadioButton)
        Me.SecondTabPage.Controls.Add(Me.CreditRadioButton)
        Me.SecondTabPage.Controls.Add(Me.DetailPanel2)
        Me.SecondTabPage.Controls.Add(Me.Dgv_S출력)
        Me.SecondTabPage.Controls.Add(Me.grd접수목록)
        Me.SecondTabPage.Controls.Add(Me.lbl빈차갯수)
        Me.SecondTabPage.Controls.Add(Me.lbl최종접수일자)
        Me.SecondTabPage.Controls.Add(Me.mskTXT등록전화_실시간취소)
        Me.SecondTabPage.Controls.Add(Me.Pic_흰색바탕이미지)
        Me.SecondTabPage.Controls.Add(Me.pic기사대기_기본)
        Me.SecondTabPage.Controls.Add(Me.pic기사대기_선택)
        Me.SecondTabPage.Controls.Add(Me.pic기사대기_오버)
        Me.SecondTabPage.Controls.Add(Me.pic기사대기_해제)
        Me.SecondTabPage.Controls.Add(Me.pic인기선택)
        Me.SecondTabPage.Controls.Add(Me.pic인기선택_진입)
        Me.SecondTabPage.Controls.Add(Me.pic인기선택_해제)
        Me.SecondTabPage.Controls.Add(Me.pic일반거리대기_선택)
        Me.SecondTabPage.Controls.Add(Me.pic적립기본)
        Me.SecondTabPage.Controls.Add(Me.pic적립오버)
        Me.SecondTabPage.Controls.Add(Me.pic진행콜_세로바)
        Me.SecondTabPage.Controls.Add(Me.pic판넬_소리_다니엘_배경)
        Me.SecondTabPage.Controls.Add(Me.TabControl1)
        Me.SecondTabPage.Controls.Add(Me.전화번호)
        Me.SecondTabPage.AutoScroll = True
        Me.SecondTabPage.Location = New System.Drawing.Point(4, 22)
        Me.SecondTabPage.Name = "SecondTabPage"
        Me.SecondTabPage.Size = New System.Drawing.Size(1306, 795)
        Me.SecondTabPage.TabIndex = 1
        Me.SecondTabPage.Text = "SecondTabPage"
        Me.SecondTabPage.UseVisualStyleBackColor = True
        '
        'StatusLabel5
        '
        Me.StatusLabel5.Location = New System.Drawing.Point(3, 3)
        Me.StatusLabel5.Name = "StatusLabel5"
        Me.StatusLabel5.Size = New System.Drawing.Size(100, 20)
        Me.StatusLabel5.TabIndex = 0
        Me.StatusLabel5.Text = "StatusLabel5"
        '
        'SearchButton
        '
        Me.SearchButton.Location = New System.Drawing.Point(106, 3)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(90, 30)
        Me.SearchButton.TabIndex = 1
        Me.SearchButton.Text = "SearchButton"
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'TotalLabel4
        '
        Me.TotalLabel4.Location = New System.Drawing.Point(199, 3)
        Me.TotalLabel4.Name = "TotalLabel4"
        Me.TotalLabel4.Size = New System.Drawing.Size(100, 20)
        Me.TotalLabel4.TabIndex = 2
        Me.TotalLabel4.Text = "TotalLabel4"
        '
        'ConfirmButton2
        '
        Me.ConfirmButton2.Location = New System.Drawing.Point(302, 3)
        Me.ConfirmButton2.Name = "ConfirmButton2"
        Me.ConfirmButton2.Size = New System.Drawing.Size(90, 30)
        Me.ConfirmButton2.TabIndex = 3
        Me.ConfirmButton2.Text = "ConfirmButton2"
        Me.ConfirmButton2.UseVisualStyleBackColor = True
        '
        'ProductComboBox
        '
        Me.ProductComboBox.Location = New System.Drawing.Point(395, 3)
        Me.ProductComboBox.Name = "ProductComboBox"
        Me.ProductComboBox.Size = New System.Drawing.Size(120, 20)
        Me.ProductComboBox.TabIndex = 4
        Me.ProductComboBox.Tag = "조회일"
        '
        'ContentPanel3
        '
        Me.ContentPanel3.Location = New System.Drawing.Point(3, 35)
        Me.ContentPanel3.Name = "ContentPanel3"
        Me.ContentPanel3.Size = New System.Drawing.Size(103, 53)
        Me.ContentPanel3.TabIndex = 0
        '
        'SubTabs
        '
        Me.SubTabs.Controls.Add(Me.ThirdTabPage)
        Me.SubTabs.Controls.Add(Me.FourthTabPage)
        Me.SubTabs.Location = New System.Drawing.Point(0, 21)
        Me.SubTabs.Name = "SubTabs"
        Me.SubTabs.SelectedIndex = 0
        Me.SubTabs.Size = New System.Drawing.Size(860, 651)
        Me.SubTabs.TabIndex = 13
        '
        'ThirdTabPage
        '
        Me.ThirdTabPage.Controls.Add(Me.PaymentPanel2)
        Me.ThirdTabPage.Controls.Add(Me.itemPanel)
        Me.ThirdTabPage.Controls.Add(Me.PrintButton3)
        Me.ThirdTabPage.Controls.Add(Me.PhoneInput)
        Me.ThirdTabPage.Controls.Add(Me.txt_Reaserch)
        Me.ThirdTabPage.Controls.Add(Me.HeaderPanel3)
        Me.ThirdTabPage.Controls.Add(Me.SearchBox2)
        Me.ThirdTabPage.Controls.Add(Me.ItemGrid3)
        Me.ThirdTabPage.Controls.Add(Me.ReportBrowser)
        Me.ThirdTabPage.Controls.Add(Me.contentPanel)
        Me.ThirdTabPage.Controls.Add(Me.totalLabel3)
        Me.ThirdTabPage.Controls.Add(Me.SummaryPanel6)
        Me.ThirdTabPage.Controls.Add(Me.LinesGrid)
        Me.ThirdTabPage.Controls.Add(Me.PhoneInput2)
        Me.ThirdTabPage.Controls.Add(Me.SearchButton3)
        Me.ThirdTabPage.Controls.Add(Me.SubmitButton)
        Me.ThirdTabPage.Controls.Add(Me.txt_목적지)
        Me.ThirdTabPage.Controls.Add(Me.txt_주소즐겨찾기_input1)
        Me.ThirdTabPage.Controls.Add(Me.ListTabPage)
        Me.ThirdTabPage.AutoScroll = True
        Me.ThirdTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ThirdTabPage.Name = "ThirdTabPage"
        Me.ThirdTabPage.Size = New System.Drawing.Size(852, 646)
        Me.ThirdTabPage.TabIndex = 0
        Me.ThirdTabPage.Text = "ThirdTabPage"
        Me.ThirdTabPage.UseVisualStyleBackColor = True
        '
        'FourthTabPage
        '
        Me.FourthTabPage.Controls.Add(Me.orderGrid2)
        Me.FourthTabPage.Controls.Add(Me.ItemsGrid)
        Me.FourthTabPage.AutoScroll = True
        Me.FourthTabPage.Location = New System.Drawing.Point(4, 22)
        Me.FourthTabPage.Name = "FourthTabPage"
        Me.FourthTabPage.Size = New System.Drawing.Size(852, 646)
        Me.FourthTabPage.TabIndex = 1
        Me.FourthTabPage.Text = "FourthTabPage"
        Me.FourthTabPage.UseVisualStyleBackColor = True
        '
        'FooterPanel
        '
        Me.FooterPanel.Controls.Add(Me.AmountLabel)
        Me.FooterPanel.Controls.Add(Me.InputTextBox)
        Me.FooterPanel.Controls.Add(Me.CodeLabel)
        Me.FooterPanel.Controls.Add(Me.mapPanel3)
        Me.FooterPanel.Location = New System.Drawing.Point(2, 2)
        Me.FooterPanel.Name = "FooterPanel"
        Me.FooterPanel.Size = New System.Drawing.Size(425, 205)
        Me.FooterPanel.TabIndex = 1
        '
        'AmountLabel
        '
        Me.AmountLabel.Location = New System.Drawing.Point(3, 172)
        Me.AmountLabel.Name = "AmountLabel"
        Me.AmountLabel.Size = New System.Drawing.Size(100, 20)
        Me.AmountLabel.TabIndex = 0
        Me.AmountLabel.Text = "AmountLabel"
        '
        'InputTextBox
        '
        Me.InputTextBox.Location = New System.Drawing.Point(106, 172)
        Me.InputTextBox.Name = "InputTextBox"
        Me.InputTextBox.Size = New System.Drawing.Size(120, 21)
        Me.InputTextBox.TabIndex = 1
        '
        'CodeLabel
        '
        Me.CodeLabel.Location = New System.Drawing.Point(229, 172)
        Me.CodeLabel.Name = "CodeLabel"
        Me.CodeLabel.Size = New System.Drawing.Size(100, 20)
        Me.CodeLabel.TabIndex = 2
        Me.CodeLabel.Text = "CodeLabel"
        '
        'PreviewBrowser
        '
        Me.PreviewBrowser.Location = New System.Drawing.Point(3, 505)
        Me.PreviewBrowser.Name = "PreviewBrowser"
        Me.PreviewBrowser.Size = New System.Drawing.Size(400, 240)
        Me.PreviewBrowser.TabIndex = 1
        Me.PreviewBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(362, 23)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(90, 30)
        Me.PrintButton.TabIndex = 3
        Me.PrintButton.Text = "PrintButton"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'RefreshTimer3
        '
        '
        'AutoSaveTimer
        '
        '
        'ClockTimer
        '
        Me.ClockTimer.Enabled = True
        '
        'quantityColumn2
        '
        Me.quantityColumn2.HeaderText = "quantityColumn2"
        Me.quantityColumn2.Name = "quantityColumn2"
        '
        'itemPanel
        '
        Me.itemPanel.Controls.Add(Me.scanInput)
        Me.itemPanel.Controls.Add(Me.totalLabel12)
        Me.itemPanel.Controls.Add(Me.taxCheckBox)
        Me.itemPanel.Controls.Add(Me.footerLabel)
        Me.itemPanel.Location = New System.Drawing.Point(1, 186)
        Me.itemPanel.Name = "itemPanel"
        Me.itemPanel.Size = New System.Drawing.Size(445, 53)
        Me.itemPanel.TabIndex = 1
        '
        'scanInput
        '
        Me.scanInput.Location = New System.Drawing.Point(3, 3)
        Me.scanInput.Name = "scanInput"
        Me.scanInput.Size = New System.Drawing.Size(120, 21)
        Me.scanInput.TabIndex = 0
        '
        'totalLabel12
        '
        Me.totalLabel12.Location = New System.Drawing.Point(126, 3)
        Me.totalLabel12.Name = "totalLabel12"
        Me.totalLabel12.Size = New System.Drawing.Size(100, 20)
        Me.totalLabel12.TabIndex = 1
        Me.totalLabel12.Text = "totalLabel12"
        '
        'taxCheckBox
        '
        Me.taxCheckBox.Location = New System.Drawing.Point(229, 3)
        Me.taxCheckBox.Name = "taxCheckBox"
        Me.taxCheckBox.Size = New System.Drawing.Size(110, 20)
        Me.taxCheckBox.TabIndex = 2
        Me.taxCheckBox.Text = "taxCheckBox"
        Me.taxCheckBox.UseVisualStyleBackColor = True
        '
        'colorPicker
        '
        '
        'stockColumn
        '
        Me.stockColumn.HeaderText = "stockColumn"
        Me.stockColumn.Name = "stockColumn"
        '
        'amountColumn2
        '
        Me.amountColumn2.HeaderText = "amountColumn2"
        Me.amountColumn2.Name = "amountColumn2"
        '
        'footerLabel
        '
        Me.footerLabel.Location = New System.Drawing.Point(342, 3)
        Me.footerLabel.Name = "footerLabel"
        Me.footerLabel.Size = New System.Drawing.Size(100, 20)
        Me.footerLabel.TabIndex = 3
        Me.footerLabel.Text = "footerLabel"
        '
        'mapPanel3
        '
        Me.mapPanel3.Controls.Add(Me.mapLabel2)
        Me.mapPanel3.Controls.Add(Me.searchButton2)
        Me.mapPanel3.Controls.Add(Me.clockLabel)
        Me.mapPanel3.Controls.Add(Me.cancelButton3)
        Me.mapPanel3.Location = New System.Drawing.Point(5, 116)
        Me.mapPanel3.Name = "mapPanel3"
        Me.mapPanel3.Size = New System.Drawing.Size(395, 53)
        Me.mapPanel3.TabIndex = 4
        '
        'mapLabel2
        '
        Me.mapLabel2.Location = New System.Drawing.Point(3, 3)
        Me.mapLabel2.Name = "mapLabel2"
        Me.mapLabel2.Size = New System.Drawing.Size(100, 20)
        Me.mapLabel2.TabIndex = 0
        Me.mapLabel2.Text = "mapLabel2"
        '
        'searchButton2
        '
        Me.searchButton2.Location = New System.Drawing.Point(106, 3)
        Me.searchButton2.Name = "searchButton2"
        Me.searchButton2.Size = New System.Drawing.Size(90, 30)
        Me.searchButton2.TabIndex = 1
        Me.searchButton2.Text = "searchButton2"
        Me.searchButton2.UseVisualStyleBackColor = True
        '
        'saveMenuItem
        '
        Me.saveMenuItem.Name = "saveMenuItem"
        Me.saveMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.saveMenuItem.Text = "saveMenuItem"
        '
        'printMenuItem2
        '
        Me.printMenuItem2.Name = "printMenuItem2"
        Me.printMenuItem2.Size = New System.Drawing.Size(180, 22)
        Me.printMenuItem2.Text = "printMenuItem2"
        '
        'clockLabel
        '
        Me.clockLabel.Location = New System.Drawing.Point(199, 3)
        Me.clockLabel.Name = "clockLabel"
        Me.clockLabel.Size = New System.Drawing.Size(100, 20)
        Me.clockLabel.TabIndex = 2
        Me.clockLabel.Text = "clockLabel"
        '
        'cancelButton3
        '
        Me.cancelButton3.Location = New System.Drawing.Point(302, 3)
        Me.cancelButton3.Name = "cancelButton3"
        Me.cancelButton3.Size = New System.Drawing.Size(90, 30)
        Me.cancelButton3.TabIndex = 3
        Me.cancelButton3.Text = "cancelButton3"
        Me.cancelButton3.UseVisualStyleBackColor = True
        '
        'canvasPanel
        '
        Me.canvasPanel.Controls.Add(Me.customerLabel3)
        Me.canvasPanel.Controls.Add(Me.dateLabel6)
        Me.canvasPanel.Controls.Add(Me.payButton)
        Me.canvasPanel.Controls.Add(Me.returnButton3)
        Me.canvasPanel.Controls.Add(Me.codeTextBox)
        Me.canvasPanel.Controls.Add(Me.quantityTextBox)
        Me.canvasPanel.Location = New System.Drawing.Point(905, 51)
        Me.canvasPanel.Name = "canvasPanel"
        Me.canvasPanel.Size = New System.Drawing.Size(518, 60)
        Me.canvasPanel.TabIndex = 2
        '
        'customerLabel3
        '
        Me.customerLabel3.Location = New System.Drawing.Point(3, 3)
        Me.customerLabel3.Name = "customerLabel3"
        Me.customerLabel3.Size = New System.Drawing.Size(100, 20)
        Me.customerLabel3.TabIndex = 0
        Me.customerLabel3.Text = "customerLabel3"
        '
        'dateLabel6
        '
        Me.dateLabel6.Location = New System.Drawing.Point(106, 3)
        Me.dateLabel6.Name = "dateLabel6"
        Me.dateLabel6.Size = New System.Drawing.Size(100, 20)
        Me.dateLabel6.TabIndex = 1
        Me.dateLabel6.Text = "dateLabel6"
        '
        'payButton
        '
        Me.payButton.Location = New System.Drawing.Point(209, 3)
        Me.payButton.Name = "payButton"
        Me.payButton.Size = New System.Drawing.Size(90, 30)
        Me.payButton.TabIndex = 2
        Me.payButton.Text = "payButton"
        Me.payButton.UseVisualStyleBackColor = True
        '
        'returnButton3
        '
        Me.returnButton3.Location = New System.Drawing.Point(302, 3)
        Me.returnButton3.Name = "returnButton3"
        Me.returnButton3.Size = New System.Drawing.Size(90, 30)
        Me.returnButton3.TabIndex = 3
        Me.returnButton3.Text = "returnButton3"
        Me.returnButton3.UseVisualStyleBackColor = True
        '
        'codeTextBox
        '
        Me.codeTextBox.Location = New System.Drawing.Point(395, 3)
        Me.codeTextBox.Name = "codeTextBox"
        Me.codeTextBox.Size = New System.Drawing.Size(120, 21)
        Me.codeTextBox.TabIndex = 4
        '
        'quantityTextBox
        '
        Me.quantityTextBox.Location = New System.Drawing.Point(3, 36)
        Me.quantityTextBox.Name = "quantityTextBox"
        Me.quantityTextBox.Size = New System.Drawing.Size(120, 21)
        Me.quantityTextBox.TabIndex = 5
        '
        'buttonPanel7
        '
        Me.buttonPanel7.Controls.Add(Me.confirmButton4)
        Me.buttonPanel7.Location = New System.Drawing.Point(905, 51)
        Me.buttonPanel7.Name = "buttonPanel7"
        Me.buttonPanel7.Size = New System.Drawing.Size(103, 53)
        Me.buttonPanel7.TabIndex = 3
        '
        'confirmButton4
        '
        Me.confirmButton4.Location = New System.Drawing.Point(3, 3)
        Me.confirmButton4.Name = "confirmButton4"
        Me.confirmButton4.Size = New System.Drawing.Size(90, 30)
        Me.confirmButton4.TabIndex = 0
        Me.confirmButton4.Text = "confirmButton4"
        Me.confirmButton4.UseVisualStyleBackColor = True
        '
        'paymentGroupBox
        '
        Me.paymentGroupBox.Controls.Add(Me.discountCheckBox)
        Me.paymentGroupBox.Location = New System.Drawing.Point(780, 59)
        Me.paymentGroupBox.Name = "paymentGroupBox"
        Me.paymentGroupBox.Size = New System.Drawing.Size(116, 53)
        Me.paymentGroupBox.TabIndex = 7
        Me.paymentGroupBox.Text = "paymentGroupBox"
        '
        'discountCheckBox
        '
        Me.discountCheckBox.Location = New System.Drawing.Point(3, 20)
        Me.discountCheckBox.Name = "discountCheckBox"
        Me.discountCheckBox.Size = New System.Drawing.Size(110, 20)
        Me.discountCheckBox.TabIndex = 0
        Me.discountCheckBox.Text = "discountCheckBox"
        Me.discountCheckBox.UseVisualStyleBackColor = True
        '
        'Button01
        '
        Me.Button01.Location = New System.Drawing.Point(484, 3)
        Me.Button01.Name = "Button01"
        Me.Button01.Size = New System.Drawing.Size(90, 30)
        Me.Button01.TabIndex = 1
        Me.Button01.Text = "Button01"
        Me.Button01.UseVisualStyleBackColor = True
        '
        'Button02
        '
        Me.Button02.Location = New System.Drawing.Point(577, 3)
        Me.Button02.Name = "Button02"
        Me.Button02.Size = New System.Drawing.Size(90, 30)
        Me.Button02.TabIndex = 2
        Me.Button02.Text = "Button02"
        Me.Button02.UseVisualStyleBackColor = True
        '
        'Button03
        '
        Me.Button03.Location = New System.Drawing.Point(670, 3)
        Me.Button03.Name = "Button03"
        Me.Button03.Size = New System.Drawing.Size(90, 30)
        Me.Button03.TabIndex = 3
        Me.Button03.Text = "Button03"
        Me.Button03.UseVisualStyleBackColor = True
        '
        'Button04
        '
        Me.Button04.Location = New System.Drawing.Point(763, 3)
        Me.Button04.Name = "Button04"
        Me.Button04.Size = New System.Drawing.Size(90, 30)
        Me.Button04.TabIndex = 4
        Me.Button04.Text = "Button04"
        Me.Button04.UseVisualStyleBackColor = True
        '
        'Button05
        '
        Me.Button05.Location = New System.Drawing.Point(856, 3)
        Me.Button05.Name = "Button05"
        Me.Button05.Size = New System.Drawing.Size(90, 30)
        Me.Button05.TabIndex = 5
        Me.Button05.Text = "Button05"
        Me.Button05.UseVisualStyleBackColor = True
        '
        'Button06
        '
        Me.Button06.Location = New System.Drawing.Point(949, 3)
        Me.Button06.Name = "Button06"
        Me.Button06.Size = New System.Drawing.Size(90, 30)
        Me.Button06.TabIndex = 6
        Me.Button06.Text = "Button06"
        Me.Button06.UseVisualStyleBackColor = True
        '
        'Button07
        '
        Me.Button07.Location = New System.Drawing.Point(1042, 3)
        Me.Button07.Name = "Button07"
        Me.Button07.Size = New System.Drawing.Size(90, 30)
        Me.Button07.TabIndex = 7
        Me.Button07.Text = "Button07"
        Me.Button07.UseVisualStyleBackColor = True
        '
        'Button08
        '
        Me.Button08.Location = New System.Drawing.Point(1135, 3)
        Me.Button08.Name = "Button08"
        Me.Button08.Size = New System.Drawing.Size(90, 30)
        Me.Button08.TabIndex = 8
        Me.Button08.Text = "Button08"
        Me.Button08.UseVisualStyleBackColor = True
        '
        'Button09
        '
        Me.Button09.Location = New System.Drawing.Point(3, 69)
        Me.Button09.Name = "Button09"
        Me.Button09.Size = New System.Drawing.Size(90, 30)
        Me.Button09.TabIndex = 9
        Me.Button09.Text = "Button09"
        Me.Button09.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(96, 69)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(90, 30)
        Me.Button10.TabIndex = 10
        Me.Button10.Text = "Button10"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(189, 69)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(90, 30)
        Me.Button11.TabIndex = 11
        Me.Button11.Text = "Button11"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(282, 69)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(90, 30)
        Me.Button12.TabIndex = 12
        Me.Button12.Text = "Button12"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(375, 69)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(90, 30)
        Me.Button13.TabIndex = 13
        Me.Button13.Text = "Button13"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(468, 69)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(90, 30)
        Me.Button15.TabIndex = 14
        Me.Button15.Text = "Button15"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(561, 69)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(90, 30)
        Me.Button16.TabIndex = 15
        Me.Button16.Text = "Button16"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(654, 69)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(90, 30)
        Me.Button17.TabIndex = 16
        Me.Button17.Text = "Button17"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(747, 69)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(90, 30)
        Me.Button18.TabIndex = 17
        Me.Button18.Text = "Button18"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(840, 69)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(90, 30)
        Me.Button19.TabIndex = 18
        Me.Button19.Text = "Button19"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(933, 69)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(90, 30)
        Me.Button20.TabIndex = 19
        Me.Button20.Text = "Button20"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(1026, 69)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(90, 30)
        Me.Button21.TabIndex = 20
        Me.Button21.Text = "Button21"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(1119, 69)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(90, 30)
        Me.Button22.TabIndex = 21
        Me.Button22.Text = "Button22"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(3, 102)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(90, 30)
        Me.Button23.TabIndex = 22
        Me.Button23.Text = "Button23"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(96, 102)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(90, 30)
        Me.Button24.TabIndex = 23
        Me.Button24.Text = "Button24"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(189, 102)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(90, 30)
        Me.Button25.TabIndex = 24
        Me.Button25.Text = "Button25"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(282, 102)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(90, 30)
        Me.Button26.TabIndex = 25
        Me.Button26.Text = "Button26"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(375, 102)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(90, 30)
        Me.Button27.TabIndex = 26
        Me.Button27.Text = "Button27"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(468, 102)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(90, 30)
        Me.Button28.TabIndex = 27
        Me.Button28.Text = "Button28"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(561, 102)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(90, 30)
        Me.Button29.TabIndex = 28
        Me.Button29.Text = "Button29"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'TotalColumn3
        '
        Me.TotalColumn3.HeaderText = "TotalColumn3"
        Me.TotalColumn3.Name = "TotalColumn3"
        '
        'DiscountColumn5
        '
        Me.DiscountColumn5.HeaderText = "DiscountColumn5"
        Me.DiscountColumn5.Name = "DiscountColumn5"
        '
        'TaxColumn4
        '
        Me.TaxColumn4.HeaderText = "TaxColumn4"
        Me.TaxColumn4.Name = "TaxColumn4"
        '
        'NameColumn7
        '
        Me.NameColumn7.HeaderText = "NameColumn7"
        Me.NameColumn7.Name = "NameColumn7"
        '
        'RemarkColumn3
        '
        Me.RemarkColumn3.HeaderText = "RemarkColumn3"
        Me.RemarkColumn3.Name = "RemarkColumn3"
        '
        'ReceiptBrowser
        '
        Me.ReceiptBrowser.Location = New System.Drawing.Point(3, 3)
        Me.ReceiptBrowser.Name = "ReceiptBrowser"
        Me.ReceiptBrowser.Size = New System.Drawing.Size(400, 240)
        Me.ReceiptBrowser.TabIndex = 0
        Me.ReceiptBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Location = New System.Drawing.Point(406, 3)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.LogoPictureBox.TabIndex = 1
        Me.LogoPictureBox.TabStop = False
        '
        'BarcodePictureBox
        '
        Me.BarcodePictureBox.Location = New System.Drawing.Point(469, 3)
        Me.BarcodePictureBox.Name = "BarcodePictureBox"
        Me.BarcodePictureBox.Size = New System.Drawing.Size(60, 40)
        Me.BarcodePictureBox.TabIndex = 2
        Me.BarcodePictureBox.TabStop = False
        '
        'TotalLabel13
        '
        Me.TotalLabel13.Location = New System.Drawing.Point(3, 246)
        Me.TotalLabel13.Name = "TotalLabel13"
        Me.TotalLabel13.Size = New System.Drawing.Size(100, 20)
        Me.TotalLabel13.TabIndex = 3
        Me.TotalLabel13.Text = "TotalLabel13"
        '
        'ProductPanel
        '
        Me.ProductPanel.Controls.Add(Me.ReceiptBrowser)
        Me.ProductPanel.Controls.Add(Me.LogoPictureBox)
        Me.ProductPanel.Controls.Add(Me.BarcodePictureBox)
        Me.ProductPanel.Controls.Add(Me.TotalLabel13)
        Me.ProductPanel.Controls.Add(Me.ScanPictureBox)
        Me.ProductPanel.Controls.Add(Me.SavePictureBox)
        Me.ProductPanel.Controls.Add(Me.PrintPictureBox)
        Me.ProductPanel.Controls.Add(Me.HeaderPictureBox)
        Me.ProductPanel.Controls.Add(Me.FooterPictureBox)
        Me.ProductPanel.Controls.Add(Me.StampPictureBox)
        Me.ProductPanel.Controls.Add(Me.SignaturePictureBox)
        Me.ProductPanel.Controls.Add(Me.QrPictureBox)
        Me.ProductPanel.Controls.Add(Me.NoticePictureBox)
        Me.ProductPanel.Location = New System.Drawing.Point(869, 21)
        Me.ProductPanel.Name = "ProductPanel"
        Me.ProductPanel.Size = New System.Drawing.Size(413, 651)
        Me.ProductPanel.TabIndex = 14
        '
        'ScanPictureBox
        '
        Me.ScanPictureBox.Location = New System.Drawing.Point(106, 246)
        Me.ScanPictureBox.Name = "ScanPictureBox"
        Me.ScanPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.ScanPictureBox.TabIndex = 4
        Me.ScanPictureBox.TabStop = False
        '
        'SavePictureBox
        '
        Me.SavePictureBox.Location = New System.Drawing.Point(169, 246)
        Me.SavePictureBox.Name = "SavePictureBox"
        Me.SavePictureBox.Size = New System.Drawing.Size(60, 40)
        Me.SavePictureBox.TabIndex = 5
        Me.SavePictureBox.TabStop = False
        '
        'PrintPictureBox
        '
        Me.PrintPictureBox.Location = New System.Drawing.Point(232, 246)
        Me.PrintPictureBox.Name = "PrintPictureBox"
        Me.PrintPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.PrintPictureBox.TabIndex = 6
        Me.PrintPictureBox.TabStop = False
        '
        'HeaderPictureBox
        '
        Me.HeaderPictureBox.Location = New System.Drawing.Point(295, 246)
        Me.HeaderPictureBox.Name = "HeaderPictureBox"
        Me.HeaderPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.HeaderPictureBox.TabIndex = 7
        Me.HeaderPictureBox.TabStop = False
        '
        'FooterPictureBox
        '
        Me.FooterPictureBox.Location = New System.Drawing.Point(358, 246)
        Me.FooterPictureBox.Name = "FooterPictureBox"
        Me.FooterPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.FooterPictureBox.TabIndex = 8
        Me.FooterPictureBox.TabStop = False
        '
        'StampPictureBox
        '
        Me.StampPictureBox.Location = New System.Drawing.Point(421, 246)
        Me.StampPictureBox.Name = "StampPictureBox"
        Me.StampPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.StampPictureBox.TabIndex = 9
        Me.StampPictureBox.TabStop = False
        '
        'SignaturePictureBox
        '
        Me.SignaturePictureBox.Location = New System.Drawing.Point(484, 246)
        Me.SignaturePictureBox.Name = "SignaturePictureBox"
        Me.SignaturePictureBox.Size = New System.Drawing.Size(60, 40)
        Me.SignaturePictureBox.TabIndex = 10
        Me.SignaturePictureBox.TabStop = False
        '
        'QrPictureBox
        '
        Me.QrPictureBox.Location = New System.Drawing.Point(3, 289)
        Me.QrPictureBox.Name = "QrPictureBox"
        Me.QrPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.QrPictureBox.TabIndex = 11
        Me.QrPictureBox.TabStop = False
        '
        'NoticePictureBox
        '
        Me.NoticePictureBox.Location = New System.Drawing.Point(66, 289)
        Me.NoticePictureBox.Name = "NoticePictureBox"
        Me.NoticePictureBox.Size = New System.Drawing.Size(60, 40)
        Me.NoticePictureBox.TabIndex = 12
        Me.NoticePictureBox.TabStop = False
        '
        'OptionsGroupBox
        '
        Me.OptionsGroupBox.Controls.Add(Me.CashRadio2)
        Me.OptionsGroupBox.Controls.Add(Me.CardRadio3)
        Me.OptionsGroupBox.Controls.Add(Me.PrintButton8)
        Me.OptionsGroupBox.Controls.Add(Me.ReportRadio)
        Me.OptionsGroupBox.Location = New System.Drawing.Point(3, 3)
        Me.OptionsGroupBox.Name = "OptionsGroupBox"
        Me.OptionsGroupBox.Size = New System.Drawing.Size(435, 53)
        Me.OptionsGroupBox.TabIndex = 0
        Me.OptionsGroupBox.Text = "OptionsGroupBox"
        '
        'CashRadio2
        '
        Me.CashRadio2.Location = New System.Drawing.Point(3, 20)
        Me.CashRadio2.Name = "CashRadio2"
        Me.CashRadio2.Size = New System.Drawing.Size(110, 20)
        Me.CashRadio2.TabIndex = 0
        Me.CashRadio2.Text = "CashRadio2"
        Me.CashRadio2.UseVisualStyleBackColor = True
        '
        'CardRadio3
        '
        Me.CardRadio3.Location = New System.Drawing.Point(116, 20)
        Me.CardRadio3.Name = "CardRadio3"
        Me.CardRadio3.Size = New System.Drawing.Size(110, 20)
        Me.CardRadio3.TabIndex = 1
        Me.CardRadio3.Text = "CardRadio3"
        Me.CardRadio3.UseVisualStyleBackColor = True
        '
        'PrintButton8
        '
        Me.PrintButton8.Location = New System.Drawing.Point(229, 20)
        Me.PrintButton8.Name = "PrintButton8"
        Me.PrintButton8.Size = New System.Drawing.Size(90, 30)
        Me.PrintButton8.TabIndex = 2
        Me.PrintButton8.Text = "PrintButton8"
        Me.PrintButton8.UseVisualStyleBackColor = True
        '
        'ReportRadio
        '
        Me.ReportRadio.ContextMenuStrip = Me.DelayMenu
        Me.ReportRadio.Location = New System.Drawing.Point(322, 20)
        Me.ReportRadio.Name = "ReportRadio"
        Me.ReportRadio.Size = New System.Drawing.Size(110, 20)
        Me.ReportRadio.TabIndex = 3
        Me.ReportRadio.Text = "ReportRadio"
        Me.ReportRadio.UseVisualStyleBackColor = True
        '
        'DetailTab2
        '
        Me.DetailTab2.Controls.Add(Me.OptionsGroupBox)
        Me.DetailTab2.Controls.Add(Me.DetailPanel)
        Me.DetailTab2.Controls.Add(Me.SummaryPanel2)
        Me.DetailTab2.Controls.Add(Me.SettlementViewButton)
        Me.DetailTab2.AutoScroll = True
        Me.DetailTab2.Location = New System.Drawing.Point(4, 22)
        Me.DetailTab2.Name = "DetailTab2"
        Me.DetailTab2.Size = New System.Drawing.Size(1248, 329)
        Me.DetailTab2.TabIndex = 0
        Me.DetailTab2.Text = "DetailTab2"
        Me.DetailTab2.UseVisualStyleBackColor = True
        '
        'DetailPanel
        '
        Me.DetailPanel.Location = New System.Drawing.Point(441, 3)
        Me.DetailPanel.Name = "DetailPanel"
        Me.DetailPanel.Size = New System.Drawing.Size(103, 53)
        Me.DetailPanel.TabIndex = 1
        '
        'SummaryPanel2
        '
        Me.SummaryPanel2.Location = New System.Drawing.Point(547, 3)
        Me.SummaryPanel2.Name = "SummaryPanel2"
        Me.SummaryPanel2.Size = New System.Drawing.Size(103, 53)
        Me.SummaryPanel2.TabIndex = 2
        '
        'SettlementViewButton
        '
        Me.SettlementViewButton.Location = New System.Drawing.Point(653, 3)
        Me.SettlementViewButton.Name = "SettlementViewButton"
        Me.SettlementViewButton.Size = New System.Drawing.Size(90, 30)
        Me.SettlementViewButton.TabIndex = 3
        Me.SettlementViewButton.Text = "SettlementViewButton"
        Me.SettlementViewButton.UseVisualStyleBackColor = True
        '
        'TitleLabel5
        '
        Me.TitleLabel5.Location = New System.Drawing.Point(1028, 93)
        Me.TitleLabel5.Name = "TitleLabel5"
        Me.TitleLabel5.Size = New System.Drawing.Size(243, 20)
        Me.TitleLabel5.TabIndex = 0
        Me.TitleLabel5.Text = "TitleLabel5"
        '
        'HeaderPanel5
        '
        Me.HeaderPanel5.Location = New System.Drawing.Point(3, 3)
        Me.HeaderPanel5.Name = "HeaderPanel5"
        Me.HeaderPanel5.Size = New System.Drawing.Size(106, 53)
        Me.HeaderPanel5.TabIndex = 0
        '
        'FooterPanel7
        '
        Me.FooterPanel7.Location = New System.Drawing.Point(112, 3)
        Me.FooterPanel7.Name = "FooterPanel7"
        Me.FooterPanel7.Size = New System.Drawing.Size(103, 53)
        Me.FooterPanel7.TabIndex = 1
        '
        'ContentPanel6
        '
        Me.ContentPanel6.Controls.Add(Me.OrderGrid5)
        Me.ContentPanel6.Controls.Add(Me.SummaryLabel)
        Me.ContentPanel6.Controls.Add(Me.TotalLabel7)
        Me.ContentPanel6.Controls.Add(Me.DiscountLabel)
        Me.ContentPanel6.Controls.Add(Me.TaxLabel2)
        Me.ContentPanel6.Controls.Add(Me.SubtotalLabel)
        Me.ContentPanel6.Controls.Add(Me.DateLabel3)
        Me.ContentPanel6.Controls.Add(Me.CustomerLabel2)
        Me.ContentPanel6.Controls.Add(Me.NoteLabel)
        Me.ContentPanel6.Controls.Add(Me.StatusLabel9)
        Me.ContentPanel6.Controls.Add(Me.SaveButton9)
        Me.ContentPanel6.Controls.Add(Me.CancelButton13)
        Me.ContentPanel6.Controls.Add(Me.MessageLabel)
        Me.ContentPanel6.Controls.Add(Me.SearchTextBox2)
        Me.ContentPanel6.Controls.Add(Me.StatisticsButton)
        Me.ContentPanel6.Location = New System.Drawing.Point(218, 3)
        Me.ContentPanel6.Name = "ContentPanel6"
        Me.ContentPanel6.Size = New System.Drawing.Size(518, 255)
        Me.ContentPanel6.TabIndex = 2
        '
        'OrderGrid5
        '
        Me.OrderGrid5.AllowUserToAddRows = False
        Me.OrderGrid5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.OrderGrid5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn20})
        Me.OrderGrid5.Location = New System.Drawing.Point(3, 3)
        Me.OrderGrid5.Name = "OrderGrid5"
        Me.OrderGrid5.Size = New System.Drawing.Size(480, 160)
        Me.OrderGrid5.TabIndex = 0
        '
        'SummaryLabel
        '
        Me.SummaryLabel.Location = New System.Drawing.Point(3, 166)
        Me.SummaryLabel.Name = "SummaryLabel"
        Me.SummaryLabel.Size = New System.Drawing.Size(100, 20)
        Me.SummaryLabel.TabIndex = 1
        Me.SummaryLabel.Text = "SummaryLabel"
        '
        'TotalLabel7
        '
        Me.TotalLabel7.Location = New System.Drawing.Point(106, 166)
        Me.TotalLabel7.Name = "TotalLabel7"
        Me.TotalLabel7.Size = New System.Drawing.Size(100, 20)
        Me.TotalLabel7.TabIndex = 2
        Me.TotalLabel7.Text = "TotalLabel7"
        '
        'DiscountLabel
        '
        Me.DiscountLabel.Location = New System.Drawing.Point(209, 166)
        Me.DiscountLabel.Name = "DiscountLabel"
        Me.DiscountLabel.Size = New System.Drawing.Size(100, 20)
        Me.DiscountLabel.TabIndex = 3
        Me.DiscountLabel.Text = "DiscountLabel"
        '
        'TaxLabel2
        '
        Me.TaxLabel2.Location = New System.Drawing.Point(312, 166)
        Me.TaxLabel2.Name = "TaxLabel2"
        Me.TaxLabel2.Size = New System.Drawing.Size(100, 20)
        Me.TaxLabel2.TabIndex = 4
        Me.TaxLabel2.Text = "TaxLabel2"
        '
        'SubtotalLabel
        '
        Me.SubtotalLabel.Location = New System.Drawing.Point(415, 166)
        Me.SubtotalLabel.Name = "SubtotalLabel"
        Me.SubtotalLabel.Size = New System.Drawing.Size(100, 20)
        Me.SubtotalLabel.TabIndex = 5
        Me.SubtotalLabel.Text = "SubtotalLabel"
        '
        'DateLabel3
        '
        Me.DateLabel3.Location = New System.Drawing.Point(3, 189)
        Me.DateLabel3.Name = "DateLabel3"
        Me.DateLabel3.Size = New System.Drawing.Size(100, 20)
        Me.DateLabel3.TabIndex = 6
        Me.DateLabel3.Text = "DateLabel3"
        '
        'CustomerLabel2
        '
        Me.CustomerLabel2.Location = New System.Drawing.Point(106, 189)
        Me.CustomerLabel2.Name = "CustomerLabel2"
        Me.CustomerLabel2.Size = New System.Drawing.Size(100, 20)
        Me.CustomerLabel2.TabIndex = 7
        Me.CustomerLabel2.Text = "CustomerLabel2"
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(209, 189)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.Size = New System.Drawing.Size(100, 20)
        Me.NoteLabel.TabIndex = 8
        Me.NoteLabel.Text = "NoteLabel"
        '
        'StatusLabel9
        '
        Me.StatusLabel9.Location = New System.Drawing.Point(312, 189)
        Me.StatusLabel9.Name = "StatusLabel9"
        Me.StatusLabel9.Size = New System.Drawing.Size(100, 20)
        Me.StatusLabel9.TabIndex = 9
        Me.StatusLabel9.Text = "StatusLabel9"
        '
        'SaveButton9
        '
        Me.SaveButton9.Location = New System.Drawing.Point(415, 189)
        Me.SaveButton9.Name = "SaveButton9"
        Me.SaveButton9.Size = New System.Drawing.Size(90, 30)
        Me.SaveButton9.TabIndex = 10
        Me.SaveButton9.Text = "SaveButton9"
        Me.SaveButton9.UseVisualStyleBackColor = True
        '
        'PrintButton3
        '
        Me.PrintButton3.Location = New System.Drawing.Point(0, 3)
        Me.PrintButton3.Name = "PrintButton3"
        Me.PrintButton3.Size = New System.Drawing.Size(68, 23)
        Me.PrintButton3.TabIndex = 2
        Me.PrintButton3.Text = "PrintButton3"
        Me.PrintButton3.UseVisualStyleBackColor = True
        '
        'CancelButton13
        '
        Me.CancelButton13.Location = New System.Drawing.Point(3, 222)
        Me.CancelButton13.Name = "CancelButton13"
        Me.CancelButton13.Size = New System.Drawing.Size(90, 30)
        Me.CancelButton13.TabIndex = 11
        Me.CancelButton13.Text = "CancelButton13"
        Me.CancelButton13.UseVisualStyleBackColor = True
        '
        'MessageLabel
        '
        Me.MessageLabel.Location = New System.Drawing.Point(96, 222)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(100, 20)
        Me.MessageLabel.TabIndex = 12
        Me.MessageLabel.Text = "MessageLabel"
        '
        'ItemsGrid
        '
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GetGridColumn18, Me.GetGridColumn19, Me.GetGridColumn20, Me.GetGridColumn21, Me.GetGridColumn22, Me.GetGridColumn23, Me.GetGridColumn24, Me.GetGridColumn25, Me.GetGridColumn26, Me.GetGridColumn27, Me.GetGridColumn28, Me.GetGridColumn29, Me.GetGridColumn30, Me.GetGridColumn31, Me.GetGridColumn32, Me.GridTextColumn1, Me.GridTextColumn2, Me.gridColumn1, Me.gridColumn2, Me.gridColumn3})
        Me.ItemsGrid.Location = New System.Drawing.Point(2, 49)
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.Name = "ItemsGrid"
        Me.ItemsGrid.Size = New System.Drawing.Size(846, 592)
        Me.ItemsGrid.TabIndex = 1
        '
        'SearchTextBox2
        '
        Me.SearchTextBox2.Location = New System.Drawing.Point(199, 222)
        Me.SearchTextBox2.Name = "SearchTextBox2"
        Me.SearchTextBox2.Size = New System.Drawing.Size(120, 21)
        Me.SearchTextBox2.TabIndex = 13
        '
        'StatisticsButton
        '
        Me.StatisticsButton.Location = New System.Drawing.Point(322, 222)
        Me.StatisticsButton.Name = "StatisticsButton"
        Me.StatisticsButton.Size = New System.Drawing.Size(90, 30)
        Me.StatisticsButton.TabIndex = 14
        Me.StatisticsButton.Text = "StatisticsButton"
        Me.StatisticsButton.UseVisualStyleBackColor = True
        '
        'AutoSaveTimer2
        '
        '
        'ButtonPanel3
        '
        Me.ButtonPanel3.Controls.Add(Me.HintLabel)
        Me.ButtonPanel3.Controls.Add(Me.ErrorLabel)
        Me.ButtonPanel3.Location = New System.Drawing.Point(739, 3)
        Me.ButtonPanel3.Name = "ButtonPanel3"
        Me.ButtonPanel3.Size = New System.Drawing.Size(209, 53)
        Me.ButtonPanel3.TabIndex = 3
        '
        'HintLabel
        '
        Me.HintLabel.Location = New System.Drawing.Point(3, 3)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(100, 20)
        Me.HintLabel.TabIndex = 0
        Me.HintLabel.Text = "HintLabel"
        '
        'ErrorLabel
        '
        Me.ErrorLabel.Location = New System.Drawing.Point(106, 3)
        Me.ErrorLabel.Name = "ErrorLabel"
        Me.ErrorLabel.Size = New System.Drawing.Size(100, 20)
        Me.ErrorLabel.TabIndex = 1
        Me.ErrorLabel.Text = "ErrorLabel"
        '
        'SidePanel4
        '
        Me.SidePanel4.Location = New System.Drawing.Point(951, 3)
        Me.SidePanel4.Name = "SidePanel4"
        Me.SidePanel4.Size = New System.Drawing.Size(103, 53)
        Me.SidePanel4.TabIndex = 4
        '
        'FilterPanel
        '
        Me.FilterPanel.Location = New System.Drawing.Point(1057, 3)
        Me.FilterPanel.Name = "FilterPanel"
        Me.FilterPanel.Size = New System.Drawing.Size(103, 53)
        Me.FilterPanel.TabIndex = 5
        '
        'SummaryPanel3
        '
        Me.SummaryPanel3.Controls.Add(Me.FaxPhoneBox)
        Me.SummaryPanel3.Location = New System.Drawing.Point(3, 261)
        Me.SummaryPanel3.Name = "SummaryPanel3"
        Me.SummaryPanel3.Size = New System.Drawing.Size(372, 53)
        Me.SummaryPanel3.TabIndex = 6
        '
        'CustomerPhoneBox
        '
        Me.CustomerPhoneBox.Location = New System.Drawing.Point(1151, 69)
        Me.CustomerPhoneBox.Name = "CustomerPhoneBox"
        Me.CustomerPhoneBox.Size = New System.Drawing.Size(120, 21)
        Me.CustomerPhoneBox.TabIndex = 0
        '
        'ContactPhoneBox
        '
        Me.ContactPhoneBox.Location = New System.Drawing.Point(1028, 69)
        Me.ContactPhoneBox.Name = "ContactPhoneBox"
        Me.ContactPhoneBox.Size = New System.Drawing.Size(120, 21)
        Me.ContactPhoneBox.TabIndex = 1
        '
        'FaxPhoneBox
        '
        Me.FaxPhoneBox.Location = New System.Drawing.Point(249, 3)
        Me.FaxPhoneBox.Name = "FaxPhoneBox"
        Me.FaxPhoneBox.Size = New System.Drawing.Size(120, 21)
        Me.FaxPhoneBox.TabIndex = 2
        '
        'CodeColumn
        '
        Me.CodeColumn.HeaderText = "CodeColumn"
        Me.CodeColumn.Name = "CodeColumn"
        '
        'NameColumn
        '
        Me.NameColumn.HeaderText = "NameColumn"
        Me.NameColumn.Name = "NameColumn"
        '
        'PriceColumn
        '
        Me.PriceColumn.HeaderText = "PriceColumn"
        Me.PriceColumn.Name = "PriceColumn"
        '
        'AmountColumn
        '
        Me.AmountColumn.HeaderText = "AmountColumn"
        Me.AmountColumn.Name = "AmountColumn"
        '
        'MemoColumn
        '
        Me.MemoColumn.HeaderText = "MemoColumn"
        Me.MemoColumn.Name = "MemoColumn"
        '
        'TaxColumn
        '
        Me.TaxColumn.HeaderText = "TaxColumn"
        Me.TaxColumn.Name = "TaxColumn"
        '
        'UnitColumn
        '
        Me.UnitColumn.HeaderText = "UnitColumn"
        Me.UnitColumn.Name = "UnitColumn"
        '
        'RemarkColumn
        '
        Me.RemarkColumn.HeaderText = "RemarkColumn"
        Me.RemarkColumn.Name = "RemarkColumn"
        '
        'MapBrowser
        '
        Me.MapBrowser.Location = New System.Drawing.Point(3, 3)
        Me.MapBrowser.Name = "MapBrowser"
        Me.MapBrowser.Size = New System.Drawing.Size(400, 240)
        Me.MapBrowser.TabIndex = 0
        Me.MapBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(3, 199)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(90, 30)
        Me.ClearButton.TabIndex = 3
        Me.ClearButton.Text = "ClearButton"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.MapBrowser)
        Me.MainPanel.Location = New System.Drawing.Point(3, 166)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(406, 246)
        Me.MainPanel.TabIndex = 7
        '
        'DragPanel
        '
        Me.DragPanel.Controls.Add(Me.SaveButton)
        Me.DragPanel.Location = New System.Drawing.Point(96, 199)
        Me.DragPanel.Name = "DragPanel"
        Me.DragPanel.Size = New System.Drawing.Size(103, 53)
        Me.DragPanel.TabIndex = 4
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(3, 3)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(90, 30)
        Me.SaveButton.TabIndex = 0
        Me.SaveButton.Text = "SaveButton"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'PaintPanel
        '
        Me.PaintPanel.Location = New System.Drawing.Point(412, 166)
        Me.PaintPanel.Name = "PaintPanel"
        Me.PaintPanel.Size = New System.Drawing.Size(103, 53)
        Me.PaintPanel.TabIndex = 8
        '
        'SummaryPanel
        '
        Me.SummaryPanel.Controls.Add(Me.AutoSearchCheckBox)
        Me.SummaryPanel.Controls.Add(Me.CloseButton)
        Me.SummaryPanel.Controls.Add(Me.AddressTextBox)
        Me.SummaryPanel.Controls.Add(Me.ExitButton)
        Me.SummaryPanel.Controls.Add(Me.DateLabel)
        Me.SummaryPanel.Controls.Add(Me.RefreshButton)
        Me.SummaryPanel.Location = New System.Drawing.Point(518, 166)
        Me.SummaryPanel.Name = "SummaryPanel"
        Me.SummaryPanel.Size = New System.Drawing.Size(528, 69)
        Me.SummaryPanel.TabIndex = 9
        '
        'AutoSearchCheckBox
        '
        Me.AutoSearchCheckBox.Location = New System.Drawing.Point(3, 3)
        Me.AutoSearchCheckBox.Name = "AutoSearchCheckBox"
        Me.AutoSearchCheckBox.Size = New System.Drawing.Size(110, 20)
        Me.AutoSearchCheckBox.TabIndex = 0
        Me.AutoSearchCheckBox.Text = "AutoSearchCheckBox"
        Me.AutoSearchCheckBox.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(116, 3)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(90, 30)
        Me.CloseButton.TabIndex = 1
        Me.CloseButton.Text = "CloseButton"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(209, 3)
        Me.AddressTextBox.Name = "AddressTextBox"
        Me.AddressTextBox.Size = New System.Drawing.Size(120, 21)
        Me.AddressTextBox.TabIndex = 2
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(332, 3)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(90, 30)
        Me.ExitButton.TabIndex = 3
        Me.ExitButton.Text = "ExitButton"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'DateLabel
        '
        Me.DateLabel.Location = New System.Drawing.Point(425, 3)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Size = New System.Drawing.Size(100, 20)
        Me.DateLabel.TabIndex = 4
        Me.DateLabel.Text = "DateLabel"
        '
        'RefreshButton
        '
        Me.RefreshButton.Location = New System.Drawing.Point(3, 36)
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(90, 30)
        Me.RefreshButton.TabIndex = 5
        Me.RefreshButton.Text = "RefreshButton"
        Me.RefreshButton.UseVisualStyleBackColor = True
        '
        'TelInput
        '
        Me.TelInput.Location = New System.Drawing.Point(3, 81)
        Me.TelInput.Name = "TelInput"
        Me.TelInput.Size = New System.Drawing.Size(120, 21)
        Me.TelInput.TabIndex = 0
        '
        'PhoneInput
        '
        Me.PhoneInput.Location = New System.Drawing.Point(122, 4)
        Me.PhoneInput.Name = "PhoneInput"
        Me.PhoneInput.Size = New System.Drawing.Size(120, 21)
        Me.PhoneInput.TabIndex = 3
        Me.PhoneInput.Visible = False
        '
        'Browser
        '
        Me.Browser.Location = New System.Drawing.Point(126, 81)
        Me.Browser.Name = "Browser"
        Me.Browser.Size = New System.Drawing.Size(400, 240)
        Me.Browser.TabIndex = 1
        Me.Browser.MinimumSize = New System.Drawing.Size(20, 20)
        '
        'HeaderPanel3
        '
        Me.HeaderPanel3.Controls.Add(Me.TelInput)
        Me.HeaderPanel3.Controls.Add(Me.Browser)
        Me.HeaderPanel3.Controls.Add(Me.MousePanel)
        Me.HeaderPanel3.Location = New System.Drawing.Point(3, 364)
        Me.HeaderPanel3.Name = "HeaderPanel3"
        Me.HeaderPanel3.Size = New System.Drawing.Size(529, 324)
        Me.HeaderPanel3.TabIndex = 4
        '
        'SearchBox2
        '
        Me.SearchBox2.Location = New System.Drawing.Point(70, 3)
        Me.SearchBox2.Name = "SearchBox2"
        Me.SearchBox2.Size = New System.Drawing.Size(50, 21)
        Me.SearchBox2.TabIndex = 5
        '
        'FooterPanel4
        '
        Me.FooterPanel4.Controls.Add(Me.TotalLabel16)
        Me.FooterPanel4.Location = New System.Drawing.Point(486, 981)
        Me.FooterPanel4.Name = "FooterPanel4"
        Me.FooterPanel4.Size = New System.Drawing.Size(106, 53)
        Me.FooterPanel4.TabIndex = 21
        '
        'TotalLabel16
        '
        Me.TotalLabel16.Location = New System.Drawing.Point(3, 3)
        Me.TotalLabel16.Name = "TotalLabel16"
        Me.TotalLabel16.Size = New System.Drawing.Size(100, 20)
        Me.TotalLabel16.TabIndex = 0
        Me.TotalLabel16.Text = "TotalLabel16"
        '
        'BorderPanel
        '
        Me.BorderPanel.Controls.Add(Me.ContentPanel3)
        Me.BorderPanel.Controls.Add(Me.PreviewBrowser)
        Me.BorderPanel.Controls.Add(Me.mapPanel4)
        Me.BorderPanel.Controls.Add(Me.txt_거리요금제_목적지_도로명_가나다요금제포함)
        Me.BorderPanel.Location = New System.Drawing.Point(1, 145)
        Me.BorderPanel.Name = "BorderPanel"
        Me.BorderPanel.Size = New System.Drawing.Size(529, 748)
        Me.BorderPanel.TabIndex = 15
        '
        'ContentPanel4
        '
        Me.ContentPanel4.Controls.Add(Me.StatusLabel3)
        Me.ContentPanel4.Controls.Add(Me.DateLabel10)
        Me.ContentPanel4.Controls.Add(Me.TimeLabel2)
        Me.ContentPanel4.Location = New System.Drawing.Point(595, 981)
        Me.ContentPanel4.Name = "ContentPanel4"
        Me.ContentPanel4.Size = New System.Drawing.Size(312, 53)
        Me.ContentPanel4.TabIndex = 22
        '
        'StatusLabel3
        '
        Me.StatusLabel3.Location = New System.Drawing.Point(3, 3)
        Me.StatusLabel3.Name = "StatusLabel3"
        Me.StatusLabel3.Size = New System.Drawing.Size(100, 20)
        Me.StatusLabel3.TabIndex = 0
        Me.StatusLabel3.Text = "StatusLabel3"
        '
        'DateLabel10
        '
        Me.DateLabel10.Location = New System.Drawing.Point(106, 3)
        Me.DateLabel10.Name = "DateLabel10"
        Me.DateLabel10.Size = New System.Drawing.Size(100, 20)
        Me.DateLabel10.TabIndex = 1
        Me.DateLabel10.Text = "DateLabel10"
        '
        'TimeLabel2
        '
        Me.TimeLabel2.Location = New System.Drawing.Point(209, 3)
        Me.TimeLabel2.Name = "TimeLabel2"
        Me.TimeLabel2.Size = New System.Drawing.Size(100, 20)
        Me.TimeLabel2.TabIndex = 2
        Me.TimeLabel2.Text = "TimeLabel2"
        '
        'ListPanel2
        '
        Me.ListPanel2.Controls.Add(Me.CaptionLabel)
        Me.ListPanel2.Controls.Add(Me.SubtotalLabel2)
        Me.ListPanel2.Controls.Add(Me.DetailCaption)
        Me.ListPanel2.Location = New System.Drawing.Point(3, 1144)
        Me.ListPanel2.Name = "ListPanel2"
        Me.ListPanel2.Size = New System.Drawing.Size(405, 53)
        Me.ListPanel2.TabIndex = 23
        '
        'ItemGrid3
        '
        Me.ItemGrid3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemGrid3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodeColumn7, Me.NameColumn6, Me.QuantityColumn6, Me.PriceColumn7, Me.DiscountColumn4, Me.NoteColumn2, Me.ColumnOne, Me.QuantityColumn, Me.PriceColumn3, Me.DiscountColumn, Me.TotalColumn2, Me.TaxColumn2, Me.NoteColumn, Me.CodeColumn2, Me.NameColumn3, Me.UnitColumn3, Me.DateColumn})
        Me.ItemGrid3.Location = New System.Drawing.Point(535, 364)
        Me.ItemGrid3.AllowUserToAddRows = False
        Me.ItemGrid3.Name = "ItemGrid3"
        Me.ItemGrid3.Size = New System.Drawing.Size(368, 160)
        Me.ItemGrid3.TabIndex = 6
        '
        'ReportBrowser
        '
        Me.ReportBrowser.Location = New System.Drawing.Point(3, 691)
        Me.ReportBrowser.Name = "ReportBrowser"
        Me.ReportBrowser.Size = New System.Drawing.Size(400, 240)
        Me.ReportBrowser.TabIndex = 7
        Me.ReportBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Location = New System.Drawing.Point(3, 3)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.Size = New System.Drawing.Size(100, 20)
        Me.CaptionLabel.TabIndex = 0
        Me.CaptionLabel.Text = "CaptionLabel"
        '
        'SubtotalLabel2
        '
        Me.SubtotalLabel2.Location = New System.Drawing.Point(106, 3)
        Me.SubtotalLabel2.Name = "SubtotalLabel2"
        Me.SubtotalLabel2.Size = New System.Drawing.Size(100, 20)
        Me.SubtotalLabel2.TabIndex = 1
        Me.SubtotalLabel2.Text = "SubtotalLabel2"
        '
        'DetailCaption
        '
        Me.DetailCaption.Location = New System.Drawing.Point(209, 3)
        Me.DetailCaption.Name = "DetailCaption"
        Me.DetailCaption.Size = New System.Drawing.Size(100, 20)
        Me.DetailCaption.TabIndex = 2
        Me.DetailCaption.Text = "DetailCaption"
        '
        'SubmitButton
        '
        Me.SubmitButton.Location = New System.Drawing.Point(336, 3)
        Me.SubmitButton.Name = "SubmitButton"
        Me.SubmitButton.Size = New System.Drawing.Size(90, 23)
        Me.SubmitButton.TabIndex = 3
        Me.SubmitButton.Text = "SubmitButton"
        Me.SubmitButton.UseVisualStyleBackColor = True
        '
        'RowMenu
        '
        Me.RowMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RowMenuItem})
        Me.RowMenu.Name = "RowMenu"
        Me.RowMenu.Size = New System.Drawing.Size(181, 26)
        '
        'RowMenuItem
        '
        Me.RowMenuItem.Name = "RowMenuItem"
        Me.RowMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RowMenuItem.Text = "RowMenuItem"
        '
        'DelayMenu
        '
        Me.DelayMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DelayMenuItem1, Me.DelayMenuItem2, Me.DelayMenuItem3, Me.DelayMenuItem4, Me.DelayMenuItem5, Me.DelayMenuItem6, Me.DelayMenuItem7, Me.DelayMenuItem8, Me.DelayMenuItem9})
        Me.DelayMenu.Name = "DelayMenu"
        Me.DelayMenu.Size = New System.Drawing.Size(181, 202)
        '
        'DelayMenuItem1
        '
        Me.DelayMenuItem1.Name = "DelayMenuItem1"
        Me.DelayMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.DelayMenuItem1.Text = "30초 알림"
        '
        'DelayMenuItem2
        '
        Me.DelayMenuItem2.Name = "DelayMenuItem2"
        Me.DelayMenuItem2.Size = New System.Drawing.Size(180, 22)
        Me.DelayMenuItem2.Text = "1분 00초 알림"
        '
        'DelayMenuItem3
        '
        Me.DelayMenuItem3.Name = "DelayMenuItem3"
        Me.DelayMenuItem3.Size = New System.Drawing.Size(180, 22)
        Me.DelayMenuItem3.Text = "1분 30초 알림"
        '
        'DelayMenuItem4
        '
        Me.DelayMenuItem4.Name = "DelayMenuItem4"
        Me.DelayMenuItem4.Size = New System.Drawing.Size(180, 22)
        Me.DelayMenuItem4.Text = "2분 00초 알림"
        '
        'DelayMenuItem5
        '
        Me.DelayMenuItem5.Name = "DelayMenuItem5"
        Me.DelayMenuItem5.Size = New System.Drawing.Size(180, 22)
        Me.DelayMenuItem5.Text = "2분 30초 알림"
        '
        'DelayMenuItem6
        '
        Me.DelayMenuItem6.Name = "DelayMenuItem6"
        Me.DelayMenuItem6.Size = New System.Drawing.Size(180, 22)
        Me.DelayMenuItem6.Text = "3분 00초 알림"
        '
        'DelayMenuItem7
        '
        Me.DelayMenuItem7.Name = "DelayMenuItem7"
        Me.DelayMenuItem7.Size = New System.Drawing.Size(180, 22)
        Me.DelayMenuItem7.Text = "3분 30초 알림"
        '
        'DelayMenuItem8
        '
        Me.DelayMenuItem8.Name = "DelayMenuItem8"
        Me.DelayMenuItem8.Size = New System.Drawing.Size(180, 22)
        Me.DelayMenuItem8.Text = "4분 00초 알림"
        '
        'DelayMenuItem9
        '
        Me.DelayMenuItem9.Name = "DelayMenuItem9"
        Me.DelayMenuItem9.Size = New System.Drawing.Size(180, 22)
        Me.DelayMenuItem9.Text = "4분 30초 알림"
        '
        'CodeColumn7
        '
        Me.CodeColumn7.HeaderText = "CodeColumn7"
        Me.CodeColumn7.Name = "CodeColumn7"
        '
        'NameColumn6
        '
        Me.NameColumn6.HeaderText = "NameColumn6"
        Me.NameColumn6.Name = "NameColumn6"
        '
        'QuantityColumn6
        '
        Me.QuantityColumn6.HeaderText = "QuantityColumn6"
        Me.QuantityColumn6.Name = "QuantityColumn6"
        '
        'PriceColumn7
        '
        Me.PriceColumn7.HeaderText = "PriceColumn7"
        Me.PriceColumn7.Name = "PriceColumn7"
        '
        'DiscountColumn4
        '
        Me.DiscountColumn4.HeaderText = "DiscountColumn4"
        Me.DiscountColumn4.Name = "DiscountColumn4"
        '
        'NoteColumn2
        '
        Me.NoteColumn2.HeaderText = "NoteColumn2"
        Me.NoteColumn2.Name = "NoteColumn2"
        '
        'showMapCheck
        '
        Me.showMapCheck.Location = New System.Drawing.Point(3, 3)
        Me.showMapCheck.Name = "showMapCheck"
        Me.showMapCheck.Size = New System.Drawing.Size(110, 20)
        Me.showMapCheck.TabIndex = 0
        Me.showMapCheck.Text = "showMapCheck"
        Me.showMapCheck.UseVisualStyleBackColor = True
        '
        'mapOptionCheck
        '
        Me.mapOptionCheck.Location = New System.Drawing.Point(116, 3)
        Me.mapOptionCheck.Name = "mapOptionCheck"
        Me.mapOptionCheck.Size = New System.Drawing.Size(110, 20)
        Me.mapOptionCheck.TabIndex = 1
        Me.mapOptionCheck.Text = "mapOptionCheck"
        Me.mapOptionCheck.UseVisualStyleBackColor = True
        '
        'storeOptionCheck
        '
        Me.storeOptionCheck.Location = New System.Drawing.Point(229, 3)
        Me.storeOptionCheck.Name = "storeOptionCheck"
        Me.storeOptionCheck.Size = New System.Drawing.Size(110, 20)
        Me.storeOptionCheck.TabIndex = 2
        Me.storeOptionCheck.Text = "storeOptionCheck"
        Me.storeOptionCheck.UseVisualStyleBackColor = True
        '
        'headerPanel
        '
        Me.headerPanel.Controls.Add(Me.showMapCheck)
        Me.headerPanel.Controls.Add(Me.mapOptionCheck)
        Me.headerPanel.Controls.Add(Me.storeOptionCheck)
        Me.headerPanel.Location = New System.Drawing.Point(3, 1373)
        Me.headerPanel.Name = "headerPanel"
        Me.headerPanel.Size = New System.Drawing.Size(342, 53)
        Me.headerPanel.TabIndex = 10
        '
        'footerPanel2
        '
        Me.footerPanel2.Controls.Add(Me.titleLabel6)
        Me.footerPanel2.Controls.Add(Me.subtitleLabel)
        Me.footerPanel2.Controls.Add(Me.totalLabel9)
        Me.footerPanel2.Location = New System.Drawing.Point(348, 1373)
        Me.footerPanel2.Name = "footerPanel2"
        Me.footerPanel2.Size = New System.Drawing.Size(312, 53)
        Me.footerPanel2.TabIndex = 11
        '
        'titleLabel6
        '
        Me.titleLabel6.Location = New System.Drawing.Point(3, 3)
        Me.titleLabel6.Name = "titleLabel6"
        Me.titleLabel6.Size = New System.Drawing.Size(100, 20)
        Me.titleLabel6.TabIndex = 0
        Me.titleLabel6.Text = "titleLabel6"
        '
        'subtitleLabel
        '
        Me.subtitleLabel.Location = New System.Drawing.Point(106, 3)
        Me.subtitleLabel.Name = "subtitleLabel"
        Me.subtitleLabel.Size = New System.Drawing.Size(100, 20)
        Me.subtitleLabel.TabIndex = 1
        Me.subtitleLabel.Text = "subtitleLabel"
        '
        'statusLabel6
        '
        Me.statusLabel6.Location = New System.Drawing.Point(3, 3)
        Me.statusLabel6.Name = "statusLabel6"
        Me.statusLabel6.Size = New System.Drawing.Size(100, 20)
        Me.statusLabel6.TabIndex = 0
        Me.statusLabel6.Text = "statusLabel6"
        '
        'totalLabel9
        '
        Me.totalLabel9.Location = New System.Drawing.Point(209, 3)
        Me.totalLabel9.Name = "totalLabel9"
        Me.totalLabel9.Size = New System.Drawing.Size(100, 20)
        Me.totalLabel9.TabIndex = 2
        Me.totalLabel9.Text = "totalLabel9"
        '
        'mapGroupBox
        '
        Me.mapGroupBox.Controls.Add(Me.includeMapCheck)
        Me.mapGroupBox.Controls.Add(Me.showPricesCheck)
        Me.mapGroupBox.Controls.Add(Me.showTaxCheck)
        Me.mapGroupBox.Controls.Add(Me.showDiscountCheck)
        Me.mapGroupBox.Controls.Add(Me.showMarginCheck)
        Me.mapGroupBox.Controls.Add(Me.showStockCheck)
        Me.mapGroupBox.Controls.Add(Me.showNotesCheck)
        Me.mapGroupBox.Controls.Add(Me.modeOnePicture)
        Me.mapGroupBox.Location = New System.Drawing.Point(663, 1373)
        Me.mapGroupBox.Name = "mapGroupBox"
        Me.mapGroupBox.Size = New System.Drawing.Size(455, 86)
        Me.mapGroupBox.TabIndex = 12
        Me.mapGroupBox.Text = "mapGroupBox"
        '
        'includeMapCheck
        '
        Me.includeMapCheck.Location = New System.Drawing.Point(3, 20)
        Me.includeMapCheck.Name = "includeMapCheck"
        Me.includeMapCheck.Size = New System.Drawing.Size(110, 20)
        Me.includeMapCheck.TabIndex = 0
        Me.includeMapCheck.Text = "includeMapCheck"
        Me.includeMapCheck.UseVisualStyleBackColor = True
        '
        'showPricesCheck
        '
        Me.showPricesCheck.Location = New System.Drawing.Point(116, 20)
        Me.showPricesCheck.Name = "showPricesCheck"
        Me.showPricesCheck.Size = New System.Drawing.Size(110, 20)
        Me.showPricesCheck.TabIndex = 1
        Me.showPricesCheck.Text = "showPricesCheck"
        Me.showPricesCheck.UseVisualStyleBackColor = True
        '
        'showTaxCheck
        '
        Me.showTaxCheck.Location = New System.Drawing.Point(229, 20)
        Me.showTaxCheck.Name = "showTaxCheck"
        Me.showTaxCheck.Size = New System.Drawing.Size(110, 20)
        Me.showTaxCheck.TabIndex = 2
        Me.showTaxCheck.Text = "showTaxCheck"
        Me.showTaxCheck.UseVisualStyleBackColor = True
        '
        'showDiscountCheck
        '
        Me.showDiscountCheck.Location = New System.Drawing.Point(342, 20)
        Me.showDiscountCheck.Name = "showDiscountCheck"
        Me.showDiscountCheck.Size = New System.Drawing.Size(110, 20)
        Me.showDiscountCheck.TabIndex = 3
        Me.showDiscountCheck.Text = "showDiscountCheck"
        Me.showDiscountCheck.UseVisualStyleBackColor = True
        '
        'showMarginCheck
        '
        Me.showMarginCheck.Location = New System.Drawing.Point(3, 43)
        Me.showMarginCheck.Name = "showMarginCheck"
        Me.showMarginCheck.Size = New System.Drawing.Size(110, 20)
        Me.showMarginCheck.TabIndex = 4
        Me.showMarginCheck.Text = "showMarginCheck"
        Me.showMarginCheck.UseVisualStyleBackColor = True
        '
        'showStockCheck
        '
        Me.showStockCheck.Location = New System.Drawing.Point(116, 43)
        Me.showStockCheck.Name = "showStockCheck"
        Me.showStockCheck.Size = New System.Drawing.Size(110, 20)
        Me.showStockCheck.TabIndex = 5
        Me.showStockCheck.Text = "showStockCheck"
        Me.showStockCheck.UseVisualStyleBackColor = True
        '
        'showNotesCheck
        '
        Me.showNotesCheck.Location = New System.Drawing.Point(229, 43)
        Me.showNotesCheck.Name = "showNotesCheck"
        Me.showNotesCheck.Size = New System.Drawing.Size(110, 20)
        Me.showNotesCheck.TabIndex = 6
        Me.showNotesCheck.Text = "showNotesCheck"
        Me.showNotesCheck.UseVisualStyleBackColor = True
        '
        'qrCodePicture
        '
        Me.qrCodePicture.Location = New System.Drawing.Point(0, 0)
        Me.qrCodePicture.Name = "qrCodePicture"
        Me.qrCodePicture.Size = New System.Drawing.Size(1330, 50)
        Me.qrCodePicture.TabIndex = 12
        Me.qrCodePicture.TabStop = False
        '
        'modeOnePicture
        '
        Me.modeOnePicture.Location = New System.Drawing.Point(342, 43)
        Me.modeOnePicture.Name = "modeOnePicture"
        Me.modeOnePicture.Size = New System.Drawing.Size(60, 40)
        Me.modeOnePicture.TabIndex = 7
        Me.modeOnePicture.TabStop = False
        '
        'searchButtonPicture
        '
        Me.searchButtonPicture.Location = New System.Drawing.Point(502, 0)
        Me.searchButtonPicture.Name = "searchButtonPicture"
        Me.searchButtonPicture.Size = New System.Drawing.Size(125, 50)
        Me.searchButtonPicture.TabIndex = 10
        Me.searchButtonPicture.TabStop = False
        '
        'clearButtonPicture
        '
        Me.clearButtonPicture.Location = New System.Drawing.Point(377, 0)
        Me.clearButtonPicture.Name = "clearButtonPicture"
        Me.clearButtonPicture.Size = New System.Drawing.Size(125, 50)
        Me.clearButtonPicture.TabIndex = 9
        Me.clearButtonPicture.TabStop = False
        '
        'saveButtonPicture
        '
        Me.saveButtonPicture.Location = New System.Drawing.Point(0, 0)
        Me.saveButtonPicture.Name = "saveButtonPicture"
        Me.saveButtonPicture.Size = New System.Drawing.Size(125, 50)
        Me.saveButtonPicture.TabIndex = 6
        Me.saveButtonPicture.TabStop = False
        '
        'closeButtonPicture
        '
        Me.closeButtonPicture.Controls.Add(Me.CloseBadgeLabel)
        Me.closeButtonPicture.Location = New System.Drawing.Point(252, 0)
        Me.closeButtonPicture.Name = "closeButtonPicture"
        Me.closeButtonPicture.Size = New System.Drawing.Size(125, 50)
        Me.closeButtonPicture.TabIndex = 8
        Me.closeButtonPicture.TabStop = False
        '
        'mapPanel4
        '
        Me.mapPanel4.Location = New System.Drawing.Point(6, 198)
        Me.mapPanel4.Name = "mapPanel4"
        Me.mapPanel4.Size = New System.Drawing.Size(368, 304)
        Me.mapPanel4.TabIndex = 2
        '
        'contentPanel5
        '
        Me.contentPanel5.Location = New System.Drawing.Point(1121, 1373)
        Me.contentPanel5.Name = "contentPanel5"
        Me.contentPanel5.Size = New System.Drawing.Size(103, 53)
        Me.contentPanel5.TabIndex = 13
        '
        'dgv주문량
        '
        Me.dgv주문량.AllowUserToAddRows = False
        Me.dgv주문량.Location = New System.Drawing.Point(3, 3)
        Me.dgv주문량.Name = "dgv주문량"
        Me.dgv주문량.Size = New System.Drawing.Size(480, 160)
        Me.dgv주문량.TabIndex = 0
        '
        'dgv주문요약
        '
        Me.dgv주문요약.Location = New System.Drawing.Point(486, 3)
        Me.dgv주문요약.Name = "dgv주문요약"
        Me.dgv주문요약.Size = New System.Drawing.Size(480, 160)
        Me.dgv주문요약.TabIndex = 1
        '
        'soundPanel
        '
        Me.soundPanel.Location = New System.Drawing.Point(3, 59)
        Me.soundPanel.Name = "soundPanel"
        Me.soundPanel.Size = New System.Drawing.Size(103, 53)
        Me.soundPanel.TabIndex = 7
        '
        'sidePanel
        '
        Me.sidePanel.Location = New System.Drawing.Point(200, 100)
        Me.sidePanel.Name = "sidePanel"
        Me.sidePanel.Size = New System.Drawing.Size(103, 53)
        Me.sidePanel.TabIndex = 4
        Me.sidePanel.Visible = False
        '
        'contentPanel2
        '
        Me.contentPanel2.Location = New System.Drawing.Point(109, 59)
        Me.contentPanel2.Name = "contentPanel2"
        Me.contentPanel2.Size = New System.Drawing.Size(103, 53)
        Me.contentPanel2.TabIndex = 8
        '
        'toolPanel2
        '
        Me.toolPanel2.Location = New System.Drawing.Point(215, 59)
        Me.toolPanel2.Name = "toolPanel2"
        Me.toolPanel2.Size = New System.Drawing.Size(103, 53)
        Me.toolPanel2.TabIndex = 9
        '
        'statusPanel
        '
        Me.statusPanel.Location = New System.Drawing.Point(321, 59)
        Me.statusPanel.Name = "statusPanel"
        Me.statusPanel.Size = New System.Drawing.Size(103, 53)
        Me.statusPanel.TabIndex = 10
        '
        'buttonPanel2
        '
        Me.buttonPanel2.Controls.Add(Me.logoBox)
        Me.buttonPanel2.Controls.Add(Me.mapBox)
        Me.buttonPanel2.Controls.Add(Me.productBox)
        Me.buttonPanel2.Controls.Add(Me.cartBox)
        Me.buttonPanel2.Controls.Add(Me.checkoutBox)
        Me.buttonPanel2.Controls.Add(Me.printBox)
        Me.buttonPanel2.Controls.Add(Me.searchBox)
        Me.buttonPanel2.Controls.Add(Me.confirmBox)
        Me.buttonPanel2.Controls.Add(Me.zoomBox)
        Me.buttonPanel2.Controls.Add(Me.scanBox)
        Me.buttonPanel2.Controls.Add(Me.refreshBox)
        Me.buttonPanel2.Controls.Add(Me.helpBox)
        Me.buttonPanel2.Controls.Add(Me.saveBox)
        Me.buttonPanel2.Controls.Add(Me.prevBox)
        Me.buttonPanel2.Controls.Add(Me.nextBox)
        Me.buttonPanel2.Controls.Add(Me.backBox)
        Me.buttonPanel2.Controls.Add(Me.exitBox)
        Me.buttonPanel2.Controls.Add(Me.printPreviewBox)
        Me.buttonPanel2.Controls.Add(Me.totalBox)
        Me.buttonPanel2.Controls.Add(Me.discountBox)
        Me.buttonPanel2.Controls.Add(Me.taxBox)
        Me.buttonPanel2.Controls.Add(Me.subtotalBox)
        Me.buttonPanel2.Controls.Add(Me.paymentBox)
        Me.buttonPanel2.Controls.Add(Me.receiptBox)
        Me.buttonPanel2.Controls.Add(Me.customerBox)
        Me.buttonPanel2.Controls.Add(Me.itemBox)
        Me.buttonPanel2.Controls.Add(Me.quantityBox)
        Me.buttonPanel2.Controls.Add(Me.priceBox)
        Me.buttonPanel2.Controls.Add(Me.memberBox)
        Me.buttonPanel2.Controls.Add(Me.historyBox)
        Me.buttonPanel2.Location = New System.Drawing.Point(427, 59)
        Me.buttonPanel2.Name = "buttonPanel2"
        Me.buttonPanel2.Size = New System.Drawing.Size(507, 175)
        Me.buttonPanel2.TabIndex = 11
        '
        'logoBox
        '
        Me.logoBox.Location = New System.Drawing.Point(3, 3)
        Me.logoBox.Name = "logoBox"
        Me.logoBox.Size = New System.Drawing.Size(60, 40)
        Me.logoBox.TabIndex = 0
        Me.logoBox.TabStop = False
        '
        'mapBox
        '
        Me.mapBox.Location = New System.Drawing.Point(66, 3)
        Me.mapBox.Name = "mapBox"
        Me.mapBox.Size = New System.Drawing.Size(60, 40)
        Me.mapBox.TabIndex = 1
        Me.mapBox.TabStop = False
        '
        'productBox
        '
        Me.productBox.Location = New System.Drawing.Point(129, 3)
        Me.productBox.Name = "productBox"
        Me.productBox.Size = New System.Drawing.Size(60, 40)
        Me.productBox.TabIndex = 2
        Me.productBox.TabStop = False
        '
        'cartBox
        '
        Me.cartBox.Location = New System.Drawing.Point(192, 3)
        Me.cartBox.Name = "cartBox"
        Me.cartBox.Size = New System.Drawing.Size(60, 40)
        Me.cartBox.TabIndex = 3
        Me.cartBox.TabStop = False
        '
        'checkoutBox
        '
        Me.checkoutBox.Location = New System.Drawing.Point(255, 3)
        Me.checkoutBox.Name = "checkoutBox"
        Me.checkoutBox.Size = New System.Drawing.Size(60, 40)
        Me.checkoutBox.TabIndex = 4
        Me.checkoutBox.TabStop = False
        '
        'printBox
        '
        Me.printBox.Location = New System.Drawing.Point(318, 3)
        Me.printBox.Name = "printBox"
        Me.printBox.Size = New System.Drawing.Size(60, 40)
        Me.printBox.TabIndex = 5
        Me.printBox.TabStop = False
        '
        'searchBox
        '
        Me.searchBox.Location = New System.Drawing.Point(381, 3)
        Me.searchBox.Name = "searchBox"
        Me.searchBox.Size = New System.Drawing.Size(60, 40)
        Me.searchBox.TabIndex = 6
        Me.searchBox.TabStop = False
        '
        'confirmBox
        '
        Me.confirmBox.Location = New System.Drawing.Point(444, 3)
        Me.confirmBox.Name = "confirmBox"
        Me.confirmBox.Size = New System.Drawing.Size(60, 40)
        Me.confirmBox.TabIndex = 7
        Me.confirmBox.TabStop = False
        '
        'zoomBox
        '
        Me.zoomBox.Location = New System.Drawing.Point(3, 46)
        Me.zoomBox.Name = "zoomBox"
        Me.zoomBox.Size = New System.Drawing.Size(60, 40)
        Me.zoomBox.TabIndex = 8
        Me.zoomBox.TabStop = False
        '
        'scanBox
        '
        Me.scanBox.Location = New System.Drawing.Point(66, 46)
        Me.scanBox.Name = "scanBox"
        Me.scanBox.Size = New System.Drawing.Size(60, 40)
        Me.scanBox.TabIndex = 9
        Me.scanBox.TabStop = False
        '
        'refreshBox
        '
        Me.refreshBox.Location = New System.Drawing.Point(129, 46)
        Me.refreshBox.Name = "refreshBox"
        Me.refreshBox.Size = New System.Drawing.Size(60, 40)
        Me.refreshBox.TabIndex = 10
        Me.refreshBox.TabStop = False
        '
        'helpBox
        '
        Me.helpBox.Location = New System.Drawing.Point(192, 46)
        Me.helpBox.Name = "helpBox"
        Me.helpBox.Size = New System.Drawing.Size(60, 40)
        Me.helpBox.TabIndex = 11
        Me.helpBox.TabStop = False
        '
        'saveBox
        '
        Me.saveBox.Location = New System.Drawing.Point(255, 46)
        Me.saveBox.Name = "saveBox"
        Me.saveBox.Size = New System.Drawing.Size(60, 40)
        Me.saveBox.TabIndex = 12
        Me.saveBox.TabStop = False
        '
        'prevBox
        '
        Me.prevBox.Location = New System.Drawing.Point(318, 46)
        Me.prevBox.Name = "prevBox"
        Me.prevBox.Size = New System.Drawing.Size(60, 40)
        Me.prevBox.TabIndex = 13
        Me.prevBox.TabStop = False
        '
        'nextBox
        '
        Me.nextBox.Location = New System.Drawing.Point(381, 46)
        Me.nextBox.Name = "nextBox"
        Me.nextBox.Size = New System.Drawing.Size(60, 40)
        Me.nextBox.TabIndex = 14
        Me.nextBox.TabStop = False
        '
        'backBox
        '
        Me.backBox.Location = New System.Drawing.Point(444, 46)
        Me.backBox.Name = "backBox"
        Me.backBox.Size = New System.Drawing.Size(60, 40)
        Me.backBox.TabIndex = 15
        Me.backBox.TabStop = False
        '
        'exitBox
        '
        Me.exitBox.Location = New System.Drawing.Point(3, 89)
        Me.exitBox.Name = "exitBox"
        Me.exitBox.Size = New System.Drawing.Size(60, 40)
        Me.exitBox.TabIndex = 16
        Me.exitBox.TabStop = False
        '
        'printPreviewBox
        '
        Me.printPreviewBox.Location = New System.Drawing.Point(66, 89)
        Me.printPreviewBox.Name = "printPreviewBox"
        Me.printPreviewBox.Size = New System.Drawing.Size(60, 40)
        Me.printPreviewBox.TabIndex = 17
        Me.printPreviewBox.TabStop = False
        '
        'totalBox
        '
        Me.totalBox.Location = New System.Drawing.Point(129, 89)
        Me.totalBox.Name = "totalBox"
        Me.totalBox.Size = New System.Drawing.Size(60, 40)
        Me.totalBox.TabIndex = 18
        Me.totalBox.TabStop = False
        '
        'discountBox
        '
        Me.discountBox.Location = New System.Drawing.Point(192, 89)
        Me.discountBox.Name = "discountBox"
        Me.discountBox.Size = New System.Drawing.Size(60, 40)
        Me.discountBox.TabIndex = 19
        Me.discountBox.TabStop = False
        '
        'taxBox
        '
        Me.taxBox.Location = New System.Drawing.Point(255, 89)
        Me.taxBox.Name = "taxBox"
        Me.taxBox.Size = New System.Drawing.Size(60, 40)
        Me.taxBox.TabIndex = 20
        Me.taxBox.TabStop = False
        '
        'subtotalBox
        '
        Me.subtotalBox.Location = New System.Drawing.Point(318, 89)
        Me.subtotalBox.Name = "subtotalBox"
        Me.subtotalBox.Size = New System.Drawing.Size(60, 40)
        Me.subtotalBox.TabIndex = 21
        Me.subtotalBox.TabStop = False
        '
        'paymentBox
        '
        Me.paymentBox.Location = New System.Drawing.Point(381, 89)
        Me.paymentBox.Name = "paymentBox"
        Me.paymentBox.Size = New System.Drawing.Size(60, 40)
        Me.paymentBox.TabIndex = 22
        Me.paymentBox.TabStop = False
        '
        'receiptBox
        '
        Me.receiptBox.Location = New System.Drawing.Point(444, 89)
        Me.receiptBox.Name = "receiptBox"
        Me.receiptBox.Size = New System.Drawing.Size(60, 40)
        Me.receiptBox.TabIndex = 23
        Me.receiptBox.TabStop = False
        '
        'customerBox
        '
        Me.customerBox.Location = New System.Drawing.Point(3, 132)
        Me.customerBox.Name = "customerBox"
        Me.customerBox.Size = New System.Drawing.Size(60, 40)
        Me.customerBox.TabIndex = 24
        Me.customerBox.TabStop = False
        '
        'itemBox
        '
        Me.itemBox.Location = New System.Drawing.Point(66, 132)
        Me.itemBox.Name = "itemBox"
        Me.itemBox.Size = New System.Drawing.Size(60, 40)
        Me.itemBox.TabIndex = 25
        Me.itemBox.TabStop = False
        '
        'quantityBox
        '
        Me.quantityBox.Location = New System.Drawing.Point(129, 132)
        Me.quantityBox.Name = "quantityBox"
        Me.quantityBox.Size = New System.Drawing.Size(60, 40)
        Me.quantityBox.TabIndex = 26
        Me.quantityBox.TabStop = False
        '
        'priceBox
        '
        Me.priceBox.Location = New System.Drawing.Point(192, 132)
        Me.priceBox.Name = "priceBox"
        Me.priceBox.Size = New System.Drawing.Size(60, 40)
        Me.priceBox.TabIndex = 27
        Me.priceBox.TabStop = False
        '
        'memberBox
        '
        Me.memberBox.Location = New System.Drawing.Point(255, 132)
        Me.memberBox.Name = "memberBox"
        Me.memberBox.Size = New System.Drawing.Size(60, 40)
        Me.memberBox.TabIndex = 28
        Me.memberBox.TabStop = False
        '
        'historyBox
        '
        Me.historyBox.Location = New System.Drawing.Point(318, 132)
        Me.historyBox.Name = "historyBox"
        Me.historyBox.Size = New System.Drawing.Size(60, 40)
        Me.historyBox.TabIndex = 29
        Me.historyBox.TabStop = False
        '
        'ProductImage01
        '
        Me.ProductImage01.Location = New System.Drawing.Point(3, 3)
        Me.ProductImage01.Name = "ProductImage01"
        Me.ProductImage01.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage01.TabIndex = 0
        Me.ProductImage01.TabStop = False
        '
        'ProductImage02
        '
        Me.ProductImage02.Location = New System.Drawing.Point(66, 3)
        Me.ProductImage02.Name = "ProductImage02"
        Me.ProductImage02.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage02.TabIndex = 1
        Me.ProductImage02.TabStop = False
        '
        'ProductImage03
        '
        Me.ProductImage03.Location = New System.Drawing.Point(129, 3)
        Me.ProductImage03.Name = "ProductImage03"
        Me.ProductImage03.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage03.TabIndex = 2
        Me.ProductImage03.TabStop = False
        '
        'ProductImage04
        '
        Me.ProductImage04.Location = New System.Drawing.Point(192, 3)
        Me.ProductImage04.Name = "ProductImage04"
        Me.ProductImage04.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage04.TabIndex = 3
        Me.ProductImage04.TabStop = False
        '
        'ProductImage05
        '
        Me.ProductImage05.Location = New System.Drawing.Point(255, 3)
        Me.ProductImage05.Name = "ProductImage05"
        Me.ProductImage05.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage05.TabIndex = 4
        Me.ProductImage05.TabStop = False
        '
        'ProductImage06
        '
        Me.ProductImage06.Location = New System.Drawing.Point(318, 3)
        Me.ProductImage06.Name = "ProductImage06"
        Me.ProductImage06.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage06.TabIndex = 5
        Me.ProductImage06.TabStop = False
        '
        'ProductImage07
        '
        Me.ProductImage07.Location = New System.Drawing.Point(381, 3)
        Me.ProductImage07.Name = "ProductImage07"
        Me.ProductImage07.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage07.TabIndex = 6
        Me.ProductImage07.TabStop = False
        '
        'ProductImage08
        '
        Me.ProductImage08.Location = New System.Drawing.Point(444, 3)
        Me.ProductImage08.Name = "ProductImage08"
        Me.ProductImage08.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage08.TabIndex = 7
        Me.ProductImage08.TabStop = False
        '
        'ProductImage09
        '
        Me.ProductImage09.Location = New System.Drawing.Point(3, 46)
        Me.ProductImage09.Name = "ProductImage09"
        Me.ProductImage09.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage09.TabIndex = 8
        Me.ProductImage09.TabStop = False
        '
        'ProductImage10
        '
        Me.ProductImage10.Location = New System.Drawing.Point(66, 46)
        Me.ProductImage10.Name = "ProductImage10"
        Me.ProductImage10.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage10.TabIndex = 9
        Me.ProductImage10.TabStop = False
        '
        'ProductImage11
        '
        Me.ProductImage11.Location = New System.Drawing.Point(129, 46)
        Me.ProductImage11.Name = "ProductImage11"
        Me.ProductImage11.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage11.TabIndex = 10
        Me.ProductImage11.TabStop = False
        '
        'ProductImage12
        '
        Me.ProductImage12.Location = New System.Drawing.Point(192, 46)
        Me.ProductImage12.Name = "ProductImage12"
        Me.ProductImage12.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage12.TabIndex = 11
        Me.ProductImage12.TabStop = False
        '
        'ProductImage13
        '
        Me.ProductImage13.Location = New System.Drawing.Point(255, 46)
        Me.ProductImage13.Name = "ProductImage13"
        Me.ProductImage13.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage13.TabIndex = 12
        Me.ProductImage13.TabStop = False
        '
        'ProductImage14
        '
        Me.ProductImage14.Location = New System.Drawing.Point(318, 46)
        Me.ProductImage14.Name = "ProductImage14"
        Me.ProductImage14.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage14.TabIndex = 13
        Me.ProductImage14.TabStop = False
        '
        'ProductImage15
        '
        Me.ProductImage15.Location = New System.Drawing.Point(381, 46)
        Me.ProductImage15.Name = "ProductImage15"
        Me.ProductImage15.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage15.TabIndex = 14
        Me.ProductImage15.TabStop = False
        '
        'ImagePanel
        '
        Me.ImagePanel.Controls.Add(Me.ProductImage01)
        Me.ImagePanel.Controls.Add(Me.ProductImage02)
        Me.ImagePanel.Controls.Add(Me.ProductImage03)
        Me.ImagePanel.Controls.Add(Me.ProductImage04)
        Me.ImagePanel.Controls.Add(Me.ProductImage05)
        Me.ImagePanel.Controls.Add(Me.ProductImage06)
        Me.ImagePanel.Controls.Add(Me.ProductImage07)
        Me.ImagePanel.Controls.Add(Me.ProductImage08)
        Me.ImagePanel.Controls.Add(Me.ProductImage09)
        Me.ImagePanel.Controls.Add(Me.ProductImage10)
        Me.ImagePanel.Controls.Add(Me.ProductImage11)
        Me.ImagePanel.Controls.Add(Me.ProductImage12)
        Me.ImagePanel.Controls.Add(Me.ProductImage13)
        Me.ImagePanel.Controls.Add(Me.ProductImage14)
        Me.ImagePanel.Controls.Add(Me.ProductImage15)
        Me.ImagePanel.Controls.Add(Me.ProductImage17)
        Me.ImagePanel.Controls.Add(Me.ProductImage18)
        Me.ImagePanel.Controls.Add(Me.ProductImage19)
        Me.ImagePanel.Controls.Add(Me.ProductImage20)
        Me.ImagePanel.Controls.Add(Me.ProductImage21)
        Me.ImagePanel.Controls.Add(Me.ProductImage22)
        Me.ImagePanel.Controls.Add(Me.ProductImage23)
        Me.ImagePanel.Controls.Add(Me.ProductImage24)
        Me.ImagePanel.Controls.Add(Me.ProductImage25)
        Me.ImagePanel.Controls.Add(Me.Pic_상품군)
        Me.ImagePanel.Location = New System.Drawing.Point(518, 3)
        Me.ImagePanel.Name = "ImagePanel"
        Me.ImagePanel.Size = New System.Drawing.Size(507, 175)
        Me.ImagePanel.TabIndex = 5
        '
        'ProductImage17
        '
        Me.ProductImage17.Location = New System.Drawing.Point(444, 46)
        Me.ProductImage17.Name = "ProductImage17"
        Me.ProductImage17.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage17.TabIndex = 15
        Me.ProductImage17.TabStop = False
        '
        'ProductImage18
        '
        Me.ProductImage18.Location = New System.Drawing.Point(3, 89)
        Me.ProductImage18.Name = "ProductImage18"
        Me.ProductImage18.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage18.TabIndex = 16
        Me.ProductImage18.TabStop = False
        '
        'ProductImage19
        '
        Me.ProductImage19.Location = New System.Drawing.Point(66, 89)
        Me.ProductImage19.Name = "ProductImage19"
        Me.ProductImage19.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage19.TabIndex = 17
        Me.ProductImage19.TabStop = False
        '
        'ProductImage20
        '
        Me.ProductImage20.Location = New System.Drawing.Point(129, 89)
        Me.ProductImage20.Name = "ProductImage20"
        Me.ProductImage20.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage20.TabIndex = 18
        Me.ProductImage20.TabStop = False
        '
        'ProductImage21
        '
        Me.ProductImage21.Location = New System.Drawing.Point(192, 89)
        Me.ProductImage21.Name = "ProductImage21"
        Me.ProductImage21.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage21.TabIndex = 19
        Me.ProductImage21.TabStop = False
        '
        'ProductImage22
        '
        Me.ProductImage22.Location = New System.Drawing.Point(255, 89)
        Me.ProductImage22.Name = "ProductImage22"
        Me.ProductImage22.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage22.TabIndex = 20
        Me.ProductImage22.TabStop = False
        '
        'ProductImage23
        '
        Me.ProductImage23.Location = New System.Drawing.Point(318, 89)
        Me.ProductImage23.Name = "ProductImage23"
        Me.ProductImage23.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage23.TabIndex = 21
        Me.ProductImage23.TabStop = False
        '
        'ProductImage24
        '
        Me.ProductImage24.Location = New System.Drawing.Point(381, 89)
        Me.ProductImage24.Name = "ProductImage24"
        Me.ProductImage24.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage24.TabIndex = 22
        Me.ProductImage24.TabStop = False
        '
        'ProductImage25
        '
        Me.ProductImage25.Location = New System.Drawing.Point(444, 89)
        Me.ProductImage25.Name = "ProductImage25"
        Me.ProductImage25.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage25.TabIndex = 23
        Me.ProductImage25.TabStop = False
        '
        'Pic_상품군
        '
        Me.Pic_상품군.Location = New System.Drawing.Point(3, 132)
        Me.Pic_상품군.Name = "Pic_상품군"
        Me.Pic_상품군.Size = New System.Drawing.Size(60, 40)
        Me.Pic_상품군.TabIndex = 24
        Me.Pic_상품군.TabStop = False
        '
        'ConsonantQMoButton
        '
        Me.ConsonantQMoButton.Location = New System.Drawing.Point(3, 3)
        Me.ConsonantQMoButton.Name = "ConsonantQMoButton"
        Me.ConsonantQMoButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantQMoButton.TabIndex = 0
        Me.ConsonantQMoButton.TabStop = False
        '
        'ConsonantAMoButton
        '
        Me.ConsonantAMoButton.Location = New System.Drawing.Point(66, 3)
        Me.ConsonantAMoButton.Name = "ConsonantAMoButton"
        Me.ConsonantAMoButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantAMoButton.TabIndex = 1
        Me.ConsonantAMoButton.TabStop = False
        '
        'ConsonantDaMoButton
        '
        Me.ConsonantDaMoButton.Location = New System.Drawing.Point(129, 3)
        Me.ConsonantDaMoButton.Name = "ConsonantDaMoButton"
        Me.ConsonantDaMoButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantDaMoButton.TabIndex = 2
        Me.ConsonantDaMoButton.TabStop = False
        '
        'ConsonantGaMoButton
        '
        Me.ConsonantGaMoButton.Location = New System.Drawing.Point(192, 3)
        Me.ConsonantGaMoButton.Name = "ConsonantGaMoButton"
        Me.ConsonantGaMoButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantGaMoButton.TabIndex = 3
        Me.ConsonantGaMoButton.TabStop = False
        '
        'ConsonantSearchPanel
        '
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantQMoButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantAMoButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantDaMoButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantGaMoButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantHaButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantBButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantSaButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantKaButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantRaButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantTaButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantMaButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantJaButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantNaButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantPaButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantBaButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantChaButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantQButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.ConsonantAButton)
        Me.ConsonantSearchPanel.Controls.Add(Me.slipPictureBox)
        Me.ConsonantSearchPanel.Controls.Add(Me.MapPictureBox3)
        Me.ConsonantSearchPanel.Location = New System.Drawing.Point(1, -1)
        Me.ConsonantSearchPanel.Name = "ConsonantSearchPanel"
        Me.ConsonantSearchPanel.Size = New System.Drawing.Size(507, 132)
        Me.ConsonantSearchPanel.TabIndex = 2
        '
        'ConsonantHaButton
        '
        Me.ConsonantHaButton.Location = New System.Drawing.Point(255, 3)
        Me.ConsonantHaButton.Name = "BTN하_중성"
        Me.ConsonantHaButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantHaButton.TabIndex = 4
        Me.ConsonantHaButton.TabStop = False
        '
        'ConsonantBButton
        '
        Me.ConsonantBButton.Location = New System.Drawing.Point(318, 3)
        Me.ConsonantBButton.Name = "ConsonantBButton"
        Me.ConsonantBButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantBButton.TabIndex = 5
        Me.ConsonantBButton.TabStop = False
        '
        'ConsonantSaButton
        '
        Me.ConsonantSaButton.Location = New System.Drawing.Point(381, 3)
        Me.ConsonantSaButton.Name = "BTN사_중성"
        Me.ConsonantSaButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantSaButton.TabIndex = 6
        Me.ConsonantSaButton.TabStop = False
        '
        'ConsonantKaButton
        '
        Me.ConsonantKaButton.Location = New System.Drawing.Point(444, 3)
        Me.ConsonantKaButton.Name = "BTN카_중성"
        Me.ConsonantKaButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantKaButton.TabIndex = 7
        Me.ConsonantKaButton.TabStop = False
        '
        'ConsonantRaButton
        '
        Me.ConsonantRaButton.Location = New System.Drawing.Point(3, 46)
        Me.ConsonantRaButton.Name = "BTN라_중성"
        Me.ConsonantRaButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantRaButton.TabIndex = 8
        Me.ConsonantRaButton.TabStop = False
        '
        'ConsonantTaButton
        '
        Me.ConsonantTaButton.Location = New System.Drawing.Point(66, 46)
        Me.ConsonantTaButton.Name = "BTN타_중성"
        Me.ConsonantTaButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantTaButton.TabIndex = 9
        Me.ConsonantTaButton.TabStop = False
        '
        'ConsonantMaButton
        '
        Me.ConsonantMaButton.Location = New System.Drawing.Point(129, 46)
        Me.ConsonantMaButton.Name = "BTN마_중성"
        Me.ConsonantMaButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantMaButton.TabIndex = 10
        Me.ConsonantMaButton.TabStop = False
        '
        'ConsonantJaButton
        '
        Me.ConsonantJaButton.Location = New System.Drawing.Point(192, 46)
        Me.ConsonantJaButton.Name = "BTN자_중성"
        Me.ConsonantJaButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantJaButton.TabIndex = 11
        Me.ConsonantJaButton.TabStop = False
        '
        'ConsonantNaButton
        '
        Me.ConsonantNaButton.Location = New System.Drawing.Point(255, 46)
        Me.ConsonantNaButton.Name = "BTN나_중성"
        Me.ConsonantNaButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantNaButton.TabIndex = 12
        Me.ConsonantNaButton.TabStop = False
        '
        'ConsonantPaButton
        '
        Me.ConsonantPaButton.Location = New System.Drawing.Point(318, 46)
        Me.ConsonantPaButton.Name = "BTN파_중성"
        Me.ConsonantPaButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantPaButton.TabIndex = 13
        Me.ConsonantPaButton.TabStop = False
        '
        'ConsonantBaButton
        '
        Me.ConsonantBaButton.Location = New System.Drawing.Point(381, 46)
        Me.ConsonantBaButton.Name = "BTN바_중성"
        Me.ConsonantBaButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantBaButton.TabIndex = 14
        Me.ConsonantBaButton.TabStop = False
        '
        'ConsonantChaButton
        '
        Me.ConsonantChaButton.Location = New System.Drawing.Point(444, 46)
        Me.ConsonantChaButton.Name = "BTN차_중성"
        Me.ConsonantChaButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantChaButton.TabIndex = 15
        Me.ConsonantChaButton.TabStop = False
        '
        'ConsonantQButton
        '
        Me.ConsonantQButton.Location = New System.Drawing.Point(3, 89)
        Me.ConsonantQButton.Name = "ConsonantQButton"
        Me.ConsonantQButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantQButton.TabIndex = 16
        Me.ConsonantQButton.TabStop = False
        '
        'ConsonantAButton
        '
        Me.ConsonantAButton.Location = New System.Drawing.Point(66, 89)
        Me.ConsonantAButton.Name = "BTN아_중성"
        Me.ConsonantAButton.Size = New System.Drawing.Size(60, 40)
        Me.ConsonantAButton.TabIndex = 17
        Me.ConsonantAButton.TabStop = False
        '
        'lb_lv2_Name
        '
        Me.lb_lv2_Name.Location = New System.Drawing.Point(3, 3)
        Me.lb_lv2_Name.Name = "lb_lv2_Name"
        Me.lb_lv2_Name.Size = New System.Drawing.Size(100, 20)
        Me.lb_lv2_Name.TabIndex = 0
        Me.lb_lv2_Name.Text = "lb_lv2_Name"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 335)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Label1"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(480, 160)
        Me.DataGridView1.TabIndex = 2
        '
        'SummaryGrid
        '
        Me.SummaryGrid.Location = New System.Drawing.Point(489, 3)
        Me.SummaryGrid.AllowUserToAddRows = False
        Me.SummaryGrid.Name = "SummaryGrid"
        Me.SummaryGrid.Size = New System.Drawing.Size(480, 160)
        Me.SummaryGrid.TabIndex = 3
        '
        'MaskedTextBox_TEMP
        '
        Me.MaskedTextBox_TEMP.Location = New System.Drawing.Point(3, 166)
        Me.MaskedTextBox_TEMP.Name = "MaskedTextBox_TEMP"
        Me.MaskedTextBox_TEMP.Size = New System.Drawing.Size(120, 21)
        Me.MaskedTextBox_TEMP.TabIndex = 4
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(126, 166)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(120, 21)
        Me.MaskedTextBox1.TabIndex = 5
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(249, 166)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(90, 30)
        Me.Button14.TabIndex = 6
        Me.Button14.Text = "Button14"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lb_lv2_Name)
        Me.TabPage1.Controls.Add(Me.MaskedTextBox_TEMP)
        Me.TabPage1.Controls.Add(Me.MaskedTextBox1)
        Me.TabPage1.Controls.Add(Me.Button14)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label159)
        Me.TabPage1.Controls.Add(Me.TaxLabel)
        Me.TabPage1.Controls.Add(Me.lb_MainMsg)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.lb_proc)
        Me.TabPage1.Controls.Add(Me.Label391)
        Me.TabPage1.Controls.Add(Me.Label130)
        Me.TabPage1.Controls.Add(Me.RadioButton6)
        Me.TabPage1.Controls.Add(Me.RadioButton7)
        Me.TabPage1.Controls.Add(Me.RadioButton8)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button_Lord_Clear)
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1237, 515)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(109, 335)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Label2"
        '
        'P_DataGridView1
        '
        Me.P_DataGridView1.AllowUserToAddRows = False
        Me.P_DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.P_DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn35, Me.CallColumn1, Me.CallColumn2, Me.CallColumn3, Me.CallColumn4, Me.CallColumn5, Me.CallColumn6})
        Me.P_DataGridView1.Location = New System.Drawing.Point(445, 166)
        Me.P_DataGridView1.Name = "P_DataGridView1"
        Me.P_DataGridView1.Size = New System.Drawing.Size(480, 160)
        Me.P_DataGridView1.TabIndex = 8
        '
        'CallColumn1
        '
        Me.CallColumn1.DataPropertyName = "전화번호"
        Me.CallColumn1.HeaderText = "CallColumn1"
        Me.CallColumn1.Name = "CallColumn1"
        '
        'CallColumn2
        '
        Me.CallColumn2.DataPropertyName = "고객키"
        Me.CallColumn2.HeaderText = "CallColumn2"
        Me.CallColumn2.Name = "CallColumn2"
        '
        'CallColumn3
        '
        Me.CallColumn3.DataPropertyName = "가상_전화번호"
        Me.CallColumn3.HeaderText = "CallColumn3"
        Me.CallColumn3.Name = "CallColumn3"
        '
        'CallColumn4
        '
        Me.CallColumn4.DataPropertyName = "순번"
        Me.CallColumn4.HeaderText = "CallColumn4"
        Me.CallColumn4.Name = "CallColumn4"
        '
        'CallColumn5
        '
        Me.CallColumn5.HeaderText = "CallColumn5"
        Me.CallColumn5.Name = "CallColumn5"
        '
        'CallColumn6
        '
        Me.CallColumn6.HeaderText = "CallColumn6"
        Me.CallColumn6.Name = "CallColumn6"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(928, 166)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 20)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Label15"
        '
        'Label159
        '
        Me.Label159.Location = New System.Drawing.Point(1031, 166)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(100, 20)
        Me.Label159.TabIndex = 10
        Me.Label159.Text = "Label159"
        '
        'TaxLabel
        '
        Me.TaxLabel.Location = New System.Drawing.Point(1134, 166)
        Me.TaxLabel.Name = "TaxLabel"
        Me.TaxLabel.Size = New System.Drawing.Size(100, 20)
        Me.TaxLabel.TabIndex = 11
        Me.TaxLabel.Text = "TaxLabel"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 60000
        '
        'lb_MainMsg
        '
        Me.lb_MainMsg.Location = New System.Drawing.Point(3, 329)
        Me.lb_MainMsg.Name = "lb_MainMsg"
        Me.lb_MainMsg.Size = New System.Drawing.Size(100, 20)
        Me.lb_MainMsg.TabIndex = 12
        Me.lb_MainMsg.Text = "lb_MainMsg"
        '
        '가리기ToolStripMenuItem
        '
        Me.가리기ToolStripMenuItem.Name = "가리기ToolStripMenuItem"
        Me.가리기ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.가리기ToolStripMenuItem.Text = "가리기ToolStripMenuItem"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSave, Me.스피드고다운ToolStripMenuItem, Me.설정저장ToolStripMenuItem1, Me.포스직원주문작성ToolStripMenuItem, Me.fileMenuItem, Me.exitMenuItem, Me.saveMenuItem, Me.printMenuItem2, Me.가리기ToolStripMenuItem, Me.MenuItemOne, Me.주문식별코드등록ToolStripMenuItem, Me.secondMenuItem, Me.ToolStripMenuItem1, Me.변경ToolStripMenuItem, Me.대기발생ToolStripMenuItem, Me.menuItem1, Me.menuItem2, Me.ShopMenuItem, Me.printMenuItem, Me.FifthMenuItem, Me.FirstMenuItem, Me.FourthMenuItem, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.PrintMenuItem3, Me.StaffMenuItem, Me.ThirdMenuItem, Me.주문정보리스트ToolStripMenuItem, Me.주문정보입력ToolStripMenuItem, Me.Mnu_NoOpen, Me.Mnu_Payment5, Me.Mnu_Payment6, Me.Mnu_Payment7})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 708)
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(106, 329)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(100, 20)
        Me.Label32.TabIndex = 13
        Me.Label32.Text = "Label32"
        '
        'lb_proc
        '
        Me.lb_proc.Location = New System.Drawing.Point(209, 329)
        Me.lb_proc.Name = "lb_proc"
        Me.lb_proc.Size = New System.Drawing.Size(100, 20)
        Me.lb_proc.TabIndex = 14
        Me.lb_proc.Text = "lb_proc"
        '
        'Label391
        '
        Me.Label391.Location = New System.Drawing.Point(312, 329)
        Me.Label391.Name = "Label391"
        Me.Label391.Size = New System.Drawing.Size(100, 20)
        Me.Label391.TabIndex = 15
        Me.Label391.Text = "Label391"
        '
        'Label130
        '
        Me.Label130.Location = New System.Drawing.Point(415, 329)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(100, 20)
        Me.Label130.TabIndex = 16
        Me.Label130.Text = "Label130"
        '
        'Timer_keyin
        '
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(518, 329)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(110, 20)
        Me.RadioButton6.TabIndex = 17
        Me.RadioButton6.Text = "RadioButton6"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(631, 329)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(110, 20)
        Me.RadioButton7.TabIndex = 18
        Me.RadioButton7.Text = "RadioButton7"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.Location = New System.Drawing.Point(744, 329)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(110, 20)
        Me.RadioButton8.TabIndex = 19
        Me.RadioButton8.Text = "RadioButton8"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'Timer_keyin_Scan
        '
        '
        'DataGridView3
        '
        Me.DataGridView3.Location = New System.Drawing.Point(489, 169)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(480, 160)
        Me.DataGridView3.TabIndex = 20
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(486, 352)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(90, 30)
        Me.Button6.TabIndex = 21
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button_Lord_Clear
        '
        Me.Button_Lord_Clear.Location = New System.Drawing.Point(579, 352)
        Me.Button_Lord_Clear.Name = "Button_Lord_Clear"
        Me.Button_Lord_Clear.Size = New System.Drawing.Size(90, 30)
        Me.Button_Lord_Clear.TabIndex = 22
        Me.Button_Lord_Clear.Text = "Button_Lord_Clear"
        Me.Button_Lord_Clear.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGridView1)
        Me.TabPage2.Controls.Add(Me.P_DataGridView1)
        Me.TabPage2.Controls.Add(Me.SummaryGrid)
        Me.TabPage2.Controls.Add(Me.GetSummaryGrid)
        Me.TabPage2.Controls.Add(Me.DataGridView3)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1237, 515)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cmb배달가능지역_지정요금제_BK
        '
        Me.cmb배달가능지역_지정요금제_BK.Location = New System.Drawing.Point(654, 102)
        Me.cmb배달가능지역_지정요금제_BK.Name = "cmb배달가능지역_지정요금제_BK"
        Me.cmb배달가능지역_지정요금제_BK.Size = New System.Drawing.Size(120, 20)
        Me.cmb배달가능지역_지정요금제_BK.TabIndex = 29
        '
        'BTN_동이름48
        '
        Me.BTN_동이름48.Location = New System.Drawing.Point(282, 366)
        Me.BTN_동이름48.Name = "BTN_동이름48"
        Me.BTN_동이름48.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름48.TabIndex = 30
        Me.BTN_동이름48.Text = "BTN_동이름48"
        Me.BTN_동이름48.UseVisualStyleBackColor = True
        '
        'BTN_동이름57
        '
        Me.BTN_동이름57.Location = New System.Drawing.Point(3, 465)
        Me.BTN_동이름57.Name = "BTN_동이름57"
        Me.BTN_동이름57.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름57.TabIndex = 31
        Me.BTN_동이름57.Text = "BTN_동이름57"
        Me.BTN_동이름57.UseVisualStyleBackColor = True
        '
        'BTN_동이름36
        '
        Me.BTN_동이름36.Location = New System.Drawing.Point(282, 267)
        Me.BTN_동이름36.Name = "BTN_동이름36"
        Me.BTN_동이름36.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름36.TabIndex = 32
        Me.BTN_동이름36.Text = "BTN_동이름36"
        Me.BTN_동이름36.UseVisualStyleBackColor = True
        '
        'BTN_동이름60
        '
        Me.BTN_동이름60.Location = New System.Drawing.Point(282, 465)
        Me.BTN_동이름60.Name = "BTN_동이름60"
        Me.BTN_동이름60.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름60.TabIndex = 33
        Me.BTN_동이름60.Text = "BTN_동이름60"
        Me.BTN_동이름60.UseVisualStyleBackColor = True
        '
        'BTN_동이름39
        '
        Me.BTN_동이름39.Location = New System.Drawing.Point(189, 300)
        Me.BTN_동이름39.Name = "BTN_동이름39"
        Me.BTN_동이름39.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름39.TabIndex = 34
        Me.BTN_동이름39.Text = "BTN_동이름39"
        Me.BTN_동이름39.UseVisualStyleBackColor = True
        '
        'BTN_동이름27
        '
        Me.BTN_동이름27.Location = New System.Drawing.Point(189, 201)
        Me.BTN_동이름27.Name = "BTN_동이름27"
        Me.BTN_동이름27.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름27.TabIndex = 35
        Me.BTN_동이름27.Text = "BTN_동이름27"
        Me.BTN_동이름27.UseVisualStyleBackColor = True
        '
        'BTN_동이름66
        '
        Me.BTN_동이름66.Location = New System.Drawing.Point(96, 531)
        Me.BTN_동이름66.Name = "BTN_동이름66"
        Me.BTN_동이름66.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름66.TabIndex = 36
        Me.BTN_동이름66.Text = "BTN_동이름66"
        Me.BTN_동이름66.UseVisualStyleBackColor = True
        '
        'BTN_동이름45
        '
        Me.BTN_동이름45.Location = New System.Drawing.Point(3, 366)
        Me.BTN_동이름45.Name = "BTN_동이름45"
        Me.BTN_동이름45.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름45.TabIndex = 37
        Me.BTN_동이름45.Text = "BTN_동이름45"
        Me.BTN_동이름45.UseVisualStyleBackColor = True
        '
        'BTN_동이름54
        '
        Me.BTN_동이름54.Location = New System.Drawing.Point(96, 432)
        Me.BTN_동이름54.Name = "BTN_동이름54"
        Me.BTN_동이름54.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름54.TabIndex = 38
        Me.BTN_동이름54.Text = "BTN_동이름54"
        Me.BTN_동이름54.UseVisualStyleBackColor = True
        '
        'BTN_동이름33
        '
        Me.BTN_동이름33.Location = New System.Drawing.Point(3, 267)
        Me.BTN_동이름33.Name = "BTN_동이름33"
        Me.BTN_동이름33.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름33.TabIndex = 39
        Me.BTN_동이름33.Text = "BTN_동이름33"
        Me.BTN_동이름33.UseVisualStyleBackColor = True
        '
        'BTN_동이름63
        '
        Me.BTN_동이름63.Location = New System.Drawing.Point(189, 498)
        Me.BTN_동이름63.Name = "BTN_동이름63"
        Me.BTN_동이름63.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름63.TabIndex = 40
        Me.BTN_동이름63.Text = "BTN_동이름63"
        Me.BTN_동이름63.UseVisualStyleBackColor = True
        '
        'BTN_동이름42
        '
        Me.BTN_동이름42.Location = New System.Drawing.Point(96, 333)
        Me.BTN_동이름42.Name = "BTN_동이름42"
        Me.BTN_동이름42.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름42.TabIndex = 41
        Me.BTN_동이름42.Text = "BTN_동이름42"
        Me.BTN_동이름42.UseVisualStyleBackColor = True
        '
        'BTN_동이름51
        '
        Me.BTN_동이름51.Location = New System.Drawing.Point(189, 399)
        Me.BTN_동이름51.Name = "BTN_동이름51"
        Me.BTN_동이름51.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름51.TabIndex = 42
        Me.BTN_동이름51.Text = "BTN_동이름51"
        Me.BTN_동이름51.UseVisualStyleBackColor = True
        '
        'BTN_동이름30
        '
        Me.BTN_동이름30.Location = New System.Drawing.Point(96, 234)
        Me.BTN_동이름30.Name = "BTN_동이름30"
        Me.BTN_동이름30.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름30.TabIndex = 43
        Me.BTN_동이름30.Text = "BTN_동이름30"
        Me.BTN_동이름30.UseVisualStyleBackColor = True
        '
        'BTN_동이름47
        '
        Me.BTN_동이름47.Location = New System.Drawing.Point(189, 366)
        Me.BTN_동이름47.Name = "BTN_동이름47"
        Me.BTN_동이름47.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름47.TabIndex = 44
        Me.BTN_동이름47.Text = "BTN_동이름47"
        Me.BTN_동이름47.UseVisualStyleBackColor = True
        '
        'BTN_동이름56
        '
        Me.BTN_동이름56.Location = New System.Drawing.Point(282, 432)
        Me.BTN_동이름56.Name = "BTN_동이름56"
        Me.BTN_동이름56.Size = New System.Drawing.Size(90, 30)
        Me.BTN_동이름56.TabIndex = 45
        Me.BTN_동이름56.Text = "BTN_동이름56"
        Me.BTN_동이름56.UseVisualStyleBackColor = True
        '
        'GetGridColumn01
        '
        Me.GetGridColumn01.HeaderText = "GetGridColumn01"
        Me.GetGridColumn01.Name = "GetGridColumn01"
        '
        'GetGridColumn02
        '
        Me.GetGridColumn02.HeaderText = "GetGridColumn02"
        Me.GetGridColumn02.Name = "GetGridColumn02"
        '
        'GetGridColumn03
        '
        Me.GetGridColumn03.HeaderText = "GetGridColumn03"
        Me.GetGridColumn03.Name = "GetGridColumn03"
        '
        'GetGridColumn04
        '
        Me.GetGridColumn04.HeaderText = "GetGridColumn04"
        Me.GetGridColumn04.Name = "GetGridColumn04"
        '
        'GetGridColumn05
        '
        Me.GetGridColumn05.HeaderText = "GetGridColumn05"
        Me.GetGridColumn05.Name = "GetGridColumn05"
        '
        'GetGridColumn06
        '
        Me.GetGridColumn06.HeaderText = "GetGridColumn06"
        Me.GetGridColumn06.Name = "GetGridColumn06"
        '
        'GetGridColumn07
        '
        Me.GetGridColumn07.HeaderText = "GetGridColumn07"
        Me.GetGridColumn07.Name = "GetGridColumn07"
        '
        'GetGridColumn08
        '
        Me.GetGridColumn08.HeaderText = "GetGridColumn08"
        Me.GetGridColumn08.Name = "GetGridColumn08"
        '
        'GetGridColumn09
        '
        Me.GetGridColumn09.HeaderText = "GetGridColumn09"
        Me.GetGridColumn09.Name = "GetGridColumn09"
        '
        'GetGridColumn10
        '
        Me.GetGridColumn10.HeaderText = "GetGridColumn10"
        Me.GetGridColumn10.Name = "GetGridColumn10"
        '
        'GetGridColumn11
        '
        Me.GetGridColumn11.HeaderText = "GetGridColumn11"
        Me.GetGridColumn11.Name = "GetGridColumn11"
        '
        'GetGridColumn12
        '
        Me.GetGridColumn12.HeaderText = "GetGridColumn12"
        Me.GetGridColumn12.Name = "GetGridColumn12"
        '
        'GetGridColumn13
        '
        Me.GetGridColumn13.HeaderText = "GetGridColumn13"
        Me.GetGridColumn13.Name = "GetGridColumn13"
        '
        'GetGridColumn14
        '
        Me.GetGridColumn14.HeaderText = "GetGridColumn14"
        Me.GetGridColumn14.Name = "GetGridColumn14"
        '
        'GetGridColumn15
        '
        Me.GetGridColumn15.HeaderText = "GetGridColumn15"
        Me.GetGridColumn15.Name = "GetGridColumn15"
        '
        'GetGridColumn16
        '
        Me.GetGridColumn16.HeaderText = "GetGridColumn16"
        Me.GetGridColumn16.Name = "GetGridColumn16"
        '
        'GetGridColumn17
        '
        Me.GetGridColumn17.HeaderText = "GetGridColumn17"
        Me.GetGridColumn17.Name = "GetGridColumn17"
        '
        'GetGridColumn18
        '
        Me.GetGridColumn18.HeaderText = "GetGridColumn18"
        Me.GetGridColumn18.Name = "GetGridColumn18"
        '
        'GetGridColumn19
        '
        Me.GetGridColumn19.HeaderText = "GetGridColumn19"
        Me.GetGridColumn19.Name = "GetGridColumn19"
        '
        'GetGridColumn20
        '
        Me.GetGridColumn20.HeaderText = "GetGridColumn20"
        Me.GetGridColumn20.Name = "GetGridColumn20"
        '
        'GetGridColumn21
        '
        Me.GetGridColumn21.HeaderText = "GetGridColumn21"
        Me.GetGridColumn21.Name = "GetGridColumn21"
        '
        'GetGridColumn22
        '
        Me.GetGridColumn22.HeaderText = "GetGridColumn22"
        Me.GetGridColumn22.Name = "GetGridColumn22"
        '
        'GetGridColumn23
        '
        Me.GetGridColumn23.HeaderText = "GetGridColumn23"
        Me.GetGridColumn23.Name = "GetGridColumn23"
        '
        'GetGridColumn24
        '
        Me.GetGridColumn24.HeaderText = "GetGridColumn24"
        Me.GetGridColumn24.Name = "GetGridColumn24"
        '
        'GetGridColumn25
        '
        Me.GetGridColumn25.HeaderText = "GetGridColumn25"
        Me.GetGridColumn25.Name = "GetGridColumn25"
        '
        'GetGridColumn26
        '
        Me.GetGridColumn26.HeaderText = "GetGridColumn26"
        Me.GetGridColumn26.Name = "GetGridColumn26"
        '
        'GetGridColumn27
        '
        Me.GetGridColumn27.HeaderText = "GetGridColumn27"
        Me.GetGridColumn27.Name = "GetGridColumn27"
        '
        'GetGridColumn28
        '
        Me.GetGridColumn28.HeaderText = "GetGridColumn28"
        Me.GetGridColumn28.Name = "GetGridColumn28"
        '
        'GetGridColumn29
        '
        Me.GetGridColumn29.HeaderText = "GetGridColumn29"
        Me.GetGridColumn29.Name = "GetGridColumn29"
        '
        'GetGridColumn30
        '
        Me.GetGridColumn30.HeaderText = "GetGridColumn30"
        Me.GetGridColumn30.Name = "GetGridColumn30"
        '
        'GetGridColumn31
        '
        Me.GetGridColumn31.HeaderText = "GetGridColumn31"
        Me.GetGridColumn31.Name = "GetGridColumn31"
        '
        'GetGridColumn32
        '
        Me.GetGridColumn32.HeaderText = "GetGridColumn32"
        Me.GetGridColumn32.Name = "GetGridColumn32"
        '
        'GetActionButton
        '
        Me.GetActionButton.Location = New System.Drawing.Point(3, 3)
        Me.GetActionButton.Name = "GetActionButton"
        Me.GetActionButton.Size = New System.Drawing.Size(90, 30)
        Me.GetActionButton.TabIndex = 0
        Me.GetActionButton.Text = "GetActionButton"
        Me.GetActionButton.UseVisualStyleBackColor = True
        '
        'GetOptionCheckBox
        '
        Me.GetOptionCheckBox.Location = New System.Drawing.Point(96, 3)
        Me.GetOptionCheckBox.Name = "GetOptionCheckBox"
        Me.GetOptionCheckBox.Size = New System.Drawing.Size(110, 20)
        Me.GetOptionCheckBox.TabIndex = 1
        Me.GetOptionCheckBox.Text = "GetOptionCheckBox"
        Me.GetOptionCheckBox.UseVisualStyleBackColor = True
        '
        'GetMapPanel5
        '
        Me.GetMapPanel5.Controls.Add(Me.GetActionButton)
        Me.GetMapPanel5.Controls.Add(Me.GetOptionCheckBox)
        Me.GetMapPanel5.Controls.Add(Me.GetMapPictureBox2)
        Me.GetMapPanel5.Location = New System.Drawing.Point(3, 3)
        Me.GetMapPanel5.Name = "GetMapPanel5"
        Me.GetMapPanel5.Size = New System.Drawing.Size(272, 53)
        Me.GetMapPanel5.TabIndex = 0
        '
        'GetMapPictureBox2
        '
        Me.GetMapPictureBox2.Location = New System.Drawing.Point(209, 3)
        Me.GetMapPictureBox2.Name = "GetMapPictureBox2"
        Me.GetMapPictureBox2.Size = New System.Drawing.Size(60, 40)
        Me.GetMapPictureBox2.TabIndex = 2
        Me.GetMapPictureBox2.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Location = New System.Drawing.Point(378, 261)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox13.TabIndex = 7
        Me.PictureBox13.TabStop = False
        '
        'PictureBox23
        '
        Me.PictureBox23.Location = New System.Drawing.Point(441, 261)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox23.TabIndex = 8
        Me.PictureBox23.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(504, 261)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox3.TabIndex = 9
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(567, 261)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox4.TabIndex = 10
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(630, 261)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox5.TabIndex = 11
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(693, 261)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox6.TabIndex = 12
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(756, 261)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox7.TabIndex = 13
        Me.PictureBox7.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(819, 261)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox8.TabIndex = 14
        Me.PictureBox8.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Location = New System.Drawing.Point(882, 261)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox9.TabIndex = 15
        Me.PictureBox9.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Location = New System.Drawing.Point(945, 261)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox10.TabIndex = 16
        Me.PictureBox10.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Location = New System.Drawing.Point(1008, 261)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox11.TabIndex = 17
        Me.PictureBox11.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Location = New System.Drawing.Point(1071, 261)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox12.TabIndex = 18
        Me.PictureBox12.TabStop = False
        '
        'PictureBox132
        '
        Me.PictureBox132.Location = New System.Drawing.Point(1134, 261)
        Me.PictureBox132.Name = "PictureBox132"
        Me.PictureBox132.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox132.TabIndex = 19
        Me.PictureBox132.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Location = New System.Drawing.Point(1197, 261)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox14.TabIndex = 20
        Me.PictureBox14.TabStop = False
        '
        'PictureBox15
        '
        Me.PictureBox15.Location = New System.Drawing.Point(3, 317)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox15.TabIndex = 21
        Me.PictureBox15.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.Location = New System.Drawing.Point(66, 317)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox16.TabIndex = 22
        Me.PictureBox16.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.Location = New System.Drawing.Point(129, 317)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox17.TabIndex = 23
        Me.PictureBox17.TabStop = False
        '
        'PictureBox18
        '
        Me.PictureBox18.Location = New System.Drawing.Point(192, 317)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox18.TabIndex = 24
        Me.PictureBox18.TabStop = False
        '
        'PictureBox19
        '
        Me.PictureBox19.Location = New System.Drawing.Point(255, 317)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox19.TabIndex = 25
        Me.PictureBox19.TabStop = False
        '
        'PictureBox20
        '
        Me.PictureBox20.Location = New System.Drawing.Point(318, 317)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox20.TabIndex = 26
        Me.PictureBox20.TabStop = False
        '
        'PictureBox21
        '
        Me.PictureBox21.Location = New System.Drawing.Point(381, 317)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox21.TabIndex = 27
        Me.PictureBox21.TabStop = False
        '
        'PictureBox22
        '
        Me.PictureBox22.Location = New System.Drawing.Point(444, 317)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox22.TabIndex = 28
        Me.PictureBox22.TabStop = False
        '
        'PictureBox232
        '
        Me.PictureBox232.Location = New System.Drawing.Point(507, 317)
        Me.PictureBox232.Name = "PictureBox232"
        Me.PictureBox232.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox232.TabIndex = 29
        Me.PictureBox232.TabStop = False
        '
        'PictureBox24
        '
        Me.PictureBox24.Location = New System.Drawing.Point(570, 317)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox24.TabIndex = 30
        Me.PictureBox24.TabStop = False
        '
        'PictureBox25
        '
        Me.PictureBox25.Location = New System.Drawing.Point(633, 317)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox25.TabIndex = 31
        Me.PictureBox25.TabStop = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(696, 317)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 30)
        Me.Button3.TabIndex = 32
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(789, 317)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(90, 30)
        Me.Button43.TabIndex = 33
        Me.Button43.Text = "Button43"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'PictureBox26
        '
        Me.PictureBox26.Location = New System.Drawing.Point(882, 317)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox26.TabIndex = 34
        Me.PictureBox26.TabStop = False
        '
        'PictureBox27
        '
        Me.PictureBox27.Location = New System.Drawing.Point(945, 317)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox27.TabIndex = 35
        Me.PictureBox27.TabStop = False
        '
        'PictureBox28
        '
        Me.PictureBox28.Location = New System.Drawing.Point(1008, 317)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox28.TabIndex = 36
        Me.PictureBox28.TabStop = False
        '
        'PictureBox29
        '
        Me.PictureBox29.Location = New System.Drawing.Point(1071, 317)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox29.TabIndex = 37
        Me.PictureBox29.TabStop = False
        '
        'PictureBox30
        '
        Me.PictureBox30.Location = New System.Drawing.Point(1134, 317)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox30.TabIndex = 38
        Me.PictureBox30.TabStop = False
        '
        'PictureBox31
        '
        Me.PictureBox31.Location = New System.Drawing.Point(1197, 317)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox31.TabIndex = 39
        Me.PictureBox31.TabStop = False
        '
        'PictureBox322
        '
        Me.PictureBox322.Location = New System.Drawing.Point(3, 360)
        Me.PictureBox322.Name = "PictureBox322"
        Me.PictureBox322.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox322.TabIndex = 40
        Me.PictureBox322.TabStop = False
        '
        'PictureBox33
        '
        Me.PictureBox33.Location = New System.Drawing.Point(66, 360)
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox33.TabIndex = 41
        Me.PictureBox33.TabStop = False
        '
        'PictureBox34
        '
        Me.PictureBox34.Location = New System.Drawing.Point(129, 360)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(60, 40)
        Me.PictureBox34.TabIndex = 42
        Me.PictureBox34.TabStop = False
        '
        'Button0
        '
        Me.Button0.Location = New System.Drawing.Point(1049, 166)
        Me.Button0.Name = "Button0"
        Me.Button0.Size = New System.Drawing.Size(60, 40)
        Me.Button0.TabIndex = 10
        Me.Button0.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1112, 166)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 40)
        Me.Button2.TabIndex = 11
        Me.Button2.TabStop = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(1175, 166)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(60, 40)
        Me.Button4.TabIndex = 12
        Me.Button4.TabStop = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(3, 415)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(60, 40)
        Me.Button5.TabIndex = 13
        Me.Button5.TabStop = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(66, 415)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(60, 40)
        Me.Button7.TabIndex = 14
        Me.Button7.TabStop = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(129, 415)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(60, 40)
        Me.Button8.TabIndex = 15
        Me.Button8.TabStop = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(192, 415)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(60, 40)
        Me.Button9.TabIndex = 16
        Me.Button9.TabStop = False
        '
        'GridTextColumn1
        '
        Me.GridTextColumn1.HeaderText = "GridTextColumn1"
        Me.GridTextColumn1.Name = "GridTextColumn1"
        '
        'GridTextColumn2
        '
        Me.GridTextColumn2.HeaderText = "GridTextColumn2"
        Me.GridTextColumn2.Name = "GridTextColumn2"
        '
        'BtnPayorderCf
        '
        Me.BtnPayorderCf.Location = New System.Drawing.Point(3, 3)
        Me.BtnPayorderCf.Name = "BtnPayorderCf"
        Me.BtnPayorderCf.Size = New System.Drawing.Size(90, 30)
        Me.BtnPayorderCf.TabIndex = 0
        Me.BtnPayorderCf.Text = "BtnPayorderCf"
        Me.BtnPayorderCf.UseVisualStyleBackColor = True
        '
        'BtnPayorderCancel
        '
        Me.BtnPayorderCancel.Location = New System.Drawing.Point(96, 3)
        Me.BtnPayorderCancel.Name = "BtnPayorderCancel"
        Me.BtnPayorderCancel.Size = New System.Drawing.Size(90, 30)
        Me.BtnPayorderCancel.TabIndex = 1
        Me.BtnPayorderCancel.Text = "BtnPayorderCancel"
        Me.BtnPayorderCancel.UseVisualStyleBackColor = True
        '
        'Panel_Pay
        '
        Me.Panel_Pay.Controls.Add(Me.BtnPayorderCf)
        Me.Panel_Pay.Controls.Add(Me.BtnPayorderCancel)
        Me.Panel_Pay.Controls.Add(Me.Btn_PMBTN01)
        Me.Panel_Pay.Controls.Add(Me.Btn_PMBTN02)
        Me.Panel_Pay.Controls.Add(Me.Btn_PMBTN03)
        Me.Panel_Pay.Controls.Add(Me.Btn_PMBTN04)
        Me.Panel_Pay.Controls.Add(Me.Btn_PMBTN09)
        Me.Panel_Pay.Controls.Add(Me.Btn_PMBTN05)
        Me.Panel_Pay.Controls.Add(Me.Btn_PMBTN08)
        Me.Panel_Pay.Controls.Add(Me.Btn_PMBTN07)
        Me.Panel_Pay.Controls.Add(Me.Btn_PMBTN06)
        Me.Panel_Pay.Controls.Add(Me.Btn_PMBTN00)
        Me.Panel_Pay.Controls.Add(Me.Btn_PMBTNDT)
        Me.Panel_Pay.Controls.Add(Me.BtnCancel)
        Me.Panel_Pay.Controls.Add(Me.BtnConfirm)
        Me.Panel_Pay.Controls.Add(Me.BtnBack)
        Me.Panel_Pay.Controls.Add(Me.BtnNext)
        Me.Panel_Pay.Location = New System.Drawing.Point(411, 1144)
        Me.Panel_Pay.Name = "Panel_Pay"
        Me.Panel_Pay.Size = New System.Drawing.Size(561, 102)
        Me.Panel_Pay.TabIndex = 24
        '
        'Btn_PMBTN01
        '
        Me.Btn_PMBTN01.Location = New System.Drawing.Point(189, 3)
        Me.Btn_PMBTN01.Name = "Btn_PMBTN01"
        Me.Btn_PMBTN01.Size = New System.Drawing.Size(90, 30)
        Me.Btn_PMBTN01.TabIndex = 2
        Me.Btn_PMBTN01.Text = "Btn_PMBTN01"
        Me.Btn_PMBTN01.UseVisualStyleBackColor = True
        '
        'Btn_PMBTN02
        '
        Me.Btn_PMBTN02.Location = New System.Drawing.Point(282, 3)
        Me.Btn_PMBTN02.Name = "Btn_PMBTN02"
        Me.Btn_PMBTN02.Size = New System.Drawing.Size(90, 30)
        Me.Btn_PMBTN02.TabIndex = 3
        Me.Btn_PMBTN02.Text = "Btn_PMBTN02"
        Me.Btn_PMBTN02.UseVisualStyleBackColor = True
        '
        'Btn_PMBTN03
        '
        Me.Btn_PMBTN03.Location = New System.Drawing.Point(375, 3)
        Me.Btn_PMBTN03.Name = "Btn_PMBTN03"
        Me.Btn_PMBTN03.Size = New System.Drawing.Size(90, 30)
        Me.Btn_PMBTN03.TabIndex = 4
        Me.Btn_PMBTN03.Text = "Btn_PMBTN03"
        Me.Btn_PMBTN03.UseVisualStyleBackColor = True
        '
        'Btn_PMBTN04
        '
        Me.Btn_PMBTN04.Location = New System.Drawing.Point(468, 3)
        Me.Btn_PMBTN04.Name = "Btn_PMBTN04"
        Me.Btn_PMBTN04.Size = New System.Drawing.Size(90, 30)
        Me.Btn_PMBTN04.TabIndex = 5
        Me.Btn_PMBTN04.Text = "Btn_PMBTN04"
        Me.Btn_PMBTN04.UseVisualStyleBackColor = True
        '
        'Btn_PMBTN09
        '
        Me.Btn_PMBTN09.Location = New System.Drawing.Point(3, 36)
        Me.Btn_PMBTN09.Name = "Btn_PMBTN09"
        Me.Btn_PMBTN09.Size = New System.Drawing.Size(90, 30)
        Me.Btn_PMBTN09.TabIndex = 6
        Me.Btn_PMBTN09.Text = "Btn_PMBTN09"
        Me.Btn_PMBTN09.UseVisualStyleBackColor = True
        '
        'Btn_PMBTN05
        '
        Me.Btn_PMBTN05.Location = New System.Drawing.Point(96, 36)
        Me.Btn_PMBTN05.Name = "Btn_PMBTN05"
        Me.Btn_PMBTN05.Size = New System.Drawing.Size(90, 30)
        Me.Btn_PMBTN05.TabIndex = 7
        Me.Btn_PMBTN05.Text = "Btn_PMBTN05"
        Me.Btn_PMBTN05.UseVisualStyleBackColor = True
        '
        'Btn_PMBTN08
        '
        Me.Btn_PMBTN08.Location = New System.Drawing.Point(189, 36)
        Me.Btn_PMBTN08.Name = "Btn_PMBTN08"
        Me.Btn_PMBTN08.Size = New System.Drawing.Size(90, 30)
        Me.Btn_PMBTN08.TabIndex = 8
        Me.Btn_PMBTN08.Text = "Btn_PMBTN08"
        Me.Btn_PMBTN08.UseVisualStyleBackColor = True
        '
        'Btn_PMBTN07
        '
        Me.Btn_PMBTN07.Location = New System.Drawing.Point(282, 36)
        Me.Btn_PMBTN07.Name = "Btn_PMBTN07"
        Me.Btn_PMBTN07.Size = New System.Drawing.Size(90, 30)
        Me.Btn_PMBTN07.TabIndex = 9
        Me.Btn_PMBTN07.Text = "Btn_PMBTN07"
        Me.Btn_PMBTN07.UseVisualStyleBackColor = True
        '
        'Btn_PMBTN06
        '
        Me.Btn_PMBTN06.Location = New System.Drawing.Point(375, 36)
        Me.Btn_PMBTN06.Name = "Btn_PMBTN06"
        Me.Btn_PMBTN06.Size = New System.Drawing.Size(90, 30)
        Me.Btn_PMBTN06.TabIndex = 10
        Me.Btn_PMBTN06.Text = "Btn_PMBTN06"
        Me.Btn_PMBTN06.UseVisualStyleBackColor = True
        '
        'Btn_PMBTN00
        '
        Me.Btn_PMBTN00.Location = New System.Drawing.Point(468, 36)
        Me.Btn_PMBTN00.Name = "Btn_PMBTN00"
        Me.Btn_PMBTN00.Size = New System.Drawing.Size(90, 30)
        Me.Btn_PMBTN00.TabIndex = 11
        Me.Btn_PMBTN00.Text = "Btn_PMBTN00"
        Me.Btn_PMBTN00.UseVisualStyleBackColor = True
        '
        'Btn_PMBTNDT
        '
        Me.Btn_PMBTNDT.Location = New System.Drawing.Point(3, 69)
        Me.Btn_PMBTNDT.Name = "Btn_PMBTNDT"
        Me.Btn_PMBTNDT.Size = New System.Drawing.Size(90, 30)
        Me.Btn_PMBTNDT.TabIndex = 12
        Me.Btn_PMBTNDT.Text = "Btn_PMBTNDT"
        Me.Btn_PMBTNDT.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(96, 69)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 30)
        Me.BtnCancel.TabIndex = 13
        Me.BtnCancel.Text = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnConfirm
        '
        Me.BtnConfirm.Location = New System.Drawing.Point(189, 69)
        Me.BtnConfirm.Name = "BtnConfirm"
        Me.BtnConfirm.Size = New System.Drawing.Size(90, 30)
        Me.BtnConfirm.TabIndex = 14
        Me.BtnConfirm.Text = "BtnConfirm"
        Me.BtnConfirm.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.Location = New System.Drawing.Point(282, 69)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(90, 30)
        Me.BtnBack.TabIndex = 15
        Me.BtnBack.Text = "BtnBack"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'BtnNext
        '
        Me.BtnNext.Location = New System.Drawing.Point(375, 69)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(90, 30)
        Me.BtnNext.TabIndex = 16
        Me.BtnNext.Text = "BtnNext"
        Me.BtnNext.UseVisualStyleBackColor = True
        '
        'MainContentPanel
        '
        Me.MainContentPanel.Controls.Add(Me.ButtonOne)
        Me.MainContentPanel.Controls.Add(Me.ButtonTwo)
        Me.MainContentPanel.Controls.Add(Me.ButtonThree)
        Me.MainContentPanel.Controls.Add(Me.ButtonFour)
        Me.MainContentPanel.Controls.Add(Me.ButtonFive)
        Me.MainContentPanel.Controls.Add(Me.ButtonSix)
        Me.MainContentPanel.Controls.Add(Me.ButtonSeven)
        Me.MainContentPanel.Controls.Add(Me.ButtonEight)
        Me.MainContentPanel.Controls.Add(Me.ButtonNine)
        Me.MainContentPanel.Controls.Add(Me.ButtonTen)
        Me.MainContentPanel.Controls.Add(Me.ButtonEleven)
        Me.MainContentPanel.Controls.Add(Me.ButtonTwelve)
        Me.MainContentPanel.Controls.Add(Me.ButtonThirteen)
        Me.MainContentPanel.Controls.Add(Me.ButtonFourteen)
        Me.MainContentPanel.Controls.Add(Me.ButtonFifteen)
        Me.MainContentPanel.Controls.Add(Me.ButtonSixteen)
        Me.MainContentPanel.Controls.Add(Me.LabelOne)
        Me.MainContentPanel.Controls.Add(Me.CheckBoxOne)
        Me.MainContentPanel.Controls.Add(Me.LabelTwo)
        Me.MainContentPanel.Controls.Add(Me.LabelThree)
        Me.MainContentPanel.Controls.Add(Me.ButtonSeventeen)
        Me.MainContentPanel.Controls.Add(Me.ButtonEighteen)
        Me.MainContentPanel.Controls.Add(Me.LabelFour)
        Me.MainContentPanel.Controls.Add(Me.ButtonNineteen)
        Me.MainContentPanel.Location = New System.Drawing.Point(3, 166)
        Me.MainContentPanel.Name = "MainContentPanel"
        Me.MainContentPanel.Size = New System.Drawing.Size(561, 168)
        Me.MainContentPanel.TabIndex = 2
        '
        'ButtonOne
        '
        Me.ButtonOne.Location = New System.Drawing.Point(3, 3)
        Me.ButtonOne.Name = "ButtonOne"
        Me.ButtonOne.Size = New System.Drawing.Size(90, 30)
        Me.ButtonOne.TabIndex = 0
        Me.ButtonOne.Text = "ButtonOne"
        Me.ButtonOne.UseVisualStyleBackColor = True
        '
        'ButtonTwo
        '
        Me.ButtonTwo.Location = New System.Drawing.Point(96, 3)
        Me.ButtonTwo.Name = "ButtonTwo"
        Me.ButtonTwo.Size = New System.Drawing.Size(90, 30)
        Me.ButtonTwo.TabIndex = 1
        Me.ButtonTwo.Text = "ButtonTwo"
        Me.ButtonTwo.UseVisualStyleBackColor = True
        '
        'ButtonThree
        '
        Me.ButtonThree.Location = New System.Drawing.Point(189, 3)
        Me.ButtonThree.Name = "ButtonThree"
        Me.ButtonThree.Size = New System.Drawing.Size(90, 30)
        Me.ButtonThree.TabIndex = 2
        Me.ButtonThree.Text = "ButtonThree"
        Me.ButtonThree.UseVisualStyleBackColor = True
        '
        'ButtonFour
        '
        Me.ButtonFour.Location = New System.Drawing.Point(282, 3)
        Me.ButtonFour.Name = "ButtonFour"
        Me.ButtonFour.Size = New System.Drawing.Size(90, 30)
        Me.ButtonFour.TabIndex = 3
        Me.ButtonFour.Text = "ButtonFour"
        Me.ButtonFour.UseVisualStyleBackColor = True
        '
        'ButtonFive
        '
        Me.ButtonFive.Location = New System.Drawing.Point(375, 3)
        Me.ButtonFive.Name = "ButtonFive"
        Me.ButtonFive.Size = New System.Drawing.Size(90, 30)
        Me.ButtonFive.TabIndex = 4
        Me.ButtonFive.Text = "ButtonFive"
        Me.ButtonFive.UseVisualStyleBackColor = True
        '
        'ButtonSix
        '
        Me.ButtonSix.Location = New System.Drawing.Point(468, 3)
        Me.ButtonSix.Name = "ButtonSix"
        Me.ButtonSix.Size = New System.Drawing.Size(90, 30)
        Me.ButtonSix.TabIndex = 5
        Me.ButtonSix.Text = "ButtonSix"
        Me.ButtonSix.UseVisualStyleBackColor = True
        '
        'ButtonSeven
        '
        Me.ButtonSeven.Location = New System.Drawing.Point(3, 36)
        Me.ButtonSeven.Name = "ButtonSeven"
        Me.ButtonSeven.Size = New System.Drawing.Size(90, 30)
        Me.ButtonSeven.TabIndex = 6
        Me.ButtonSeven.Text = "ButtonSeven"
        Me.ButtonSeven.UseVisualStyleBackColor = True
        '
        'ButtonEight
        '
        Me.ButtonEight.Location = New System.Drawing.Point(96, 36)
        Me.ButtonEight.Name = "ButtonEight"
        Me.ButtonEight.Size = New System.Drawing.Size(90, 30)
        Me.ButtonEight.TabIndex = 7
        Me.ButtonEight.Text = "ButtonEight"
        Me.ButtonEight.UseVisualStyleBackColor = True
        '
        'ButtonNine
        '
        Me.ButtonNine.Location = New System.Drawing.Point(189, 36)
        Me.ButtonNine.Name = "ButtonNine"
        Me.ButtonNine.Size = New System.Drawing.Size(90, 30)
        Me.ButtonNine.TabIndex = 8
        Me.ButtonNine.Text = "ButtonNine"
        Me.ButtonNine.UseVisualStyleBackColor = True
        '
        'ButtonTen
        '
        Me.ButtonTen.Location = New System.Drawing.Point(282, 36)
        Me.ButtonTen.Name = "ButtonTen"
        Me.ButtonTen.Size = New System.Drawing.Size(90, 30)
        Me.ButtonTen.TabIndex = 9
        Me.ButtonTen.Text = "ButtonTen"
        Me.ButtonTen.UseVisualStyleBackColor = True
        '
        'ButtonEleven
        '
        Me.ButtonEleven.Location = New System.Drawing.Point(375, 36)
        Me.ButtonEleven.Name = "ButtonEleven"
        Me.ButtonEleven.Size = New System.Drawing.Size(90, 30)
        Me.ButtonEleven.TabIndex = 10
        Me.ButtonEleven.Text = "ButtonEleven"
        Me.ButtonEleven.UseVisualStyleBackColor = True
        '
        'ButtonTwelve
        '
        Me.ButtonTwelve.Location = New System.Drawing.Point(468, 36)
        Me.ButtonTwelve.Name = "ButtonTwelve"
        Me.ButtonTwelve.Size = New System.Drawing.Size(90, 30)
        Me.ButtonTwelve.TabIndex = 11
        Me.ButtonTwelve.Text = "ButtonTwelve"
        Me.ButtonTwelve.UseVisualStyleBackColor = True
        '
        'ButtonThirteen
        '
        Me.ButtonThirteen.Location = New System.Drawing.Point(3, 69)
        Me.ButtonThirteen.Name = "ButtonThirteen"
        Me.ButtonThirteen.Size = New System.Drawing.Size(90, 30)
        Me.ButtonThirteen.TabIndex = 12
        Me.ButtonThirteen.Text = "ButtonThirteen"
        Me.ButtonThirteen.UseVisualStyleBackColor = True
        '
        'ButtonFourteen
        '
        Me.ButtonFourteen.Location = New System.Drawing.Point(96, 69)
        Me.ButtonFourteen.Name = "ButtonFourteen"
        Me.ButtonFourteen.Size = New System.Drawing.Size(90, 30)
        Me.ButtonFourteen.TabIndex = 13
        Me.ButtonFourteen.Text = "ButtonFourteen"
        Me.ButtonFourteen.UseVisualStyleBackColor = True
        '
        'ButtonFifteen
        '
        Me.ButtonFifteen.Location = New System.Drawing.Point(189, 69)
        Me.ButtonFifteen.Name = "ButtonFifteen"
        Me.ButtonFifteen.Size = New System.Drawing.Size(90, 30)
        Me.ButtonFifteen.TabIndex = 14
        Me.ButtonFifteen.Text = "ButtonFifteen"
        Me.ButtonFifteen.UseVisualStyleBackColor = True
        '
        'ButtonSixteen
        '
        Me.ButtonSixteen.Location = New System.Drawing.Point(282, 69)
        Me.ButtonSixteen.Name = "ButtonSixteen"
        Me.ButtonSixteen.Size = New System.Drawing.Size(90, 30)
        Me.ButtonSixteen.TabIndex = 15
        Me.ButtonSixteen.Text = "ButtonSixteen"
        Me.ButtonSixteen.UseVisualStyleBackColor = True
        '
        'LabelOne
        '
        Me.LabelOne.Location = New System.Drawing.Point(375, 69)
        Me.LabelOne.Name = "LabelOne"
        Me.LabelOne.Size = New System.Drawing.Size(100, 20)
        Me.LabelOne.TabIndex = 16
        Me.LabelOne.Text = "LabelOne"
        '
        'CheckBoxOne
        '
        Me.CheckBoxOne.Location = New System.Drawing.Point(3, 102)
        Me.CheckBoxOne.Name = "CheckBoxOne"
        Me.CheckBoxOne.Size = New System.Drawing.Size(110, 20)
        Me.CheckBoxOne.TabIndex = 17
        Me.CheckBoxOne.Text = "CheckBoxOne"
        Me.CheckBoxOne.UseVisualStyleBackColor = True
        '
        'LabelTwo
        '
        Me.LabelTwo.Location = New System.Drawing.Point(116, 102)
        Me.LabelTwo.Name = "LabelTwo"
        Me.LabelTwo.Size = New System.Drawing.Size(100, 20)
        Me.LabelTwo.TabIndex = 18
        Me.LabelTwo.Text = "LabelTwo"
        '
        'LabelThree
        '
        Me.LabelThree.Location = New System.Drawing.Point(219, 102)
        Me.LabelThree.Name = "LabelThree"
        Me.LabelThree.Size = New System.Drawing.Size(100, 20)
        Me.LabelThree.TabIndex = 19
        Me.LabelThree.Text = "LabelThree"
        '
        'ButtonSeventeen
        '
        Me.ButtonSeventeen.Location = New System.Drawing.Point(322, 102)
        Me.ButtonSeventeen.Name = "ButtonSeventeen"
        Me.ButtonSeventeen.Size = New System.Drawing.Size(90, 30)
        Me.ButtonSeventeen.TabIndex = 20
        Me.ButtonSeventeen.Text = "ButtonSeventeen"
        Me.ButtonSeventeen.UseVisualStyleBackColor = True
        '
        'ButtonEighteen
        '
        Me.ButtonEighteen.Location = New System.Drawing.Point(415, 102)
        Me.ButtonEighteen.Name = "ButtonEighteen"
        Me.ButtonEighteen.Size = New System.Drawing.Size(90, 30)
        Me.ButtonEighteen.TabIndex = 21
        Me.ButtonEighteen.Text = "ButtonEighteen"
        Me.ButtonEighteen.UseVisualStyleBackColor = True
        '
        'LabelFour
        '
        Me.LabelFour.Location = New System.Drawing.Point(3, 135)
        Me.LabelFour.Name = "LabelFour"
        Me.LabelFour.Size = New System.Drawing.Size(100, 20)
        Me.LabelFour.TabIndex = 22
        Me.LabelFour.Text = "LabelFour"
        '
        'ButtonNineteen
        '
        Me.ButtonNineteen.Location = New System.Drawing.Point(106, 135)
        Me.ButtonNineteen.Name = "ButtonNineteen"
        Me.ButtonNineteen.Size = New System.Drawing.Size(90, 30)
        Me.ButtonNineteen.TabIndex = 23
        Me.ButtonNineteen.Text = "ButtonNineteen"
        Me.ButtonNineteen.UseVisualStyleBackColor = True
        '
        'TabPageOne
        '
        Me.TabPageOne.Controls.Add(Me.dgv주문량)
        Me.TabPageOne.Controls.Add(Me.dgv주문요약)
        Me.TabPageOne.Controls.Add(Me.MainContentPanel)
        Me.TabPageOne.Controls.Add(Me.ButtonTwenty)
        Me.TabPageOne.Controls.Add(Me.PictureBoxOne)
        Me.TabPageOne.Controls.Add(Me.GridOne)
        Me.TabPageOne.Controls.Add(Me.ButtonTwentyOne)
        Me.TabPageOne.Controls.Add(Me.Panel6)
        Me.TabPageOne.Controls.Add(Me.Panel9)
        Me.TabPageOne.Controls.Add(Me.PanelSlot10)
        Me.TabPageOne.Controls.Add(Me.PanelSlot27)
        Me.TabPageOne.Controls.Add(Me.AddressResultPanel)
        Me.TabPageOne.Controls.Add(Me.BundleGrid)
        Me.TabPageOne.Controls.Add(Me.cbo검색_상태)
        Me.TabPageOne.Controls.Add(Me.DeliveryOptionsPanel)
        Me.TabPageOne.Controls.Add(Me.dgv접수내역)
        Me.TabPageOne.Controls.Add(Me.G_상점_계산내역_차감)
        Me.TabPageOne.Controls.Add(Me.grid)
        Me.TabPageOne.Controls.Add(Me.Panel12)
        Me.TabPageOne.Controls.Add(Me.ProductNameBox)
        Me.TabPageOne.Controls.Add(Me.radBaeMinOpen)
        Me.TabPageOne.Controls.Add(Me.radRealOpen)
        Me.TabPageOne.Controls.Add(Me.radTogetherOpen)
        Me.TabPageOne.Controls.Add(Me.StatusGrid)
        Me.TabPageOne.AutoScroll = True
        Me.TabPageOne.Location = New System.Drawing.Point(4, 22)
        Me.TabPageOne.Name = "TabPageOne"
        Me.TabPageOne.Size = New System.Drawing.Size(1306, 795)
        Me.TabPageOne.TabIndex = 10
        Me.TabPageOne.Text = "TabPageOne"
        Me.TabPageOne.UseVisualStyleBackColor = True
        '
        'ButtonTwenty
        '
        Me.ButtonTwenty.Location = New System.Drawing.Point(567, 166)
        Me.ButtonTwenty.Name = "ButtonTwenty"
        Me.ButtonTwenty.Size = New System.Drawing.Size(90, 30)
        Me.ButtonTwenty.TabIndex = 3
        Me.ButtonTwenty.Text = "ButtonTwenty"
        Me.ButtonTwenty.UseVisualStyleBackColor = True
        '
        'PictureBoxOne
        '
        Me.PictureBoxOne.Location = New System.Drawing.Point(660, 166)
        Me.PictureBoxOne.Name = "PictureBoxOne"
        Me.PictureBoxOne.Size = New System.Drawing.Size(60, 40)
        Me.PictureBoxOne.TabIndex = 4
        Me.PictureBoxOne.TabStop = False
        '
        'MenuItemOne
        '
        Me.MenuItemOne.Name = "MenuItemOne"
        Me.MenuItemOne.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemOne.Text = "MenuItemOne"
        '
        'GridOne
        '
        Me.GridOne.Location = New System.Drawing.Point(723, 166)
        Me.GridOne.AllowUserToAddRows = False
        Me.GridOne.Name = "GridOne"
        Me.GridOne.Size = New System.Drawing.Size(480, 160)
        Me.GridOne.TabIndex = 5
        '
        'ButtonTwentyOne
        '
        Me.ButtonTwentyOne.Location = New System.Drawing.Point(3, 337)
        Me.ButtonTwentyOne.Name = "ButtonTwentyOne"
        Me.ButtonTwentyOne.Size = New System.Drawing.Size(90, 30)
        Me.ButtonTwentyOne.TabIndex = 6
        Me.ButtonTwentyOne.Text = "ButtonTwentyOne"
        Me.ButtonTwentyOne.UseVisualStyleBackColor = True
        '
        'mainButton
        '
        Me.mainButton.Location = New System.Drawing.Point(3, 3)
        Me.mainButton.Name = "mainButton"
        Me.mainButton.Size = New System.Drawing.Size(90, 30)
        Me.mainButton.TabIndex = 0
        Me.mainButton.Text = "mainButton"
        Me.mainButton.UseVisualStyleBackColor = True
        '
        '주문식별코드등록ToolStripMenuItem
        '
        Me.주문식별코드등록ToolStripMenuItem.Name = "주문식별코드등록ToolStripMenuItem"
        Me.주문식별코드등록ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.주문식별코드등록ToolStripMenuItem.Text = "주문식별코드등록ToolStripMenuItem"
        '
        'secondMenuItem
        '
        Me.secondMenuItem.Name = "secondMenuItem"
        Me.secondMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.secondMenuItem.Text = "secondMenuItem"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        '
        '변경ToolStripMenuItem
        '
        Me.변경ToolStripMenuItem.Name = "변경ToolStripMenuItem"
        Me.변경ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.변경ToolStripMenuItem.Text = "변경ToolStripMenuItem"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(96, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 20)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Label11"
        '
        'Btn_발행_HpY
        '
        Me.Btn_발행_HpY.Location = New System.Drawing.Point(199, 3)
        Me.Btn_발행_HpY.Name = "Btn_발행_HpY"
        Me.Btn_발행_HpY.Size = New System.Drawing.Size(90, 30)
        Me.Btn_발행_HpY.TabIndex = 2
        Me.Btn_발행_HpY.Text = "Btn_발행_HpY"
        Me.Btn_발행_HpY.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(292, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 20)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Label13"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(395, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 20)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Label14"
        '
        '대기발생ToolStripMenuItem
        '
        Me.대기발생ToolStripMenuItem.Name = "대기발생ToolStripMenuItem"
        Me.대기발생ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.대기발생ToolStripMenuItem.Text = "대기발생ToolStripMenuItem"
        '
        '접수입력_Trx
        '
        Me.접수입력_Trx.Location = New System.Drawing.Point(3, 36)
        Me.접수입력_Trx.Name = "접수입력_Trx"
        Me.접수입력_Trx.Size = New System.Drawing.Size(90, 30)
        Me.접수입력_Trx.TabIndex = 5
        Me.접수입력_Trx.Text = "접수입력_Trx"
        Me.접수입력_Trx.UseVisualStyleBackColor = True
        '
        '해제_Rel
        '
        Me.해제_Rel.Location = New System.Drawing.Point(96, 36)
        Me.해제_Rel.Name = "해제_Rel"
        Me.해제_Rel.Size = New System.Drawing.Size(90, 30)
        Me.해제_Rel.TabIndex = 6
        Me.해제_Rel.Text = "해제_Rel"
        Me.해제_Rel.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.mainButton)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.Btn_발행_HpY)
        Me.Panel6.Controls.Add(Me.Label13)
        Me.Panel6.Controls.Add(Me.Label14)
        Me.Panel6.Controls.Add(Me.접수입력_Trx)
        Me.Panel6.Controls.Add(Me.해제_Rel)
        Me.Panel6.Controls.Add(Me.임시저장_Tmp)
        Me.Panel6.Controls.Add(Me.VScrollBar1)
        Me.Panel6.Controls.Add(Me.Label17)
        Me.Panel6.Controls.Add(Me.BtnGiftPrint)
        Me.Panel6.Controls.Add(Me.NumberInput1)
        Me.Panel6.Location = New System.Drawing.Point(96, 337)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(498, 163)
        Me.Panel6.TabIndex = 7
        '
        '임시저장_Tmp
        '
        Me.임시저장_Tmp.Location = New System.Drawing.Point(189, 36)
        Me.임시저장_Tmp.Name = "임시저장_Tmp"
        Me.임시저장_Tmp.Size = New System.Drawing.Size(90, 30)
        Me.임시저장_Tmp.TabIndex = 7
        Me.임시저장_Tmp.Text = "임시저장_Tmp"
        Me.임시저장_Tmp.UseVisualStyleBackColor = True
        '
        'DirectorySearcher1
        '
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(282, 36)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(17, 100)
        Me.VScrollBar1.TabIndex = 8
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(302, 36)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 20)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Label17"
        '
        'BtnGiftPrint
        '
        Me.BtnGiftPrint.Location = New System.Drawing.Point(405, 36)
        Me.BtnGiftPrint.Name = "BtnGiftPrint"
        Me.BtnGiftPrint.Size = New System.Drawing.Size(90, 30)
        Me.BtnGiftPrint.TabIndex = 10
        Me.BtnGiftPrint.Text = "BtnGiftPrint"
        Me.BtnGiftPrint.UseVisualStyleBackColor = True
        '
        'NumberInput1
        '
        Me.NumberInput1.Location = New System.Drawing.Point(3, 139)
        Me.NumberInput1.Name = "NumberInput1"
        Me.NumberInput1.Size = New System.Drawing.Size(120, 21)
        Me.NumberInput1.TabIndex = 11
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.actionButton0)
        Me.Panel9.Location = New System.Drawing.Point(597, 337)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(103, 53)
        Me.Panel9.TabIndex = 8
        '
        'actionButton0
        '
        Me.actionButton0.Location = New System.Drawing.Point(3, 3)
        Me.actionButton0.Name = "actionButton0"
        Me.actionButton0.Size = New System.Drawing.Size(90, 30)
        Me.actionButton0.TabIndex = 0
        Me.actionButton0.Text = "actionButton0"
        Me.actionButton0.UseVisualStyleBackColor = True
        '
        'actionButton1
        '
        Me.actionButton1.Location = New System.Drawing.Point(189, 267)
        Me.actionButton1.Name = "BTN_동이름35"
        Me.actionButton1.Size = New System.Drawing.Size(90, 30)
        Me.actionButton1.TabIndex = 0
        Me.actionButton1.Text = "actionButton1"
        Me.actionButton1.UseVisualStyleBackColor = True
        '
        'actionButton2
        '
        Me.actionButton2.Location = New System.Drawing.Point(189, 465)
        Me.actionButton2.Name = "BTN_동이름59"
        Me.actionButton2.Size = New System.Drawing.Size(90, 30)
        Me.actionButton2.TabIndex = 1
        Me.actionButton2.Text = "actionButton2"
        Me.actionButton2.UseVisualStyleBackColor = True
        '
        'actionButton3
        '
        Me.actionButton3.Location = New System.Drawing.Point(96, 300)
        Me.actionButton3.Name = "BTN_동이름38"
        Me.actionButton3.Size = New System.Drawing.Size(90, 30)
        Me.actionButton3.TabIndex = 2
        Me.actionButton3.Text = "actionButton3"
        Me.actionButton3.UseVisualStyleBackColor = True
        '
        'statusLabel2
        '
        Me.statusLabel2.Location = New System.Drawing.Point(189, 33)
        Me.statusLabel2.Name = "statusLabel2"
        Me.statusLabel2.Size = New System.Drawing.Size(100, 20)
        Me.statusLabel2.TabIndex = 3
        Me.statusLabel2.Text = "statusLabel2"
        '
        'optionCheckBox
        '
        Me.optionCheckBox.Location = New System.Drawing.Point(292, 33)
        Me.optionCheckBox.Name = "optionCheckBox"
        Me.optionCheckBox.Size = New System.Drawing.Size(110, 20)
        Me.optionCheckBox.TabIndex = 4
        Me.optionCheckBox.Text = "optionCheckBox"
        Me.optionCheckBox.UseVisualStyleBackColor = True
        '
        'menuItem1
        '
        Me.menuItem1.Name = "menuItem1"
        Me.menuItem1.Size = New System.Drawing.Size(180, 22)
        Me.menuItem1.Text = "menuItem1"
        '
        'menuItem2
        '
        Me.menuItem2.Name = "menuItem2"
        Me.menuItem2.Size = New System.Drawing.Size(180, 22)
        Me.menuItem2.Text = "menuItem2"
        '
        'contentPanel
        '
        Me.contentPanel.Controls.Add(Me.statusLabel2)
        Me.contentPanel.Controls.Add(Me.optionCheckBox)
        Me.contentPanel.Controls.Add(Me.footerButton)
        Me.contentPanel.Location = New System.Drawing.Point(1, 161)
        Me.contentPanel.Name = "contentPanel"
        Me.contentPanel.Size = New System.Drawing.Size(498, 99)
        Me.contentPanel.TabIndex = 8
        '
        'refreshTimer2
        '
        '
        'secondaryButton
        '
        Me.secondaryButton.Location = New System.Drawing.Point(3, 201)
        Me.secondaryButton.Name = "BTN_동이름25"
        Me.secondaryButton.Size = New System.Drawing.Size(90, 30)
        Me.secondaryButton.TabIndex = 5
        Me.secondaryButton.Text = "secondaryButton"
        Me.secondaryButton.UseVisualStyleBackColor = True
        '
        'gridColumn1
        '
        Me.gridColumn1.HeaderText = "gridColumn1"
        Me.gridColumn1.Name = "gridColumn1"
        '
        'gridColumn2
        '
        Me.gridColumn2.HeaderText = "gridColumn2"
        Me.gridColumn2.Name = "gridColumn2"
        '
        'gridColumn3
        '
        Me.gridColumn3.HeaderText = "gridColumn3"
        Me.gridColumn3.Name = "gridColumn3"
        '
        'gridColumn4
        '
        Me.gridColumn4.HeaderText = "gridColumn4"
        Me.gridColumn4.Name = "gridColumn4"
        '
        'gridColumn5
        '
        Me.gridColumn5.HeaderText = "gridColumn5"
        Me.gridColumn5.Name = "gridColumn5"
        '
        'gridColumn6
        '
        Me.gridColumn6.HeaderText = "gridColumn6"
        Me.gridColumn6.Name = "gridColumn6"
        '
        'gridColumn7
        '
        Me.gridColumn7.HeaderText = "gridColumn7"
        Me.gridColumn7.Name = "gridColumn7"
        '
        'gridColumn8
        '
        Me.gridColumn8.HeaderText = "gridColumn8"
        Me.gridColumn8.Name = "gridColumn8"
        '
        'gridColumn9
        '
        Me.gridColumn9.HeaderText = "gridColumn9"
        Me.gridColumn9.Name = "gridColumn9"
        '
        'gridColumn10
        '
        Me.gridColumn10.HeaderText = "gridColumn10"
        Me.gridColumn10.Name = "gridColumn10"
        '
        'footerButton
        '
        Me.footerButton.Location = New System.Drawing.Point(3, 66)
        Me.footerButton.Name = "footerButton"
        Me.footerButton.Size = New System.Drawing.Size(90, 30)
        Me.footerButton.TabIndex = 6
        Me.footerButton.Text = "footerButton"
        Me.footerButton.UseVisualStyleBackColor = True
        '
        'gridColumn11
        '
        Me.gridColumn11.HeaderText = "gridColumn11"
        Me.gridColumn11.Name = "gridColumn11"
        '
        'gridColumn12
        '
        Me.gridColumn12.HeaderText = "gridColumn12"
        Me.gridColumn12.Name = "gridColumn12"
        '
        'gridColumn13
        '
        Me.gridColumn13.HeaderText = "gridColumn13"
        Me.gridColumn13.Name = "gridColumn13"
        '
        'gridColumn14
        '
        Me.gridColumn14.HeaderText = "gridColumn14"
        Me.gridColumn14.Name = "gridColumn14"
        '
        'gridColumn15
        '
        Me.gridColumn15.HeaderText = "gridColumn15"
        Me.gridColumn15.Name = "gridColumn15"
        '
        'gridColumn16
        '
        Me.gridColumn16.HeaderText = "gridColumn16"
        Me.gridColumn16.Name = "gridColumn16"
        '
        'actionButton17
        '
        Me.actionButton17.Location = New System.Drawing.Point(1028, 3)
        Me.actionButton17.Name = "actionButton17"
        Me.actionButton17.Size = New System.Drawing.Size(90, 30)
        Me.actionButton17.TabIndex = 6
        Me.actionButton17.Text = "actionButton17"
        Me.actionButton17.UseVisualStyleBackColor = True
        '
        'actionButton16
        '
        Me.actionButton16.Location = New System.Drawing.Point(96, 465)
        Me.actionButton16.Name = "BTN_동이름58"
        Me.actionButton16.Size = New System.Drawing.Size(90, 30)
        Me.actionButton16.TabIndex = 7
        Me.actionButton16.Text = "actionButton16"
        Me.actionButton16.UseVisualStyleBackColor = True
        '
        'actionButton22
        '
        Me.actionButton22.Location = New System.Drawing.Point(1121, 3)
        Me.actionButton22.Name = "actionButton22"
        Me.actionButton22.Size = New System.Drawing.Size(90, 30)
        Me.actionButton22.TabIndex = 8
        Me.actionButton22.Text = "actionButton22"
        Me.actionButton22.UseVisualStyleBackColor = True
        '
        'actionButton32
        '
        Me.actionButton32.Location = New System.Drawing.Point(1028, 36)
        Me.actionButton32.Name = "actionButton32"
        Me.actionButton32.Size = New System.Drawing.Size(90, 30)
        Me.actionButton32.TabIndex = 9
        Me.actionButton32.Text = "actionButton32"
        Me.actionButton32.UseVisualStyleBackColor = True
        '
        'actionButton4
        '
        Me.actionButton4.Location = New System.Drawing.Point(96, 201)
        Me.actionButton4.Name = "BTN_동이름26"
        Me.actionButton4.Size = New System.Drawing.Size(90, 30)
        Me.actionButton4.TabIndex = 10
        Me.actionButton4.Text = "actionButton4"
        Me.actionButton4.UseVisualStyleBackColor = True
        '
        'actionButton5
        '
        Me.actionButton5.Location = New System.Drawing.Point(3, 531)
        Me.actionButton5.Name = "BTN_동이름65"
        Me.actionButton5.Size = New System.Drawing.Size(90, 30)
        Me.actionButton5.TabIndex = 11
        Me.actionButton5.Text = "actionButton5"
        Me.actionButton5.UseVisualStyleBackColor = True
        '
        'actionButton6
        '
        Me.actionButton6.Location = New System.Drawing.Point(282, 333)
        Me.actionButton6.Name = "BTN_동이름44"
        Me.actionButton6.Size = New System.Drawing.Size(90, 30)
        Me.actionButton6.TabIndex = 12
        Me.actionButton6.Text = "actionButton6"
        Me.actionButton6.UseVisualStyleBackColor = True
        '
        'actionButton7
        '
        Me.actionButton7.Location = New System.Drawing.Point(468, 181)
        Me.actionButton7.Name = "actionButton7"
        Me.actionButton7.Size = New System.Drawing.Size(90, 30)
        Me.actionButton7.TabIndex = 13
        Me.actionButton7.Text = "actionButton7"
        Me.actionButton7.UseVisualStyleBackColor = True
        '
        'actionButton8
        '
        Me.actionButton8.Location = New System.Drawing.Point(282, 234)
        Me.actionButton8.Name = "BTN_동이름32"
        Me.actionButton8.Size = New System.Drawing.Size(90, 30)
        Me.actionButton8.TabIndex = 14
        Me.actionButton8.Text = "actionButton8"
        Me.actionButton8.UseVisualStyleBackColor = True
        '
        'actionButton9
        '
        Me.actionButton9.Location = New System.Drawing.Point(96, 498)
        Me.actionButton9.Name = "BTN_동이름62"
        Me.actionButton9.Size = New System.Drawing.Size(90, 30)
        Me.actionButton9.TabIndex = 15
        Me.actionButton9.Text = "actionButton9"
        Me.actionButton9.UseVisualStyleBackColor = True
        '
        'actionButton10
        '
        Me.actionButton10.Location = New System.Drawing.Point(3, 333)
        Me.actionButton10.Name = "BTN_동이름41"
        Me.actionButton10.Size = New System.Drawing.Size(90, 30)
        Me.actionButton10.TabIndex = 16
        Me.actionButton10.Text = "actionButton10"
        Me.actionButton10.UseVisualStyleBackColor = True
        '
        'actionButton11
        '
        Me.actionButton11.Location = New System.Drawing.Point(96, 399)
        Me.actionButton11.Name = "BTN_동이름50"
        Me.actionButton11.Size = New System.Drawing.Size(90, 30)
        Me.actionButton11.TabIndex = 17
        Me.actionButton11.Text = "actionButton11"
        Me.actionButton11.UseVisualStyleBackColor = True
        '
        'actionButton12
        '
        Me.actionButton12.Location = New System.Drawing.Point(3, 234)
        Me.actionButton12.Name = "BTN_동이름29"
        Me.actionButton12.Size = New System.Drawing.Size(90, 30)
        Me.actionButton12.TabIndex = 18
        Me.actionButton12.Text = "actionButton12"
        Me.actionButton12.UseVisualStyleBackColor = True
        '
        'actionButton13
        '
        Me.actionButton13.Location = New System.Drawing.Point(96, 366)
        Me.actionButton13.Name = "BTN_동이름46"
        Me.actionButton13.Size = New System.Drawing.Size(90, 30)
        Me.actionButton13.TabIndex = 19
        Me.actionButton13.Text = "actionButton13"
        Me.actionButton13.UseVisualStyleBackColor = True
        '
        'actionButton14
        '
        Me.actionButton14.Location = New System.Drawing.Point(189, 432)
        Me.actionButton14.Name = "BTN_동이름55"
        Me.actionButton14.Size = New System.Drawing.Size(90, 30)
        Me.actionButton14.TabIndex = 20
        Me.actionButton14.Text = "actionButton14"
        Me.actionButton14.UseVisualStyleBackColor = True
        '
        'actionButton15
        '
        Me.actionButton15.Location = New System.Drawing.Point(96, 267)
        Me.actionButton15.Name = "BTN_동이름34"
        Me.actionButton15.Size = New System.Drawing.Size(90, 30)
        Me.actionButton15.TabIndex = 21
        Me.actionButton15.Text = "actionButton15"
        Me.actionButton15.UseVisualStyleBackColor = True
        '
        'actionButton162
        '
        Me.actionButton162.Location = New System.Drawing.Point(561, 181)
        Me.actionButton162.Name = "actionButton162"
        Me.actionButton162.Size = New System.Drawing.Size(90, 30)
        Me.actionButton162.TabIndex = 22
        Me.actionButton162.Text = "actionButton162"
        Me.actionButton162.UseVisualStyleBackColor = True
        '
        'PrimaryButton
        '
        Me.PrimaryButton.Location = New System.Drawing.Point(3, 300)
        Me.PrimaryButton.Name = "BTN_동이름37"
        Me.PrimaryButton.Size = New System.Drawing.Size(90, 30)
        Me.PrimaryButton.TabIndex = 2
        Me.PrimaryButton.Text = "PrimaryButton"
        Me.PrimaryButton.UseVisualStyleBackColor = True
        '
        'ThirdButton2
        '
        Me.ThirdButton2.Location = New System.Drawing.Point(282, 498)
        Me.ThirdButton2.Name = "BTN_동이름64"
        Me.ThirdButton2.Size = New System.Drawing.Size(90, 30)
        Me.ThirdButton2.TabIndex = 3
        Me.ThirdButton2.Text = "ThirdButton2"
        Me.ThirdButton2.UseVisualStyleBackColor = True
        '
        'FourthButton
        '
        Me.FourthButton.Location = New System.Drawing.Point(189, 333)
        Me.FourthButton.Name = "BTN_동이름43"
        Me.FourthButton.Size = New System.Drawing.Size(90, 30)
        Me.FourthButton.TabIndex = 4
        Me.FourthButton.Text = "FourthButton"
        Me.FourthButton.UseVisualStyleBackColor = True
        '
        'FifthButton
        '
        Me.FifthButton.Location = New System.Drawing.Point(282, 399)
        Me.FifthButton.Name = "BTN_동이름52"
        Me.FifthButton.Size = New System.Drawing.Size(90, 30)
        Me.FifthButton.TabIndex = 5
        Me.FifthButton.Text = "FifthButton"
        Me.FifthButton.UseVisualStyleBackColor = True
        '
        'SixthButton2
        '
        Me.SixthButton2.Location = New System.Drawing.Point(375, 1060)
        Me.SixthButton2.Name = "SixthButton2"
        Me.SixthButton2.Size = New System.Drawing.Size(90, 30)
        Me.SixthButton2.TabIndex = 6
        Me.SixthButton2.Text = "SixthButton2"
        Me.SixthButton2.UseVisualStyleBackColor = True
        '
        'SeventhButton2
        '
        Me.SeventhButton2.Location = New System.Drawing.Point(3, 498)
        Me.SeventhButton2.Name = "BTN_동이름61"
        Me.SeventhButton2.Size = New System.Drawing.Size(90, 30)
        Me.SeventhButton2.TabIndex = 7
        Me.SeventhButton2.Text = "SeventhButton2"
        Me.SeventhButton2.UseVisualStyleBackColor = True
        '
        'EighthButton2
        '
        Me.EighthButton2.Location = New System.Drawing.Point(282, 300)
        Me.EighthButton2.Name = "BTN_동이름40"
        Me.EighthButton2.Size = New System.Drawing.Size(90, 30)
        Me.EighthButton2.TabIndex = 8
        Me.EighthButton2.Text = "EighthButton2"
        Me.EighthButton2.UseVisualStyleBackColor = True
        '
        'NinthButton
        '
        Me.NinthButton.Location = New System.Drawing.Point(3, 399)
        Me.NinthButton.Name = "BTN_동이름49"
        Me.NinthButton.Size = New System.Drawing.Size(90, 30)
        Me.NinthButton.TabIndex = 9
        Me.NinthButton.Text = "NinthButton"
        Me.NinthButton.UseVisualStyleBackColor = True
        '
        'TenthButton2
        '
        Me.TenthButton2.Location = New System.Drawing.Point(282, 201)
        Me.TenthButton2.Name = "BTN_동이름28"
        Me.TenthButton2.Size = New System.Drawing.Size(90, 30)
        Me.TenthButton2.TabIndex = 10
        Me.TenthButton2.Text = "TenthButton2"
        Me.TenthButton2.UseVisualStyleBackColor = True
        '
        'StatusLabel7
        '
        Me.StatusLabel7.Location = New System.Drawing.Point(840, 1060)
        Me.StatusLabel7.Name = "StatusLabel7"
        Me.StatusLabel7.Size = New System.Drawing.Size(100, 20)
        Me.StatusLabel7.TabIndex = 11
        Me.StatusLabel7.Text = "StatusLabel7"
        '
        'PollTimer
        '
        '
        'FirstTextColumn
        '
        Me.FirstTextColumn.HeaderText = "FirstTextColumn"
        Me.FirstTextColumn.Name = "FirstTextColumn"
        '
        'SecondTextColumn
        '
        Me.SecondTextColumn.HeaderText = "SecondTextColumn"
        Me.SecondTextColumn.Name = "SecondTextColumn"
        '
        'ThirdTextColumn
        '
        Me.ThirdTextColumn.HeaderText = "ThirdTextColumn"
        Me.ThirdTextColumn.Name = "ThirdTextColumn"
        '
        'FourthTextColumn
        '
        Me.FourthTextColumn.HeaderText = "FourthTextColumn"
        Me.FourthTextColumn.Name = "FourthTextColumn"
        '
        'FifthTextColumn
        '
        Me.FifthTextColumn.HeaderText = "FifthTextColumn"
        Me.FifthTextColumn.Name = "FifthTextColumn"
        '
        'SixthTextColumn
        '
        Me.SixthTextColumn.HeaderText = "SixthTextColumn"
        Me.SixthTextColumn.Name = "SixthTextColumn"
        '
        'SeventhTextColumn
        '
        Me.SeventhTextColumn.HeaderText = "SeventhTextColumn"
        Me.SeventhTextColumn.Name = "SeventhTextColumn"
        '
        'EighthTextColumn
        '
        Me.EighthTextColumn.HeaderText = "EighthTextColumn"
        Me.EighthTextColumn.Name = "EighthTextColumn"
        '
        'NinthTextColumn
        '
        Me.NinthTextColumn.HeaderText = "NinthTextColumn"
        Me.NinthTextColumn.Name = "NinthTextColumn"
        '
        'DataColumn01
        '
        Me.DataColumn01.HeaderText = "DataColumn01"
        Me.DataColumn01.Name = "DataColumn01"
        '
        'DataColumn02
        '
        Me.DataColumn02.HeaderText = "DataColumn02"
        Me.DataColumn02.Name = "DataColumn02"
        '
        'DataColumn03
        '
        Me.DataColumn03.HeaderText = "DataColumn03"
        Me.DataColumn03.Name = "DataColumn03"
        '
        'DataColumn04
        '
        Me.DataColumn04.HeaderText = "DataColumn04"
        Me.DataColumn04.Name = "DataColumn04"
        '
        'DataColumn05
        '
        Me.DataColumn05.HeaderText = "DataColumn05"
        Me.DataColumn05.Name = "DataColumn05"
        '
        'DataColumn06
        '
        Me.DataColumn06.HeaderText = "DataColumn06"
        Me.DataColumn06.Name = "DataColumn06"
        '
        'DataColumn07
        '
        Me.DataColumn07.HeaderText = "DataColumn07"
        Me.DataColumn07.Name = "DataColumn07"
        '
        'DataColumn08
        '
        Me.DataColumn08.HeaderText = "DataColumn08"
        Me.DataColumn08.Name = "DataColumn08"
        '
        'DataColumn09
        '
        Me.DataColumn09.HeaderText = "DataColumn09"
        Me.DataColumn09.Name = "DataColumn09"
        '
        'DataColumn10
        '
        Me.DataColumn10.HeaderText = "DataColumn10"
        Me.DataColumn10.Name = "DataColumn10"
        '
        'DataColumn11
        '
        Me.DataColumn11.HeaderText = "DataColumn11"
        Me.DataColumn11.Name = "DataColumn11"
        '
        'DataColumn12
        '
        Me.DataColumn12.HeaderText = "DataColumn12"
        Me.DataColumn12.Name = "DataColumn12"
        '
        'DataColumn13
        '
        Me.DataColumn13.HeaderText = "DataColumn13"
        Me.DataColumn13.Name = "DataColumn13"
        '
        'DataColumn14
        '
        Me.DataColumn14.HeaderText = "DataColumn14"
        Me.DataColumn14.Name = "DataColumn14"
        '
        'DataColumn15
        '
        Me.DataColumn15.HeaderText = "DataColumn15"
        Me.DataColumn15.Name = "DataColumn15"
        '
        'DataColumn16
        '
        Me.DataColumn16.HeaderText = "DataColumn16"
        Me.DataColumn16.Name = "DataColumn16"
        '
        'DataColumn17
        '
        Me.DataColumn17.HeaderText = "DataColumn17"
        Me.DataColumn17.Name = "DataColumn17"
        '
        'DataColumn18
        '
        Me.DataColumn18.HeaderText = "DataColumn18"
        Me.DataColumn18.Name = "DataColumn18"
        '
        'DataColumn19
        '
        Me.DataColumn19.HeaderText = "DataColumn19"
        Me.DataColumn19.Name = "DataColumn19"
        '
        'DataColumn20
        '
        Me.DataColumn20.HeaderText = "DataColumn20"
        Me.DataColumn20.Name = "DataColumn20"
        '
        'DataColumn21
        '
        Me.DataColumn21.HeaderText = "DataColumn21"
        Me.DataColumn21.Name = "DataColumn21"
        '
        'DataColumn22
        '
        Me.DataColumn22.HeaderText = "DataColumn22"
        Me.DataColumn22.Name = "DataColumn22"
        '
        'DataColumn23
        '
        Me.DataColumn23.HeaderText = "DataColumn23"
        Me.DataColumn23.Name = "DataColumn23"
        '
        'DataColumn24
        '
        Me.DataColumn24.HeaderText = "DataColumn24"
        Me.DataColumn24.Name = "DataColumn24"
        '
        'DataColumn25
        '
        Me.DataColumn25.HeaderText = "DataColumn25"
        Me.DataColumn25.Name = "DataColumn25"
        '
        'DataColumn26
        '
        Me.DataColumn26.HeaderText = "DataColumn26"
        Me.DataColumn26.Name = "DataColumn26"
        '
        'DataColumn27
        '
        Me.DataColumn27.HeaderText = "DataColumn27"
        Me.DataColumn27.Name = "DataColumn27"
        '
        'DataColumn28
        '
        Me.DataColumn28.HeaderText = "DataColumn28"
        Me.DataColumn28.Name = "DataColumn28"
        '
        'DataColumn29
        '
        Me.DataColumn29.HeaderText = "DataColumn29"
        Me.DataColumn29.Name = "DataColumn29"
        '
        'DataColumn30
        '
        Me.DataColumn30.HeaderText = "DataColumn30"
        Me.DataColumn30.Name = "DataColumn30"
        '
        'DataColumn31
        '
        Me.DataColumn31.HeaderText = "DataColumn31"
        Me.DataColumn31.Name = "DataColumn31"
        '
        'DataColumn32
        '
        Me.DataColumn32.HeaderText = "DataColumn32"
        Me.DataColumn32.Name = "DataColumn32"
        '
        'DataColumn33
        '
        Me.DataColumn33.HeaderText = "DataColumn33"
        Me.DataColumn33.Name = "DataColumn33"
        '
        'DataColumn34
        '
        Me.DataColumn34.HeaderText = "DataColumn34"
        Me.DataColumn34.Name = "DataColumn34"
        '
        'DataColumn35
        '
        Me.DataColumn35.HeaderText = "DataColumn35"
        Me.DataColumn35.Name = "DataColumn35"
        '
        'DataColumn36
        '
        Me.DataColumn36.HeaderText = "DataColumn36"
        Me.DataColumn36.Name = "DataColumn36"
        '
        'DataColumn37
        '
        Me.DataColumn37.HeaderText = "DataColumn37"
        Me.DataColumn37.Name = "DataColumn37"
        '
        'ItemColumn01
        '
        Me.ItemColumn01.HeaderText = "ItemColumn01"
        Me.ItemColumn01.Name = "ItemColumn01"
        '
        'ItemColumn02
        '
        Me.ItemColumn02.HeaderText = "ItemColumn02"
        Me.ItemColumn02.Name = "ItemColumn02"
        '
        'ItemColumn03
        '
        Me.ItemColumn03.HeaderText = "ItemColumn03"
        Me.ItemColumn03.Name = "ItemColumn03"
        '
        'ItemColumn04
        '
        Me.ItemColumn04.HeaderText = "ItemColumn04"
        Me.ItemColumn04.Name = "ItemColumn04"
        '
        'ItemColumn05
        '
        Me.ItemColumn05.HeaderText = "ItemColumn05"
        Me.ItemColumn05.Name = "ItemColumn05"
        '
        'ItemColumn06
        '
        Me.ItemColumn06.HeaderText = "ItemColumn06"
        Me.ItemColumn06.Name = "ItemColumn06"
        '
        'ItemColumn07
        '
        Me.ItemColumn07.HeaderText = "ItemColumn07"
        Me.ItemColumn07.Name = "ItemColumn07"
        '
        'ItemColumn08
        '
        Me.ItemColumn08.HeaderText = "ItemColumn08"
        Me.ItemColumn08.Name = "ItemColumn08"
        '
        'ItemColumn09
        '
        Me.ItemColumn09.HeaderText = "ItemColumn09"
        Me.ItemColumn09.Name = "ItemColumn09"
        '
        'ItemColumn10
        '
        Me.ItemColumn10.HeaderText = "ItemColumn10"
        Me.ItemColumn10.Name = "ItemColumn10"
        '
        'ItemColumn11
        '
        Me.ItemColumn11.HeaderText = "ItemColumn11"
        Me.ItemColumn11.Name = "ItemColumn11"
        '
        'ItemColumn12
        '
        Me.ItemColumn12.HeaderText = "ItemColumn12"
        Me.ItemColumn12.Name = "ItemColumn12"
        '
        'ItemColumn13
        '
        Me.ItemColumn13.HeaderText = "ItemColumn13"
        Me.ItemColumn13.Name = "ItemColumn13"
        '
        'ItemColumn14
        '
        Me.ItemColumn14.HeaderText = "ItemColumn14"
        Me.ItemColumn14.Name = "ItemColumn14"
        '
        'ItemColumn15
        '
        Me.ItemColumn15.HeaderText = "ItemColumn15"
        Me.ItemColumn15.Name = "ItemColumn15"
        '
        'ItemColumn16
        '
        Me.ItemColumn16.HeaderText = "ItemColumn16"
        Me.ItemColumn16.Name = "ItemColumn16"
        '
        'ItemColumn17
        '
        Me.ItemColumn17.HeaderText = "ItemColumn17"
        Me.ItemColumn17.Name = "ItemColumn17"
        '
        'ItemColumn18
        '
        Me.ItemColumn18.HeaderText = "ItemColumn18"
        Me.ItemColumn18.Name = "ItemColumn18"
        '
        'ItemColumn19
        '
        Me.ItemColumn19.HeaderText = "ItemColumn19"
        Me.ItemColumn19.Name = "ItemColumn19"
        '
        'ItemColumn20
        '
        Me.ItemColumn20.HeaderText = "ItemColumn20"
        Me.ItemColumn20.Name = "ItemColumn20"
        '
        'ItemColumn21
        '
        Me.ItemColumn21.HeaderText = "ItemColumn21"
        Me.ItemColumn21.Name = "ItemColumn21"
        '
        'ItemColumn22
        '
        Me.ItemColumn22.HeaderText = "ItemColumn22"
        Me.ItemColumn22.Name = "ItemColumn22"
        '
        'ItemColumn23
        '
        Me.ItemColumn23.HeaderText = "ItemColumn23"
        Me.ItemColumn23.Name = "ItemColumn23"
        '
        'ItemColumn24
        '
        Me.ItemColumn24.HeaderText = "ItemColumn24"
        Me.ItemColumn24.Name = "ItemColumn24"
        '
        'ItemColumn25
        '
        Me.ItemColumn25.HeaderText = "ItemColumn25"
        Me.ItemColumn25.Name = "ItemColumn25"
        '
        'ItemColumn26
        '
        Me.ItemColumn26.HeaderText = "ItemColumn26"
        Me.ItemColumn26.Name = "ItemColumn26"
        '
        'ItemColumn27
        '
        Me.ItemColumn27.HeaderText = "ItemColumn27"
        Me.ItemColumn27.Name = "ItemColumn27"
        '
        'ItemColumn28
        '
        Me.ItemColumn28.HeaderText = "ItemColumn28"
        Me.ItemColumn28.Name = "ItemColumn28"
        '
        'ItemColumn29
        '
        Me.ItemColumn29.HeaderText = "ItemColumn29"
        Me.ItemColumn29.Name = "ItemColumn29"
        '
        'ItemColumn30
        '
        Me.ItemColumn30.HeaderText = "ItemColumn30"
        Me.ItemColumn30.Name = "ItemColumn30"
        '
        'ItemColumn31
        '
        Me.ItemColumn31.HeaderText = "ItemColumn31"
        Me.ItemColumn31.Name = "ItemColumn31"
        '
        'ItemColumn32
        '
        Me.ItemColumn32.HeaderText = "ItemColumn32"
        Me.ItemColumn32.Name = "ItemColumn32"
        '
        'ItemColumn33
        '
        Me.ItemColumn33.HeaderText = "ItemColumn33"
        Me.ItemColumn33.Name = "ItemColumn33"
        '
        'ItemColumn34
        '
        Me.ItemColumn34.HeaderText = "ItemColumn34"
        Me.ItemColumn34.Name = "ItemColumn34"
        '
        'ItemColumn35
        '
        Me.ItemColumn35.DataPropertyName = "전화시간"
        Me.ItemColumn35.HeaderText = "ItemColumn35"
        Me.ItemColumn35.Name = "ItemColumn35"
        '
        'ItemColumn36
        '
        Me.ItemColumn36.HeaderText = "ItemColumn36"
        Me.ItemColumn36.Name = "ItemColumn36"
        '
        'ItemColumn37
        '
        Me.ItemColumn37.HeaderText = "ItemColumn37"
        Me.ItemColumn37.Name = "ItemColumn37"
        '
        'ItemColumn38
        '
        Me.ItemColumn38.HeaderText = "ItemColumn38"
        Me.ItemColumn38.Name = "ItemColumn38"
        '
        '추가사항전송
        '
        Me.추가사항전송.Location = New System.Drawing.Point(3, 3)
        Me.추가사항전송.Name = "추가사항전송"
        Me.추가사항전송.Size = New System.Drawing.Size(90, 30)
        Me.추가사항전송.TabIndex = 0
        Me.추가사항전송.Text = "추가사항전송"
        Me.추가사항전송.UseVisualStyleBackColor = True
        '
        '주문수정추가
        '
        Me.주문수정추가.Location = New System.Drawing.Point(96, 3)
        Me.주문수정추가.Name = "주문수정추가"
        Me.주문수정추가.Size = New System.Drawing.Size(90, 30)
        Me.주문수정추가.TabIndex = 1
        Me.주문수정추가.Text = "주문수정추가"
        Me.주문수정추가.UseVisualStyleBackColor = True
        '
        '출력하기버튼
        '
        Me.출력하기버튼.Location = New System.Drawing.Point(189, 3)
        Me.출력하기버튼.Name = "출력하기버튼"
        Me.출력하기버튼.Size = New System.Drawing.Size(90, 30)
        Me.출력하기버튼.TabIndex = 2
        Me.출력하기버튼.Text = "출력하기버튼"
        Me.출력하기버튼.UseVisualStyleBackColor = True
        '
        '취소하기버튼
        '
        Me.취소하기버튼.Location = New System.Drawing.Point(282, 3)
        Me.취소하기버튼.Name = "취소하기버튼"
        Me.취소하기버튼.Size = New System.Drawing.Size(90, 30)
        Me.취소하기버튼.TabIndex = 3
        Me.취소하기버튼.Text = "취소하기버튼"
        Me.취소하기버튼.UseVisualStyleBackColor = True
        '
        '신규주문추가
        '
        Me.신규주문추가.Location = New System.Drawing.Point(375, 3)
        Me.신규주문추가.Name = "신규주문추가"
        Me.신규주문추가.Size = New System.Drawing.Size(90, 30)
        Me.신규주문추가.TabIndex = 4
        Me.신규주문추가.Text = "신규주문추가"
        Me.신규주문추가.UseVisualStyleBackColor = True
        '
        '주문수정전송
        '
        Me.주문수정전송.Location = New System.Drawing.Point(468, 3)
        Me.주문수정전송.Name = "주문수정전송"
        Me.주문수정전송.Size = New System.Drawing.Size(90, 30)
        Me.주문수정전송.TabIndex = 5
        Me.주문수정전송.Text = "주문수정전송"
        Me.주문수정전송.UseVisualStyleBackColor = True
        '
        '제조주문접수
        '
        Me.제조주문접수.Location = New System.Drawing.Point(3, 36)
        Me.제조주문접수.Name = "제조주문접수"
        Me.제조주문접수.Size = New System.Drawing.Size(90, 30)
        Me.제조주문접수.TabIndex = 6
        Me.제조주문접수.Text = "제조주문접수"
        Me.제조주문접수.UseVisualStyleBackColor = True
        '
        '완료주문종료
        '
        Me.완료주문종료.Location = New System.Drawing.Point(96, 36)
        Me.완료주문종료.Name = "완료주문종료"
        Me.완료주문종료.Size = New System.Drawing.Size(90, 30)
        Me.완료주문종료.TabIndex = 7
        Me.완료주문종료.Text = "완료주문종료"
        Me.완료주문종료.UseVisualStyleBackColor = True
        '
        '인쇄하기버튼
        '
        Me.인쇄하기버튼.Location = New System.Drawing.Point(189, 36)
        Me.인쇄하기버튼.Name = "인쇄하기버튼"
        Me.인쇄하기버튼.Size = New System.Drawing.Size(90, 30)
        Me.인쇄하기버튼.TabIndex = 8
        Me.인쇄하기버튼.Text = "인쇄하기버튼"
        Me.인쇄하기버튼.UseVisualStyleBackColor = True
        '
        '신용카드결제
        '
        Me.신용카드결제.Location = New System.Drawing.Point(282, 36)
        Me.신용카드결제.Name = "신용카드결제"
        Me.신용카드결제.Size = New System.Drawing.Size(90, 30)
        Me.신용카드결제.TabIndex = 9
        Me.신용카드결제.Text = "신용카드결제"
        Me.신용카드결제.UseVisualStyleBackColor = True
        '
        '종이영수증출력
        '
        Me.종이영수증출력.Location = New System.Drawing.Point(375, 36)
        Me.종이영수증출력.Name = "종이영수증출력"
        Me.종이영수증출력.Size = New System.Drawing.Size(90, 30)
        Me.종이영수증출력.TabIndex = 10
        Me.종이영수증출력.Text = "종이영수증출력"
        Me.종이영수증출력.UseVisualStyleBackColor = True
        '
        '영수증출력미리보기
        '
        Me.영수증출력미리보기.Location = New System.Drawing.Point(468, 36)
        Me.영수증출력미리보기.Name = "영수증출력미리보기"
        Me.영수증출력미리보기.Size = New System.Drawing.Size(90, 30)
        Me.영수증출력미리보기.TabIndex = 11
        Me.영수증출력미리보기.Text = "영수증출력미리보기"
        Me.영수증출력미리보기.UseVisualStyleBackColor = True
        '
        '주문시간보기
        '
        Me.주문시간보기.Location = New System.Drawing.Point(3, 69)
        Me.주문시간보기.Name = "주문시간보기"
        Me.주문시간보기.Size = New System.Drawing.Size(90, 30)
        Me.주문시간보기.TabIndex = 12
        Me.주문시간보기.Text = "주문시간보기"
        Me.주문시간보기.UseVisualStyleBackColor = True
        '
        '추가사항기록
        '
        Me.추가사항기록.Location = New System.Drawing.Point(96, 69)
        Me.추가사항기록.Name = "추가사항기록"
        Me.추가사항기록.Size = New System.Drawing.Size(90, 30)
        Me.추가사항기록.TabIndex = 13
        Me.추가사항기록.Text = "추가사항기록"
        Me.추가사항기록.UseVisualStyleBackColor = True
        '
        '스캔하기버튼
        '
        Me.스캔하기버튼.Location = New System.Drawing.Point(189, 69)
        Me.스캔하기버튼.Name = "스캔하기버튼"
        Me.스캔하기버튼.Size = New System.Drawing.Size(90, 30)
        Me.스캔하기버튼.TabIndex = 14
        Me.스캔하기버튼.Text = "스캔하기버튼"
        Me.스캔하기버튼.UseVisualStyleBackColor = True
        '
        '종료하기버튼
        '
        Me.종료하기버튼.Location = New System.Drawing.Point(282, 69)
        Me.종료하기버튼.Name = "종료하기버튼"
        Me.종료하기버튼.Size = New System.Drawing.Size(90, 30)
        Me.종료하기버튼.TabIndex = 15
        Me.종료하기버튼.Text = "종료하기버튼"
        Me.종료하기버튼.UseVisualStyleBackColor = True
        '
        '보류하기버튼
        '
        Me.보류하기버튼.Location = New System.Drawing.Point(375, 69)
        Me.보류하기버튼.Name = "보류하기버튼"
        Me.보류하기버튼.Size = New System.Drawing.Size(90, 30)
        Me.보류하기버튼.TabIndex = 16
        Me.보류하기버튼.Text = "보류하기버튼"
        Me.보류하기버튼.UseVisualStyleBackColor = True
        '
        '초기화버튼
        '
        Me.초기화버튼.Location = New System.Drawing.Point(468, 69)
        Me.초기화버튼.Name = "초기화버튼"
        Me.초기화버튼.Size = New System.Drawing.Size(90, 30)
        Me.초기화버튼.TabIndex = 17
        Me.초기화버튼.Text = "초기화버튼"
        Me.초기화버튼.UseVisualStyleBackColor = True
        '
        'aImgList
        '
        Me.aImgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.aImgList.ImageSize = New System.Drawing.Size(16, 16)
        Me.aImgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblLinkBtn
        '
        Me.lblLinkBtn.Location = New System.Drawing.Point(3, 102)
        Me.lblLinkBtn.Name = "lblLinkBtn"
        Me.lblLinkBtn.Size = New System.Drawing.Size(100, 20)
        Me.lblLinkBtn.TabIndex = 18
        Me.lblLinkBtn.Text = "lblLinkBtn"
        '
        'rtxtComment
        '
        Me.rtxtComment.Location = New System.Drawing.Point(106, 102)
        Me.rtxtComment.Name = "rtxtComment"
        Me.rtxtComment.Size = New System.Drawing.Size(200, 100)
        Me.rtxtComment.TabIndex = 19
        '
        '주문메모전송
        '
        Me.주문메모전송.Location = New System.Drawing.Point(309, 102)
        Me.주문메모전송.Name = "주문메모전송"
        Me.주문메모전송.Size = New System.Drawing.Size(90, 30)
        Me.주문메모전송.TabIndex = 20
        Me.주문메모전송.Text = "주문메모전송"
        Me.주문메모전송.UseVisualStyleBackColor = True
        '
        'rtxtTableOrder
        '
        Me.rtxtTableOrder.Location = New System.Drawing.Point(3, 205)
        Me.rtxtTableOrder.Name = "rtxtTableOrder"
        Me.rtxtTableOrder.Size = New System.Drawing.Size(200, 100)
        Me.rtxtTableOrder.TabIndex = 21
        '
        '주문테이블적용
        '
        Me.주문테이블적용.Location = New System.Drawing.Point(206, 205)
        Me.주문테이블적용.Name = "주문테이블적용"
        Me.주문테이블적용.Size = New System.Drawing.Size(90, 30)
        Me.주문테이블적용.TabIndex = 22
        Me.주문테이블적용.Text = "주문테이블적용"
        Me.주문테이블적용.UseVisualStyleBackColor = True
        '
        'txtTableNumber
        '
        Me.txtTableNumber.Location = New System.Drawing.Point(299, 205)
        Me.txtTableNumber.Name = "txtTableNumber"
        Me.txtTableNumber.Size = New System.Drawing.Size(120, 21)
        Me.txtTableNumber.TabIndex = 23
        '
        'txtGuestNumber
        '
        Me.txtGuestNumber.Location = New System.Drawing.Point(422, 205)
        Me.txtGuestNumber.Name = "txtGuestNumber"
        Me.txtGuestNumber.Size = New System.Drawing.Size(120, 21)
        Me.txtGuestNumber.TabIndex = 24
        '
        'lblGuestNumber
        '
        Me.lblGuestNumber.Location = New System.Drawing.Point(3, 308)
        Me.lblGuestNumber.Name = "lblGuestNumber"
        Me.lblGuestNumber.Size = New System.Drawing.Size(100, 20)
        Me.lblGuestNumber.TabIndex = 25
        Me.lblGuestNumber.Text = "lblGuestNumber"
        '
        'pnlOrderTable
        '
        Me.pnlOrderTable.Controls.Add(Me.추가사항전송)
        Me.pnlOrderTable.Controls.Add(Me.주문수정추가)
        Me.pnlOrderTable.Controls.Add(Me.출력하기버튼)
        Me.pnlOrderTable.Controls.Add(Me.취소하기버튼)
        Me.pnlOrderTable.Controls.Add(Me.신규주문추가)
        Me.pnlOrderTable.Controls.Add(Me.주문수정전송)
        Me.pnlOrderTable.Controls.Add(Me.제조주문접수)
        Me.pnlOrderTable.Controls.Add(Me.완료주문종료)
        Me.pnlOrderTable.Controls.Add(Me.인쇄하기버튼)
        Me.pnlOrderTable.Controls.Add(Me.신용카드결제)
        Me.pnlOrderTable.Controls.Add(Me.종이영수증출력)
        Me.pnlOrderTable.Controls.Add(Me.영수증출력미리보기)
        Me.pnlOrderTable.Controls.Add(Me.주문시간보기)
        Me.pnlOrderTable.Controls.Add(Me.추가사항기록)
        Me.pnlOrderTable.Controls.Add(Me.스캔하기버튼)
        Me.pnlOrderTable.Controls.Add(Me.종료하기버튼)
        Me.pnlOrderTable.Controls.Add(Me.보류하기버튼)
        Me.pnlOrderTable.Controls.Add(Me.초기화버튼)
        Me.pnlOrderTable.Controls.Add(Me.lblLinkBtn)
        Me.pnlOrderTable.Controls.Add(Me.rtxtComment)
        Me.pnlOrderTable.Controls.Add(Me.주문메모전송)
        Me.pnlOrderTable.Controls.Add(Me.rtxtTableOrder)
        Me.pnlOrderTable.Controls.Add(Me.주문테이블적용)
        Me.pnlOrderTable.Controls.Add(Me.txtTableNumber)
        Me.pnlOrderTable.Controls.Add(Me.txtGuestNumber)
        Me.pnlOrderTable.Controls.Add(Me.lblGuestNumber)
        Me.pnlOrderTable.Controls.Add(Me.rdo1인)
        Me.pnlOrderTable.Location = New System.Drawing.Point(278, 3)
        Me.pnlOrderTable.Name = "pnlOrderTable"
        Me.pnlOrderTable.Size = New System.Drawing.Size(561, 331)
        Me.pnlOrderTable.TabIndex = 1
        '
        'rdo1인
        '
        Me.rdo1인.Location = New System.Drawing.Point(106, 308)
        Me.rdo1인.Name = "rdo1인"
        Me.rdo1인.Size = New System.Drawing.Size(110, 20)
        Me.rdo1인.TabIndex = 26
        Me.rdo1인.Text = "rdo1인"
        Me.rdo1인.UseVisualStyleBackColor = True
        '
        'ChoiceRadio1
        '
        Me.ChoiceRadio1.Location = New System.Drawing.Point(1026, 135)
        Me.ChoiceRadio1.Name = "ChoiceRadio1"
        Me.ChoiceRadio1.Size = New System.Drawing.Size(110, 20)
        Me.ChoiceRadio1.TabIndex = 46
        Me.ChoiceRadio1.Text = "ChoiceRadio1"
        Me.ChoiceRadio1.UseVisualStyleBackColor = True
        '
        'ChoiceRadio2
        '
        Me.ChoiceRadio2.Location = New System.Drawing.Point(1139, 135)
        Me.ChoiceRadio2.Name = "ChoiceRadio2"
        Me.ChoiceRadio2.Size = New System.Drawing.Size(110, 20)
        Me.ChoiceRadio2.TabIndex = 47
        Me.ChoiceRadio2.Text = "ChoiceRadio2"
        Me.ChoiceRadio2.UseVisualStyleBackColor = True
        '
        'ChoiceRadio3
        '
        Me.ChoiceRadio3.Location = New System.Drawing.Point(3, 168)
        Me.ChoiceRadio3.Name = "ChoiceRadio3"
        Me.ChoiceRadio3.Size = New System.Drawing.Size(110, 20)
        Me.ChoiceRadio3.TabIndex = 48
        Me.ChoiceRadio3.Text = "ChoiceRadio3"
        Me.ChoiceRadio3.UseVisualStyleBackColor = True
        '
        'ChoiceRadio4
        '
        Me.ChoiceRadio4.Location = New System.Drawing.Point(116, 168)
        Me.ChoiceRadio4.Name = "ChoiceRadio4"
        Me.ChoiceRadio4.Size = New System.Drawing.Size(110, 20)
        Me.ChoiceRadio4.TabIndex = 49
        Me.ChoiceRadio4.Text = "ChoiceRadio4"
        Me.ChoiceRadio4.UseVisualStyleBackColor = True
        '
        'ChoiceRadio5
        '
        Me.ChoiceRadio5.Location = New System.Drawing.Point(229, 168)
        Me.ChoiceRadio5.Name = "ChoiceRadio5"
        Me.ChoiceRadio5.Size = New System.Drawing.Size(110, 20)
        Me.ChoiceRadio5.TabIndex = 50
        Me.ChoiceRadio5.Text = "ChoiceRadio5"
        Me.ChoiceRadio5.UseVisualStyleBackColor = True
        '
        'ChoiceRadio6
        '
        Me.ChoiceRadio6.Location = New System.Drawing.Point(342, 168)
        Me.ChoiceRadio6.Name = "ChoiceRadio6"
        Me.ChoiceRadio6.Size = New System.Drawing.Size(110, 20)
        Me.ChoiceRadio6.TabIndex = 51
        Me.ChoiceRadio6.Text = "ChoiceRadio6"
        Me.ChoiceRadio6.UseVisualStyleBackColor = True
        '
        'ChoiceRadio7
        '
        Me.ChoiceRadio7.Location = New System.Drawing.Point(455, 168)
        Me.ChoiceRadio7.Name = "ChoiceRadio7"
        Me.ChoiceRadio7.Size = New System.Drawing.Size(110, 20)
        Me.ChoiceRadio7.TabIndex = 52
        Me.ChoiceRadio7.Text = "ChoiceRadio7"
        Me.ChoiceRadio7.UseVisualStyleBackColor = True
        '
        'ChoiceRadio8
        '
        Me.ChoiceRadio8.Location = New System.Drawing.Point(568, 168)
        Me.ChoiceRadio8.Name = "ChoiceRadio8"
        Me.ChoiceRadio8.Size = New System.Drawing.Size(110, 20)
        Me.ChoiceRadio8.TabIndex = 53
        Me.ChoiceRadio8.Text = "ChoiceRadio8"
        Me.ChoiceRadio8.UseVisualStyleBackColor = True
        '
        'InfoLabel1
        '
        Me.InfoLabel1.Location = New System.Drawing.Point(681, 168)
        Me.InfoLabel1.Name = "InfoLabel1"
        Me.InfoLabel1.Size = New System.Drawing.Size(100, 20)
        Me.InfoLabel1.TabIndex = 54
        Me.InfoLabel1.Text = "InfoLabel1"
        '
        'InfoLabel2
        '
        Me.InfoLabel2.Location = New System.Drawing.Point(784, 168)
        Me.InfoLabel2.Name = "InfoLabel2"
        Me.InfoLabel2.Size = New System.Drawing.Size(100, 20)
        Me.InfoLabel2.TabIndex = 55
        Me.InfoLabel2.Text = "InfoLabel2"
        '
        'InfoLabel3
        '
        Me.InfoLabel3.Location = New System.Drawing.Point(887, 168)
        Me.InfoLabel3.Name = "InfoLabel3"
        Me.InfoLabel3.Size = New System.Drawing.Size(100, 20)
        Me.InfoLabel3.TabIndex = 56
        Me.InfoLabel3.Text = "InfoLabel3"
        '
        'InfoLabel4
        '
        Me.InfoLabel4.Location = New System.Drawing.Point(990, 168)
        Me.InfoLabel4.Name = "InfoLabel4"
        Me.InfoLabel4.Size = New System.Drawing.Size(100, 20)
        Me.InfoLabel4.TabIndex = 57
        Me.InfoLabel4.Text = "InfoLabel4"
        '
        'InfoLabel5
        '
        Me.InfoLabel5.Location = New System.Drawing.Point(1093, 168)
        Me.InfoLabel5.Name = "InfoLabel5"
        Me.InfoLabel5.Size = New System.Drawing.Size(100, 20)
        Me.InfoLabel5.TabIndex = 58
        Me.InfoLabel5.Text = "InfoLabel5"
        '
        'OptionCheck1
        '
        Me.OptionCheck1.Location = New System.Drawing.Point(3, 191)
        Me.OptionCheck1.Name = "OptionCheck1"
        Me.OptionCheck1.Size = New System.Drawing.Size(110, 20)
        Me.OptionCheck1.TabIndex = 59
        Me.OptionCheck1.Text = "OptionCheck1"
        Me.OptionCheck1.UseVisualStyleBackColor = True
        '
        'InfoLabel6
        '
        Me.InfoLabel6.Location = New System.Drawing.Point(116, 191)
        Me.InfoLabel6.Name = "InfoLabel6"
        Me.InfoLabel6.Size = New System.Drawing.Size(30, 150)
        Me.InfoLabel6.TabIndex = 60
        Me.InfoLabel6.Text = "InfoLabel6"
        '
        'InfoLabel7
        '
        Me.InfoLabel7.Location = New System.Drawing.Point(149, 191)
        Me.InfoLabel7.Name = "InfoLabel7"
        Me.InfoLabel7.Size = New System.Drawing.Size(30, 150)
        Me.InfoLabel7.TabIndex = 61
        Me.InfoLabel7.Text = "InfoLabel7"
        '
        'CompactLayoutButton
        '
        Me.CompactLayoutButton.Location = New System.Drawing.Point(182, 191)
        Me.CompactLayoutButton.Name = "CompactLayoutButton"
        Me.CompactLayoutButton.Size = New System.Drawing.Size(90, 30)
        Me.CompactLayoutButton.TabIndex = 62
        Me.CompactLayoutButton.Text = "CompactLayoutButton"
        Me.CompactLayoutButton.UseVisualStyleBackColor = True
        '
        'InfoLabel8
        '
        Me.InfoLabel8.Location = New System.Drawing.Point(869, 0)
        Me.InfoLabel8.Name = "InfoLabel8"
        Me.InfoLabel8.Size = New System.Drawing.Size(100, 20)
        Me.InfoLabel8.TabIndex = 16
        Me.InfoLabel8.Text = "InfoLabel8"
        '
        'OptionCheck2
        '
        Me.OptionCheck2.Location = New System.Drawing.Point(275, 191)
        Me.OptionCheck2.Name = "OptionCheck2"
        Me.OptionCheck2.Size = New System.Drawing.Size(110, 20)
        Me.OptionCheck2.TabIndex = 63
        Me.OptionCheck2.Text = "OptionCheck2"
        Me.OptionCheck2.UseVisualStyleBackColor = True
        '
        'OptionCheck3
        '
        Me.OptionCheck3.Location = New System.Drawing.Point(388, 191)
        Me.OptionCheck3.Name = "OptionCheck3"
        Me.OptionCheck3.Size = New System.Drawing.Size(110, 20)
        Me.OptionCheck3.TabIndex = 64
        Me.OptionCheck3.Text = "OptionCheck3"
        Me.OptionCheck3.UseVisualStyleBackColor = True
        '
        'InfoLabel9
        '
        Me.InfoLabel9.Location = New System.Drawing.Point(501, 191)
        Me.InfoLabel9.Name = "InfoLabel9"
        Me.InfoLabel9.Size = New System.Drawing.Size(100, 20)
        Me.InfoLabel9.TabIndex = 65
        Me.InfoLabel9.Text = "InfoLabel9"
        '
        'ShopMenuItem
        '
        Me.ShopMenuItem.Name = "ShopMenuItem"
        Me.ShopMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ShopMenuItem.Text = "ShopMenuItem"
        '
        'MapTabPage
        '
        Me.MapTabPage.Controls.Add(Me.orderGroupBox)
        Me.MapTabPage.Controls.Add(Me.Button01)
        Me.MapTabPage.Controls.Add(Me.Button02)
        Me.MapTabPage.Controls.Add(Me.Button03)
        Me.MapTabPage.Controls.Add(Me.Button04)
        Me.MapTabPage.Controls.Add(Me.Button05)
        Me.MapTabPage.Controls.Add(Me.Button06)
        Me.MapTabPage.Controls.Add(Me.Button07)
        Me.MapTabPage.Controls.Add(Me.Button08)
        Me.MapTabPage.Controls.Add(Me.Button09)
        Me.MapTabPage.Controls.Add(Me.Button10)
        Me.MapTabPage.Controls.Add(Me.Button11)
        Me.MapTabPage.Controls.Add(Me.Button12)
        Me.MapTabPage.Controls.Add(Me.Button13)
        Me.MapTabPage.Controls.Add(Me.Button15)
        Me.MapTabPage.Controls.Add(Me.Button16)
        Me.MapTabPage.Controls.Add(Me.Button17)
        Me.MapTabPage.Controls.Add(Me.Button18)
        Me.MapTabPage.Controls.Add(Me.Button19)
        Me.MapTabPage.Controls.Add(Me.Button20)
        Me.MapTabPage.Controls.Add(Me.Button21)
        Me.MapTabPage.Controls.Add(Me.Button22)
        Me.MapTabPage.Controls.Add(Me.Button23)
        Me.MapTabPage.Controls.Add(Me.Button24)
        Me.MapTabPage.Controls.Add(Me.Button25)
        Me.MapTabPage.Controls.Add(Me.Button26)
        Me.MapTabPage.Controls.Add(Me.Button27)
        Me.MapTabPage.Controls.Add(Me.Button28)
        Me.MapTabPage.Controls.Add(Me.Button29)
        Me.MapTabPage.Controls.Add(Me.cmb배달가능지역_지정요금제_BK)
        Me.MapTabPage.Controls.Add(Me.ChoiceRadio1)
        Me.MapTabPage.Controls.Add(Me.ChoiceRadio2)
        Me.MapTabPage.Controls.Add(Me.ChoiceRadio3)
        Me.MapTabPage.Controls.Add(Me.ChoiceRadio4)
        Me.MapTabPage.Controls.Add(Me.ChoiceRadio5)
        Me.MapTabPage.Controls.Add(Me.ChoiceRadio6)
        Me.MapTabPage.Controls.Add(Me.ChoiceRadio7)
        Me.MapTabPage.Controls.Add(Me.ChoiceRadio8)
        Me.MapTabPage.Controls.Add(Me.InfoLabel1)
        Me.MapTabPage.Controls.Add(Me.InfoLabel2)
        Me.MapTabPage.Controls.Add(Me.InfoLabel3)
        Me.MapTabPage.Controls.Add(Me.InfoLabel4)
        Me.MapTabPage.Controls.Add(Me.InfoLabel5)
        Me.MapTabPage.Controls.Add(Me.OptionCheck1)
        Me.MapTabPage.Controls.Add(Me.InfoLabel6)
        Me.MapTabPage.Controls.Add(Me.InfoLabel7)
        Me.MapTabPage.Controls.Add(Me.CompactLayoutButton)
        Me.MapTabPage.Controls.Add(Me.OptionCheck2)
        Me.MapTabPage.Controls.Add(Me.OptionCheck3)
        Me.MapTabPage.Controls.Add(Me.InfoLabel9)
        Me.MapTabPage.Controls.Add(Me.InfoLabel10)
        Me.MapTabPage.Controls.Add(Me.InfoLabel11)
        Me.MapTabPage.Controls.Add(Me.InfoLabel12)
        Me.MapTabPage.Controls.Add(Me.InfoLabel13)
        Me.MapTabPage.Controls.Add(Me.RefreshInfoButton)
        Me.MapTabPage.Controls.Add(Me.TabControl_allorder)
        Me.MapTabPage.Controls.Add(Me.groupBox)
        Me.MapTabPage.Controls.Add(Me.AutoPrintCheck)
        Me.MapTabPage.Controls.Add(Me.CallListGrid)
        Me.MapTabPage.Controls.Add(Me.HintPanel)
        Me.MapTabPage.Controls.Add(Me.ItemButton)
        Me.MapTabPage.Controls.Add(Me.MapAddressBox)
        Me.MapTabPage.Controls.Add(Me.MemoTextBox)
        Me.MapTabPage.AutoScroll = True
        Me.MapTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MapTabPage.Name = "MapTabPage"
        Me.MapTabPage.Size = New System.Drawing.Size(1306, 795)
        Me.MapTabPage.TabIndex = 4
        Me.MapTabPage.Text = "MapTabPage"
        Me.MapTabPage.UseVisualStyleBackColor = True
        '
        'InfoLabel10
        '
        Me.InfoLabel10.Location = New System.Drawing.Point(604, 191)
        Me.InfoLabel10.Name = "InfoLabel10"
        Me.InfoLabel10.Size = New System.Drawing.Size(100, 20)
        Me.InfoLabel10.TabIndex = 66
        Me.InfoLabel10.Text = "InfoLabel10"
        '
        'InfoLabel11
        '
        Me.InfoLabel11.Location = New System.Drawing.Point(707, 191)
        Me.InfoLabel11.Name = "InfoLabel11"
        Me.InfoLabel11.Size = New System.Drawing.Size(100, 20)
        Me.InfoLabel11.TabIndex = 67
        Me.InfoLabel11.Text = "InfoLabel11"
        '
        'InfoLabel12
        '
        Me.InfoLabel12.Location = New System.Drawing.Point(810, 191)
        Me.InfoLabel12.Name = "InfoLabel12"
        Me.InfoLabel12.Size = New System.Drawing.Size(100, 20)
        Me.InfoLabel12.TabIndex = 68
        Me.InfoLabel12.Text = "InfoLabel12"
        '
        'InfoLabel13
        '
        Me.InfoLabel13.Location = New System.Drawing.Point(913, 191)
        Me.InfoLabel13.Name = "InfoLabel13"
        Me.InfoLabel13.Size = New System.Drawing.Size(100, 20)
        Me.InfoLabel13.TabIndex = 69
        Me.InfoLabel13.Text = "InfoLabel13"
        '
        'IntegratedManagerButton
        '
        Me.IntegratedManagerButton.Location = New System.Drawing.Point(1016, 191)
        Me.IntegratedManagerButton.Name = "IntegratedManagerButton"
        Me.IntegratedManagerButton.Size = New System.Drawing.Size(90, 30)
        Me.IntegratedManagerButton.TabIndex = 70
        Me.IntegratedManagerButton.Text = "IntegratedManagerButton"
        Me.IntegratedManagerButton.UseVisualStyleBackColor = True
        '
        'CouponHistoryButton
        '
        Me.CouponHistoryButton.Location = New System.Drawing.Point(1016, 224)
        Me.CouponHistoryButton.Name = "CouponHistoryButton"
        Me.CouponHistoryButton.Size = New System.Drawing.Size(90, 30)
        Me.CouponHistoryButton.TabIndex = 82
        Me.CouponHistoryButton.Text = "CouponHistoryButton"
        Me.CouponHistoryButton.UseVisualStyleBackColor = True
        '
        'RefreshInfoButton
        '
        Me.RefreshInfoButton.Location = New System.Drawing.Point(1109, 191)
        Me.RefreshInfoButton.Name = "RefreshInfoButton"
        Me.RefreshInfoButton.Size = New System.Drawing.Size(90, 30)
        Me.RefreshInfoButton.TabIndex = 71
        Me.RefreshInfoButton.Text = "RefreshInfoButton"
        Me.RefreshInfoButton.UseVisualStyleBackColor = True
        '
        'btn_backtop
        '
        Me.btn_backtop.Location = New System.Drawing.Point(255, 415)
        Me.btn_backtop.Name = "btn_backtop"
        Me.btn_backtop.Size = New System.Drawing.Size(90, 30)
        Me.btn_backtop.TabIndex = 17
        Me.btn_backtop.Text = "btn_backtop"
        Me.btn_backtop.UseVisualStyleBackColor = True
        '
        'maskstockdate
        '
        Me.maskstockdate.Location = New System.Drawing.Point(348, 415)
        Me.maskstockdate.Name = "maskstockdate"
        Me.maskstockdate.Size = New System.Drawing.Size(120, 21)
        Me.maskstockdate.TabIndex = 18
        '
        'maskstocknum
        '
        Me.maskstocknum.Location = New System.Drawing.Point(471, 415)
        Me.maskstocknum.Name = "maskstocknum"
        Me.maskstocknum.Size = New System.Drawing.Size(120, 21)
        Me.maskstocknum.TabIndex = 19
        '
        'lbl_stockstoreCheck
        '
        Me.lbl_stockstoreCheck.Location = New System.Drawing.Point(594, 415)
        Me.lbl_stockstoreCheck.Name = "lbl_stockstoreCheck"
        Me.lbl_stockstoreCheck.Size = New System.Drawing.Size(100, 20)
        Me.lbl_stockstoreCheck.TabIndex = 20
        Me.lbl_stockstoreCheck.Text = "lbl_stockstoreCheck"
        '
        'cb_outstoreGoods1
        '
        Me.cb_outstoreGoods1.Location = New System.Drawing.Point(697, 415)
        Me.cb_outstoreGoods1.Name = "cb_outstoreGoods1"
        Me.cb_outstoreGoods1.Size = New System.Drawing.Size(120, 20)
        Me.cb_outstoreGoods1.TabIndex = 21
        '
        'dg_tableOutOrderList
        '
        Me.dg_tableOutOrderList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_tableOutOrderList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn27})
        Me.dg_tableOutOrderList.Location = New System.Drawing.Point(3, 458)
        Me.dg_tableOutOrderList.Name = "dg_tableOutOrderList"
        Me.dg_tableOutOrderList.Size = New System.Drawing.Size(480, 160)
        Me.dg_tableOutOrderList.TabIndex = 22
        '
        'dg_rOrderList
        '
        Me.dg_rOrderList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_rOrderList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn26})
        Me.dg_rOrderList.Location = New System.Drawing.Point(486, 458)
        Me.dg_rOrderList.Name = "dg_rOrderList"
        Me.dg_rOrderList.Size = New System.Drawing.Size(480, 160)
        Me.dg_rOrderList.TabIndex = 23
        '
        'timer_ordernumDate
        '
        '
        'btn_orderConfirm
        '
        Me.btn_orderConfirm.Location = New System.Drawing.Point(969, 458)
        Me.btn_orderConfirm.Name = "btn_orderConfirm"
        Me.btn_orderConfirm.Size = New System.Drawing.Size(90, 30)
        Me.btn_orderConfirm.TabIndex = 24
        Me.btn_orderConfirm.Text = "btn_orderConfirm"
        Me.btn_orderConfirm.UseVisualStyleBackColor = True
        '
        'btn_deleteorder
        '
        Me.btn_deleteorder.Location = New System.Drawing.Point(1062, 458)
        Me.btn_deleteorder.Name = "btn_deleteorder"
        Me.btn_deleteorder.Size = New System.Drawing.Size(90, 30)
        Me.btn_deleteorder.TabIndex = 25
        Me.btn_deleteorder.Text = "btn_deleteorder"
        Me.btn_deleteorder.UseVisualStyleBackColor = True
        '
        'cb_unitSelect
        '
        Me.cb_unitSelect.Location = New System.Drawing.Point(1155, 458)
        Me.cb_unitSelect.Name = "cb_unitSelect"
        Me.cb_unitSelect.Size = New System.Drawing.Size(120, 20)
        Me.cb_unitSelect.TabIndex = 26
        '
        'btn_addorder
        '
        Me.btn_addorder.Location = New System.Drawing.Point(3, 621)
        Me.btn_addorder.Name = "btn_addorder"
        Me.btn_addorder.Size = New System.Drawing.Size(90, 30)
        Me.btn_addorder.TabIndex = 27
        Me.btn_addorder.Text = "btn_addorder"
        Me.btn_addorder.UseVisualStyleBackColor = True
        '
        'btn_ordercancell
        '
        Me.btn_ordercancell.Location = New System.Drawing.Point(96, 621)
        Me.btn_ordercancell.Name = "btn_ordercancell"
        Me.btn_ordercancell.Size = New System.Drawing.Size(90, 30)
        Me.btn_ordercancell.TabIndex = 28
        Me.btn_ordercancell.Text = "btn_ordercancell"
        Me.btn_ordercancell.UseVisualStyleBackColor = True
        '
        'dg_orderInputGoods
        '
        Me.dg_orderInputGoods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_orderInputGoods.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn25})
        Me.dg_orderInputGoods.Location = New System.Drawing.Point(189, 621)
        Me.dg_orderInputGoods.Name = "dg_orderInputGoods"
        Me.dg_orderInputGoods.Size = New System.Drawing.Size(480, 160)
        Me.dg_orderInputGoods.TabIndex = 29
        '
        'txtn_orderNum
        '
        Me.txtn_orderNum.Location = New System.Drawing.Point(672, 621)
        Me.txtn_orderNum.Name = "txtn_orderNum"
        Me.txtn_orderNum.Size = New System.Drawing.Size(120, 21)
        Me.txtn_orderNum.TabIndex = 30
        '
        'TabControl_allorder
        '
        Me.TabControl_allorder.Controls.Add(Me.MainTab)
        Me.TabControl_allorder.Controls.Add(Me.SecondTab)
        Me.TabControl_allorder.Controls.Add(Me.OrderTab)
        Me.TabControl_allorder.Controls.Add(Me.MapTab)
        Me.TabControl_allorder.Location = New System.Drawing.Point(3, 344)
        Me.TabControl_allorder.Name = "TabControl_allorder"
        Me.TabControl_allorder.SelectedIndex = 0
        Me.TabControl_allorder.Size = New System.Drawing.Size(1234, 192)
        Me.TabControl_allorder.TabIndex = 72
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.discountColumn2, Me.remarkColumn4, Me.lineNoColumn, Me.barcodeColumn, Me.stockColumn2, Me.priceColumn6, Me.vatColumn, Me.subtotalColumn2, Me.totalColumn, Me.quantityColumn2, Me.stockColumn, Me.amountColumn2, Me.TotalColumn3, Me.DiscountColumn5, Me.TaxColumn4, Me.NameColumn7, Me.RemarkColumn3, Me.CodeColumn, Me.NameColumn, Me.PriceColumn, Me.AmountColumn, Me.MemoColumn, Me.TaxColumn, Me.UnitColumn, Me.RemarkColumn, Me.GetGridColumn01, Me.GetGridColumn02, Me.GetGridColumn03, Me.GetGridColumn04, Me.GetGridColumn05, Me.GetGridColumn06, Me.GetGridColumn07, Me.GetGridColumn08, Me.GetGridColumn09, Me.GetGridColumn10, Me.GetGridColumn11, Me.GetGridColumn12, Me.GetGridColumn13, Me.GetGridColumn14, Me.GetGridColumn15, Me.GetGridColumn16, Me.GetGridColumn17})
        Me.DataGridView2.Location = New System.Drawing.Point(0, 675)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(1237, 200)
        Me.DataGridView2.TabIndex = 31
        '
        'lbl_bacno
        '
        Me.lbl_bacno.Location = New System.Drawing.Point(3, 784)
        Me.lbl_bacno.Name = "lbl_bacno"
        Me.lbl_bacno.Size = New System.Drawing.Size(100, 20)
        Me.lbl_bacno.TabIndex = 32
        Me.lbl_bacno.Text = "lbl_bacno"
        '
        'lbl_change
        '
        Me.lbl_change.Location = New System.Drawing.Point(106, 784)
        Me.lbl_change.Name = "lbl_change"
        Me.lbl_change.Size = New System.Drawing.Size(100, 20)
        Me.lbl_change.TabIndex = 33
        Me.lbl_change.Text = "lbl_change"
        '
        'lbl_date
        '
        Me.lbl_date.Location = New System.Drawing.Point(209, 784)
        Me.lbl_date.Name = "lbl_date"
        Me.lbl_date.Size = New System.Drawing.Size(100, 20)
        Me.lbl_date.TabIndex = 34
        Me.lbl_date.Text = "lbl_date"
        '
        'btn_neworder
        '
        Me.btn_neworder.Location = New System.Drawing.Point(312, 784)
        Me.btn_neworder.Name = "btn_neworder"
        Me.btn_neworder.Size = New System.Drawing.Size(90, 30)
        Me.btn_neworder.TabIndex = 35
        Me.btn_neworder.Text = "btn_neworder"
        Me.btn_neworder.UseVisualStyleBackColor = True
        '
        'btn_hold
        '
        Me.btn_hold.Location = New System.Drawing.Point(405, 784)
        Me.btn_hold.Name = "btn_hold"
        Me.btn_hold.Size = New System.Drawing.Size(90, 30)
        Me.btn_hold.TabIndex = 36
        Me.btn_hold.Text = "btn_hold"
        Me.btn_hold.UseVisualStyleBackColor = True
        '
        'btn_discount
        '
        Me.btn_discount.Location = New System.Drawing.Point(498, 784)
        Me.btn_discount.Name = "btn_discount"
        Me.btn_discount.Size = New System.Drawing.Size(90, 30)
        Me.btn_discount.TabIndex = 37
        Me.btn_discount.Text = "btn_discount"
        Me.btn_discount.UseVisualStyleBackColor = True
        '
        'btn_exit
        '
        Me.btn_exit.Location = New System.Drawing.Point(591, 784)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(90, 30)
        Me.btn_exit.TabIndex = 38
        Me.btn_exit.Text = "btn_exit"
        Me.btn_exit.UseVisualStyleBackColor = True
        '
        'ZipCodeBox
        '
        Me.ZipCodeBox.Location = New System.Drawing.Point(3, 3)
        Me.ZipCodeBox.Name = "ZipCodeBox"
        Me.ZipCodeBox.Size = New System.Drawing.Size(120, 21)
        Me.ZipCodeBox.TabIndex = 0
        '
        'CardNumberBox
        '
        Me.CardNumberBox.Location = New System.Drawing.Point(126, 3)
        Me.CardNumberBox.Name = "CardNumberBox"
        Me.CardNumberBox.Size = New System.Drawing.Size(120, 21)
        Me.CardNumberBox.TabIndex = 1
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Location = New System.Drawing.Point(249, 3)
        Me.SearchTextBox.Name = "SearchTextBox"
        Me.SearchTextBox.Size = New System.Drawing.Size(120, 21)
        Me.SearchTextBox.TabIndex = 2
        '
        'NoteTextBox
        '
        Me.NoteTextBox.Location = New System.Drawing.Point(372, 3)
        Me.NoteTextBox.Name = "NoteTextBox"
        Me.NoteTextBox.Size = New System.Drawing.Size(120, 21)
        Me.NoteTextBox.TabIndex = 3
        '
        'ReferenceTextBox
        '
        Me.ReferenceTextBox.Location = New System.Drawing.Point(3, 27)
        Me.ReferenceTextBox.Name = "ReferenceTextBox"
        Me.ReferenceTextBox.Size = New System.Drawing.Size(120, 21)
        Me.ReferenceTextBox.TabIndex = 4
        '
        'ReceiptTextBox
        '
        Me.ReceiptTextBox.Location = New System.Drawing.Point(126, 27)
        Me.ReceiptTextBox.Name = "ReceiptTextBox"
        Me.ReceiptTextBox.Size = New System.Drawing.Size(120, 21)
        Me.ReceiptTextBox.TabIndex = 5
        '
        'StoreComboBox
        '
        Me.StoreComboBox.Location = New System.Drawing.Point(249, 27)
        Me.StoreComboBox.Name = "StoreComboBox"
        Me.StoreComboBox.Size = New System.Drawing.Size(120, 20)
        Me.StoreComboBox.TabIndex = 6
        '
        'ReferenceHint
        '
        Me.ReferenceHint.Location = New System.Drawing.Point(372, 466)
        Me.ReferenceHint.Name = "ReferenceHint"
        Me.ReferenceHint.Size = New System.Drawing.Size(120, 21)
        Me.ReferenceHint.TabIndex = 7
        '
        'NameHint
        '
        Me.NameHint.Location = New System.Drawing.Point(3, 466)
        Me.NameHint.Name = "NameHint"
        Me.NameHint.Size = New System.Drawing.Size(120, 21)
        Me.NameHint.TabIndex = 8
        '
        'PhoneHint
        '
        Me.PhoneHint.Location = New System.Drawing.Point(126, 466)
        Me.PhoneHint.Name = "PhoneHint"
        Me.PhoneHint.Size = New System.Drawing.Size(120, 21)
        Me.PhoneHint.TabIndex = 9
        '
        'AddressHint
        '
        Me.AddressHint.Location = New System.Drawing.Point(249, 466)
        Me.AddressHint.Name = "AddressHint"
        Me.AddressHint.Size = New System.Drawing.Size(120, 21)
        Me.AddressHint.TabIndex = 10
        '
        'MapHostPanel
        '
        Me.MapHostPanel.Controls.Add(Me.ZipCodeBox)
        Me.MapHostPanel.Controls.Add(Me.CardNumberBox)
        Me.MapHostPanel.Controls.Add(Me.SearchTextBox)
        Me.MapHostPanel.Controls.Add(Me.NoteTextBox)
        Me.MapHostPanel.Controls.Add(Me.ReferenceTextBox)
        Me.MapHostPanel.Controls.Add(Me.ReceiptTextBox)
        Me.MapHostPanel.Controls.Add(Me.StoreComboBox)
        Me.MapHostPanel.Controls.Add(Me.MapCaptionLabel)
        Me.MapHostPanel.Controls.Add(Me.StatusLabel4)
        Me.MapHostPanel.Controls.Add(Me.PriceLabel)
        Me.MapHostPanel.Controls.Add(Me.InfoLabel)
        Me.MapHostPanel.Location = New System.Drawing.Point(265, 81)
        Me.MapHostPanel.Name = "MapHostPanel"
        Me.MapHostPanel.Size = New System.Drawing.Size(558, 286)
        Me.MapHostPanel.TabIndex = 25
        '
        'MapCaptionLabel
        '
        Me.MapCaptionLabel.Location = New System.Drawing.Point(372, 51)
        Me.MapCaptionLabel.Name = "MapCaptionLabel"
        Me.MapCaptionLabel.Size = New System.Drawing.Size(100, 20)
        Me.MapCaptionLabel.TabIndex = 11
        Me.MapCaptionLabel.Text = "MapCaptionLabel"
        '
        'OrderGrid
        '
        Me.OrderGrid.Location = New System.Drawing.Point(3, 36)
        Me.OrderGrid.AllowUserToAddRows = False
        Me.OrderGrid.Name = "OrderGrid"
        Me.OrderGrid.Size = New System.Drawing.Size(510, 400)
        Me.OrderGrid.TabIndex = 12
        '
        'CustomerNameBox
        '
        Me.CustomerNameBox.Location = New System.Drawing.Point(3, 442)
        Me.CustomerNameBox.Name = "CustomerNameBox"
        Me.CustomerNameBox.Size = New System.Drawing.Size(120, 21)
        Me.CustomerNameBox.TabIndex = 13
        '
        'StatusLabel4
        '
        Me.StatusLabel4.Location = New System.Drawing.Point(126, 238)
        Me.StatusLabel4.Name = "StatusLabel4"
        Me.StatusLabel4.Size = New System.Drawing.Size(100, 20)
        Me.StatusLabel4.TabIndex = 14
        Me.StatusLabel4.Text = "StatusLabel4"
        '
        'PriceLabel
        '
        Me.PriceLabel.Location = New System.Drawing.Point(229, 238)
        Me.PriceLabel.Name = "PriceLabel"
        Me.PriceLabel.Size = New System.Drawing.Size(100, 20)
        Me.PriceLabel.TabIndex = 15
        Me.PriceLabel.Text = "PriceLabel"
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(332, 238)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(100, 20)
        Me.InfoLabel.TabIndex = 16
        Me.InfoLabel.Text = "InfoLabel"
        '
        'PhoneMaskBox
        '
        Me.PhoneMaskBox.Location = New System.Drawing.Point(126, 442)
        Me.PhoneMaskBox.Name = "PhoneMaskBox"
        Me.PhoneMaskBox.Size = New System.Drawing.Size(120, 21)
        Me.PhoneMaskBox.TabIndex = 17
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Location = New System.Drawing.Point(249, 442)
        Me.EmailTextBox.Name = "EmailTextBox"
        Me.EmailTextBox.Size = New System.Drawing.Size(120, 21)
        Me.EmailTextBox.TabIndex = 18
        '
        'mainPicture
        '
        Me.mainPicture.Location = New System.Drawing.Point(3, 3)
        Me.mainPicture.Name = "mainPicture"
        Me.mainPicture.Size = New System.Drawing.Size(60, 40)
        Me.mainPicture.TabIndex = 0
        Me.mainPicture.TabStop = False
        '
        'picture02
        '
        Me.picture02.Location = New System.Drawing.Point(66, 3)
        Me.picture02.Name = "picture02"
        Me.picture02.Size = New System.Drawing.Size(60, 40)
        Me.picture02.TabIndex = 1
        Me.picture02.TabStop = False
        '
        'picture03
        '
        Me.picture03.Location = New System.Drawing.Point(129, 3)
        Me.picture03.Name = "picture03"
        Me.picture03.Size = New System.Drawing.Size(60, 40)
        Me.picture03.TabIndex = 2
        Me.picture03.TabStop = False
        '
        'picture04
        '
        Me.picture04.Location = New System.Drawing.Point(192, 3)
        Me.picture04.Name = "picture04"
        Me.picture04.Size = New System.Drawing.Size(60, 40)
        Me.picture04.TabIndex = 3
        Me.picture04.TabStop = False
        '
        'picture05
        '
        Me.picture05.Location = New System.Drawing.Point(255, 3)
        Me.picture05.Name = "picture05"
        Me.picture05.Size = New System.Drawing.Size(60, 40)
        Me.picture05.TabIndex = 4
        Me.picture05.TabStop = False
        '
        'picture06
        '
        Me.picture06.Location = New System.Drawing.Point(318, 3)
        Me.picture06.Name = "picture06"
        Me.picture06.Size = New System.Drawing.Size(60, 40)
        Me.picture06.TabIndex = 5
        Me.picture06.TabStop = False
        '
        'panel01
        '
        Me.panel01.Controls.Add(Me.mainPicture)
        Me.panel01.Controls.Add(Me.picture02)
        Me.panel01.Controls.Add(Me.picture03)
        Me.panel01.Controls.Add(Me.picture04)
        Me.panel01.Controls.Add(Me.picture05)
        Me.panel01.Controls.Add(Me.picture06)
        Me.panel01.Controls.Add(Me.picture07)
        Me.panel01.Controls.Add(Me.picture08)
        Me.panel01.Controls.Add(Me.picture09)
        Me.panel01.Controls.Add(Me.picture10)
        Me.panel01.Controls.Add(Me.picture11)
        Me.panel01.Controls.Add(Me.picture12)
        Me.panel01.Controls.Add(Me.picture13)
        Me.panel01.Controls.Add(Me.picture14)
        Me.panel01.Controls.Add(Me.picture15)
        Me.panel01.Controls.Add(Me.picture16)
        Me.panel01.Controls.Add(Me.picture17)
        Me.panel01.Controls.Add(Me.picture18)
        Me.panel01.Controls.Add(Me.picture19)
        Me.panel01.Controls.Add(Me.picture20)
        Me.panel01.Controls.Add(Me.picture21)
        Me.panel01.Location = New System.Drawing.Point(3, 1462)
        Me.panel01.Name = "panel01"
        Me.panel01.Size = New System.Drawing.Size(507, 132)
        Me.panel01.TabIndex = 14
        '
        'picture07
        '
        Me.picture07.Location = New System.Drawing.Point(381, 3)
        Me.picture07.Name = "picture07"
        Me.picture07.Size = New System.Drawing.Size(60, 40)
        Me.picture07.TabIndex = 6
        Me.picture07.TabStop = False
        '
        'picture08
        '
        Me.picture08.Location = New System.Drawing.Point(444, 3)
        Me.picture08.Name = "picture08"
        Me.picture08.Size = New System.Drawing.Size(60, 40)
        Me.picture08.TabIndex = 7
        Me.picture08.TabStop = False
        '
        'picture09
        '
        Me.picture09.Location = New System.Drawing.Point(3, 46)
        Me.picture09.Name = "picture09"
        Me.picture09.Size = New System.Drawing.Size(60, 40)
        Me.picture09.TabIndex = 8
        Me.picture09.TabStop = False
        '
        'picture10
        '
        Me.picture10.Location = New System.Drawing.Point(66, 46)
        Me.picture10.Name = "picture10"
        Me.picture10.Size = New System.Drawing.Size(60, 40)
        Me.picture10.TabIndex = 9
        Me.picture10.TabStop = False
        '
        'picture11
        '
        Me.picture11.Location = New System.Drawing.Point(129, 46)
        Me.picture11.Name = "picture11"
        Me.picture11.Size = New System.Drawing.Size(60, 40)
        Me.picture11.TabIndex = 10
        Me.picture11.TabStop = False
        '
        'picture12
        '
        Me.picture12.Location = New System.Drawing.Point(192, 46)
        Me.picture12.Name = "picture12"
        Me.picture12.Size = New System.Drawing.Size(60, 40)
        Me.picture12.TabIndex = 11
        Me.picture12.TabStop = False
        '
        'picture13
        '
        Me.picture13.Location = New System.Drawing.Point(255, 46)
        Me.picture13.Name = "picture13"
        Me.picture13.Size = New System.Drawing.Size(60, 40)
        Me.picture13.TabIndex = 12
        Me.picture13.TabStop = False
        '
        'picture14
        '
        Me.picture14.Location = New System.Drawing.Point(318, 46)
        Me.picture14.Name = "picture14"
        Me.picture14.Size = New System.Drawing.Size(60, 40)
        Me.picture14.TabIndex = 13
        Me.picture14.TabStop = False
        '
        'picture15
        '
        Me.picture15.Location = New System.Drawing.Point(381, 46)
        Me.picture15.Name = "picture15"
        Me.picture15.Size = New System.Drawing.Size(60, 40)
        Me.picture15.TabIndex = 14
        Me.picture15.TabStop = False
        '
        'picture16
        '
        Me.picture16.Location = New System.Drawing.Point(444, 46)
        Me.picture16.Name = "picture16"
        Me.picture16.Size = New System.Drawing.Size(60, 40)
        Me.picture16.TabIndex = 15
        Me.picture16.TabStop = False
        '
        'picture17
        '
        Me.picture17.Location = New System.Drawing.Point(3, 89)
        Me.picture17.Name = "picture17"
        Me.picture17.Size = New System.Drawing.Size(60, 40)
        Me.picture17.TabIndex = 16
        Me.picture17.TabStop = False
        '
        'picture18
        '
        Me.picture18.Location = New System.Drawing.Point(66, 89)
        Me.picture18.Name = "picture18"
        Me.picture18.Size = New System.Drawing.Size(60, 40)
        Me.picture18.TabIndex = 17
        Me.picture18.TabStop = False
        '
        'picture19
        '
        Me.picture19.Location = New System.Drawing.Point(129, 89)
        Me.picture19.Name = "picture19"
        Me.picture19.Size = New System.Drawing.Size(60, 40)
        Me.picture19.TabIndex = 18
        Me.picture19.TabStop = False
        '
        'picture20
        '
        Me.picture20.Location = New System.Drawing.Point(192, 89)
        Me.picture20.Name = "picture20"
        Me.picture20.Size = New System.Drawing.Size(60, 40)
        Me.picture20.TabIndex = 19
        Me.picture20.TabStop = False
        '
        'picture21
        '
        Me.picture21.Location = New System.Drawing.Point(255, 89)
        Me.picture21.Name = "picture21"
        Me.picture21.Size = New System.Drawing.Size(60, 40)
        Me.picture21.TabIndex = 20
        Me.picture21.TabStop = False
        '
        'panel02
        '
        Me.panel02.Controls.Add(Me.picture22)
        Me.panel02.Controls.Add(Me.picture23)
        Me.panel02.Controls.Add(Me.picture24)
        Me.panel02.Controls.Add(Me.picture25)
        Me.panel02.Controls.Add(Me.picture26)
        Me.panel02.Controls.Add(Me.picture27)
        Me.panel02.Controls.Add(Me.picture28)
        Me.panel02.Controls.Add(Me.picture29)
        Me.panel02.Location = New System.Drawing.Point(513, 1462)
        Me.panel02.Name = "panel02"
        Me.panel02.Size = New System.Drawing.Size(507, 53)
        Me.panel02.TabIndex = 15
        '
        'picture22
        '
        Me.picture22.Location = New System.Drawing.Point(3, 3)
        Me.picture22.Name = "picture22"
        Me.picture22.Size = New System.Drawing.Size(60, 40)
        Me.picture22.TabIndex = 0
        Me.picture22.TabStop = False
        '
        'picture23
        '
        Me.picture23.Location = New System.Drawing.Point(66, 3)
        Me.picture23.Name = "picture23"
        Me.picture23.Size = New System.Drawing.Size(60, 40)
        Me.picture23.TabIndex = 1
        Me.picture23.TabStop = False
        '
        'picture24
        '
        Me.picture24.Location = New System.Drawing.Point(129, 3)
        Me.picture24.Name = "picture24"
        Me.picture24.Size = New System.Drawing.Size(60, 40)
        Me.picture24.TabIndex = 2
        Me.picture24.TabStop = False
        '
        'picture25
        '
        Me.picture25.Location = New System.Drawing.Point(192, 3)
        Me.picture25.Name = "picture25"
        Me.picture25.Size = New System.Drawing.Size(60, 40)
        Me.picture25.TabIndex = 3
        Me.picture25.TabStop = False
        '
        'picture26
        '
        Me.picture26.Location = New System.Drawing.Point(255, 3)
        Me.picture26.Name = "picture26"
        Me.picture26.Size = New System.Drawing.Size(60, 40)
        Me.picture26.TabIndex = 4
        Me.picture26.TabStop = False
        '
        'picture27
        '
        Me.picture27.Location = New System.Drawing.Point(318, 3)
        Me.picture27.Name = "picture27"
        Me.picture27.Size = New System.Drawing.Size(60, 40)
        Me.picture27.TabIndex = 5
        Me.picture27.TabStop = False
        '
        'picture28
        '
        Me.picture28.Location = New System.Drawing.Point(381, 3)
        Me.picture28.Name = "picture28"
        Me.picture28.Size = New System.Drawing.Size(60, 40)
        Me.picture28.TabIndex = 6
        Me.picture28.TabStop = False
        '
        'picture29
        '
        Me.picture29.Location = New System.Drawing.Point(444, 3)
        Me.picture29.Name = "picture29"
        Me.picture29.Size = New System.Drawing.Size(60, 40)
        Me.picture29.TabIndex = 7
        Me.picture29.TabStop = False
        '
        'ImageSlot01
        '
        Me.ImageSlot01.Location = New System.Drawing.Point(3, 3)
        Me.ImageSlot01.Name = "ImageSlot01"
        Me.ImageSlot01.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot01.TabIndex = 0
        Me.ImageSlot01.TabStop = False
        '
        'ImageSlot02
        '
        Me.ImageSlot02.Location = New System.Drawing.Point(66, 3)
        Me.ImageSlot02.Name = "ImageSlot02"
        Me.ImageSlot02.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot02.TabIndex = 1
        Me.ImageSlot02.TabStop = False
        '
        'ImageSlot03
        '
        Me.ImageSlot03.Location = New System.Drawing.Point(129, 3)
        Me.ImageSlot03.Name = "ImageSlot03"
        Me.ImageSlot03.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot03.TabIndex = 2
        Me.ImageSlot03.TabStop = False
        '
        'ImageSlot04
        '
        Me.ImageSlot04.Location = New System.Drawing.Point(192, 3)
        Me.ImageSlot04.Name = "ImageSlot04"
        Me.ImageSlot04.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot04.TabIndex = 3
        Me.ImageSlot04.TabStop = False
        '
        'ImageSlot05
        '
        Me.ImageSlot05.Location = New System.Drawing.Point(255, 3)
        Me.ImageSlot05.Name = "ImageSlot05"
        Me.ImageSlot05.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot05.TabIndex = 4
        Me.ImageSlot05.TabStop = False
        '
        'ImageSlot06
        '
        Me.ImageSlot06.Location = New System.Drawing.Point(318, 3)
        Me.ImageSlot06.Name = "ImageSlot06"
        Me.ImageSlot06.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot06.TabIndex = 5
        Me.ImageSlot06.TabStop = False
        '
        'ImageSlot07
        '
        Me.ImageSlot07.Location = New System.Drawing.Point(381, 3)
        Me.ImageSlot07.Name = "ImageSlot07"
        Me.ImageSlot07.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot07.TabIndex = 6
        Me.ImageSlot07.TabStop = False
        '
        'ImageSlot08
        '
        Me.ImageSlot08.Location = New System.Drawing.Point(444, 3)
        Me.ImageSlot08.Name = "ImageSlot08"
        Me.ImageSlot08.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot08.TabIndex = 7
        Me.ImageSlot08.TabStop = False
        '
        'ImageSlot09
        '
        Me.ImageSlot09.Location = New System.Drawing.Point(3, 46)
        Me.ImageSlot09.Name = "ImageSlot09"
        Me.ImageSlot09.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot09.TabIndex = 8
        Me.ImageSlot09.TabStop = False
        '
        'PanelSlot10
        '
        Me.PanelSlot10.Controls.Add(Me.ImageSlot01)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot02)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot03)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot04)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot05)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot06)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot07)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot08)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot09)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot11)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot12)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot13)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot14)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot15)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot16)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot17)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot18)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot19)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot20)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot21)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot22)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot23)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot24)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot25)
        Me.PanelSlot10.Controls.Add(Me.ImageSlot26)
        Me.PanelSlot10.Location = New System.Drawing.Point(703, 337)
        Me.PanelSlot10.Name = "PanelSlot10"
        Me.PanelSlot10.Size = New System.Drawing.Size(507, 175)
        Me.PanelSlot10.TabIndex = 9
        '
        'ImageSlot11
        '
        Me.ImageSlot11.Location = New System.Drawing.Point(66, 46)
        Me.ImageSlot11.Name = "ImageSlot11"
        Me.ImageSlot11.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot11.TabIndex = 9
        Me.ImageSlot11.TabStop = False
        '
        'ImageSlot12
        '
        Me.ImageSlot12.Location = New System.Drawing.Point(129, 46)
        Me.ImageSlot12.Name = "ImageSlot12"
        Me.ImageSlot12.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot12.TabIndex = 10
        Me.ImageSlot12.TabStop = False
        '
        'ImageSlot13
        '
        Me.ImageSlot13.Location = New System.Drawing.Point(192, 46)
        Me.ImageSlot13.Name = "ImageSlot13"
        Me.ImageSlot13.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot13.TabIndex = 11
        Me.ImageSlot13.TabStop = False
        '
        'ImageSlot14
        '
        Me.ImageSlot14.Location = New System.Drawing.Point(255, 46)
        Me.ImageSlot14.Name = "ImageSlot14"
        Me.ImageSlot14.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot14.TabIndex = 12
        Me.ImageSlot14.TabStop = False
        '
        'ImageSlot15
        '
        Me.ImageSlot15.Location = New System.Drawing.Point(318, 46)
        Me.ImageSlot15.Name = "ImageSlot15"
        Me.ImageSlot15.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot15.TabIndex = 13
        Me.ImageSlot15.TabStop = False
        '
        'ImageSlot16
        '
        Me.ImageSlot16.Location = New System.Drawing.Point(381, 46)
        Me.ImageSlot16.Name = "ImageSlot16"
        Me.ImageSlot16.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot16.TabIndex = 14
        Me.ImageSlot16.TabStop = False
        '
        'ImageSlot17
        '
        Me.ImageSlot17.Location = New System.Drawing.Point(444, 46)
        Me.ImageSlot17.Name = "ImageSlot17"
        Me.ImageSlot17.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot17.TabIndex = 15
        Me.ImageSlot17.TabStop = False
        '
        'ImageSlot18
        '
        Me.ImageSlot18.Location = New System.Drawing.Point(3, 89)
        Me.ImageSlot18.Name = "ImageSlot18"
        Me.ImageSlot18.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot18.TabIndex = 16
        Me.ImageSlot18.TabStop = False
        '
        'ImageSlot19
        '
        Me.ImageSlot19.Location = New System.Drawing.Point(66, 89)
        Me.ImageSlot19.Name = "ImageSlot19"
        Me.ImageSlot19.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot19.TabIndex = 17
        Me.ImageSlot19.TabStop = False
        '
        'ImageSlot20
        '
        Me.ImageSlot20.Location = New System.Drawing.Point(129, 89)
        Me.ImageSlot20.Name = "ImageSlot20"
        Me.ImageSlot20.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot20.TabIndex = 18
        Me.ImageSlot20.TabStop = False
        '
        'ImageSlot21
        '
        Me.ImageSlot21.Location = New System.Drawing.Point(192, 89)
        Me.ImageSlot21.Name = "ImageSlot21"
        Me.ImageSlot21.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot21.TabIndex = 19
        Me.ImageSlot21.TabStop = False
        '
        'ImageSlot22
        '
        Me.ImageSlot22.Location = New System.Drawing.Point(255, 89)
        Me.ImageSlot22.Name = "ImageSlot22"
        Me.ImageSlot22.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot22.TabIndex = 20
        Me.ImageSlot22.TabStop = False
        '
        'ImageSlot23
        '
        Me.ImageSlot23.Location = New System.Drawing.Point(318, 89)
        Me.ImageSlot23.Name = "ImageSlot23"
        Me.ImageSlot23.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot23.TabIndex = 21
        Me.ImageSlot23.TabStop = False
        '
        'ImageSlot24
        '
        Me.ImageSlot24.Location = New System.Drawing.Point(381, 89)
        Me.ImageSlot24.Name = "ImageSlot24"
        Me.ImageSlot24.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot24.TabIndex = 22
        Me.ImageSlot24.TabStop = False
        '
        'ImageSlot25
        '
        Me.ImageSlot25.Location = New System.Drawing.Point(444, 89)
        Me.ImageSlot25.Name = "ImageSlot25"
        Me.ImageSlot25.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot25.TabIndex = 23
        Me.ImageSlot25.TabStop = False
        '
        'ImageSlot26
        '
        Me.ImageSlot26.Location = New System.Drawing.Point(3, 132)
        Me.ImageSlot26.Name = "ImageSlot26"
        Me.ImageSlot26.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot26.TabIndex = 24
        Me.ImageSlot26.TabStop = False
        '
        'PanelSlot27
        '
        Me.PanelSlot27.Controls.Add(Me.ImageSlot28)
        Me.PanelSlot27.Controls.Add(Me.ImageSlot29)
        Me.PanelSlot27.Controls.Add(Me.ImageSlot30)
        Me.PanelSlot27.Controls.Add(Me.ImageSlot31)
        Me.PanelSlot27.Controls.Add(Me.ImageSlot32)
        Me.PanelSlot27.Controls.Add(Me.ImageSlot33)
        Me.PanelSlot27.Controls.Add(Me.ImageSlot34)
        Me.PanelSlot27.Controls.Add(Me.ImageSlot35)
        Me.PanelSlot27.Controls.Add(Me.ImageSlot36)
        Me.PanelSlot27.Controls.Add(Me.ImageSlot37)
        Me.PanelSlot27.Controls.Add(Me.ImageSlot38)
        Me.PanelSlot27.Controls.Add(Me.ImageSlot39)
        Me.PanelSlot27.Location = New System.Drawing.Point(3, 515)
        Me.PanelSlot27.Name = "PanelSlot27"
        Me.PanelSlot27.Size = New System.Drawing.Size(507, 89)
        Me.PanelSlot27.TabIndex = 10
        '
        'ImageSlot28
        '
        Me.ImageSlot28.Location = New System.Drawing.Point(3, 3)
        Me.ImageSlot28.Name = "ImageSlot28"
        Me.ImageSlot28.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot28.TabIndex = 0
        Me.ImageSlot28.TabStop = False
        '
        'ImageSlot29
        '
        Me.ImageSlot29.Location = New System.Drawing.Point(66, 3)
        Me.ImageSlot29.Name = "ImageSlot29"
        Me.ImageSlot29.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot29.TabIndex = 1
        Me.ImageSlot29.TabStop = False
        '
        'ImageSlot30
        '
        Me.ImageSlot30.Location = New System.Drawing.Point(129, 3)
        Me.ImageSlot30.Name = "ImageSlot30"
        Me.ImageSlot30.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot30.TabIndex = 2
        Me.ImageSlot30.TabStop = False
        '
        'ImageSlot31
        '
        Me.ImageSlot31.Location = New System.Drawing.Point(192, 3)
        Me.ImageSlot31.Name = "ImageSlot31"
        Me.ImageSlot31.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot31.TabIndex = 3
        Me.ImageSlot31.TabStop = False
        '
        'ImageSlot32
        '
        Me.ImageSlot32.Location = New System.Drawing.Point(255, 3)
        Me.ImageSlot32.Name = "ImageSlot32"
        Me.ImageSlot32.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot32.TabIndex = 4
        Me.ImageSlot32.TabStop = False
        '
        'ImageSlot33
        '
        Me.ImageSlot33.Location = New System.Drawing.Point(318, 3)
        Me.ImageSlot33.Name = "ImageSlot33"
        Me.ImageSlot33.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot33.TabIndex = 5
        Me.ImageSlot33.TabStop = False
        '
        'ImageSlot34
        '
        Me.ImageSlot34.Location = New System.Drawing.Point(381, 3)
        Me.ImageSlot34.Name = "ImageSlot34"
        Me.ImageSlot34.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot34.TabIndex = 6
        Me.ImageSlot34.TabStop = False
        '
        'ImageSlot35
        '
        Me.ImageSlot35.Location = New System.Drawing.Point(444, 3)
        Me.ImageSlot35.Name = "ImageSlot35"
        Me.ImageSlot35.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot35.TabIndex = 7
        Me.ImageSlot35.TabStop = False
        '
        'ImageSlot36
        '
        Me.ImageSlot36.Location = New System.Drawing.Point(3, 46)
        Me.ImageSlot36.Name = "ImageSlot36"
        Me.ImageSlot36.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot36.TabIndex = 8
        Me.ImageSlot36.TabStop = False
        '
        'ImageSlot37
        '
        Me.ImageSlot37.Location = New System.Drawing.Point(66, 46)
        Me.ImageSlot37.Name = "ImageSlot37"
        Me.ImageSlot37.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot37.TabIndex = 9
        Me.ImageSlot37.TabStop = False
        '
        'ImageSlot38
        '
        Me.ImageSlot38.Location = New System.Drawing.Point(129, 46)
        Me.ImageSlot38.Name = "ImageSlot38"
        Me.ImageSlot38.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot38.TabIndex = 10
        Me.ImageSlot38.TabStop = False
        '
        'ImageSlot39
        '
        Me.ImageSlot39.Location = New System.Drawing.Point(192, 46)
        Me.ImageSlot39.Name = "ImageSlot39"
        Me.ImageSlot39.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot39.TabIndex = 11
        Me.ImageSlot39.TabStop = False
        '
        'orderTypeCombo
        '
        Me.orderTypeCombo.Location = New System.Drawing.Point(3, 3)
        Me.orderTypeCombo.Name = "orderTypeCombo"
        Me.orderTypeCombo.Size = New System.Drawing.Size(120, 20)
        Me.orderTypeCombo.TabIndex = 0
        '
        'scalePort
        '
        '
        'printMenuItem
        '
        Me.printMenuItem.Name = "printMenuItem"
        Me.printMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.printMenuItem.Text = "printMenuItem"
        '
        'totalLabel3
        '
        Me.totalLabel3.Location = New System.Drawing.Point(406, 691)
        Me.totalLabel3.Name = "totalLabel3"
        Me.totalLabel3.Size = New System.Drawing.Size(100, 20)
        Me.totalLabel3.TabIndex = 9
        Me.totalLabel3.Text = "totalLabel3"
        '
        'stampPicture
        '
        Me.stampPicture.Location = New System.Drawing.Point(126, 3)
        Me.stampPicture.Name = "stampPicture"
        Me.stampPicture.Size = New System.Drawing.Size(60, 40)
        Me.stampPicture.TabIndex = 1
        Me.stampPicture.TabStop = False
        '
        'signaturePicture
        '
        Me.signaturePicture.Location = New System.Drawing.Point(189, 3)
        Me.signaturePicture.Name = "signaturePicture"
        Me.signaturePicture.Size = New System.Drawing.Size(60, 40)
        Me.signaturePicture.TabIndex = 2
        Me.signaturePicture.TabStop = False
        '
        'detailTab
        '
        Me.detailTab.Controls.Add(Me.CouponSummaryGrid)
        Me.detailTab.Controls.Add(Me.orderTypeCombo)
        Me.detailTab.Controls.Add(Me.stampPicture)
        Me.detailTab.Controls.Add(Me.signaturePicture)
        Me.detailTab.Controls.Add(Me.buttonPanel)
        Me.detailTab.AutoScroll = True
        Me.detailTab.Location = New System.Drawing.Point(4, 22)
        Me.detailTab.Name = "detailTab"
        Me.detailTab.Size = New System.Drawing.Size(868, 236)
        Me.detailTab.TabIndex = 3
        Me.detailTab.Text = "detailTab"
        Me.detailTab.UseVisualStyleBackColor = True
        '
        'buttonPanel
        '
        Me.buttonPanel.Controls.Add(Me.cancelButton)
        Me.buttonPanel.Controls.Add(Me.addButton)
        Me.buttonPanel.Controls.Add(Me.deleteButton)
        Me.buttonPanel.Controls.Add(Me.editButton)
        Me.buttonPanel.Controls.Add(Me.returnButton)
        Me.buttonPanel.Controls.Add(Me.exportButton)
        Me.buttonPanel.Location = New System.Drawing.Point(252, 3)
        Me.buttonPanel.Name = "buttonPanel"
        Me.buttonPanel.Size = New System.Drawing.Size(561, 53)
        Me.buttonPanel.TabIndex = 3
        '
        'cancelButton
        '
        Me.cancelButton.Location = New System.Drawing.Point(3, 3)
        Me.cancelButton.Name = "cancelButton"
        Me.cancelButton.Size = New System.Drawing.Size(90, 30)
        Me.cancelButton.TabIndex = 0
        Me.cancelButton.Text = "cancelButton"
        Me.cancelButton.UseVisualStyleBackColor = True
        '
        'addButton
        '
        Me.addButton.Location = New System.Drawing.Point(96, 3)
        Me.addButton.Name = "addButton"
        Me.addButton.Size = New System.Drawing.Size(90, 30)
        Me.addButton.TabIndex = 1
        Me.addButton.Text = "addButton"
        Me.addButton.UseVisualStyleBackColor = True
        '
        'deleteButton
        '
        Me.deleteButton.Location = New System.Drawing.Point(189, 3)
        Me.deleteButton.Name = "deleteButton"
        Me.deleteButton.Size = New System.Drawing.Size(90, 30)
        Me.deleteButton.TabIndex = 2
        Me.deleteButton.Text = "deleteButton"
        Me.deleteButton.UseVisualStyleBackColor = True
        '
        'editButton
        '
        Me.editButton.Location = New System.Drawing.Point(282, 3)
        Me.editButton.Name = "editButton"
        Me.editButton.Size = New System.Drawing.Size(90, 30)
        Me.editButton.TabIndex = 3
        Me.editButton.Text = "editButton"
        Me.editButton.UseVisualStyleBackColor = True
        '
        'returnButton
        '
        Me.returnButton.Location = New System.Drawing.Point(375, 3)
        Me.returnButton.Name = "returnButton"
        Me.returnButton.Size = New System.Drawing.Size(90, 30)
        Me.returnButton.TabIndex = 4
        Me.returnButton.Text = "returnButton"
        Me.returnButton.UseVisualStyleBackColor = True
        '
        'exportButton
        '
        Me.exportButton.Location = New System.Drawing.Point(468, 3)
        Me.exportButton.Name = "exportButton"
        Me.exportButton.Size = New System.Drawing.Size(90, 30)
        Me.exportButton.TabIndex = 5
        Me.exportButton.Text = "exportButton"
        Me.exportButton.UseVisualStyleBackColor = True
        '
        'ProductImage
        '
        Me.ProductImage.Location = New System.Drawing.Point(189, 214)
        Me.ProductImage.Name = "ProductImage"
        Me.ProductImage.Size = New System.Drawing.Size(60, 40)
        Me.ProductImage.TabIndex = 23
        Me.ProductImage.TabStop = False
        '
        'LogoImage
        '
        Me.LogoImage.Location = New System.Drawing.Point(252, 214)
        Me.LogoImage.Name = "LogoImage"
        Me.LogoImage.Size = New System.Drawing.Size(60, 40)
        Me.LogoImage.TabIndex = 24
        Me.LogoImage.TabStop = False
        '
        'MapImage
        '
        Me.MapImage.Location = New System.Drawing.Point(315, 214)
        Me.MapImage.Name = "MapImage"
        Me.MapImage.Size = New System.Drawing.Size(60, 40)
        Me.MapImage.TabIndex = 25
        Me.MapImage.TabStop = False
        '
        'CartImage
        '
        Me.CartImage.Location = New System.Drawing.Point(378, 214)
        Me.CartImage.Name = "CartImage"
        Me.CartImage.Size = New System.Drawing.Size(60, 40)
        Me.CartImage.TabIndex = 26
        Me.CartImage.TabStop = False
        '
        'SearchCartImage
        '
        Me.SearchCartImage.Location = New System.Drawing.Point(441, 214)
        Me.SearchCartImage.Name = "SearchCartImage"
        Me.SearchCartImage.Size = New System.Drawing.Size(60, 40)
        Me.SearchCartImage.TabIndex = 27
        Me.SearchCartImage.TabStop = False
        '
        'SaveImage
        '
        Me.SaveImage.Location = New System.Drawing.Point(504, 214)
        Me.SaveImage.Name = "SaveImage"
        Me.SaveImage.Size = New System.Drawing.Size(60, 40)
        Me.SaveImage.TabIndex = 28
        Me.SaveImage.TabStop = False
        '
        'PrintImage
        '
        Me.PrintImage.Location = New System.Drawing.Point(567, 214)
        Me.PrintImage.Name = "PrintImage"
        Me.PrintImage.Size = New System.Drawing.Size(60, 40)
        Me.PrintImage.TabIndex = 29
        Me.PrintImage.TabStop = False
        '
        'SearchImage
        '
        Me.SearchImage.Location = New System.Drawing.Point(630, 214)
        Me.SearchImage.Name = "SearchImage"
        Me.SearchImage.Size = New System.Drawing.Size(60, 40)
        Me.SearchImage.TabIndex = 30
        Me.SearchImage.TabStop = False
        '
        'CloseImage
        '
        Me.CloseImage.Location = New System.Drawing.Point(693, 214)
        Me.CloseImage.Name = "CloseImage"
        Me.CloseImage.Size = New System.Drawing.Size(60, 40)
        Me.CloseImage.TabIndex = 31
        Me.CloseImage.TabStop = False
        '
        'BackImage
        '
        Me.BackImage.Location = New System.Drawing.Point(756, 214)
        Me.BackImage.Name = "BackImage"
        Me.BackImage.Size = New System.Drawing.Size(60, 40)
        Me.BackImage.TabIndex = 32
        Me.BackImage.TabStop = False
        '
        'NextImage
        '
        Me.NextImage.Location = New System.Drawing.Point(819, 214)
        Me.NextImage.Name = "NextImage"
        Me.NextImage.Size = New System.Drawing.Size(60, 40)
        Me.NextImage.TabIndex = 33
        Me.NextImage.TabStop = False
        '
        'ClearImage
        '
        Me.ClearImage.Location = New System.Drawing.Point(882, 214)
        Me.ClearImage.Name = "ClearImage"
        Me.ClearImage.Size = New System.Drawing.Size(60, 40)
        Me.ClearImage.TabIndex = 34
        Me.ClearImage.TabStop = False
        '
        'OrderImage
        '
        Me.OrderImage.Location = New System.Drawing.Point(945, 214)
        Me.OrderImage.Name = "OrderImage"
        Me.OrderImage.Size = New System.Drawing.Size(60, 40)
        Me.OrderImage.TabIndex = 35
        Me.OrderImage.TabStop = False
        '
        'PaymentImage
        '
        Me.PaymentImage.Location = New System.Drawing.Point(1008, 214)
        Me.PaymentImage.Name = "PaymentImage"
        Me.PaymentImage.Size = New System.Drawing.Size(60, 40)
        Me.PaymentImage.TabIndex = 36
        Me.PaymentImage.TabStop = False
        '
        'CustomerImage
        '
        Me.CustomerImage.Location = New System.Drawing.Point(1071, 214)
        Me.CustomerImage.Name = "CustomerImage"
        Me.CustomerImage.Size = New System.Drawing.Size(60, 40)
        Me.CustomerImage.TabIndex = 37
        Me.CustomerImage.TabStop = False
        '
        'RefreshImage
        '
        Me.RefreshImage.Location = New System.Drawing.Point(1134, 214)
        Me.RefreshImage.Name = "RefreshImage"
        Me.RefreshImage.Size = New System.Drawing.Size(60, 40)
        Me.RefreshImage.TabIndex = 38
        Me.RefreshImage.TabStop = False
        '
        'AddImage
        '
        Me.AddImage.Location = New System.Drawing.Point(1197, 214)
        Me.AddImage.Name = "AddImage"
        Me.AddImage.Size = New System.Drawing.Size(60, 40)
        Me.AddImage.TabIndex = 39
        Me.AddImage.TabStop = False
        '
        'DeleteImage
        '
        Me.DeleteImage.Location = New System.Drawing.Point(3, 257)
        Me.DeleteImage.Name = "DeleteImage"
        Me.DeleteImage.Size = New System.Drawing.Size(60, 40)
        Me.DeleteImage.TabIndex = 40
        Me.DeleteImage.TabStop = False
        '
        'EditImage
        '
        Me.EditImage.Location = New System.Drawing.Point(66, 257)
        Me.EditImage.Name = "EditImage"
        Me.EditImage.Size = New System.Drawing.Size(60, 40)
        Me.EditImage.TabIndex = 41
        Me.EditImage.TabStop = False
        '
        'ZoomInImage
        '
        Me.ZoomInImage.Location = New System.Drawing.Point(129, 257)
        Me.ZoomInImage.Name = "ZoomInImage"
        Me.ZoomInImage.Size = New System.Drawing.Size(60, 40)
        Me.ZoomInImage.TabIndex = 42
        Me.ZoomInImage.TabStop = False
        '
        'ZoomOutImage
        '
        Me.ZoomOutImage.Location = New System.Drawing.Point(192, 257)
        Me.ZoomOutImage.Name = "ZoomOutImage"
        Me.ZoomOutImage.Size = New System.Drawing.Size(60, 40)
        Me.ZoomOutImage.TabIndex = 43
        Me.ZoomOutImage.TabStop = False
        '
        'HomeImage
        '
        Me.HomeImage.Location = New System.Drawing.Point(255, 257)
        Me.HomeImage.Name = "HomeImage"
        Me.HomeImage.Size = New System.Drawing.Size(60, 40)
        Me.HomeImage.TabIndex = 44
        Me.HomeImage.TabStop = False
        '
        'HelpImage
        '
        Me.HelpImage.Location = New System.Drawing.Point(318, 257)
        Me.HelpImage.Name = "HelpImage"
        Me.HelpImage.Size = New System.Drawing.Size(60, 40)
        Me.HelpImage.TabIndex = 45
        Me.HelpImage.TabStop = False
        '
        'ExitImage
        '
        Me.ExitImage.Location = New System.Drawing.Point(381, 257)
        Me.ExitImage.Name = "ExitImage"
        Me.ExitImage.Size = New System.Drawing.Size(60, 40)
        Me.ExitImage.TabIndex = 46
        Me.ExitImage.TabStop = False
        '
        'SettingsImage
        '
        Me.SettingsImage.Location = New System.Drawing.Point(444, 257)
        Me.SettingsImage.Name = "SettingsImage"
        Me.SettingsImage.Size = New System.Drawing.Size(60, 40)
        Me.SettingsImage.TabIndex = 47
        Me.SettingsImage.TabStop = False
        '
        'ReportImage
        '
        Me.ReportImage.Location = New System.Drawing.Point(507, 257)
        Me.ReportImage.Name = "ReportImage"
        Me.ReportImage.Size = New System.Drawing.Size(60, 40)
        Me.ReportImage.TabIndex = 48
        Me.ReportImage.TabStop = False
        '
        'MapLegendImage
        '
        Me.MapLegendImage.Location = New System.Drawing.Point(570, 257)
        Me.MapLegendImage.Name = "MapLegendImage"
        Me.MapLegendImage.Size = New System.Drawing.Size(60, 40)
        Me.MapLegendImage.TabIndex = 49
        Me.MapLegendImage.TabStop = False
        '
        'ScanImage
        '
        Me.ScanImage.Location = New System.Drawing.Point(633, 257)
        Me.ScanImage.Name = "ScanImage"
        Me.ScanImage.Size = New System.Drawing.Size(60, 40)
        Me.ScanImage.TabIndex = 50
        Me.ScanImage.TabStop = False
        '
        'PrintPreviewImage
        '
        Me.PrintPreviewImage.Location = New System.Drawing.Point(696, 257)
        Me.PrintPreviewImage.Name = "PrintPreviewImage"
        Me.PrintPreviewImage.Size = New System.Drawing.Size(60, 40)
        Me.PrintPreviewImage.TabIndex = 51
        Me.PrintPreviewImage.TabStop = False
        '
        'MapOverlayImage
        '
        Me.MapOverlayImage.Location = New System.Drawing.Point(759, 257)
        Me.MapOverlayImage.Name = "MapOverlayImage"
        Me.MapOverlayImage.Size = New System.Drawing.Size(60, 40)
        Me.MapOverlayImage.TabIndex = 52
        Me.MapOverlayImage.TabStop = False
        '
        'MapCompassImage
        '
        Me.MapCompassImage.Location = New System.Drawing.Point(822, 257)
        Me.MapCompassImage.Name = "MapCompassImage"
        Me.MapCompassImage.Size = New System.Drawing.Size(60, 40)
        Me.MapCompassImage.TabIndex = 53
        Me.MapCompassImage.TabStop = False
        '
        'MapLogoImage
        '
        Me.MapLogoImage.Location = New System.Drawing.Point(885, 257)
        Me.MapLogoImage.Name = "MapLogoImage"
        Me.MapLogoImage.Size = New System.Drawing.Size(60, 40)
        Me.MapLogoImage.TabIndex = 54
        Me.MapLogoImage.TabStop = False
        '
        'RefreshTimer4
        '
        '
        'PollTimer2
        '
        '
        'StatusTimer
        '
        Me.StatusTimer.Enabled = True
        '
        'HeaderPanel4
        '
        Me.HeaderPanel4.Controls.Add(Me.NoticeTextBox)
        Me.HeaderPanel4.Controls.Add(Me.StatusLabel8)
        Me.HeaderPanel4.Controls.Add(Me.AmountTextBox)
        Me.HeaderPanel4.Location = New System.Drawing.Point(227, 102)
        Me.HeaderPanel4.Name = "HeaderPanel4"
        Me.HeaderPanel4.Size = New System.Drawing.Size(432, 106)
        Me.HeaderPanel4.TabIndex = 5
        Me.HeaderPanel4.Visible = False
        '
        'NoticeTextBox
        '
        Me.NoticeTextBox.Location = New System.Drawing.Point(3, 3)
        Me.NoticeTextBox.Name = "NoticeTextBox"
        Me.NoticeTextBox.Size = New System.Drawing.Size(200, 100)
        Me.NoticeTextBox.TabIndex = 0
        '
        'ReloadTimer
        '
        '
        'StatusLabel8
        '
        Me.StatusLabel8.Location = New System.Drawing.Point(206, 3)
        Me.StatusLabel8.Name = "StatusLabel8"
        Me.StatusLabel8.Size = New System.Drawing.Size(100, 20)
        Me.StatusLabel8.TabIndex = 1
        Me.StatusLabel8.Text = "StatusLabel8"
        '
        'IdleTimer
        '
        '
        'BannerTimer
        '
        Me.BannerTimer.Enabled = True
        Me.BannerTimer.Interval = 60000
        '
        'NoticeRefreshTimer
        '
        Me.NoticeRefreshTimer.Enabled = True
        Me.NoticeRefreshTimer.Interval = 60000
        '
        'MarqueeTickTimer
        '
        '
        'NoticeTimer3
        '
        Me.NoticeTimer3.Enabled = True
        Me.NoticeTimer3.Interval = 60000
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(309, 3)
        Me.AmountTextBox.Name = "AmountTextBox"
        Me.AmountTextBox.Size = New System.Drawing.Size(120, 21)
        Me.AmountTextBox.TabIndex = 2
        '
        'FooterPanel8
        '
        Me.FooterPanel8.Controls.Add(Me.TaxCheckBox4)
        Me.FooterPanel8.Location = New System.Drawing.Point(943, 1060)
        Me.FooterPanel8.Name = "FooterPanel8"
        Me.FooterPanel8.Size = New System.Drawing.Size(116, 53)
        Me.FooterPanel8.TabIndex = 12
        '
        'TaxCheckBox4
        '
        Me.TaxCheckBox4.Location = New System.Drawing.Point(3, 3)
        Me.TaxCheckBox4.Name = "TaxCheckBox4"
        Me.TaxCheckBox4.Size = New System.Drawing.Size(110, 20)
        Me.TaxCheckBox4.TabIndex = 0
        Me.TaxCheckBox4.Text = "TaxCheckBox4"
        Me.TaxCheckBox4.UseVisualStyleBackColor = True
        '
        'DelayTimer
        '
        '
        'SummaryPanel6
        '
        Me.SummaryPanel6.Controls.Add(Me.CancelButton10)
        Me.SummaryPanel6.Controls.Add(Me.PreviousButton2)
        Me.SummaryPanel6.Controls.Add(Me.ClearButton3)
        Me.SummaryPanel6.Controls.Add(Me.ConfirmButton3)
        Me.SummaryPanel6.Controls.Add(Me.DiscountButton4)
        Me.SummaryPanel6.Controls.Add(Me.RefundButton)
        Me.SummaryPanel6.Controls.Add(Me.ReturnButton4)
        Me.SummaryPanel6.Controls.Add(Me.PayButton2)
        Me.SummaryPanel6.Controls.Add(Me.HelpButton1)
        Me.SummaryPanel6.Location = New System.Drawing.Point(1, 29)
        Me.SummaryPanel6.Name = "SummaryPanel6"
        Me.SummaryPanel6.Size = New System.Drawing.Size(561, 69)
        Me.SummaryPanel6.TabIndex = 10
        '
        'CancelButton10
        '
        Me.CancelButton10.Location = New System.Drawing.Point(3, 3)
        Me.CancelButton10.Name = "CancelButton10"
        Me.CancelButton10.Size = New System.Drawing.Size(90, 30)
        Me.CancelButton10.TabIndex = 0
        Me.CancelButton10.Text = "CancelButton10"
        Me.CancelButton10.UseVisualStyleBackColor = True
        '
        'PreviousButton2
        '
        Me.PreviousButton2.Location = New System.Drawing.Point(96, 3)
        Me.PreviousButton2.Name = "PreviousButton2"
        Me.PreviousButton2.Size = New System.Drawing.Size(90, 30)
        Me.PreviousButton2.TabIndex = 1
        Me.PreviousButton2.Text = "PreviousButton2"
        Me.PreviousButton2.UseVisualStyleBackColor = True
        '
        'ClearButton3
        '
        Me.ClearButton3.Location = New System.Drawing.Point(189, 3)
        Me.ClearButton3.Name = "ClearButton3"
        Me.ClearButton3.Size = New System.Drawing.Size(90, 30)
        Me.ClearButton3.TabIndex = 2
        Me.ClearButton3.Text = "ClearButton3"
        Me.ClearButton3.UseVisualStyleBackColor = True
        '
        'ConfirmButton3
        '
        Me.ConfirmButton3.Location = New System.Drawing.Point(282, 3)
        Me.ConfirmButton3.Name = "ConfirmButton3"
        Me.ConfirmButton3.Size = New System.Drawing.Size(90, 30)
        Me.ConfirmButton3.TabIndex = 3
        Me.ConfirmButton3.Text = "ConfirmButton3"
        Me.ConfirmButton3.UseVisualStyleBackColor = True
        '
        'DiscountButton4
        '
        Me.DiscountButton4.Location = New System.Drawing.Point(375, 3)
        Me.DiscountButton4.Name = "DiscountButton4"
        Me.DiscountButton4.Size = New System.Drawing.Size(90, 30)
        Me.DiscountButton4.TabIndex = 4
        Me.DiscountButton4.Text = "DiscountButton4"
        Me.DiscountButton4.UseVisualStyleBackColor = True
        '
        'RefundButton
        '
        Me.RefundButton.Location = New System.Drawing.Point(468, 3)
        Me.RefundButton.Name = "RefundButton"
        Me.RefundButton.Size = New System.Drawing.Size(90, 30)
        Me.RefundButton.TabIndex = 5
        Me.RefundButton.Text = "RefundButton"
        Me.RefundButton.UseVisualStyleBackColor = True
        '
        'ReturnButton4
        '
        Me.ReturnButton4.Location = New System.Drawing.Point(3, 36)
        Me.ReturnButton4.Name = "ReturnButton4"
        Me.ReturnButton4.Size = New System.Drawing.Size(90, 30)
        Me.ReturnButton4.TabIndex = 6
        Me.ReturnButton4.Text = "ReturnButton4"
        Me.ReturnButton4.UseVisualStyleBackColor = True
        '
        'PayButton2
        '
        Me.PayButton2.Location = New System.Drawing.Point(96, 36)
        Me.PayButton2.Name = "PayButton2"
        Me.PayButton2.Size = New System.Drawing.Size(90, 30)
        Me.PayButton2.TabIndex = 7
        Me.PayButton2.Text = "PayButton2"
        Me.PayButton2.UseVisualStyleBackColor = True
        '
        'HelpButton1
        '
        Me.HelpButton1.Location = New System.Drawing.Point(189, 36)
        Me.HelpButton1.Name = "HelpButton1"
        Me.HelpButton1.Size = New System.Drawing.Size(90, 30)
        Me.HelpButton1.TabIndex = 8
        Me.HelpButton1.Text = "HelpButton1"
        Me.HelpButton1.UseVisualStyleBackColor = True
        '
        'SelectionComboBox
        '
        Me.SelectionComboBox.Location = New System.Drawing.Point(192, 360)
        Me.SelectionComboBox.Name = "SelectionComboBox"
        Me.SelectionComboBox.Size = New System.Drawing.Size(120, 20)
        Me.SelectionComboBox.TabIndex = 43
        '
        'FirstRadioButton
        '
        Me.FirstRadioButton.Location = New System.Drawing.Point(315, 360)
        Me.FirstRadioButton.Name = "FirstRadioButton"
        Me.FirstRadioButton.Size = New System.Drawing.Size(110, 20)
        Me.FirstRadioButton.TabIndex = 44
        Me.FirstRadioButton.Text = "FirstRadioButton"
        Me.FirstRadioButton.UseVisualStyleBackColor = True
        '
        'SecondRadioButton
        '
        Me.SecondRadioButton.Location = New System.Drawing.Point(428, 360)
        Me.SecondRadioButton.Name = "SecondRadioButton"
        Me.SecondRadioButton.Size = New System.Drawing.Size(110, 20)
        Me.SecondRadioButton.TabIndex = 45
        Me.SecondRadioButton.Text = "SecondRadioButton"
        Me.SecondRadioButton.UseVisualStyleBackColor = True
        '
        'HintTextBox
        '
        Me.HintTextBox.Location = New System.Drawing.Point(541, 360)
        Me.HintTextBox.Name = "HintTextBox"
        Me.HintTextBox.Size = New System.Drawing.Size(120, 21)
        Me.HintTextBox.TabIndex = 46
        '
        'ConfirmButton5
        '
        Me.ConfirmButton5.Location = New System.Drawing.Point(664, 360)
        Me.ConfirmButton5.Name = "ConfirmButton5"
        Me.ConfirmButton5.Size = New System.Drawing.Size(90, 30)
        Me.ConfirmButton5.TabIndex = 47
        Me.ConfirmButton5.Text = "ConfirmButton5"
        Me.ConfirmButton5.UseVisualStyleBackColor = True
        '
        'FirstPictureBox
        '
        Me.FirstPictureBox.Location = New System.Drawing.Point(757, 360)
        Me.FirstPictureBox.Name = "FirstPictureBox"
        Me.FirstPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.FirstPictureBox.TabIndex = 48
        Me.FirstPictureBox.TabStop = False
        '
        'SecondPictureBox
        '
        Me.SecondPictureBox.Location = New System.Drawing.Point(820, 360)
        Me.SecondPictureBox.Name = "SecondPictureBox"
        Me.SecondPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.SecondPictureBox.TabIndex = 49
        Me.SecondPictureBox.TabStop = False
        '
        'ThirdPictureBox
        '
        Me.ThirdPictureBox.Location = New System.Drawing.Point(883, 360)
        Me.ThirdPictureBox.Name = "ThirdPictureBox"
        Me.ThirdPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.ThirdPictureBox.TabIndex = 50
        Me.ThirdPictureBox.TabStop = False
        '
        'FourthPictureBox
        '
        Me.FourthPictureBox.Location = New System.Drawing.Point(946, 360)
        Me.FourthPictureBox.Name = "FourthPictureBox"
        Me.FourthPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.FourthPictureBox.TabIndex = 51
        Me.FourthPictureBox.TabStop = False
        '
        'FifthPictureBox
        '
        Me.FifthPictureBox.Location = New System.Drawing.Point(1009, 360)
        Me.FifthPictureBox.Name = "FifthPictureBox"
        Me.FifthPictureBox.Size = New System.Drawing.Size(60, 40)
        Me.FifthPictureBox.TabIndex = 52
        Me.FifthPictureBox.TabStop = False
        '
        'ThirdRadioButton
        '
        Me.ThirdRadioButton.Location = New System.Drawing.Point(1072, 360)
        Me.ThirdRadioButton.Name = "ThirdRadioButton"
        Me.ThirdRadioButton.Size = New System.Drawing.Size(110, 20)
        Me.ThirdRadioButton.TabIndex = 53
        Me.ThirdRadioButton.Text = "ThirdRadioButton"
        Me.ThirdRadioButton.UseVisualStyleBackColor = True
        '
        'ExtraTabPage
        '
        Me.ExtraTabPage.Controls.Add(Me.HeaderPanel5)
        Me.ExtraTabPage.Controls.Add(Me.FooterPanel7)
        Me.ExtraTabPage.Controls.Add(Me.ContentPanel6)
        Me.ExtraTabPage.Controls.Add(Me.ButtonPanel3)
        Me.ExtraTabPage.Controls.Add(Me.SidePanel4)
        Me.ExtraTabPage.Controls.Add(Me.FilterPanel)
        Me.ExtraTabPage.Controls.Add(Me.SummaryPanel3)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox13)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox23)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox3)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox4)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox5)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox6)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox7)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox8)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox9)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox10)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox11)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox12)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox132)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox14)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox15)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox16)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox17)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox18)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox19)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox20)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox21)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox22)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox232)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox24)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox25)
        Me.ExtraTabPage.Controls.Add(Me.Button3)
        Me.ExtraTabPage.Controls.Add(Me.Button43)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox26)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox27)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox28)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox29)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox30)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox31)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox322)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox33)
        Me.ExtraTabPage.Controls.Add(Me.PictureBox34)
        Me.ExtraTabPage.Controls.Add(Me.SelectionComboBox)
        Me.ExtraTabPage.Controls.Add(Me.FirstRadioButton)
        Me.ExtraTabPage.Controls.Add(Me.SecondRadioButton)
        Me.ExtraTabPage.Controls.Add(Me.HintTextBox)
        Me.ExtraTabPage.Controls.Add(Me.ConfirmButton5)
        Me.ExtraTabPage.Controls.Add(Me.FirstPictureBox)
        Me.ExtraTabPage.Controls.Add(Me.SecondPictureBox)
        Me.ExtraTabPage.Controls.Add(Me.ThirdPictureBox)
        Me.ExtraTabPage.Controls.Add(Me.FourthPictureBox)
        Me.ExtraTabPage.Controls.Add(Me.FifthPictureBox)
        Me.ExtraTabPage.Controls.Add(Me.ThirdRadioButton)
        Me.ExtraTabPage.Controls.Add(Me.SecondPanel)
        Me.ExtraTabPage.Controls.Add(Me.FirstPanel)
        Me.ExtraTabPage.Controls.Add(Me.AddressBox)
        Me.ExtraTabPage.Controls.Add(Me.btn_F11_Black)
        Me.ExtraTabPage.Controls.Add(Me.BTN_중앙아래)
        Me.ExtraTabPage.Controls.Add(Me.CancelButton5)
        Me.ExtraTabPage.Controls.Add(Me.ItemsGrid5)
        Me.ExtraTabPage.Controls.Add(Me.NoticeBox)
        Me.ExtraTabPage.Controls.Add(Me.OrderStatusLabel)
        Me.ExtraTabPage.Controls.Add(Me.SearchPanel)
        Me.ExtraTabPage.Controls.Add(Me.SummaryPanel5)
        Me.ExtraTabPage.Controls.Add(Me.orderTabControl)
        Me.ExtraTabPage.Controls.Add(Me.CouponHistoryButton)
        Me.ExtraTabPage.Controls.Add(Me.IntegratedManagerButton)
        Me.ExtraTabPage.AutoScroll = True
        Me.ExtraTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ExtraTabPage.Name = "ExtraTabPage"
        Me.ExtraTabPage.Size = New System.Drawing.Size(1306, 795)
        Me.ExtraTabPage.TabIndex = 6
        Me.ExtraTabPage.Text = "ExtraTabPage"
        Me.ExtraTabPage.UseVisualStyleBackColor = True
        '
        'MousePanel
        '
        Me.MousePanel.Controls.Add(Me.FourthLabel)
        Me.MousePanel.Controls.Add(Me.FifthLabel)
        Me.MousePanel.Controls.Add(Me.OrderPanel)
        Me.MousePanel.Location = New System.Drawing.Point(-2, 0)
        Me.MousePanel.Name = "MousePanel"
        Me.MousePanel.Size = New System.Drawing.Size(209, 78)
        Me.MousePanel.TabIndex = 2
        '
        'SecondPanel
        '
        Me.SecondPanel.Controls.Add(Me.SecondLabel)
        Me.SecondPanel.Controls.Add(Me.ThirdLabel)
        Me.SecondPanel.Controls.Add(Me.FirstButton)
        Me.SecondPanel.Controls.Add(Me.SecondButton)
        Me.SecondPanel.Controls.Add(Me.ThirdButton)
        Me.SecondPanel.Location = New System.Drawing.Point(3, 403)
        Me.SecondPanel.Name = "SecondPanel"
        Me.SecondPanel.Size = New System.Drawing.Size(488, 53)
        Me.SecondPanel.TabIndex = 54
        '
        'SecondLabel
        '
        Me.SecondLabel.Location = New System.Drawing.Point(3, 3)
        Me.SecondLabel.Name = "SecondLabel"
        Me.SecondLabel.Size = New System.Drawing.Size(100, 20)
        Me.SecondLabel.TabIndex = 0
        Me.SecondLabel.Text = "SecondLabel"
        '
        'ThirdLabel
        '
        Me.ThirdLabel.Location = New System.Drawing.Point(106, 3)
        Me.ThirdLabel.Name = "ThirdLabel"
        Me.ThirdLabel.Size = New System.Drawing.Size(100, 20)
        Me.ThirdLabel.TabIndex = 1
        Me.ThirdLabel.Text = "ThirdLabel"
        '
        'FirstButton
        '
        Me.FirstButton.Location = New System.Drawing.Point(209, 3)
        Me.FirstButton.Name = "FirstButton"
        Me.FirstButton.Size = New System.Drawing.Size(90, 30)
        Me.FirstButton.TabIndex = 2
        Me.FirstButton.Text = "FirstButton"
        Me.FirstButton.UseVisualStyleBackColor = True
        '
        'SecondButton
        '
        Me.SecondButton.Location = New System.Drawing.Point(302, 3)
        Me.SecondButton.Name = "SecondButton"
        Me.SecondButton.Size = New System.Drawing.Size(90, 30)
        Me.SecondButton.TabIndex = 3
        Me.SecondButton.Text = "SecondButton"
        Me.SecondButton.UseVisualStyleBackColor = True
        '
        'ThirdButton
        '
        Me.ThirdButton.Location = New System.Drawing.Point(395, 3)
        Me.ThirdButton.Name = "ThirdButton"
        Me.ThirdButton.Size = New System.Drawing.Size(90, 30)
        Me.ThirdButton.TabIndex = 4
        Me.ThirdButton.Text = "ThirdButton"
        Me.ThirdButton.UseVisualStyleBackColor = True
        '
        'FirstPanel
        '
        Me.FirstPanel.Location = New System.Drawing.Point(494, 403)
        Me.FirstPanel.Name = "FirstPanel"
        Me.FirstPanel.Size = New System.Drawing.Size(103, 53)
        Me.FirstPanel.TabIndex = 55
        '
        'ThirdPanel
        '
        Me.ThirdPanel.Controls.Add(Me.returnButton2)
        Me.ThirdPanel.Controls.Add(Me.secondaryButton2)
        Me.ThirdPanel.Controls.Add(Me.HoldButton)
        Me.ThirdPanel.Controls.Add(Me.clearButton5)
        Me.ThirdPanel.Controls.Add(Me.confirmButton)
        Me.ThirdPanel.Controls.Add(Me.ReceiptButton)
        Me.ThirdPanel.Controls.Add(Me.removeItemButton)
        Me.ThirdPanel.Controls.Add(Me.PrintButton4)
        Me.ThirdPanel.Controls.Add(Me.DiscountButton3)
        Me.ThirdPanel.Controls.Add(Me.cancelButton2)
        Me.ThirdPanel.Controls.Add(Me.BackButton)
        Me.ThirdPanel.Controls.Add(Me.RefundButton2)
        Me.ThirdPanel.Controls.Add(Me.saveButton11)
        Me.ThirdPanel.Controls.Add(Me.SaveButton8)
        Me.ThirdPanel.Controls.Add(Me.TotalButton)
        Me.ThirdPanel.Controls.Add(Me.addItemButton2)
        Me.ThirdPanel.Controls.Add(Me.ClearButton6)
        Me.ThirdPanel.Controls.Add(Me.customerButton)
        Me.ThirdPanel.Controls.Add(Me.confirmButton6)
        Me.ThirdPanel.Controls.Add(Me.NextButton4)
        Me.ThirdPanel.Controls.Add(Me.VoidButton)
        Me.ThirdPanel.Controls.Add(Me.printButton6)
        Me.ThirdPanel.Controls.Add(Me.CancelButton8)
        Me.ThirdPanel.Controls.Add(Me.PaymentButton)
        Me.ThirdPanel.Controls.Add(Me.secondaryButton)
        Me.ThirdPanel.Controls.Add(Me.actionButton4)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름27)
        Me.ThirdPanel.Controls.Add(Me.TenthButton2)
        Me.ThirdPanel.Controls.Add(Me.actionButton12)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름30)
        Me.ThirdPanel.Controls.Add(Me.SixthButton)
        Me.ThirdPanel.Controls.Add(Me.actionButton8)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름33)
        Me.ThirdPanel.Controls.Add(Me.actionButton15)
        Me.ThirdPanel.Controls.Add(Me.actionButton1)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름36)
        Me.ThirdPanel.Controls.Add(Me.PrimaryButton)
        Me.ThirdPanel.Controls.Add(Me.actionButton3)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름39)
        Me.ThirdPanel.Controls.Add(Me.EighthButton2)
        Me.ThirdPanel.Controls.Add(Me.actionButton10)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름42)
        Me.ThirdPanel.Controls.Add(Me.FourthButton)
        Me.ThirdPanel.Controls.Add(Me.actionButton6)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름45)
        Me.ThirdPanel.Controls.Add(Me.actionButton13)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름47)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름48)
        Me.ThirdPanel.Controls.Add(Me.NinthButton)
        Me.ThirdPanel.Controls.Add(Me.actionButton11)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름51)
        Me.ThirdPanel.Controls.Add(Me.FifthButton)
        Me.ThirdPanel.Controls.Add(Me.ShortcutButton52)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름54)
        Me.ThirdPanel.Controls.Add(Me.actionButton14)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름56)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름57)
        Me.ThirdPanel.Controls.Add(Me.actionButton16)
        Me.ThirdPanel.Controls.Add(Me.actionButton2)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름60)
        Me.ThirdPanel.Controls.Add(Me.SeventhButton2)
        Me.ThirdPanel.Controls.Add(Me.actionButton9)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름63)
        Me.ThirdPanel.Controls.Add(Me.ThirdButton2)
        Me.ThirdPanel.Controls.Add(Me.actionButton5)
        Me.ThirdPanel.Controls.Add(Me.BTN_동이름66)
        Me.ThirdPanel.Controls.Add(Me.SeventhButton)
        Me.ThirdPanel.Controls.Add(Me.EighthButton)
        Me.ThirdPanel.Controls.Add(Me.TenthButton)
        Me.ThirdPanel.Location = New System.Drawing.Point(862, 3)
        Me.ThirdPanel.Name = "ThirdPanel"
        Me.ThirdPanel.Size = New System.Drawing.Size(375, 600)
        Me.ThirdPanel.TabIndex = 56
        '
        'FourthLabel
        '
        Me.FourthLabel.Location = New System.Drawing.Point(3, 55)
        Me.FourthLabel.Name = "FourthLabel"
        Me.FourthLabel.Size = New System.Drawing.Size(100, 20)
        Me.FourthLabel.TabIndex = 0
        Me.FourthLabel.Text = "FourthLabel"
        '
        'FifthLabel
        '
        Me.FifthLabel.Location = New System.Drawing.Point(106, 55)
        Me.FifthLabel.Name = "FifthLabel"
        Me.FifthLabel.Size = New System.Drawing.Size(100, 20)
        Me.FifthLabel.TabIndex = 1
        Me.FifthLabel.Text = "FifthLabel"
        '
        'SixthButton
        '
        Me.SixthButton.Location = New System.Drawing.Point(189, 234)
        Me.SixthButton.Name = "BTN_동이름31"
        Me.SixthButton.Size = New System.Drawing.Size(90, 30)
        Me.SixthButton.TabIndex = 0
        Me.SixthButton.Text = "SixthButton"
        Me.SixthButton.UseVisualStyleBackColor = True
        '
        'SeventhButton
        '
        Me.SeventhButton.Location = New System.Drawing.Point(3, 564)
        Me.SeventhButton.Name = "SeventhButton"
        Me.SeventhButton.Size = New System.Drawing.Size(90, 30)
        Me.SeventhButton.TabIndex = 1
        Me.SeventhButton.Text = "SeventhButton"
        Me.SeventhButton.UseVisualStyleBackColor = True
        '
        'EighthButton
        '
        Me.EighthButton.Location = New System.Drawing.Point(96, 564)
        Me.EighthButton.Name = "EighthButton"
        Me.EighthButton.Size = New System.Drawing.Size(90, 30)
        Me.EighthButton.TabIndex = 2
        Me.EighthButton.Text = "EighthButton"
        Me.EighthButton.UseVisualStyleBackColor = True
        '
        'TenthButton
        '
        Me.TenthButton.Location = New System.Drawing.Point(189, 564)
        Me.TenthButton.Name = "TenthButton"
        Me.TenthButton.Size = New System.Drawing.Size(90, 30)
        Me.TenthButton.TabIndex = 3
        Me.TenthButton.Text = "TenthButton"
        Me.TenthButton.UseVisualStyleBackColor = True
        '
        'primaryButton2
        '
        Me.primaryButton2.Location = New System.Drawing.Point(3, 3)
        Me.primaryButton2.Name = "primaryButton2"
        Me.primaryButton2.Size = New System.Drawing.Size(90, 30)
        Me.primaryButton2.TabIndex = 0
        Me.primaryButton2.Text = "primaryButton2"
        Me.primaryButton2.UseVisualStyleBackColor = True
        '
        'secondaryButton2
        '
        Me.secondaryButton2.Location = New System.Drawing.Point(96, 3)
        Me.secondaryButton2.Name = "BTN_동이름02"
        Me.secondaryButton2.Size = New System.Drawing.Size(90, 30)
        Me.secondaryButton2.TabIndex = 1
        Me.secondaryButton2.Text = "secondaryButton2"
        Me.secondaryButton2.UseVisualStyleBackColor = True
        '
        'addItemButton2
        '
        Me.addItemButton2.Location = New System.Drawing.Point(282, 102)
        Me.addItemButton2.Name = "BTN_동이름16"
        Me.addItemButton2.Size = New System.Drawing.Size(90, 30)
        Me.addItemButton2.TabIndex = 2
        Me.addItemButton2.Text = "addItemButton2"
        Me.addItemButton2.UseVisualStyleBackColor = True
        '
        'removeItemButton
        '
        Me.removeItemButton.Location = New System.Drawing.Point(189, 36)
        Me.removeItemButton.Name = "BTN_동이름07"
        Me.removeItemButton.Size = New System.Drawing.Size(90, 30)
        Me.removeItemButton.TabIndex = 3
        Me.removeItemButton.Text = "removeItemButton"
        Me.removeItemButton.UseVisualStyleBackColor = True
        '
        'saveButton11
        '
        Me.saveButton11.Location = New System.Drawing.Point(3, 102)
        Me.saveButton11.Name = "BTN_동이름13"
        Me.saveButton11.Size = New System.Drawing.Size(90, 30)
        Me.saveButton11.TabIndex = 4
        Me.saveButton11.Text = "saveButton11"
        Me.saveButton11.UseVisualStyleBackColor = True
        '
        'printButton6
        '
        Me.printButton6.Location = New System.Drawing.Point(96, 168)
        Me.printButton6.Name = "BTN_동이름22"
        Me.printButton6.Size = New System.Drawing.Size(90, 30)
        Me.printButton6.TabIndex = 5
        Me.printButton6.Text = "printButton6"
        Me.printButton6.UseVisualStyleBackColor = True
        '
        'clearButton5
        '
        Me.clearButton5.Location = New System.Drawing.Point(282, 3)
        Me.clearButton5.Name = "BTN_동이름04"
        Me.clearButton5.Size = New System.Drawing.Size(90, 30)
        Me.clearButton5.TabIndex = 6
        Me.clearButton5.Text = "clearButton5"
        Me.clearButton5.UseVisualStyleBackColor = True
        '
        'confirmButton6
        '
        Me.confirmButton6.Location = New System.Drawing.Point(189, 135)
        Me.confirmButton6.Name = "BTN_동이름19"
        Me.confirmButton6.Size = New System.Drawing.Size(90, 30)
        Me.confirmButton6.TabIndex = 7
        Me.confirmButton6.Text = "confirmButton6"
        Me.confirmButton6.UseVisualStyleBackColor = True
        '
        'returnButton2
        '
        Me.returnButton2.Location = New System.Drawing.Point(3, 3)
        Me.returnButton2.Name = "BTN_동이름01"
        Me.returnButton2.Size = New System.Drawing.Size(90, 30)
        Me.returnButton2.TabIndex = 8
        Me.returnButton2.Text = "returnButton2"
        Me.returnButton2.UseVisualStyleBackColor = True
        '
        'discountButton
        '
        Me.discountButton.Location = New System.Drawing.Point(282, 36)
        Me.discountButton.Name = "discountButton"
        Me.discountButton.Size = New System.Drawing.Size(90, 30)
        Me.discountButton.TabIndex = 9
        Me.discountButton.Text = "discountButton"
        Me.discountButton.UseVisualStyleBackColor = True
        '
        'buttonPanel5
        '
        Me.buttonPanel5.Controls.Add(Me.primaryButton2)
        Me.buttonPanel5.Controls.Add(Me.discountButton)
        Me.buttonPanel5.Controls.Add(Me.resetButton)
        Me.buttonPanel5.Controls.Add(Me.searchButton6)
        Me.buttonPanel5.Controls.Add(Me.totalLabel5)
        Me.buttonPanel5.Controls.Add(Me.nextButton)
        Me.buttonPanel5.Controls.Add(Me.previousButton)
        Me.buttonPanel5.Location = New System.Drawing.Point(862, 55)
        Me.buttonPanel5.Name = "buttonPanel5"
        Me.buttonPanel5.Size = New System.Drawing.Size(561, 102)
        Me.buttonPanel5.TabIndex = 17
        '
        'resetButton
        '
        Me.resetButton.Location = New System.Drawing.Point(375, 36)
        Me.resetButton.Name = "resetButton"
        Me.resetButton.Size = New System.Drawing.Size(90, 30)
        Me.resetButton.TabIndex = 10
        Me.resetButton.Text = "resetButton"
        Me.resetButton.UseVisualStyleBackColor = True
        '
        'searchButton6
        '
        Me.searchButton6.Location = New System.Drawing.Point(468, 36)
        Me.searchButton6.Name = "searchButton6"
        Me.searchButton6.Size = New System.Drawing.Size(90, 30)
        Me.searchButton6.TabIndex = 11
        Me.searchButton6.Text = "searchButton6"
        Me.searchButton6.UseVisualStyleBackColor = True
        '
        'totalLabel5
        '
        Me.totalLabel5.Location = New System.Drawing.Point(3, 69)
        Me.totalLabel5.Name = "totalLabel5"
        Me.totalLabel5.Size = New System.Drawing.Size(100, 20)
        Me.totalLabel5.TabIndex = 12
        Me.totalLabel5.Text = "totalLabel5"
        '
        'productNameColumn
        '
        Me.productNameColumn.HeaderText = "productNameColumn"
        Me.productNameColumn.Name = "productNameColumn"
        '
        'nextButton
        '
        Me.nextButton.Location = New System.Drawing.Point(106, 69)
        Me.nextButton.Name = "nextButton"
        Me.nextButton.Size = New System.Drawing.Size(90, 30)
        Me.nextButton.TabIndex = 13
        Me.nextButton.Text = "nextButton"
        Me.nextButton.UseVisualStyleBackColor = True
        '
        'previousButton
        '
        Me.previousButton.Location = New System.Drawing.Point(199, 69)
        Me.previousButton.Name = "previousButton"
        Me.previousButton.Size = New System.Drawing.Size(90, 30)
        Me.previousButton.TabIndex = 14
        Me.previousButton.Text = "previousButton"
        Me.previousButton.UseVisualStyleBackColor = True
        '
        'customerButton
        '
        Me.customerButton.Location = New System.Drawing.Point(96, 135)
        Me.customerButton.Name = "BTN_동이름18"
        Me.customerButton.Size = New System.Drawing.Size(90, 30)
        Me.customerButton.TabIndex = 15
        Me.customerButton.Text = "customerButton"
        Me.customerButton.UseVisualStyleBackColor = True
        '
        'groupBox
        '
        Me.groupBox.Location = New System.Drawing.Point(3, 539)
        Me.groupBox.Name = "groupBox"
        Me.groupBox.Size = New System.Drawing.Size(103, 53)
        Me.groupBox.TabIndex = 73
        Me.groupBox.Text = "groupBox"
        '
        'AccountDetailGrid
        '
        Me.AccountDetailGrid.Location = New System.Drawing.Point(3, 337)
        Me.AccountDetailGrid.Name = "AccountDetailGrid"
        Me.AccountDetailGrid.Size = New System.Drawing.Size(480, 160)
        Me.AccountDetailGrid.TabIndex = 2
        '
        'AddressBox
        '
        Me.AddressBox.Location = New System.Drawing.Point(978, 403)
        Me.AddressBox.Name = "AddressBox"
        Me.AddressBox.Size = New System.Drawing.Size(120, 21)
        Me.AddressBox.TabIndex = 57
        '
        'AddressInputBox
        '
        Me.AddressInputBox.Location = New System.Drawing.Point(684, 784)
        Me.AddressInputBox.Name = "AddressInputBox"
        Me.AddressInputBox.Size = New System.Drawing.Size(120, 21)
        Me.AddressInputBox.TabIndex = 39
        '
        'AddressLabel
        '
        Me.AddressLabel.Location = New System.Drawing.Point(486, 337)
        Me.AddressLabel.Name = "AddressLabel"
        Me.AddressLabel.Size = New System.Drawing.Size(120, 21)
        Me.AddressLabel.TabIndex = 3
        '
        'AddressListPanel
        '
        Me.AddressListPanel.Location = New System.Drawing.Point(1023, 1462)
        Me.AddressListPanel.Name = "AddressListPanel"
        Me.AddressListPanel.Size = New System.Drawing.Size(103, 53)
        Me.AddressListPanel.TabIndex = 16
        '
        'AddressResultPanel
        '
        Me.AddressResultPanel.Controls.Add(Me.SearchPopupBox)
        Me.AddressResultPanel.Location = New System.Drawing.Point(513, 515)
        Me.AddressResultPanel.Name = "AddressResultPanel"
        Me.AddressResultPanel.Size = New System.Drawing.Size(126, 53)
        Me.AddressResultPanel.TabIndex = 11
        '
        'AddressSearchBox
        '
        Me.AddressSearchBox.Location = New System.Drawing.Point(937, 59)
        Me.AddressSearchBox.Name = "AddressSearchBox"
        Me.AddressSearchBox.Size = New System.Drawing.Size(120, 21)
        Me.AddressSearchBox.TabIndex = 12
        '
        'AddressSearchPanel
        '
        Me.AddressSearchPanel.Location = New System.Drawing.Point(948, 257)
        Me.AddressSearchPanel.Name = "AddressSearchPanel"
        Me.AddressSearchPanel.Size = New System.Drawing.Size(103, 53)
        Me.AddressSearchPanel.TabIndex = 55
        '
        'AmountMaskBox
        '
        Me.AmountMaskBox.Location = New System.Drawing.Point(3, 3)
        Me.AmountMaskBox.Name = "AmountMaskBox"
        Me.AmountMaskBox.Size = New System.Drawing.Size(120, 21)
        Me.AmountMaskBox.TabIndex = 0
        '
        'AmountTextBox2
        '
        Me.AmountTextBox2.Location = New System.Drawing.Point(899, 59)
        Me.AmountTextBox2.Mask = "0000-00-00"
        Me.AmountTextBox2.Name = "AmountTextBox2"
        Me.AmountTextBox2.Size = New System.Drawing.Size(120, 21)
        Me.AmountTextBox2.TabIndex = 8
        '
        'AutoPrintCheck
        '
        Me.AutoPrintCheck.Location = New System.Drawing.Point(109, 539)
        Me.AutoPrintCheck.Name = "AutoPrintCheck"
        Me.AutoPrintCheck.Size = New System.Drawing.Size(110, 20)
        Me.AutoPrintCheck.TabIndex = 74
        Me.AutoPrintCheck.Text = "AutoPrintCheck"
        Me.AutoPrintCheck.UseVisualStyleBackColor = True
        '
        'BackButton
        '
        Me.BackButton.Location = New System.Drawing.Point(189, 69)
        Me.BackButton.Name = "BTN_동이름11"
        Me.BackButton.Size = New System.Drawing.Size(90, 30)
        Me.BackButton.TabIndex = 4
        Me.BackButton.Text = "BackButton"
        Me.BackButton.UseVisualStyleBackColor = True
        '
        'btn_F11_Black
        '
        Me.btn_F11_Black.Location = New System.Drawing.Point(1101, 403)
        Me.btn_F11_Black.Name = "btn_F11_Black"
        Me.btn_F11_Black.Size = New System.Drawing.Size(90, 30)
        Me.btn_F11_Black.TabIndex = 58
        Me.btn_F11_Black.Text = "btn_F11_Black"
        Me.btn_F11_Black.UseVisualStyleBackColor = True
        '
        'btn_목적지없이이동
        '
        Me.btn_목적지없이이동.Location = New System.Drawing.Point(807, 784)
        Me.btn_목적지없이이동.Name = "btn_목적지없이이동"
        Me.btn_목적지없이이동.Size = New System.Drawing.Size(90, 30)
        Me.btn_목적지없이이동.TabIndex = 40
        Me.btn_목적지없이이동.Text = "btn_목적지없이이동"
        Me.btn_목적지없이이동.UseVisualStyleBackColor = True
        '
        'BTN_중앙아래
        '
        Me.BTN_중앙아래.Location = New System.Drawing.Point(1194, 403)
        Me.BTN_중앙아래.Name = "BTN_중앙아래"
        Me.BTN_중앙아래.Size = New System.Drawing.Size(90, 30)
        Me.BTN_중앙아래.TabIndex = 59
        Me.BTN_중앙아래.Text = "BTN_중앙아래"
        Me.BTN_중앙아래.UseVisualStyleBackColor = True
        '
        'btt_Edit
        '
        Me.btt_Edit.Location = New System.Drawing.Point(564, 1249)
        Me.btt_Edit.Name = "btt_Edit"
        Me.btt_Edit.Size = New System.Drawing.Size(90, 30)
        Me.btt_Edit.TabIndex = 26
        Me.btt_Edit.Text = "btt_Edit"
        Me.btt_Edit.UseVisualStyleBackColor = True
        '
        'BundleCallCheckBox
        '
        Me.BundleCallCheckBox.Location = New System.Drawing.Point(1129, 1462)
        Me.BundleCallCheckBox.Name = "BundleCallCheckBox"
        Me.BundleCallCheckBox.Size = New System.Drawing.Size(110, 20)
        Me.BundleCallCheckBox.TabIndex = 17
        Me.BundleCallCheckBox.Text = "BundleCallCheckBox"
        Me.BundleCallCheckBox.UseVisualStyleBackColor = True
        '
        'BundleGrid
        '
        Me.BundleGrid.AllowUserToAddRows = False
        Me.BundleGrid.Location = New System.Drawing.Point(642, 515)
        Me.BundleGrid.Name = "BundleGrid"
        Me.BundleGrid.Size = New System.Drawing.Size(480, 160)
        Me.BundleGrid.TabIndex = 12
        '
        'Button102
        '
        Me.Button102.Location = New System.Drawing.Point(1060, 59)
        Me.Button102.Name = "Button102"
        Me.Button102.Size = New System.Drawing.Size(90, 30)
        Me.Button102.TabIndex = 13
        Me.Button102.Text = "Button102"
        Me.Button102.UseVisualStyleBackColor = True
        '
        'Button110
        '
        Me.Button110.Location = New System.Drawing.Point(1054, 257)
        Me.Button110.Name = "Button110"
        Me.Button110.Size = New System.Drawing.Size(90, 30)
        Me.Button110.TabIndex = 56
        Me.Button110.Text = "Button110"
        Me.Button110.UseVisualStyleBackColor = True
        '
        'Button111
        '
        Me.Button111.Location = New System.Drawing.Point(1153, 59)
        Me.Button111.Name = "Button111"
        Me.Button111.Size = New System.Drawing.Size(90, 30)
        Me.Button111.TabIndex = 14
        Me.Button111.Text = "Button111"
        Me.Button111.UseVisualStyleBackColor = True
        '
        'Button132
        '
        Me.Button132.Location = New System.Drawing.Point(702, 337)
        Me.Button132.Name = "Button132"
        Me.Button132.Size = New System.Drawing.Size(90, 30)
        Me.Button132.TabIndex = 5
        Me.Button132.Text = "Button132"
        Me.Button132.UseVisualStyleBackColor = True
        '
        'Button142
        '
        Me.Button142.Location = New System.Drawing.Point(795, 337)
        Me.Button142.Name = "Button142"
        Me.Button142.Size = New System.Drawing.Size(90, 30)
        Me.Button142.TabIndex = 6
        Me.Button142.Text = "Button142"
        Me.Button142.UseVisualStyleBackColor = True
        '
        'Button152
        '
        Me.Button152.Location = New System.Drawing.Point(888, 337)
        Me.Button152.Name = "Button152"
        Me.Button152.Size = New System.Drawing.Size(90, 30)
        Me.Button152.TabIndex = 7
        Me.Button152.Text = "Button152"
        Me.Button152.UseVisualStyleBackColor = True
        '
        'Button162
        '
        Me.Button162.Location = New System.Drawing.Point(981, 337)
        Me.Button162.Name = "Button162"
        Me.Button162.Size = New System.Drawing.Size(90, 30)
        Me.Button162.TabIndex = 8
        Me.Button162.Text = "Button162"
        Me.Button162.UseVisualStyleBackColor = True
        '
        'Button172
        '
        Me.Button172.Location = New System.Drawing.Point(3, 237)
        Me.Button172.Name = "Button172"
        Me.Button172.Size = New System.Drawing.Size(90, 30)
        Me.Button172.TabIndex = 15
        Me.Button172.Text = "Button172"
        Me.Button172.UseVisualStyleBackColor = True
        '
        'Button182
        '
        Me.Button182.Location = New System.Drawing.Point(96, 237)
        Me.Button182.Name = "Button182"
        Me.Button182.Size = New System.Drawing.Size(90, 30)
        Me.Button182.TabIndex = 16
        Me.Button182.Text = "Button182"
        Me.Button182.UseVisualStyleBackColor = True
        '
        'Button192
        '
        Me.Button192.Location = New System.Drawing.Point(189, 237)
        Me.Button192.Name = "Button192"
        Me.Button192.Size = New System.Drawing.Size(90, 30)
        Me.Button192.TabIndex = 17
        Me.Button192.Text = "Button192"
        Me.Button192.UseVisualStyleBackColor = True
        '
        'Button242
        '
        Me.Button242.Location = New System.Drawing.Point(1074, 337)
        Me.Button242.Name = "Button242"
        Me.Button242.Size = New System.Drawing.Size(90, 30)
        Me.Button242.TabIndex = 9
        Me.Button242.Text = "Button242"
        Me.Button242.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(282, 237)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(90, 30)
        Me.Button32.TabIndex = 18
        Me.Button32.Text = "Button32"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(1147, 257)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(90, 30)
        Me.Button42.TabIndex = 57
        Me.Button42.Text = "Button42"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button52
        '
        Me.Button52.Location = New System.Drawing.Point(1147, 290)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(90, 30)
        Me.Button52.TabIndex = 58
        Me.Button52.Text = "Button52"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'CallListGrid
        '
        Me.CallListGrid.AllowUserToAddRows = False
        Me.CallListGrid.Location = New System.Drawing.Point(222, 539)
        Me.CallListGrid.Name = "CallListGrid"
        Me.CallListGrid.Size = New System.Drawing.Size(480, 160)
        Me.CallListGrid.TabIndex = 75
        '
        'CancelButton12
        '
        Me.CancelButton12.Location = New System.Drawing.Point(3, 3)
        Me.CancelButton12.Name = "CancelButton12"
        Me.CancelButton12.Size = New System.Drawing.Size(90, 30)
        Me.CancelButton12.TabIndex = 0
        Me.CancelButton12.Text = "CancelButton12"
        Me.CancelButton12.UseVisualStyleBackColor = True
        '
        'CancelButton5
        '
        Me.CancelButton5.Location = New System.Drawing.Point(3, 459)
        Me.CancelButton5.Name = "CancelButton5"
        Me.CancelButton5.Size = New System.Drawing.Size(90, 30)
        Me.CancelButton5.TabIndex = 60
        Me.CancelButton5.Text = "CancelButton5"
        Me.CancelButton5.UseVisualStyleBackColor = True
        '
        'CancelButton8
        '
        Me.CancelButton8.Location = New System.Drawing.Point(189, 168)
        Me.CancelButton8.Name = "BTN_동이름23"
        Me.CancelButton8.Size = New System.Drawing.Size(90, 30)
        Me.CancelButton8.TabIndex = 10
        Me.CancelButton8.Text = "CancelButton8"
        Me.CancelButton8.UseVisualStyleBackColor = True
        '
        'CardRadio2
        '
        Me.CardRadio2.Location = New System.Drawing.Point(900, 784)
        Me.CardRadio2.Name = "CardRadio2"
        Me.CardRadio2.Size = New System.Drawing.Size(110, 20)
        Me.CardRadio2.TabIndex = 41
        Me.CardRadio2.Text = "CardRadio2"
        Me.CardRadio2.UseVisualStyleBackColor = True
        '
        'CardRadio4
        '
        Me.CardRadio4.Location = New System.Drawing.Point(1013, 784)
        Me.CardRadio4.Name = "CardRadio4"
        Me.CardRadio4.Size = New System.Drawing.Size(110, 20)
        Me.CardRadio4.TabIndex = 42
        Me.CardRadio4.Text = "CardRadio4"
        Me.CardRadio4.UseVisualStyleBackColor = True
        '
        'CardRadioButton2
        '
        Me.CardRadioButton2.Location = New System.Drawing.Point(3, 3)
        Me.CardRadioButton2.Name = "CardRadioButton2"
        Me.CardRadioButton2.Size = New System.Drawing.Size(110, 20)
        Me.CardRadioButton2.TabIndex = 0
        Me.CardRadioButton2.Text = "CardRadioButton2"
        Me.CardRadioButton2.UseVisualStyleBackColor = True
        '
        'CashRadio3
        '
        Me.CashRadio3.Location = New System.Drawing.Point(1126, 784)
        Me.CashRadio3.Name = "CashRadio3"
        Me.CashRadio3.Size = New System.Drawing.Size(110, 20)
        Me.CashRadio3.TabIndex = 43
        Me.CashRadio3.Text = "CashRadio3"
        Me.CashRadio3.UseVisualStyleBackColor = True
        '
        'CashRadioButton2
        '
        Me.CashRadioButton2.Location = New System.Drawing.Point(3, 1597)
        Me.CashRadioButton2.Name = "CashRadioButton2"
        Me.CashRadioButton2.Size = New System.Drawing.Size(110, 20)
        Me.CashRadioButton2.TabIndex = 18
        Me.CashRadioButton2.Text = "CashRadioButton2"
        Me.CashRadioButton2.UseVisualStyleBackColor = True
        '
        'cbo검색_상태
        '
        Me.cbo검색_상태.Location = New System.Drawing.Point(1125, 515)
        Me.cbo검색_상태.Name = "cbo검색_상태"
        Me.cbo검색_상태.Size = New System.Drawing.Size(120, 20)
        Me.cbo검색_상태.TabIndex = 13
        '
        'ChannelRadioButton
        '
        Me.ChannelRadioButton.Location = New System.Drawing.Point(375, 237)
        Me.ChannelRadioButton.Name = "ChannelRadioButton"
        Me.ChannelRadioButton.Size = New System.Drawing.Size(110, 20)
        Me.ChannelRadioButton.TabIndex = 19
        Me.ChannelRadioButton.Text = "ChannelRadioButton"
        Me.ChannelRadioButton.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(3, 3)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(110, 20)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ChequeRadioButton
        '
        Me.ChequeRadioButton.Location = New System.Drawing.Point(3, 497)
        Me.ChequeRadioButton.Name = "ChequeRadioButton"
        Me.ChequeRadioButton.Size = New System.Drawing.Size(110, 20)
        Me.ChequeRadioButton.TabIndex = 0
        Me.ChequeRadioButton.Text = "ChequeRadioButton"
        Me.ChequeRadioButton.UseVisualStyleBackColor = True
        '
        'chk_출발지전화번호검색여부
        '
        Me.chk_출발지전화번호검색여부.Location = New System.Drawing.Point(3, 817)
        Me.chk_출발지전화번호검색여부.Name = "chk_출발지전화번호검색여부"
        Me.chk_출발지전화번호검색여부.Size = New System.Drawing.Size(110, 20)
        Me.chk_출발지전화번호검색여부.TabIndex = 44
        Me.chk_출발지전화번호검색여부.Text = "chk_출발지전화번호검색여부"
        Me.chk_출발지전화번호검색여부.UseVisualStyleBackColor = True
        '
        'chk수동출력사용여부
        '
        Me.chk수동출력사용여부.Location = New System.Drawing.Point(116, 817)
        Me.chk수동출력사용여부.Name = "chk수동출력사용여부"
        Me.chk수동출력사용여부.Size = New System.Drawing.Size(110, 20)
        Me.chk수동출력사용여부.TabIndex = 45
        Me.chk수동출력사용여부.Text = "chk수동출력사용여부"
        Me.chk수동출력사용여부.UseVisualStyleBackColor = True
        '
        'ClearButton6
        '
        Me.ClearButton6.Location = New System.Drawing.Point(3, 135)
        Me.ClearButton6.Name = "BTN_동이름17"
        Me.ClearButton6.Size = New System.Drawing.Size(90, 30)
        Me.ClearButton6.TabIndex = 11
        Me.ClearButton6.Text = "ClearButton6"
        Me.ClearButton6.UseVisualStyleBackColor = True
        '
        'ClockTimer2
        '
        '
        'CloseBadgeLabel
        '
        Me.CloseBadgeLabel.Location = New System.Drawing.Point(94, 10)
        Me.CloseBadgeLabel.Name = "CloseBadgeLabel"
        Me.CloseBadgeLabel.Size = New System.Drawing.Size(100, 20)
        Me.CloseBadgeLabel.TabIndex = 0
        Me.CloseBadgeLabel.Text = "CloseBadgeLabel"
        '
        'CodeMaskBox
        '
        Me.CodeMaskBox.Location = New System.Drawing.Point(486, 121)
        Me.CodeMaskBox.Name = "CodeMaskBox"
        Me.CodeMaskBox.Size = New System.Drawing.Size(120, 21)
        Me.CodeMaskBox.TabIndex = 10
        '
        'ConfirmOrderButton
        '
        Me.ConfirmOrderButton.Location = New System.Drawing.Point(96, 500)
        Me.ConfirmOrderButton.Name = "ConfirmOrderButton"
        Me.ConfirmOrderButton.Size = New System.Drawing.Size(90, 30)
        Me.ConfirmOrderButton.TabIndex = 12
        Me.ConfirmOrderButton.Text = "ConfirmOrderButton"
        Me.ConfirmOrderButton.UseVisualStyleBackColor = True
        '
        'CopyButton
        '
        Me.CopyButton.Location = New System.Drawing.Point(189, 500)
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Size = New System.Drawing.Size(90, 30)
        Me.CopyButton.TabIndex = 13
        Me.CopyButton.Text = "CopyButton"
        Me.CopyButton.UseVisualStyleBackColor = True
        '
        'CopyDefaultImage
        '
        Me.CopyDefaultImage.Location = New System.Drawing.Point(282, 500)
        Me.CopyDefaultImage.Name = "CopyDefaultImage"
        Me.CopyDefaultImage.Size = New System.Drawing.Size(60, 40)
        Me.CopyDefaultImage.TabIndex = 14
        Me.CopyDefaultImage.TabStop = False
        '
        'CopyHoverImage
        '
        Me.CopyHoverImage.Location = New System.Drawing.Point(345, 500)
        Me.CopyHoverImage.Name = "CopyHoverImage"
        Me.CopyHoverImage.Size = New System.Drawing.Size(60, 40)
        Me.CopyHoverImage.TabIndex = 15
        Me.CopyHoverImage.TabStop = False
        '
        'CopyPressedImage
        '
        Me.CopyPressedImage.Location = New System.Drawing.Point(408, 500)
        Me.CopyPressedImage.Name = "CopyPressedImage"
        Me.CopyPressedImage.Size = New System.Drawing.Size(60, 40)
        Me.CopyPressedImage.TabIndex = 16
        Me.CopyPressedImage.TabStop = False
        '
        'CouponMonthBox
        '
        Me.CouponMonthBox.Location = New System.Drawing.Point(471, 500)
        Me.CouponMonthBox.Name = "CouponMonthBox"
        Me.CouponMonthBox.Size = New System.Drawing.Size(120, 21)
        Me.CouponMonthBox.TabIndex = 17
        '
        'CouponSummaryGrid
        '
        Me.CouponSummaryGrid.AllowUserToAddRows = False
        Me.CouponSummaryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CouponSummaryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn17, Me.ItemColumn18, Me.ItemColumn19})
        Me.CouponSummaryGrid.Location = New System.Drawing.Point(3, 3)
        Me.CouponSummaryGrid.Name = "CouponSummaryGrid"
        Me.CouponSummaryGrid.Size = New System.Drawing.Size(1218, 262)
        Me.CouponSummaryGrid.TabIndex = 18
        '
        'CreditRadio
        '
        Me.CreditRadio.Location = New System.Drawing.Point(229, 817)
        Me.CreditRadio.Name = "CreditRadio"
        Me.CreditRadio.Size = New System.Drawing.Size(110, 20)
        Me.CreditRadio.TabIndex = 46
        Me.CreditRadio.Text = "CreditRadio"
        Me.CreditRadio.UseVisualStyleBackColor = True
        '
        'CreditRadioButton
        '
        Me.CreditRadioButton.Location = New System.Drawing.Point(116, 497)
        Me.CreditRadioButton.Name = "CreditRadioButton"
        Me.CreditRadioButton.Size = New System.Drawing.Size(110, 20)
        Me.CreditRadioButton.TabIndex = 1
        Me.CreditRadioButton.Text = "CreditRadioButton"
        Me.CreditRadioButton.UseVisualStyleBackColor = True
        '
        'CustomerComboBox
        '
        Me.CustomerComboBox.Location = New System.Drawing.Point(8, 97)
        Me.CustomerComboBox.Name = "CustomerComboBox"
        Me.CustomerComboBox.Size = New System.Drawing.Size(120, 21)
        Me.CustomerComboBox.TabIndex = 11
        Me.CustomerComboBox.Visible = False
        '
        'CustomerComboBox4
        '
        Me.CustomerComboBox4.Location = New System.Drawing.Point(116, 1597)
        Me.CustomerComboBox4.Name = "CustomerComboBox4"
        Me.CustomerComboBox4.Size = New System.Drawing.Size(120, 20)
        Me.CustomerComboBox4.TabIndex = 19
        '
        'CustomerPanel
        '
        Me.CustomerPanel.Location = New System.Drawing.Point(1062, 1060)
        Me.CustomerPanel.Name = "CustomerPanel"
        Me.CustomerPanel.Size = New System.Drawing.Size(116, 53)
        Me.CustomerPanel.TabIndex = 13
        '
        'DateComboBox
        '
        Me.DateComboBox.Location = New System.Drawing.Point(1077, 500)
        Me.DateComboBox.Name = "DateComboBox"
        Me.DateComboBox.Size = New System.Drawing.Size(120, 20)
        Me.DateComboBox.TabIndex = 19
        '
        'DateMaskBox
        '
        Me.DateMaskBox.Location = New System.Drawing.Point(657, 1249)
        Me.DateMaskBox.Name = "DateMaskBox"
        Me.DateMaskBox.Size = New System.Drawing.Size(120, 21)
        Me.DateMaskBox.TabIndex = 27
        '
        'DateTextBox
        '
        Me.DateTextBox.Location = New System.Drawing.Point(239, 1597)
        Me.DateTextBox.Name = "DateTextBox"
        Me.DateTextBox.Size = New System.Drawing.Size(120, 21)
        Me.DateTextBox.TabIndex = 20
        '
        'dbg_E_Todayact
        '
        Me.dbg_E_Todayact.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbg_E_Todayact.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn24})
        Me.dbg_E_Todayact.Location = New System.Drawing.Point(3, 36)
        Me.dbg_E_Todayact.Name = "dbg_E_Todayact"
        Me.dbg_E_Todayact.Size = New System.Drawing.Size(480, 160)
        Me.dbg_E_Todayact.TabIndex = 1
        '
        'DBG_동List
        '
        Me.DBG_동List.AllowUserToAddRows = False
        Me.DBG_동List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DBG_동List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn22, Me.Column36})
        Me.DBG_동List.Location = New System.Drawing.Point(3, 199)
        Me.DBG_동List.Name = "DBG_동List"
        Me.DBG_동List.Size = New System.Drawing.Size(480, 160)
        Me.DBG_동List.TabIndex = 2
        '
        'Column36
        '
        Me.Column36.HeaderText = "Column36"
        Me.Column36.Name = "Column36"
        '
        'dbg선택합계
        '
        Me.dbg선택합계.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbg선택합계.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.productNameColumn})
        Me.dbg선택합계.Location = New System.Drawing.Point(780, 1249)
        Me.dbg선택합계.Name = "dbg선택합계"
        Me.dbg선택합계.Size = New System.Drawing.Size(480, 160)
        Me.dbg선택합계.TabIndex = 28
        '
        'DefaultAppButton
        '
        Me.DefaultAppButton.Location = New System.Drawing.Point(3, 362)
        Me.DefaultAppButton.Name = "DefaultAppButton"
        Me.DefaultAppButton.Size = New System.Drawing.Size(90, 30)
        Me.DefaultAppButton.TabIndex = 3
        Me.DefaultAppButton.Text = "DefaultAppButton"
        Me.DefaultAppButton.UseVisualStyleBackColor = True
        '
        'DeliveryFeeBox
        '
        Me.DeliveryFeeBox.Location = New System.Drawing.Point(96, 362)
        Me.DeliveryFeeBox.Name = "DeliveryFeeBox"
        Me.DeliveryFeeBox.Size = New System.Drawing.Size(120, 21)
        Me.DeliveryFeeBox.TabIndex = 4
        '
        'DeliveryGrid
        '
        Me.DeliveryGrid.AllowUserToAddRows = False
        Me.DeliveryGrid.Location = New System.Drawing.Point(3, 395)
        Me.DeliveryGrid.Name = "DeliveryGrid"
        Me.DeliveryGrid.Size = New System.Drawing.Size(480, 160)
        Me.DeliveryGrid.TabIndex = 5
        '
        'DeliveryOptionsPanel
        '
        Me.DeliveryOptionsPanel.Location = New System.Drawing.Point(3, 678)
        Me.DeliveryOptionsPanel.Name = "DeliveryOptionsPanel"
        Me.DeliveryOptionsPanel.Size = New System.Drawing.Size(103, 53)
        Me.DeliveryOptionsPanel.TabIndex = 14
        '
        'DetailPanel2
        '
        Me.DetailPanel2.Controls.Add(Me.OrderDateLabel)
        Me.DetailPanel2.Controls.Add(Me.ProductComboBox2)
        Me.DetailPanel2.Controls.Add(Me.PrintButton)
        Me.DetailPanel2.Location = New System.Drawing.Point(3, 520)
        Me.DetailPanel2.Name = "DetailPanel2"
        Me.DetailPanel2.Size = New System.Drawing.Size(455, 53)
        Me.DetailPanel2.TabIndex = 59
        '
        'dgrdList5
        '
        Me.dgrdList5.AllowUserToAddRows = False
        Me.dgrdList5.Location = New System.Drawing.Point(488, 237)
        Me.dgrdList5.Name = "dgrdList5"
        Me.dgrdList5.Size = New System.Drawing.Size(480, 160)
        Me.dgrdList5.TabIndex = 20
        '
        'Dgv_S출력
        '
        Me.Dgv_S출력.AllowUserToAddRows = False
        Me.Dgv_S출력.Location = New System.Drawing.Point(554, 313)
        Me.Dgv_S출력.Name = "Dgv_S출력"
        Me.Dgv_S출력.Size = New System.Drawing.Size(480, 160)
        Me.Dgv_S출력.TabIndex = 60
        '
        'dgv접수내역
        '
        Me.dgv접수내역.Location = New System.Drawing.Point(109, 678)
        Me.dgv접수내역.Name = "dgv접수내역"
        Me.dgv접수내역.Size = New System.Drawing.Size(480, 160)
        Me.dgv접수내역.TabIndex = 15
        '
        'DiscountButton2
        '
        Me.DiscountButton2.Location = New System.Drawing.Point(1181, 1060)
        Me.DiscountButton2.Name = "DiscountButton2"
        Me.DiscountButton2.Size = New System.Drawing.Size(90, 30)
        Me.DiscountButton2.TabIndex = 14
        Me.DiscountButton2.Text = "DiscountButton2"
        Me.DiscountButton2.UseVisualStyleBackColor = True
        '
        'DiscountButton3
        '
        Me.DiscountButton3.Location = New System.Drawing.Point(3, 69)
        Me.DiscountButton3.Name = "BTN_동이름09"
        Me.DiscountButton3.Size = New System.Drawing.Size(90, 30)
        Me.DiscountButton3.TabIndex = 20
        Me.DiscountButton3.Text = "DiscountButton3"
        Me.DiscountButton3.UseVisualStyleBackColor = True
        '
        'DispatchGrid
        '
        Me.DispatchGrid.AllowUserToAddRows = False
        Me.DispatchGrid.Location = New System.Drawing.Point(609, 121)
        Me.DispatchGrid.Name = "DispatchGrid"
        Me.DispatchGrid.Size = New System.Drawing.Size(480, 160)
        Me.DispatchGrid.TabIndex = 11
        '
        'DistrictInputBox
        '
        Me.DistrictInputBox.Location = New System.Drawing.Point(3, 3)
        Me.DistrictInputBox.Name = "DistrictInputBox"
        Me.DistrictInputBox.Size = New System.Drawing.Size(120, 21)
        Me.DistrictInputBox.TabIndex = 0
        '
        'DistrictSearchBox
        '
        Me.DistrictSearchBox.Location = New System.Drawing.Point(116, 3)
        Me.DistrictSearchBox.Name = "DistrictSearchBox"
        Me.DistrictSearchBox.Size = New System.Drawing.Size(187, 21)
        Me.DistrictSearchBox.TabIndex = 1
        '
        'DriverGrid
        '
        Me.DriverGrid.AllowUserToAddRows = False
        Me.DriverGrid.Location = New System.Drawing.Point(3, 558)
        Me.DriverGrid.Name = "DriverGrid"
        Me.DriverGrid.Size = New System.Drawing.Size(480, 160)
        Me.DriverGrid.TabIndex = 6
        '
        'DriverPanel
        '
        Me.DriverPanel.Controls.Add(Me.PlaceNameBox)
        Me.DriverPanel.Location = New System.Drawing.Point(3, 1116)
        Me.DriverPanel.Name = "DriverPanel"
        Me.DriverPanel.Size = New System.Drawing.Size(465, 53)
        Me.DriverPanel.TabIndex = 15
        '
        'ExtraPrintCheck
        '
        Me.ExtraPrintCheck.Location = New System.Drawing.Point(116, 3)
        Me.ExtraPrintCheck.Name = "ExtraPrintCheck"
        Me.ExtraPrintCheck.Size = New System.Drawing.Size(110, 20)
        Me.ExtraPrintCheck.TabIndex = 1
        Me.ExtraPrintCheck.Text = "ExtraPrintCheck"
        Me.ExtraPrintCheck.UseVisualStyleBackColor = True
        '
        'FareInfoLabel
        '
        Me.FareInfoLabel.Location = New System.Drawing.Point(189, 696)
        Me.FareInfoLabel.Name = "FareInfoLabel"
        Me.FareInfoLabel.Size = New System.Drawing.Size(100, 20)
        Me.FareInfoLabel.TabIndex = 36
        Me.FareInfoLabel.Text = "FareInfoLabel"
        '
        'FeeCalcButton
        '
        Me.FeeCalcButton.Location = New System.Drawing.Point(3, 3)
        Me.FeeCalcButton.Name = "FeeCalcButton"
        Me.FeeCalcButton.Size = New System.Drawing.Size(90, 30)
        Me.FeeCalcButton.TabIndex = 0
        Me.FeeCalcButton.Text = "FeeCalcButton"
        Me.FeeCalcButton.UseVisualStyleBackColor = True
        '
        'FeeListGrid
        '
        Me.FeeListGrid.AllowUserToAddRows = False
        Me.FeeListGrid.Location = New System.Drawing.Point(465, 817)
        Me.FeeListGrid.Name = "FeeListGrid"
        Me.FeeListGrid.Size = New System.Drawing.Size(480, 160)
        Me.FeeListGrid.TabIndex = 48
        '
        'FifthButton2
        '
        Me.FifthButton2.Location = New System.Drawing.Point(3, 1538)
        Me.FifthButton2.Name = "FifthButton2"
        Me.FifthButton2.Size = New System.Drawing.Size(90, 30)
        Me.FifthButton2.TabIndex = 29
        Me.FifthButton2.Text = "FifthButton2"
        Me.FifthButton2.UseVisualStyleBackColor = True
        '
        'FifthMenuItem
        '
        Me.FifthMenuItem.Name = "FifthMenuItem"
        Me.FifthMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FifthMenuItem.Text = "FifthMenuItem"
        '
        'FirstMenuItem
        '
        Me.FirstMenuItem.Name = "FirstMenuItem"
        Me.FirstMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FirstMenuItem.Text = "FirstMenuItem"
        '
        'FixedFarePanel
        '
        Me.FixedFarePanel.Controls.Add(Me.CardRadioButton2)
        Me.FixedFarePanel.Controls.Add(Me.DistrictSearchBox)
        Me.FixedFarePanel.Location = New System.Drawing.Point(96, 1538)
        Me.FixedFarePanel.Name = "FixedFarePanel"
        Me.FixedFarePanel.Size = New System.Drawing.Size(306, 53)
        Me.FixedFarePanel.TabIndex = 30
        '
        'FooterPanel6
        '
        Me.FooterPanel6.Controls.Add(Me.CancelButton12)
        Me.FooterPanel6.Controls.Add(Me.dbg_E_Todayact)
        Me.FooterPanel6.Controls.Add(Me.DBG_동List)
        Me.FooterPanel6.Controls.Add(Me.DefaultAppButton)
        Me.FooterPanel6.Controls.Add(Me.DeliveryFeeBox)
        Me.FooterPanel6.Controls.Add(Me.DeliveryGrid)
        Me.FooterPanel6.Controls.Add(Me.DriverGrid)
        Me.FooterPanel6.Controls.Add(Me.grid_new)
        Me.FooterPanel6.Location = New System.Drawing.Point(292, 696)
        Me.FooterPanel6.Name = "FooterPanel6"
        Me.FooterPanel6.Size = New System.Drawing.Size(486, 884)
        Me.FooterPanel6.TabIndex = 37
        '
        'FourthMenuItem
        '
        Me.FourthMenuItem.Name = "FourthMenuItem"
        Me.FourthMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FourthMenuItem.Text = "FourthMenuItem"
        '
        'G_상점_계산내역_차감
        '
        Me.G_상점_계산내역_차감.AllowUserToAddRows = False
        Me.G_상점_계산내역_차감.Location = New System.Drawing.Point(592, 678)
        Me.G_상점_계산내역_차감.Name = "G_상점_계산내역_차감"
        Me.G_상점_계산내역_차감.Size = New System.Drawing.Size(480, 160)
        Me.G_상점_계산내역_차감.TabIndex = 16
        '
        'grdCallList
        '
        Me.grdCallList.AllowUserToAddRows = False
        Me.grdCallList.Location = New System.Drawing.Point(3, 400)
        Me.grdCallList.Name = "grdCallList"
        Me.grdCallList.Size = New System.Drawing.Size(480, 160)
        Me.grdCallList.TabIndex = 21
        '
        'grd접수목록
        '
        Me.grd접수목록.Location = New System.Drawing.Point(486, 476)
        Me.grd접수목록.Name = "grd접수목록"
        Me.grd접수목록.Size = New System.Drawing.Size(480, 160)
        Me.grd접수목록.TabIndex = 62
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.Location = New System.Drawing.Point(3, 841)
        Me.grid.Name = "grid"
        Me.grid.Size = New System.Drawing.Size(480, 160)
        Me.grid.TabIndex = 17
        '
        'grid_new
        '
        Me.grid_new.AllowUserToAddRows = False
        Me.grid_new.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_new.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn23})
        Me.grid_new.Location = New System.Drawing.Point(3, 721)
        Me.grid_new.Name = "grid_new"
        Me.grid_new.Size = New System.Drawing.Size(480, 160)
        Me.grid_new.TabIndex = 7
        '
        'GridMenu
        '
        Me.GridMenu.Name = "GridMenu"
        Me.GridMenu.Size = New System.Drawing.Size(181, 92)
        '
        'GridView1
        '
        Me.GridView1.AllowUserToAddRows = False
        Me.GridView1.Location = New System.Drawing.Point(471, 1116)
        Me.GridView1.Name = "GridView1"
        Me.GridView1.Size = New System.Drawing.Size(480, 160)
        Me.GridView1.TabIndex = 16
        '
        'HeaderPanel2
        '
        Me.HeaderPanel2.Controls.Add(Me.InvoicePhoneBox)
        Me.HeaderPanel2.Controls.Add(Me.Ls_fare_ARS)
        Me.HeaderPanel2.Controls.Add(Me.Main_CheckBox01)
        Me.HeaderPanel2.Controls.Add(Me.Main_CheckBox02)
        Me.HeaderPanel2.Controls.Add(Me.Main_CheckBox03)
        Me.HeaderPanel2.Controls.Add(Me.Main_CheckBox04)
        Me.HeaderPanel2.Controls.Add(Me.Main_CheckBox05)
        Me.HeaderPanel2.Controls.Add(Me.MonthPicker)
        Me.HeaderPanel2.Controls.Add(Me.ReceivedRadioButton)
        Me.HeaderPanel2.Controls.Add(Me.RegionInput)
        Me.HeaderPanel2.Controls.Add(Me.SearchAddressBox)
        Me.HeaderPanel2.Controls.Add(Me.tc속성로켓4_복사_복사_복사_2)
        Me.HeaderPanel2.Controls.Add(Me.전화검색_문자열_입력란)
        Me.HeaderPanel2.Location = New System.Drawing.Point(781, 696)
        Me.HeaderPanel2.Name = "HeaderPanel2"
        Me.HeaderPanel2.Size = New System.Drawing.Size(486, 262)
        Me.HeaderPanel2.TabIndex = 38
        '
        'HeaderPanel6
        '
        Me.HeaderPanel6.Controls.Add(Me.SearchButton5)
        Me.HeaderPanel6.Location = New System.Drawing.Point(1092, 121)
        Me.HeaderPanel6.Name = "HeaderPanel6"
        Me.HeaderPanel6.Size = New System.Drawing.Size(103, 53)
        Me.HeaderPanel6.TabIndex = 12
        '
        'HelpButton
        '
        Me.HelpButton.Location = New System.Drawing.Point(3, 1583)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(90, 30)
        Me.HelpButton.TabIndex = 39
        Me.HelpButton.Text = "HelpButton"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'HintPanel
        '
        Me.HintPanel.Controls.Add(Me.DistrictInputBox)
        Me.HintPanel.Controls.Add(Me.Label8)
        Me.HintPanel.Controls.Add(Me.PaymentCombo)
        Me.HintPanel.Location = New System.Drawing.Point(3, 702)
        Me.HintPanel.Name = "HintPanel"
        Me.HintPanel.Size = New System.Drawing.Size(352, 53)
        Me.HintPanel.TabIndex = 77
        '
        'HistoryGrid2
        '
        Me.HistoryGrid2.AllowUserToAddRows = False
        Me.HistoryGrid2.Location = New System.Drawing.Point(405, 1538)
        Me.HistoryGrid2.Name = "HistoryGrid2"
        Me.HistoryGrid2.Size = New System.Drawing.Size(480, 160)
        Me.HistoryGrid2.TabIndex = 31
        '
        'HistoryGrid3
        '
        Me.HistoryGrid3.AllowUserToAddRows = False
        Me.HistoryGrid3.Location = New System.Drawing.Point(362, 1597)
        Me.HistoryGrid3.Name = "HistoryGrid3"
        Me.HistoryGrid3.Size = New System.Drawing.Size(480, 160)
        Me.HistoryGrid3.TabIndex = 21
        '
        'HoldButton
        '
        Me.HoldButton.Location = New System.Drawing.Point(189, 3)
        Me.HoldButton.Name = "BTN_동이름03"
        Me.HoldButton.Size = New System.Drawing.Size(90, 30)
        Me.HoldButton.TabIndex = 40
        Me.HoldButton.Text = "HoldButton"
        Me.HoldButton.UseVisualStyleBackColor = True
        '
        'HoldButton2
        '
        Me.HoldButton2.Location = New System.Drawing.Point(954, 1116)
        Me.HoldButton2.Name = "HoldButton2"
        Me.HoldButton2.Size = New System.Drawing.Size(90, 30)
        Me.HoldButton2.TabIndex = 17
        Me.HoldButton2.Text = "HoldButton2"
        Me.HoldButton2.UseVisualStyleBackColor = True
        '
        'ImageSlot10
        '
        Me.ImageSlot10.Location = New System.Drawing.Point(1047, 1116)
        Me.ImageSlot10.Name = "ImageSlot10"
        Me.ImageSlot10.Size = New System.Drawing.Size(60, 40)
        Me.ImageSlot10.TabIndex = 18
        Me.ImageSlot10.TabStop = False
        '
        'InputGrid
        '
        Me.InputGrid.AllowUserToAddRows = False
        Me.InputGrid.Location = New System.Drawing.Point(3, 36)
        Me.InputGrid.Name = "InputGrid"
        Me.InputGrid.Size = New System.Drawing.Size(480, 160)
        Me.InputGrid.TabIndex = 1
        '
        'InvoicePhoneBox
        '
        Me.InvoicePhoneBox.Location = New System.Drawing.Point(3, 3)
        Me.InvoicePhoneBox.Name = "InvoicePhoneBox"
        Me.InvoicePhoneBox.Size = New System.Drawing.Size(120, 21)
        Me.InvoicePhoneBox.TabIndex = 0
        '
        'ItemButton
        '
        Me.ItemButton.Location = New System.Drawing.Point(358, 702)
        Me.ItemButton.Name = "ItemButton"
        Me.ItemButton.Size = New System.Drawing.Size(90, 30)
        Me.ItemButton.TabIndex = 78
        Me.ItemButton.Text = "ItemButton"
        Me.ItemButton.UseVisualStyleBackColor = True
        '
        'ItemsGrid3
        '
        Me.ItemsGrid3.Location = New System.Drawing.Point(189, 1583)
        Me.ItemsGrid3.AllowUserToAddRows = False
        Me.ItemsGrid3.Name = "ItemsGrid3"
        Me.ItemsGrid3.Size = New System.Drawing.Size(480, 160)
        Me.ItemsGrid3.TabIndex = 41
        '
        'ItemsGrid5
        '
        Me.ItemsGrid5.AllowUserToAddRows = False
        Me.ItemsGrid5.Location = New System.Drawing.Point(579, 459)
        Me.ItemsGrid5.Name = "ItemsGrid5"
        Me.ItemsGrid5.Size = New System.Drawing.Size(480, 160)
        Me.ItemsGrid5.TabIndex = 62
        '
        'KeypadTextBox
        '
        Me.KeypadTextBox.Location = New System.Drawing.Point(948, 817)
        Me.KeypadTextBox.Name = "KeypadTextBox"
        Me.KeypadTextBox.Size = New System.Drawing.Size(120, 21)
        Me.KeypadTextBox.TabIndex = 49
        '
        'KeywordPanel
        '
        Me.KeywordPanel.Location = New System.Drawing.Point(888, 1538)
        Me.KeywordPanel.Name = "KeywordPanel"
        Me.KeywordPanel.Size = New System.Drawing.Size(103, 53)
        Me.KeywordPanel.TabIndex = 32
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.Location = New System.Drawing.Point(3, 3)
        Me.KeywordTextBox.Name = "KeywordTextBox"
        Me.KeywordTextBox.Size = New System.Drawing.Size(120, 21)
        Me.KeywordTextBox.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Label5"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(126, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Label8"
        '
        'lbl_공지사항온갯수
        '
        Me.lbl_공지사항온갯수.Location = New System.Drawing.Point(3, 284)
        Me.lbl_공지사항온갯수.Name = "lbl_공지사항온갯수"
        Me.lbl_공지사항온갯수.Size = New System.Drawing.Size(100, 20)
        Me.lbl_공지사항온갯수.TabIndex = 13
        Me.lbl_공지사항온갯수.Text = "lbl_공지사항온갯수"
        '
        'lbl_전화온것1
        '
        Me.lbl_전화온것1.Location = New System.Drawing.Point(106, 284)
        Me.lbl_전화온것1.Name = "lbl_전화온것1"
        Me.lbl_전화온것1.Size = New System.Drawing.Size(100, 20)
        Me.lbl_전화온것1.TabIndex = 14
        Me.lbl_전화온것1.Text = "lbl_전화온것1"
        '
        'lbl_전화온것1의_2
        '
        Me.lbl_전화온것1의_2.Location = New System.Drawing.Point(209, 284)
        Me.lbl_전화온것1의_2.Name = "lbl_전화온것1의_2"
        Me.lbl_전화온것1의_2.Size = New System.Drawing.Size(100, 20)
        Me.lbl_전화온것1의_2.TabIndex = 15
        Me.lbl_전화온것1의_2.Text = "lbl_전화온것1의_2"
        '
        'lbl_전화온것2
        '
        Me.lbl_전화온것2.Location = New System.Drawing.Point(312, 284)
        Me.lbl_전화온것2.Name = "lbl_전화온것2"
        Me.lbl_전화온것2.Size = New System.Drawing.Size(100, 20)
        Me.lbl_전화온것2.TabIndex = 16
        Me.lbl_전화온것2.Text = "lbl_전화온것2"
        '
        'lbl_초기화면_가나다주소검색_POS
        '
        Me.lbl_초기화면_가나다주소검색_POS.Location = New System.Drawing.Point(3, 3)
        Me.lbl_초기화면_가나다주소검색_POS.Name = "lbl_초기화면_가나다주소검색_POS"
        Me.lbl_초기화면_가나다주소검색_POS.Size = New System.Drawing.Size(120, 21)
        Me.lbl_초기화면_가나다주소검색_POS.TabIndex = 0
        '
        'lbl빈차갯수
        '
        Me.lbl빈차갯수.Location = New System.Drawing.Point(969, 476)
        Me.lbl빈차갯수.Name = "lbl빈차갯수"
        Me.lbl빈차갯수.Size = New System.Drawing.Size(100, 20)
        Me.lbl빈차갯수.TabIndex = 63
        Me.lbl빈차갯수.Text = "lbl빈차갯수"
        '
        'lbl최종접수일자
        '
        Me.lbl최종접수일자.Location = New System.Drawing.Point(1072, 476)
        Me.lbl최종접수일자.Name = "lbl최종접수일자"
        Me.lbl최종접수일자.Size = New System.Drawing.Size(100, 20)
        Me.lbl최종접수일자.TabIndex = 64
        Me.lbl최종접수일자.Text = "lbl최종접수일자"
        '
        'LinesGrid
        '
        Me.LinesGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LinesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StatusColumn, Me.RemarkColumn2, Me.SubtotalColumn, Me.ShippingColumn, Me.WeightColumn})
        Me.LinesGrid.Location = New System.Drawing.Point(1, 201)
        Me.LinesGrid.AllowUserToAddRows = False
        Me.LinesGrid.Name = "LinesGrid"
        Me.LinesGrid.Size = New System.Drawing.Size(480, 160)
        Me.LinesGrid.TabIndex = 12
        '
        'ListTabPage
        '
        Me.ListTabPage.Controls.Add(Me.GetMapPanel5)
        Me.ListTabPage.Controls.Add(Me.pnlOrderTable)
        Me.ListTabPage.Controls.Add(Me.AccountDetailGrid)
        Me.ListTabPage.Controls.Add(Me.AddressLabel)
        Me.ListTabPage.Controls.Add(Me.Button132)
        Me.ListTabPage.Controls.Add(Me.Button142)
        Me.ListTabPage.Controls.Add(Me.Button152)
        Me.ListTabPage.Controls.Add(Me.Button162)
        Me.ListTabPage.Controls.Add(Me.Button242)
        Me.ListTabPage.Controls.Add(Me.ConfirmOrderButton)
        Me.ListTabPage.Controls.Add(Me.CopyButton)
        Me.ListTabPage.Controls.Add(Me.CopyDefaultImage)
        Me.ListTabPage.Controls.Add(Me.CopyHoverImage)
        Me.ListTabPage.Controls.Add(Me.CopyPressedImage)
        Me.ListTabPage.Controls.Add(Me.CouponMonthBox)
        Me.ListTabPage.Controls.Add(Me.DateComboBox)
        Me.ListTabPage.Controls.Add(Me.FareInfoLabel)
        Me.ListTabPage.Controls.Add(Me.FooterPanel6)
        Me.ListTabPage.Controls.Add(Me.HeaderPanel2)
        Me.ListTabPage.Controls.Add(Me.HelpButton)
        Me.ListTabPage.Controls.Add(Me.ItemsGrid3)
        Me.ListTabPage.Controls.Add(Me.MapInfoLabel)
        Me.ListTabPage.Controls.Add(Me.MapToggleButton)
        Me.ListTabPage.Controls.Add(Me.NextButton5)
        Me.ListTabPage.Controls.Add(Me.NinthButton2)
        Me.ListTabPage.Controls.Add(Me.OrderDataGrid)
        Me.ListTabPage.Controls.Add(Me.PreviousButton4)
        Me.ListTabPage.Controls.Add(Me.PrintButton9)
        Me.ListTabPage.Controls.Add(Me.QuickButton15)
        Me.ListTabPage.Controls.Add(Me.QuickButton2)
        Me.ListTabPage.Controls.Add(Me.SerialStatusLabel)
        Me.ListTabPage.Controls.Add(Me.SubtotalLabel4)
        Me.ListTabPage.Controls.Add(Me.전화검색_패널)
        Me.ListTabPage.Controls.Add(Me.주문접수_지역선택버턴)
        Me.ListTabPage.AutoScroll = True
        Me.ListTabPage.Location = New System.Drawing.Point(532, 34)
        Me.ListTabPage.Name = "ListTabPage"
        Me.ListTabPage.Size = New System.Drawing.Size(300, 566)
        Me.ListTabPage.TabIndex = 2
        Me.ListTabPage.Text = "ListTabPage"
        Me.ListTabPage.Visible = False
        '
        'LotNumberTextBox
        '
        Me.LotNumberTextBox.Location = New System.Drawing.Point(1110, 1116)
        Me.LotNumberTextBox.Name = "LotNumberTextBox"
        Me.LotNumberTextBox.Size = New System.Drawing.Size(120, 21)
        Me.LotNumberTextBox.TabIndex = 19
        '
        'Ls_fare_ARS
        '
        Me.Ls_fare_ARS.Location = New System.Drawing.Point(126, 3)
        Me.Ls_fare_ARS.Name = "Ls_fare_ARS"
        Me.Ls_fare_ARS.Size = New System.Drawing.Size(100, 20)
        Me.Ls_fare_ARS.TabIndex = 1
        Me.Ls_fare_ARS.Text = "Ls_fare_ARS"
        '
        'Main_CheckBox01
        '
        Me.Main_CheckBox01.Location = New System.Drawing.Point(229, 3)
        Me.Main_CheckBox01.Name = "Main_CheckBox01"
        Me.Main_CheckBox01.Size = New System.Drawing.Size(110, 20)
        Me.Main_CheckBox01.TabIndex = 2
        Me.Main_CheckBox01.Text = "Main_CheckBox01"
        Me.Main_CheckBox01.UseVisualStyleBackColor = True
        '
        'Main_CheckBox02
        '
        Me.Main_CheckBox02.Location = New System.Drawing.Point(342, 3)
        Me.Main_CheckBox02.Name = "Main_CheckBox02"
        Me.Main_CheckBox02.Size = New System.Drawing.Size(110, 20)
        Me.Main_CheckBox02.TabIndex = 3
        Me.Main_CheckBox02.Text = "Main_CheckBox02"
        Me.Main_CheckBox02.UseVisualStyleBackColor = True
        '
        'Main_CheckBox03
        '
        Me.Main_CheckBox03.Location = New System.Drawing.Point(3, 27)
        Me.Main_CheckBox03.Name = "Main_CheckBox03"
        Me.Main_CheckBox03.Size = New System.Drawing.Size(110, 20)
        Me.Main_CheckBox03.TabIndex = 4
        Me.Main_CheckBox03.Text = "Main_CheckBox03"
        Me.Main_CheckBox03.UseVisualStyleBackColor = True
        '
        'Main_CheckBox04
        '
        Me.Main_CheckBox04.Location = New System.Drawing.Point(116, 27)
        Me.Main_CheckBox04.Name = "Main_CheckBox04"
        Me.Main_CheckBox04.Size = New System.Drawing.Size(110, 20)
        Me.Main_CheckBox04.TabIndex = 5
        Me.Main_CheckBox04.Text = "Main_CheckBox04"
        Me.Main_CheckBox04.UseVisualStyleBackColor = True
        '
        'Main_CheckBox05
        '
        Me.Main_CheckBox05.Location = New System.Drawing.Point(229, 27)
        Me.Main_CheckBox05.Name = "Main_CheckBox05"
        Me.Main_CheckBox05.Size = New System.Drawing.Size(110, 20)
        Me.Main_CheckBox05.TabIndex = 6
        Me.Main_CheckBox05.Text = "Main_CheckBox05"
        Me.Main_CheckBox05.UseVisualStyleBackColor = True
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.DetailTab2)
        Me.MainTabControl.Controls.Add(Me.GetItemsTab)
        Me.MainTabControl.Controls.Add(Me.GetMapTab2)
        Me.MainTabControl.Location = New System.Drawing.Point(3, 447)
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(1256, 355)
        Me.MainTabControl.TabIndex = 18
        '
        'MapAddressBox
        '
        Me.MapAddressBox.Location = New System.Drawing.Point(451, 702)
        Me.MapAddressBox.Name = "MapAddressBox"
        Me.MapAddressBox.Size = New System.Drawing.Size(120, 21)
        Me.MapAddressBox.TabIndex = 79
        '
        'MapInfoLabel
        '
        Me.MapInfoLabel.Location = New System.Drawing.Point(672, 1583)
        Me.MapInfoLabel.Name = "MapInfoLabel"
        Me.MapInfoLabel.Size = New System.Drawing.Size(100, 20)
        Me.MapInfoLabel.TabIndex = 42
        Me.MapInfoLabel.Text = "MapInfoLabel"
        '
        'MapPictureBox3
        '
        Me.MapPictureBox3.Location = New System.Drawing.Point(192, 89)
        Me.MapPictureBox3.Name = "BTN다_중성"
        Me.MapPictureBox3.Size = New System.Drawing.Size(60, 40)
        Me.MapPictureBox3.TabIndex = 20
        Me.MapPictureBox3.TabStop = False
        '
        'MapPinImage
        '
        Me.MapPinImage.Location = New System.Drawing.Point(486, 400)
        Me.MapPinImage.Name = "MapPinImage"
        Me.MapPinImage.Size = New System.Drawing.Size(60, 40)
        Me.MapPinImage.TabIndex = 22
        Me.MapPinImage.TabStop = False
        '
        'MapToggleButton
        '
        Me.MapToggleButton.Location = New System.Drawing.Point(775, 1583)
        Me.MapToggleButton.Name = "MapToggleButton"
        Me.MapToggleButton.Size = New System.Drawing.Size(90, 30)
        Me.MapToggleButton.TabIndex = 43
        Me.MapToggleButton.Text = "MapToggleButton"
        Me.MapToggleButton.UseVisualStyleBackColor = True
        '
        'MarqueeLabel
        '
        Me.MarqueeLabel.Location = New System.Drawing.Point(106, 3)
        Me.MarqueeLabel.Name = "MarqueeLabel"
        Me.MarqueeLabel.Size = New System.Drawing.Size(100, 20)
        Me.MarqueeLabel.TabIndex = 1
        Me.MarqueeLabel.Text = "MarqueeLabel"
        '
        'MemoTextBox
        '
        Me.MemoTextBox.Location = New System.Drawing.Point(574, 702)
        Me.MemoTextBox.Name = "MemoTextBox"
        Me.MemoTextBox.Size = New System.Drawing.Size(120, 21)
        Me.MemoTextBox.TabIndex = 80
        '
        'MenuItem3
        '
        Me.MenuItem3.Name = "MenuItem3"
        Me.MenuItem3.Size = New System.Drawing.Size(180, 22)
        Me.MenuItem3.Text = "MenuItem3"
        '
        'MenuItem4
        '
        Me.MenuItem4.Name = "MenuItem4"
        Me.MenuItem4.Size = New System.Drawing.Size(180, 22)
        Me.MenuItem4.Text = "MenuItem4"
        '
        'MenuItem5
        '
        Me.MenuItem5.Name = "MenuItem5"
        Me.MenuItem5.Size = New System.Drawing.Size(180, 22)
        Me.MenuItem5.Text = "MenuItem5"
        '
        'MenuItem6
        '
        Me.MenuItem6.Name = "MenuItem6"
        Me.MenuItem6.Size = New System.Drawing.Size(180, 22)
        Me.MenuItem6.Text = "MenuItem6"
        '
        'MenuItem7
        '
        Me.MenuItem7.Name = "MenuItem7"
        Me.MenuItem7.Size = New System.Drawing.Size(180, 22)
        Me.MenuItem7.Text = "MenuItem7"
        '
        'MonthPicker
        '
        Me.MonthPicker.Location = New System.Drawing.Point(342, 27)
        Me.MonthPicker.Name = "MonthPicker"
        Me.MonthPicker.Size = New System.Drawing.Size(120, 21)
        Me.MonthPicker.TabIndex = 7
        '
        'mskTXT등록전화_실시간취소
        '
        Me.mskTXT등록전화_실시간취소.Location = New System.Drawing.Point(3, 639)
        Me.mskTXT등록전화_실시간취소.Name = "mskTXT등록전화_실시간취소"
        Me.mskTXT등록전화_실시간취소.Size = New System.Drawing.Size(120, 21)
        Me.mskTXT등록전화_실시간취소.TabIndex = 65
        '
        'NewOrderButton
        '
        Me.NewOrderButton.Location = New System.Drawing.Point(66, 1279)
        Me.NewOrderButton.Name = "NewOrderButton"
        Me.NewOrderButton.Size = New System.Drawing.Size(90, 30)
        Me.NewOrderButton.TabIndex = 21
        Me.NewOrderButton.Text = "NewOrderButton"
        Me.NewOrderButton.UseVisualStyleBackColor = True
        '
        'NextButton4
        '
        Me.NextButton4.Location = New System.Drawing.Point(282, 135)
        Me.NextButton4.Name = "BTN_동이름20"
        Me.NextButton4.Size = New System.Drawing.Size(90, 30)
        Me.NextButton4.TabIndex = 44
        Me.NextButton4.Text = "NextButton4"
        Me.NextButton4.UseVisualStyleBackColor = True
        '
        'NextButton5
        '
        Me.NextButton5.Location = New System.Drawing.Point(961, 1583)
        Me.NextButton5.Name = "NextButton5"
        Me.NextButton5.Size = New System.Drawing.Size(90, 30)
        Me.NextButton5.TabIndex = 45
        Me.NextButton5.Text = "NextButton5"
        Me.NextButton5.UseVisualStyleBackColor = True
        '
        'NinthButton2
        '
        Me.NinthButton2.Location = New System.Drawing.Point(1054, 1583)
        Me.NinthButton2.Name = "NinthButton2"
        Me.NinthButton2.Size = New System.Drawing.Size(90, 30)
        Me.NinthButton2.TabIndex = 46
        Me.NinthButton2.Text = "NinthButton2"
        Me.NinthButton2.UseVisualStyleBackColor = True
        '
        'NoticeBox
        '
        Me.NoticeBox.Location = New System.Drawing.Point(1062, 459)
        Me.NoticeBox.Name = "NoticeBox"
        Me.NoticeBox.Size = New System.Drawing.Size(120, 21)
        Me.NoticeBox.TabIndex = 63
        '
        'NumberInput
        '
        Me.NumberInput.Location = New System.Drawing.Point(1071, 817)
        Me.NumberInput.Name = "NumberInput"
        Me.NumberInput.Size = New System.Drawing.Size(120, 21)
        Me.NumberInput.TabIndex = 50
        '
        'OrderBadgeLabel
        '
        Me.OrderBadgeLabel.Location = New System.Drawing.Point(94, 10)
        Me.OrderBadgeLabel.Name = "OrderBadgeLabel"
        Me.OrderBadgeLabel.Size = New System.Drawing.Size(100, 20)
        Me.OrderBadgeLabel.TabIndex = 0
        Me.OrderBadgeLabel.Text = "OrderBadgeLabel"
        '
        'OrderButtonPicture
        '
        Me.OrderButtonPicture.Controls.Add(Me.OrderBadgeLabel)
        Me.OrderButtonPicture.Location = New System.Drawing.Point(126, 0)
        Me.OrderButtonPicture.Name = "OrderButtonPicture"
        Me.OrderButtonPicture.Size = New System.Drawing.Size(125, 50)
        Me.OrderButtonPicture.TabIndex = 7
        Me.OrderButtonPicture.TabStop = False
        '
        'OrderDataGrid
        '
        Me.OrderDataGrid.Location = New System.Drawing.Point(3, 1746)
        Me.OrderDataGrid.Name = "OrderDataGrid"
        Me.OrderDataGrid.Size = New System.Drawing.Size(480, 160)
        Me.OrderDataGrid.TabIndex = 47
        '
        'OrderDateLabel
        '
        Me.OrderDateLabel.Location = New System.Drawing.Point(229, 3)
        Me.OrderDateLabel.Name = "OrderDateLabel"
        Me.OrderDateLabel.Size = New System.Drawing.Size(100, 20)
        Me.OrderDateLabel.TabIndex = 2
        Me.OrderDateLabel.Text = "OrderDateLabel"
        '
        'OrderListGrid
        '
        Me.OrderListGrid.AllowUserToAddRows = False
        Me.OrderListGrid.AllowUserToOrderColumns = True
        Me.OrderListGrid.ContextMenuStrip = Me.ContextMenuStrip1
        Me.OrderListGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.OrderListGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SupplierColumn, Me.BrandColumn, Me.ColorColumn, Me.SizeColumn, Me.LotColumn, Me.ExpiryColumn, Me.CategoryColumn, Me.CountColumn, Me.ReturnColumn, Me.ActionColumn, Me.codeColumn4, Me.nameColumn5, Me.quantityColumn5, Me.unitPriceColumn2, Me.amountColumn3, Me.자동접수, Me.지연, Me.시간, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column18, Me.Column19, Me.Column20, Me.Column21, Me.Column22, Me.Column23, Me.Column24, Me.Column25, Me.cSEQ, Me.Header1, Me.Header2, Me.Column26, Me.Column27, Me.Column28, Me.Column29, Me.Column30, Me.Column31, Me.Column32, Me.Column33, Me.Column34, Me.Column35})
        Me.OrderListGrid.Location = New System.Drawing.Point(3, 980)
        Me.OrderListGrid.Name = "OrderListGrid"
        Me.OrderListGrid.Size = New System.Drawing.Size(480, 160)
        Me.OrderListGrid.TabIndex = 51
        '
        'OrderPanel
        '
        Me.OrderPanel.Location = New System.Drawing.Point(-1, -1)
        Me.OrderPanel.Name = "OrderPanel"
        Me.OrderPanel.Size = New System.Drawing.Size(103, 53)
        Me.OrderPanel.TabIndex = 2
        '
        'OrderSortCheck1
        '
        Me.OrderSortCheck1.Location = New System.Drawing.Point(486, 980)
        Me.OrderSortCheck1.Name = "OrderSortCheck1"
        Me.OrderSortCheck1.Size = New System.Drawing.Size(110, 20)
        Me.OrderSortCheck1.TabIndex = 52
        Me.OrderSortCheck1.Text = "OrderSortCheck1"
        Me.OrderSortCheck1.UseVisualStyleBackColor = True
        '
        'OrderSortCheck2
        '
        Me.OrderSortCheck2.Location = New System.Drawing.Point(599, 980)
        Me.OrderSortCheck2.Name = "OrderSortCheck2"
        Me.OrderSortCheck2.Size = New System.Drawing.Size(110, 20)
        Me.OrderSortCheck2.TabIndex = 53
        Me.OrderSortCheck2.Text = "OrderSortCheck2"
        Me.OrderSortCheck2.UseVisualStyleBackColor = True
        '
        'OrderSortCheck3
        '
        Me.OrderSortCheck3.Location = New System.Drawing.Point(712, 980)
        Me.OrderSortCheck3.Name = "OrderSortCheck3"
        Me.OrderSortCheck3.Size = New System.Drawing.Size(110, 20)
        Me.OrderSortCheck3.TabIndex = 54
        Me.OrderSortCheck3.Text = "OrderSortCheck3"
        Me.OrderSortCheck3.UseVisualStyleBackColor = True
        '
        'OrderSortCheck4
        '
        Me.OrderSortCheck4.Location = New System.Drawing.Point(825, 980)
        Me.OrderSortCheck4.Name = "OrderSortCheck4"
        Me.OrderSortCheck4.Size = New System.Drawing.Size(110, 20)
        Me.OrderSortCheck4.TabIndex = 55
        Me.OrderSortCheck4.Text = "OrderSortCheck4"
        Me.OrderSortCheck4.UseVisualStyleBackColor = True
        '
        'OrderSortCheck5
        '
        Me.OrderSortCheck5.Location = New System.Drawing.Point(938, 980)
        Me.OrderSortCheck5.Name = "OrderSortCheck5"
        Me.OrderSortCheck5.Size = New System.Drawing.Size(110, 20)
        Me.OrderSortCheck5.TabIndex = 56
        Me.OrderSortCheck5.Text = "OrderSortCheck5"
        Me.OrderSortCheck5.UseVisualStyleBackColor = True
        '
        'OrderStatusLabel
        '
        Me.OrderStatusLabel.Location = New System.Drawing.Point(3, 622)
        Me.OrderStatusLabel.Name = "OrderStatusLabel"
        Me.OrderStatusLabel.Size = New System.Drawing.Size(600, 45)
        Me.OrderStatusLabel.TabIndex = 64
        Me.OrderStatusLabel.Text = "OrderStatusLabel"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label5)
        Me.Panel12.Controls.Add(Me.SubtotalLabel3)
        Me.Panel12.Controls.Add(Me.txt상점주문_선결제)
        Me.Panel12.Location = New System.Drawing.Point(486, 841)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(332, 53)
        Me.Panel12.TabIndex = 18
        '
        'Panel30
        '
        Me.Panel30.Controls.Add(Me.lbl_초기화면_가나다주소검색_POS)
        Me.Panel30.Location = New System.Drawing.Point(549, 400)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(126, 53)
        Me.Panel30.TabIndex = 23
        '
        'Panel_목적지1_전화검색
        '
        Me.Panel_목적지1_전화검색.Controls.Add(Me.CheckBox1)
        Me.Panel_목적지1_전화검색.Controls.Add(Me.ExtraPrintCheck)
        Me.Panel_목적지1_전화검색.Controls.Add(Me.SaveButton5)
        Me.Panel_목적지1_전화검색.Controls.Add(Me.ShowMemoCheck)
        Me.Panel_목적지1_전화검색.Controls.Add(Me.TaxCheckBox2)
        Me.Panel_목적지1_전화검색.Controls.Add(Me.Txt_Tel_2_1)
        Me.Panel_목적지1_전화검색.Location = New System.Drawing.Point(678, 400)
        Me.Panel_목적지1_전화검색.Name = "Panel_목적지1_전화검색"
        Me.Panel_목적지1_전화검색.Size = New System.Drawing.Size(548, 60)
        Me.Panel_목적지1_전화검색.TabIndex = 24
        '
        'panel_일반주소입력
        '
        Me.panel_일반주소입력.Controls.Add(Me.ScrollBar)
        Me.panel_일반주소입력.Controls.Add(Me.StoreGrid)
        Me.panel_일반주소입력.Location = New System.Drawing.Point(3, 563)
        Me.panel_일반주소입력.Name = "panel_일반주소입력"
        Me.panel_일반주소입력.Size = New System.Drawing.Size(506, 166)
        Me.panel_일반주소입력.TabIndex = 25
        '
        'PaymentButton
        '
        Me.PaymentButton.Location = New System.Drawing.Point(282, 168)
        Me.PaymentButton.Name = "BTN_동이름24"
        Me.PaymentButton.Size = New System.Drawing.Size(90, 30)
        Me.PaymentButton.TabIndex = 48
        Me.PaymentButton.Text = "PaymentButton"
        Me.PaymentButton.UseVisualStyleBackColor = True
        '
        'PaymentCombo
        '
        Me.PaymentCombo.Location = New System.Drawing.Point(229, 3)
        Me.PaymentCombo.Name = "PaymentCombo"
        Me.PaymentCombo.Size = New System.Drawing.Size(120, 20)
        Me.PaymentCombo.TabIndex = 2
        '
        'PaymentComboBox
        '
        Me.PaymentComboBox.Location = New System.Drawing.Point(1051, 980)
        Me.PaymentComboBox.Name = "PaymentComboBox"
        Me.PaymentComboBox.Size = New System.Drawing.Size(120, 20)
        Me.PaymentComboBox.TabIndex = 57
        '
        'PaymentGrid2
        '
        Me.PaymentGrid2.AllowUserToAddRows = False
        Me.PaymentGrid2.Location = New System.Drawing.Point(3, 1143)
        Me.PaymentGrid2.Name = "PaymentGrid2"
        Me.PaymentGrid2.Size = New System.Drawing.Size(480, 160)
        Me.PaymentGrid2.TabIndex = 58
        '
        'PhoneInput2
        '
        Me.PhoneInput2.Location = New System.Drawing.Point(122, 4)
        Me.PhoneInput2.Name = "PhoneInput2"
        Me.PhoneInput2.Size = New System.Drawing.Size(120, 21)
        Me.PhoneInput2.TabIndex = 13
        '
        'PhoneNumberBox
        '
        Me.PhoneNumberBox.Location = New System.Drawing.Point(994, 1538)
        Me.PhoneNumberBox.Name = "PhoneNumberBox"
        Me.PhoneNumberBox.Size = New System.Drawing.Size(120, 21)
        Me.PhoneNumberBox.TabIndex = 33
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.Location = New System.Drawing.Point(3, 805)
        Me.PhoneTextBox.Mask = "0000-00-00"
        Me.PhoneTextBox.Name = "PhoneTextBox"
        Me.PhoneTextBox.Size = New System.Drawing.Size(120, 21)
        Me.PhoneTextBox.TabIndex = 19
        '
        'Pic_공지사항접수배경2_최소컨트롤
        '
        Me.Pic_공지사항접수배경2_최소컨트롤.Location = New System.Drawing.Point(126, 805)
        Me.Pic_공지사항접수배경2_최소컨트롤.Name = "Pic_공지사항접수배경2_최소컨트롤"
        Me.Pic_공지사항접수배경2_최소컨트롤.Size = New System.Drawing.Size(60, 40)
        Me.Pic_공지사항접수배경2_최소컨트롤.TabIndex = 20
        Me.Pic_공지사항접수배경2_최소컨트롤.TabStop = False
        '
        'Pic_공지사항접수배경2_최소컨트롤_타고옴
        '
        Me.Pic_공지사항접수배경2_최소컨트롤_타고옴.Location = New System.Drawing.Point(189, 805)
        Me.Pic_공지사항접수배경2_최소컨트롤_타고옴.Name = "Pic_공지사항접수배경2_최소컨트롤_타고옴"
        Me.Pic_공지사항접수배경2_최소컨트롤_타고옴.Size = New System.Drawing.Size(60, 40)
        Me.Pic_공지사항접수배경2_최소컨트롤_타고옴.TabIndex = 21
        Me.Pic_공지사항접수배경2_최소컨트롤_타고옴.TabStop = False
        '
        'Pic_설정관리
        '
        Me.Pic_설정관리.Location = New System.Drawing.Point(252, 805)
        Me.Pic_설정관리.Name = "Pic_설정관리"
        Me.Pic_설정관리.Size = New System.Drawing.Size(60, 40)
        Me.Pic_설정관리.TabIndex = 22
        Me.Pic_설정관리.TabStop = False
        '
        'Pic_전화온것인경우의버턴1
        '
        Me.Pic_전화온것인경우의버턴1.Location = New System.Drawing.Point(315, 805)
        Me.Pic_전화온것인경우의버턴1.Name = "Pic_전화온것인경우의버턴1"
        Me.Pic_전화온것인경우의버턴1.Size = New System.Drawing.Size(60, 40)
        Me.Pic_전화온것인경우의버턴1.TabIndex = 23
        Me.Pic_전화온것인경우의버턴1.TabStop = False
        '
        'Pic_전화온것인경우의버턴2
        '
        Me.Pic_전화온것인경우의버턴2.Location = New System.Drawing.Point(378, 805)
        Me.Pic_전화온것인경우의버턴2.Name = "Pic_전화온것인경우의버턴2"
        Me.Pic_전화온것인경우의버턴2.Size = New System.Drawing.Size(60, 40)
        Me.Pic_전화온것인경우의버턴2.TabIndex = 24
        Me.Pic_전화온것인경우의버턴2.TabStop = False
        '
        'Pic_흰색바탕이미지
        '
        Me.Pic_흰색바탕이미지.Location = New System.Drawing.Point(126, 639)
        Me.Pic_흰색바탕이미지.Name = "Pic_흰색바탕이미지"
        Me.Pic_흰색바탕이미지.Size = New System.Drawing.Size(60, 40)
        Me.Pic_흰색바탕이미지.TabIndex = 66
        Me.Pic_흰색바탕이미지.TabStop = False
        '
        'Picture01
        '
        Me.Picture01.Location = New System.Drawing.Point(159, 1279)
        Me.Picture01.Name = "Picture01"
        Me.Picture01.Size = New System.Drawing.Size(60, 40)
        Me.Picture01.TabIndex = 22
        Me.Picture01.TabStop = False
        '
        'pic기사대기_기본
        '
        Me.pic기사대기_기본.Location = New System.Drawing.Point(189, 639)
        Me.pic기사대기_기본.Name = "pic기사대기_기본"
        Me.pic기사대기_기본.Size = New System.Drawing.Size(60, 40)
        Me.pic기사대기_기본.TabIndex = 67
        Me.pic기사대기_기본.TabStop = False
        '
        'pic기사대기_선택
        '
        Me.pic기사대기_선택.Location = New System.Drawing.Point(252, 639)
        Me.pic기사대기_선택.Name = "pic기사대기_선택"
        Me.pic기사대기_선택.Size = New System.Drawing.Size(60, 40)
        Me.pic기사대기_선택.TabIndex = 68
        Me.pic기사대기_선택.TabStop = False
        '
        'pic기사대기_오버
        '
        Me.pic기사대기_오버.Location = New System.Drawing.Point(315, 639)
        Me.pic기사대기_오버.Name = "pic기사대기_오버"
        Me.pic기사대기_오버.Size = New System.Drawing.Size(60, 40)
        Me.pic기사대기_오버.TabIndex = 69
        Me.pic기사대기_오버.TabStop = False
        '
        'pic기사대기_해제
        '
        Me.pic기사대기_해제.Location = New System.Drawing.Point(378, 639)
        Me.pic기사대기_해제.Name = "pic기사대기_해제"
        Me.pic기사대기_해제.Size = New System.Drawing.Size(60, 40)
        Me.pic기사대기_해제.TabIndex = 70
        Me.pic기사대기_해제.TabStop = False
        '
        'pic인기선택
        '
        Me.pic인기선택.Location = New System.Drawing.Point(441, 639)
        Me.pic인기선택.Name = "pic인기선택"
        Me.pic인기선택.Size = New System.Drawing.Size(60, 40)
        Me.pic인기선택.TabIndex = 71
        Me.pic인기선택.TabStop = False
        '
        'pic인기선택_진입
        '
        Me.pic인기선택_진입.Location = New System.Drawing.Point(504, 639)
        Me.pic인기선택_진입.Name = "pic인기선택_진입"
        Me.pic인기선택_진입.Size = New System.Drawing.Size(60, 40)
        Me.pic인기선택_진입.TabIndex = 72
        Me.pic인기선택_진입.TabStop = False
        '
        'pic인기선택_해제
        '
        Me.pic인기선택_해제.Location = New System.Drawing.Point(567, 639)
        Me.pic인기선택_해제.Name = "pic인기선택_해제"
        Me.pic인기선택_해제.Size = New System.Drawing.Size(60, 40)
        Me.pic인기선택_해제.TabIndex = 73
        Me.pic인기선택_해제.TabStop = False
        '
        'pic일반거리대기_선택
        '
        Me.pic일반거리대기_선택.Location = New System.Drawing.Point(630, 639)
        Me.pic일반거리대기_선택.Name = "pic일반거리대기_선택"
        Me.pic일반거리대기_선택.Size = New System.Drawing.Size(60, 40)
        Me.pic일반거리대기_선택.TabIndex = 74
        Me.pic일반거리대기_선택.TabStop = False
        '
        'pic적립기본
        '
        Me.pic적립기본.Location = New System.Drawing.Point(693, 639)
        Me.pic적립기본.Name = "pic적립기본"
        Me.pic적립기본.Size = New System.Drawing.Size(60, 40)
        Me.pic적립기본.TabIndex = 75
        Me.pic적립기본.TabStop = False
        '
        'pic적립오버
        '
        Me.pic적립오버.Location = New System.Drawing.Point(756, 639)
        Me.pic적립오버.Name = "pic적립오버"
        Me.pic적립오버.Size = New System.Drawing.Size(60, 40)
        Me.pic적립오버.TabIndex = 76
        Me.pic적립오버.TabStop = False
        '
        'pic진행콜_세로바
        '
        Me.pic진행콜_세로바.Location = New System.Drawing.Point(819, 639)
        Me.pic진행콜_세로바.Name = "pic진행콜_세로바"
        Me.pic진행콜_세로바.Size = New System.Drawing.Size(60, 40)
        Me.pic진행콜_세로바.TabIndex = 77
        Me.pic진행콜_세로바.TabStop = False
        '
        'pic판넬_소리_다니엘_배경
        '
        Me.pic판넬_소리_다니엘_배경.Location = New System.Drawing.Point(882, 639)
        Me.pic판넬_소리_다니엘_배경.Name = "pic판넬_소리_다니엘_배경"
        Me.pic판넬_소리_다니엘_배경.Size = New System.Drawing.Size(60, 40)
        Me.pic판넬_소리_다니엘_배경.TabIndex = 78
        Me.pic판넬_소리_다니엘_배경.TabStop = False
        '
        'PlaceNameBox
        '
        Me.PlaceNameBox.Location = New System.Drawing.Point(342, 3)
        Me.PlaceNameBox.Name = "PlaceNameBox"
        Me.PlaceNameBox.Size = New System.Drawing.Size(120, 21)
        Me.PlaceNameBox.TabIndex = 3
        '
        'pnl_거리요금제포함_가나다입력용_숫자키패드
        '
        Me.pnl_거리요금제포함_가나다입력용_숫자키패드.Location = New System.Drawing.Point(845, 1597)
        Me.pnl_거리요금제포함_가나다입력용_숫자키패드.Name = "pnl_거리요금제포함_가나다입력용_숫자키패드"
        Me.pnl_거리요금제포함_가나다입력용_숫자키패드.Size = New System.Drawing.Size(103, 53)
        Me.pnl_거리요금제포함_가나다입력용_숫자키패드.TabIndex = 22
        '
        'PreviousButton4
        '
        Me.PreviousButton4.Location = New System.Drawing.Point(579, 1746)
        Me.PreviousButton4.Name = "PreviousButton4"
        Me.PreviousButton4.Size = New System.Drawing.Size(90, 30)
        Me.PreviousButton4.TabIndex = 49
        Me.PreviousButton4.Text = "PreviousButton4"
        Me.PreviousButton4.UseVisualStyleBackColor = True
        '
        'PrintButton4
        '
        Me.PrintButton4.Location = New System.Drawing.Point(282, 36)
        Me.PrintButton4.Name = "BTN_동이름08"
        Me.PrintButton4.Size = New System.Drawing.Size(90, 30)
        Me.PrintButton4.TabIndex = 50
        Me.PrintButton4.Text = "PrintButton4"
        Me.PrintButton4.UseVisualStyleBackColor = True
        '
        'PrintButton9
        '
        Me.PrintButton9.Location = New System.Drawing.Point(765, 1746)
        Me.PrintButton9.Name = "PrintButton9"
        Me.PrintButton9.Size = New System.Drawing.Size(90, 30)
        Me.PrintButton9.TabIndex = 51
        Me.PrintButton9.Text = "PrintButton9"
        Me.PrintButton9.UseVisualStyleBackColor = True
        '
        'PrintMenuItem3
        '
        Me.PrintMenuItem3.Name = "PrintMenuItem3"
        Me.PrintMenuItem3.Size = New System.Drawing.Size(180, 22)
        Me.PrintMenuItem3.Text = "PrintMenuItem3"
        '
        'ProductComboBox2
        '
        Me.ProductComboBox2.Location = New System.Drawing.Point(332, 3)
        Me.ProductComboBox2.Name = "ProductComboBox2"
        Me.ProductComboBox2.Size = New System.Drawing.Size(120, 20)
        Me.ProductComboBox2.TabIndex = 3
        '
        'ProductNameBox
        '
        Me.ProductNameBox.Location = New System.Drawing.Point(821, 841)
        Me.ProductNameBox.Name = "ProductNameBox"
        Me.ProductNameBox.Size = New System.Drawing.Size(120, 21)
        Me.ProductNameBox.TabIndex = 19
        '
        'QuickButton15
        '
        Me.QuickButton15.Location = New System.Drawing.Point(858, 1746)
        Me.QuickButton15.Name = "QuickButton15"
        Me.QuickButton15.Size = New System.Drawing.Size(90, 30)
        Me.QuickButton15.TabIndex = 52
        Me.QuickButton15.Text = "QuickButton15"
        Me.QuickButton15.UseVisualStyleBackColor = True
        '
        'QuickButton2
        '
        Me.QuickButton2.Location = New System.Drawing.Point(951, 1746)
        Me.QuickButton2.Name = "QuickButton2"
        Me.QuickButton2.Size = New System.Drawing.Size(90, 30)
        Me.QuickButton2.TabIndex = 53
        Me.QuickButton2.Text = "QuickButton2"
        Me.QuickButton2.UseVisualStyleBackColor = True
        '
        'radBaeMinOpen
        '
        Me.radBaeMinOpen.Location = New System.Drawing.Point(944, 841)
        Me.radBaeMinOpen.Name = "radBaeMinOpen"
        Me.radBaeMinOpen.Size = New System.Drawing.Size(110, 20)
        Me.radBaeMinOpen.TabIndex = 20
        Me.radBaeMinOpen.Text = "radBaeMinOpen"
        Me.radBaeMinOpen.UseVisualStyleBackColor = True
        '
        'radRealOpen
        '
        Me.radRealOpen.Location = New System.Drawing.Point(1057, 841)
        Me.radRealOpen.Name = "radRealOpen"
        Me.radRealOpen.Size = New System.Drawing.Size(110, 20)
        Me.radRealOpen.TabIndex = 21
        Me.radRealOpen.Text = "radRealOpen"
        Me.radRealOpen.UseVisualStyleBackColor = True
        '
        'radTogetherOpen
        '
        Me.radTogetherOpen.Location = New System.Drawing.Point(1170, 841)
        Me.radTogetherOpen.Name = "radTogetherOpen"
        Me.radTogetherOpen.Size = New System.Drawing.Size(110, 20)
        Me.radTogetherOpen.TabIndex = 22
        Me.radTogetherOpen.Text = "radTogetherOpen"
        Me.radTogetherOpen.UseVisualStyleBackColor = True
        '
        'ReceiptButton
        '
        Me.ReceiptButton.Location = New System.Drawing.Point(96, 36)
        Me.ReceiptButton.Name = "BTN_동이름06"
        Me.ReceiptButton.Size = New System.Drawing.Size(90, 30)
        Me.ReceiptButton.TabIndex = 54
        Me.ReceiptButton.Text = "ReceiptButton"
        Me.ReceiptButton.UseVisualStyleBackColor = True
        '
        'ReceiptGrid
        '
        Me.ReceiptGrid.AllowUserToAddRows = False
        Me.ReceiptGrid.Location = New System.Drawing.Point(512, 563)
        Me.ReceiptGrid.Name = "ReceiptGrid"
        Me.ReceiptGrid.Size = New System.Drawing.Size(480, 160)
        Me.ReceiptGrid.TabIndex = 26
        '
        'ReceivedRadioButton
        '
        Me.ReceivedRadioButton.Location = New System.Drawing.Point(3, 51)
        Me.ReceivedRadioButton.Name = "ReceivedRadioButton"
        Me.ReceivedRadioButton.Size = New System.Drawing.Size(110, 20)
        Me.ReceivedRadioButton.TabIndex = 8
        Me.ReceivedRadioButton.Text = "ReceivedRadioButton"
        Me.ReceivedRadioButton.UseVisualStyleBackColor = True
        '
        'Column35
        '
        Me.Column35.HeaderText = "Column35"
        Me.Column35.Name = "Column35"
        '
        'Column34
        '
        Me.Column34.HeaderText = "Column34"
        Me.Column34.Name = "Column34"
        '
        'Column33
        '
        Me.Column33.HeaderText = "Column33"
        Me.Column33.Name = "Column33"
        '
        'Column32
        '
        Me.Column32.HeaderText = "Column32"
        Me.Column32.Name = "Column32"
        '
        'Column31
        '
        Me.Column31.HeaderText = "Column31"
        Me.Column31.Name = "Column31"
        '
        'Column30
        '
        Me.Column30.HeaderText = "Column30"
        Me.Column30.Name = "Column30"
        '
        'Column29
        '
        Me.Column29.HeaderText = "Column29"
        Me.Column29.Name = "Column29"
        '
        'Column28
        '
        Me.Column28.HeaderText = "Column28"
        Me.Column28.Name = "Column28"
        '
        'Column27
        '
        Me.Column27.HeaderText = "Column27"
        Me.Column27.Name = "Column27"
        '
        'Column26
        '
        Me.Column26.HeaderText = "Column26"
        Me.Column26.Name = "Column26"
        '
        'Column25
        '
        Me.Column25.HeaderText = "Column25"
        Me.Column25.Name = "Column25"
        '
        'Column24
        '
        Me.Column24.HeaderText = "Column24"
        Me.Column24.Name = "Column24"
        '
        'Column23
        '
        Me.Column23.HeaderText = "Column23"
        Me.Column23.Name = "Column23"
        '
        'Column22
        '
        Me.Column22.HeaderText = "Column22"
        Me.Column22.Name = "Column22"
        '
        'Column21
        '
        Me.Column21.HeaderText = "Column21"
        Me.Column21.Name = "Column21"
        '
        'Column20
        '
        Me.Column20.HeaderText = "Column20"
        Me.Column20.Name = "Column20"
        '
        'Column19
        '
        Me.Column19.HeaderText = "Column19"
        Me.Column19.Name = "Column19"
        '
        'Column18
        '
        Me.Column18.HeaderText = "Column18"
        Me.Column18.Name = "Column18"
        '
        'Column17
        '
        Me.Column17.HeaderText = "Column17"
        Me.Column17.Name = "Column17"
        '
        'Column16
        '
        Me.Column16.HeaderText = "Column16"
        Me.Column16.Name = "Column16"
        '
        'Column15
        '
        Me.Column15.HeaderText = "Column15"
        Me.Column15.Name = "Column15"
        '
        'Column14
        '
        Me.Column14.HeaderText = "Column14"
        Me.Column14.Name = "Column14"
        '
        'Column13
        '
        Me.Column13.HeaderText = "Column13"
        Me.Column13.Name = "Column13"
        '
        'Column12
        '
        Me.Column12.HeaderText = "Column12"
        Me.Column12.Name = "Column12"
        '
        'Column11
        '
        Me.Column11.HeaderText = "Column11"
        Me.Column11.Name = "Column11"
        '
        'Column10
        '
        Me.Column10.HeaderText = "Column10"
        Me.Column10.Name = "Column10"
        '
        'Column9
        '
        Me.Column9.HeaderText = "Column9"
        Me.Column9.Name = "Column9"
        '
        'Column8
        '
        Me.Column8.HeaderText = "Column8"
        Me.Column8.Name = "Column8"
        '
        'Header2
        '
        Me.Header2.HeaderText = "Header2"
        Me.Header2.Name = "Header2"
        '
        'Header1
        '
        Me.Header1.HeaderText = "Header1"
        Me.Header1.Name = "Header1"
        '
        'cSEQ
        '
        Me.cSEQ.HeaderText = "cSEQ"
        Me.cSEQ.Name = "cSEQ"
        '
        'RecentOrderGrid
        '
        Me.RecentOrderGrid.AllowUserToAddRows = False
        Me.RecentOrderGrid.Location = New System.Drawing.Point(486, 1143)
        Me.RecentOrderGrid.Name = "RecentOrderGrid"
        Me.RecentOrderGrid.Size = New System.Drawing.Size(480, 160)
        Me.RecentOrderGrid.TabIndex = 59
        '
        'RefreshTimer5
        '
        Me.RefreshTimer5.Interval = 1000
        '
        'RefundButton2
        '
        Me.RefundButton2.Location = New System.Drawing.Point(282, 69)
        Me.RefundButton2.Name = "BTN_동이름12"
        Me.RefundButton2.Size = New System.Drawing.Size(90, 30)
        Me.RefundButton2.TabIndex = 55
        Me.RefundButton2.Text = "RefundButton2"
        Me.RefundButton2.UseVisualStyleBackColor = True
        '
        'RegionInput
        '
        Me.RegionInput.Location = New System.Drawing.Point(116, 51)
        Me.RegionInput.Name = "RegionInput"
        Me.RegionInput.Size = New System.Drawing.Size(120, 21)
        Me.RegionInput.TabIndex = 9
        '
        'RegionInputBox
        '
        Me.RegionInputBox.Location = New System.Drawing.Point(995, 563)
        Me.RegionInputBox.Name = "RegionInputBox"
        Me.RegionInputBox.Size = New System.Drawing.Size(120, 21)
        Me.RegionInputBox.TabIndex = 27
        '
        'ReservationGrid
        '
        Me.ReservationGrid.AllowUserToAddRows = False
        Me.ReservationGrid.Location = New System.Drawing.Point(1, 0)
        Me.ReservationGrid.Name = "ReservationGrid"
        Me.ReservationGrid.Size = New System.Drawing.Size(410, 650)
        Me.ReservationGrid.TabIndex = 8
        '
        'RiderGrid
        '
        Me.RiderGrid.AllowUserToAddRows = False
        Me.RiderGrid.Location = New System.Drawing.Point(3, 1306)
        Me.RiderGrid.Name = "RiderGrid"
        Me.RiderGrid.Size = New System.Drawing.Size(480, 160)
        Me.RiderGrid.TabIndex = 60
        '
        'RouteButton
        '
        Me.RouteButton.Location = New System.Drawing.Point(951, 1597)
        Me.RouteButton.Name = "RouteButton"
        Me.RouteButton.Size = New System.Drawing.Size(90, 30)
        Me.RouteButton.TabIndex = 23
        Me.RouteButton.Text = "RouteButton"
        Me.RouteButton.UseVisualStyleBackColor = True
        '
        'RouteIconPanel
        '
        Me.RouteIconPanel.Controls.Add(Me.KeywordTextBox)
        Me.RouteIconPanel.Location = New System.Drawing.Point(1044, 1597)
        Me.RouteIconPanel.Name = "RouteIconPanel"
        Me.RouteIconPanel.Size = New System.Drawing.Size(126, 53)
        Me.RouteIconPanel.TabIndex = 24
        '
        'SaveButton4
        '
        Me.SaveButton4.Location = New System.Drawing.Point(3, 199)
        Me.SaveButton4.Name = "SaveButton4"
        Me.SaveButton4.Size = New System.Drawing.Size(90, 30)
        Me.SaveButton4.TabIndex = 2
        Me.SaveButton4.Text = "SaveButton4"
        Me.SaveButton4.UseVisualStyleBackColor = True
        '
        'SaveButton5
        '
        Me.SaveButton5.Location = New System.Drawing.Point(229, 3)
        Me.SaveButton5.Name = "SaveButton5"
        Me.SaveButton5.Size = New System.Drawing.Size(90, 30)
        Me.SaveButton5.TabIndex = 2
        Me.SaveButton5.Text = "SaveButton5"
        Me.SaveButton5.UseVisualStyleBackColor = True
        '
        'SaveButton8
        '
        Me.SaveButton8.Location = New System.Drawing.Point(96, 102)
        Me.SaveButton8.Name = "BTN_동이름14"
        Me.SaveButton8.Size = New System.Drawing.Size(90, 30)
        Me.SaveButton8.TabIndex = 56
        Me.SaveButton8.Text = "SaveButton8"
        Me.SaveButton8.UseVisualStyleBackColor = True
        '
        'ScrollBar
        '
        Me.ScrollBar.Location = New System.Drawing.Point(3, 3)
        Me.ScrollBar.Name = "ScrollBar"
        Me.ScrollBar.Size = New System.Drawing.Size(17, 100)
        Me.ScrollBar.TabIndex = 0
        '
        'SearchAddressBox
        '
        Me.SearchAddressBox.Location = New System.Drawing.Point(239, 51)
        Me.SearchAddressBox.Name = "SearchAddressBox"
        Me.SearchAddressBox.Size = New System.Drawing.Size(120, 21)
        Me.SearchAddressBox.TabIndex = 10
        '
        'SearchBarPanel
        '
        Me.SearchBarPanel.Location = New System.Drawing.Point(1, -1)
        Me.SearchBarPanel.Name = "SearchBarPanel"
        Me.SearchBarPanel.Size = New System.Drawing.Size(103, 53)
        Me.SearchBarPanel.TabIndex = 3
        '
        'SearchButton3
        '
        Me.SearchButton3.Location = New System.Drawing.Point(244, 3)
        Me.SearchButton3.Name = "SearchButton3"
        Me.SearchButton3.Size = New System.Drawing.Size(90, 30)
        Me.SearchButton3.TabIndex = 14
        Me.SearchButton3.Text = "SearchButton3"
        Me.SearchButton3.UseVisualStyleBackColor = True
        '
        'SearchButton5
        '
        Me.SearchButton5.Location = New System.Drawing.Point(3, 3)
        Me.SearchButton5.Name = "SearchButton5"
        Me.SearchButton5.Size = New System.Drawing.Size(90, 30)
        Me.SearchButton5.TabIndex = 0
        Me.SearchButton5.Text = "SearchButton5"
        Me.SearchButton5.UseVisualStyleBackColor = True
        '
        'SearchHintBox
        '
        Me.SearchHintBox.Location = New System.Drawing.Point(486, 1306)
        Me.SearchHintBox.Name = "SearchHintBox"
        Me.SearchHintBox.Size = New System.Drawing.Size(120, 21)
        Me.SearchHintBox.TabIndex = 61
        '
        'SearchPanel
        '
        Me.SearchPanel.Controls.Add(Me.FeeCalcButton)
        Me.SearchPanel.Controls.Add(Me.InputGrid)
        Me.SearchPanel.Controls.Add(Me.SaveButton4)
        Me.SearchPanel.Controls.Add(Me.TitleLabel7)
        Me.SearchPanel.Location = New System.Drawing.Point(606, 622)
        Me.SearchPanel.Name = "SearchPanel"
        Me.SearchPanel.Size = New System.Drawing.Size(486, 232)
        Me.SearchPanel.TabIndex = 65
        '
        'SearchPopupBox
        '
        Me.SearchPopupBox.Location = New System.Drawing.Point(3, 3)
        Me.SearchPopupBox.Name = "SearchPopupBox"
        Me.SearchPopupBox.Size = New System.Drawing.Size(120, 21)
        Me.SearchPopupBox.TabIndex = 0
        '
        'SelectedOrderGrid
        '
        Me.SelectedOrderGrid.AllowUserToAddRows = False
        Me.SelectedOrderGrid.Location = New System.Drawing.Point(222, 1279)
        Me.SelectedOrderGrid.Name = "SelectedOrderGrid"
        Me.SelectedOrderGrid.Size = New System.Drawing.Size(480, 160)
        Me.SelectedOrderGrid.TabIndex = 23
        '
        'SequenceFilterCombo
        '
        Me.SequenceFilterCombo.Location = New System.Drawing.Point(1117, 1538)
        Me.SequenceFilterCombo.Name = "SequenceFilterCombo"
        Me.SequenceFilterCombo.Size = New System.Drawing.Size(120, 20)
        Me.SequenceFilterCombo.TabIndex = 34
        '
        'SerialStatusLabel
        '
        Me.SerialStatusLabel.Location = New System.Drawing.Point(96, 1909)
        Me.SerialStatusLabel.Name = "SerialStatusLabel"
        Me.SerialStatusLabel.Size = New System.Drawing.Size(100, 20)
        Me.SerialStatusLabel.TabIndex = 57
        Me.SerialStatusLabel.Text = "SerialStatusLabel"
        '
        'ShortcutButton52
        '
        Me.ShortcutButton52.Location = New System.Drawing.Point(3, 432)
        Me.ShortcutButton52.Name = "BTN_동이름53"
        Me.ShortcutButton52.Size = New System.Drawing.Size(90, 30)
        Me.ShortcutButton52.TabIndex = 58
        Me.ShortcutButton52.Text = "ShortcutButton52"
        Me.ShortcutButton52.UseVisualStyleBackColor = True
        '
        'ShowMemoCheck
        '
        Me.ShowMemoCheck.Location = New System.Drawing.Point(322, 3)
        Me.ShowMemoCheck.Name = "ShowMemoCheck"
        Me.ShowMemoCheck.Size = New System.Drawing.Size(110, 20)
        Me.ShowMemoCheck.TabIndex = 3
        Me.ShowMemoCheck.Text = "ShowMemoCheck"
        Me.ShowMemoCheck.UseVisualStyleBackColor = True
        '
        'SidePanel3
        '
        Me.SidePanel3.Controls.Add(Me.AmountMaskBox)
        Me.SidePanel3.Location = New System.Drawing.Point(705, 1279)
        Me.SidePanel3.Name = "SidePanel3"
        Me.SidePanel3.Size = New System.Drawing.Size(126, 53)
        Me.SidePanel3.TabIndex = 24
        '
        'StaffMenuItem
        '
        Me.StaffMenuItem.Name = "StaffMenuItem"
        Me.StaffMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.StaffMenuItem.Text = "StaffMenuItem"
        '
        'StatusGrid
        '
        Me.StatusGrid.AllowUserToAddRows = False
        Me.StatusGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.StatusGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn37})
        Me.StatusGrid.Location = New System.Drawing.Point(3, 1004)
        Me.StatusGrid.Name = "StatusGrid"
        Me.StatusGrid.Size = New System.Drawing.Size(480, 160)
        Me.StatusGrid.TabIndex = 23
        '
        'StoreGrid
        '
        Me.StoreGrid.AllowUserToAddRows = False
        Me.StoreGrid.Location = New System.Drawing.Point(23, 3)
        Me.StoreGrid.Name = "StoreGrid"
        Me.StoreGrid.Size = New System.Drawing.Size(480, 160)
        Me.StoreGrid.TabIndex = 1
        '
        'SubtotalLabel3
        '
        Me.SubtotalLabel3.Location = New System.Drawing.Point(106, 3)
        Me.SubtotalLabel3.Name = "SubtotalLabel3"
        Me.SubtotalLabel3.Size = New System.Drawing.Size(100, 20)
        Me.SubtotalLabel3.TabIndex = 1
        Me.SubtotalLabel3.Text = "SubtotalLabel3"
        '
        'SubtotalLabel4
        '
        Me.SubtotalLabel4.Location = New System.Drawing.Point(385, 1909)
        Me.SubtotalLabel4.Name = "SubtotalLabel4"
        Me.SubtotalLabel4.Size = New System.Drawing.Size(100, 20)
        Me.SubtotalLabel4.TabIndex = 60
        Me.SubtotalLabel4.Text = "SubtotalLabel4"
        '
        'SummaryPanel5
        '
        Me.SummaryPanel5.Controls.Add(Me.ToolbarPanel)
        Me.SummaryPanel5.Controls.Add(Me.HoverLabel)
        Me.SummaryPanel5.Location = New System.Drawing.Point(3, 857)
        Me.SummaryPanel5.Name = "SummaryPanel5"
        Me.SummaryPanel5.Size = New System.Drawing.Size(118, 36)
        Me.SummaryPanel5.TabIndex = 67
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 845)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1245, 541)
        Me.TabControl1.TabIndex = 80
        '
        'TaxCheckBox2
        '
        Me.TaxCheckBox2.Location = New System.Drawing.Point(435, 3)
        Me.TaxCheckBox2.Name = "TaxCheckBox2"
        Me.TaxCheckBox2.Size = New System.Drawing.Size(110, 20)
        Me.TaxCheckBox2.TabIndex = 4
        Me.TaxCheckBox2.Text = "TaxCheckBox2"
        Me.TaxCheckBox2.UseVisualStyleBackColor = True
        '
        'tb_RECP_PLOT
        '
        Me.tb_RECP_PLOT.Location = New System.Drawing.Point(609, 1306)
        Me.tb_RECP_PLOT.Name = "tb_RECP_PLOT"
        Me.tb_RECP_PLOT.Size = New System.Drawing.Size(120, 21)
        Me.tb_RECP_PLOT.TabIndex = 62
        '
        'tbx_요금
        '
        Me.tbx_요금.Location = New System.Drawing.Point(3, 1701)
        Me.tbx_요금.Name = "tbx_요금"
        Me.tbx_요금.Size = New System.Drawing.Size(120, 21)
        Me.tbx_요금.TabIndex = 35
        '
        'tc속성로켓4_복사_복사_복사_2
        '
        Me.tc속성로켓4_복사_복사_복사_2.Location = New System.Drawing.Point(3, 238)
        Me.tc속성로켓4_복사_복사_복사_2.Name = "tc속성로켓4_복사_복사_복사_2"
        Me.tc속성로켓4_복사_복사_복사_2.Size = New System.Drawing.Size(100, 20)
        Me.tc속성로켓4_복사_복사_복사_2.TabIndex = 12
        Me.tc속성로켓4_복사_복사_복사_2.Text = "tc속성로켓4_복사_복사_복사_2"
        '
        'ThirdMenuItem
        '
        Me.ThirdMenuItem.Name = "ThirdMenuItem"
        Me.ThirdMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ThirdMenuItem.Text = "ThirdMenuItem"
        '
        'Timer_대기중_9개국어_Enabled
        '
        '
        'TitleLabel7
        '
        Me.TitleLabel7.Location = New System.Drawing.Point(96, 199)
        Me.TitleLabel7.Name = "TitleLabel7"
        Me.TitleLabel7.Size = New System.Drawing.Size(100, 20)
        Me.TitleLabel7.TabIndex = 3
        Me.TitleLabel7.Text = "TitleLabel7"
        '
        'ToolButtonPicture
        '
        Me.ToolButtonPicture.Location = New System.Drawing.Point(834, 1279)
        Me.ToolButtonPicture.Name = "ToolButtonPicture"
        Me.ToolButtonPicture.Size = New System.Drawing.Size(60, 40)
        Me.ToolButtonPicture.TabIndex = 25
        Me.ToolButtonPicture.TabStop = False
        '
        'TotalButton
        '
        Me.TotalButton.Location = New System.Drawing.Point(189, 102)
        Me.TotalButton.Name = "BTN_동이름15"
        Me.TotalButton.Size = New System.Drawing.Size(90, 30)
        Me.TotalButton.TabIndex = 61
        Me.TotalButton.Text = "TotalButton"
        Me.TotalButton.UseVisualStyleBackColor = True
        '
        'TotalLabel15
        '
        Me.TotalLabel15.Location = New System.Drawing.Point(732, 1306)
        Me.TotalLabel15.Name = "TotalLabel15"
        Me.TotalLabel15.Size = New System.Drawing.Size(100, 20)
        Me.TotalLabel15.TabIndex = 63
        Me.TotalLabel15.Text = "TotalLabel15"
        '
        'txt_E1배달시_상세위치
        '
        Me.txt_E1배달시_상세위치.Location = New System.Drawing.Point(441, 805)
        Me.txt_E1배달시_상세위치.Name = "txt_E1배달시_상세위치"
        Me.txt_E1배달시_상세위치.Size = New System.Drawing.Size(120, 21)
        Me.txt_E1배달시_상세위치.TabIndex = 25
        '
        'txt_Reaserch
        '
        Me.txt_Reaserch.Location = New System.Drawing.Point(122, 4)
        Me.txt_Reaserch.Name = "txt_Reaserch"
        Me.txt_Reaserch.Size = New System.Drawing.Size(120, 21)
        Me.txt_Reaserch.TabIndex = 36
        '
        'txt_So_area
        '
        Me.txt_So_area.Location = New System.Drawing.Point(3, 1760)
        Me.txt_So_area.Name = "txt_So_area"
        Me.txt_So_area.Size = New System.Drawing.Size(120, 21)
        Me.txt_So_area.TabIndex = 25
        '
        'Txt_Tel_2_1
        '
        Me.Txt_Tel_2_1.Location = New System.Drawing.Point(3, 36)
        Me.Txt_Tel_2_1.Name = "Txt_Tel_2_1"
        Me.Txt_Tel_2_1.Size = New System.Drawing.Size(120, 21)
        Me.Txt_Tel_2_1.TabIndex = 5
        '
        'txt_거리요금제_목적지_도로명_가나다요금제포함
        '
        Me.txt_거리요금제_목적지_도로명_가나다요금제포함.Location = New System.Drawing.Point(406, 505)
        Me.txt_거리요금제_목적지_도로명_가나다요금제포함.Name = "txt_거리요금제_목적지_도로명_가나다요금제포함"
        Me.txt_거리요금제_목적지_도로명_가나다요금제포함.Size = New System.Drawing.Size(120, 21)
        Me.txt_거리요금제_목적지_도로명_가나다요금제포함.TabIndex = 3
        '
        'txt_목적지
        '
        Me.txt_목적지.Location = New System.Drawing.Point(428, 4)
        Me.txt_목적지.Name = "txt_목적지"
        Me.txt_목적지.Size = New System.Drawing.Size(120, 21)
        Me.txt_목적지.TabIndex = 24
        '
        'Txt_선택지번도로명
        '
        Me.Txt_선택지번도로명.Location = New System.Drawing.Point(126, 1760)
        Me.Txt_선택지번도로명.Name = "Txt_선택지번도로명"
        Me.Txt_선택지번도로명.Size = New System.Drawing.Size(120, 21)
        Me.Txt_선택지번도로명.TabIndex = 26
        '
        'txt_주소즐겨찾기_input1
        '
        Me.txt_주소즐겨찾기_input1.Location = New System.Drawing.Point(550, 4)
        Me.txt_주소즐겨찾기_input1.Name = "txt_주소즐겨찾기_input1"
        Me.txt_주소즐겨찾기_input1.Size = New System.Drawing.Size(120, 21)
        Me.txt_주소즐겨찾기_input1.TabIndex = 25
        '
        'txt상점주문_선결제
        '
        Me.txt상점주문_선결제.Location = New System.Drawing.Point(209, 3)
        Me.txt상점주문_선결제.Name = "txt상점주문_선결제"
        Me.txt상점주문_선결제.Size = New System.Drawing.Size(120, 21)
        Me.txt상점주문_선결제.TabIndex = 2
        '
        'txt입력전화번호_등록하지않는다
        '
        Me.txt입력전화번호_등록하지않는다.Location = New System.Drawing.Point(249, 1701)
        Me.txt입력전화번호_등록하지않는다.Name = "txt입력전화번호_등록하지않는다"
        Me.txt입력전화번호_등록하지않는다.Size = New System.Drawing.Size(120, 21)
        Me.txt입력전화번호_등록하지않는다.TabIndex = 37
        '
        'txt콜센터_호출_요금제_목적지직접입력
        '
        Me.txt콜센터_호출_요금제_목적지직접입력.Location = New System.Drawing.Point(1118, 563)
        Me.txt콜센터_호출_요금제_목적지직접입력.Name = "txt콜센터_호출_요금제_목적지직접입력"
        Me.txt콜센터_호출_요금제_목적지직접입력.Size = New System.Drawing.Size(120, 21)
        Me.txt콜센터_호출_요금제_목적지직접입력.TabIndex = 28
        '
        'UserLabel
        '
        Me.UserLabel.Location = New System.Drawing.Point(862, 0)
        Me.UserLabel.Name = "UserLabel"
        Me.UserLabel.Size = New System.Drawing.Size(100, 20)
        Me.UserLabel.TabIndex = 18
        Me.UserLabel.Text = "UserLabel"
        '
        'VoidButton
        '
        Me.VoidButton.Location = New System.Drawing.Point(3, 168)
        Me.VoidButton.Name = "BTN_동이름21"
        Me.VoidButton.Size = New System.Drawing.Size(90, 30)
        Me.VoidButton.TabIndex = 62
        Me.VoidButton.Text = "VoidButton"
        Me.VoidButton.UseVisualStyleBackColor = True
        '
        '전화검색_문자열_입력란
        '
        Me.전화검색_문자열_입력란.Location = New System.Drawing.Point(106, 238)
        Me.전화검색_문자열_입력란.Name = "전화검색_문자열_입력란"
        Me.전화검색_문자열_입력란.Size = New System.Drawing.Size(120, 21)
        Me.전화검색_문자열_입력란.TabIndex = 13
        '
        '전화검색_패널
        '
        Me.전화검색_패널.Controls.Add(Me.전화번호_확인_경과시간)
        Me.전화검색_패널.Location = New System.Drawing.Point(674, 1909)
        Me.전화검색_패널.Name = "전화검색_패널"
        Me.전화검색_패널.Size = New System.Drawing.Size(106, 53)
        Me.전화검색_패널.TabIndex = 63
        '
        '전화번호
        '
        Me.전화번호.Location = New System.Drawing.Point(3, 1389)
        Me.전화번호.Name = "전화번호"
        Me.전화번호.Size = New System.Drawing.Size(120, 21)
        Me.전화번호.TabIndex = 81
        '
        '전화번호_확인_경과시간
        '
        Me.전화번호_확인_경과시간.Location = New System.Drawing.Point(3, 3)
        Me.전화번호_확인_경과시간.Name = "전화번호_확인_경과시간"
        Me.전화번호_확인_경과시간.Size = New System.Drawing.Size(100, 20)
        Me.전화번호_확인_경과시간.TabIndex = 0
        Me.전화번호_확인_경과시간.Text = "전화번호_확인_경과시간"
        '
        '접수내역리스트_SourceDataGrid
        '
        Me.접수내역리스트_SourceDataGrid.AllowUserToAddRows = False
        Me.접수내역리스트_SourceDataGrid.Location = New System.Drawing.Point(3, 1469)
        Me.접수내역리스트_SourceDataGrid.Name = "접수내역리스트_SourceDataGrid"
        Me.접수내역리스트_SourceDataGrid.Size = New System.Drawing.Size(480, 160)
        Me.접수내역리스트_SourceDataGrid.TabIndex = 64
        '
        '주문접수_지역선택버턴
        '
        Me.주문접수_지역선택버턴.Location = New System.Drawing.Point(783, 1909)
        Me.주문접수_지역선택버턴.Name = "주문접수_지역선택버턴"
        Me.주문접수_지역선택버턴.Size = New System.Drawing.Size(90, 30)
        Me.주문접수_지역선택버턴.TabIndex = 64
        Me.주문접수_지역선택버턴.Text = "주문접수_지역선택버턴"
        Me.주문접수_지역선택버턴.UseVisualStyleBackColor = True
        '
        '주문정보리스트ToolStripMenuItem
        '
        Me.주문정보리스트ToolStripMenuItem.Name = "주문정보리스트ToolStripMenuItem"
        Me.주문정보리스트ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.주문정보리스트ToolStripMenuItem.Text = "주문정보리스트ToolStripMenuItem"
        '
        '주문정보입력ToolStripMenuItem
        '
        Me.주문정보입력ToolStripMenuItem.Name = "주문정보입력ToolStripMenuItem"
        Me.주문정보입력ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.주문정보입력ToolStripMenuItem.Text = "주문정보입력ToolStripMenuItem"
        '
        '최초조사
        '
        Me.최초조사.Location = New System.Drawing.Point(3, 1442)
        Me.최초조사.Name = "최초조사"
        Me.최초조사.Size = New System.Drawing.Size(480, 160)
        Me.최초조사.TabIndex = 26
        '
        'NoticeCheckButton
        '
        Me.NoticeCheckButton.Location = New System.Drawing.Point(3, 3)
        Me.NoticeCheckButton.Name = "NoticeCheckButton"
        Me.NoticeCheckButton.Size = New System.Drawing.Size(90, 30)
        Me.NoticeCheckButton.TabIndex = 27
        Me.NoticeCheckButton.Text = "NoticeCheckButton"
        Me.NoticeCheckButton.UseVisualStyleBackColor = True
        '
        'NoticeRefreshButton
        '
        Me.NoticeRefreshButton.Location = New System.Drawing.Point(96, 3)
        Me.NoticeRefreshButton.Name = "NoticeRefreshButton"
        Me.NoticeRefreshButton.Size = New System.Drawing.Size(90, 30)
        Me.NoticeRefreshButton.TabIndex = 28
        Me.NoticeRefreshButton.Text = "NoticeRefreshButton"
        Me.NoticeRefreshButton.UseVisualStyleBackColor = True
        '
        'GetSummaryGrid
        '
        Me.GetSummaryGrid.AllowUserToAddRows = False
        Me.GetSummaryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GetSummaryGrid.Location = New System.Drawing.Point(3, 169)
        Me.GetSummaryGrid.Name = "GetSummaryGrid"
        Me.GetSummaryGrid.Size = New System.Drawing.Size(480, 160)
        Me.GetSummaryGrid.TabIndex = 20
        '
        'frm_E상점주문지도포함_POS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1314, 871)
        Me.Controls.Add(Me.CustomerComboBox)
        Me.Controls.Add(Me.summaryPanel4)
        Me.Controls.Add(Me.CartPanel)
        Me.Controls.Add(Me.canvasPanel)
        Me.Controls.Add(Me.buttonPanel7)
        Me.Controls.Add(Me.sidePanel)
        Me.Controls.Add(Me.HeaderPanel4)
        Me.Controls.Add(Me.saveButtonPicture)
        Me.Controls.Add(Me.OrderButtonPicture)
        Me.Controls.Add(Me.closeButtonPicture)
        Me.Controls.Add(Me.clearButtonPicture)
        Me.Controls.Add(Me.searchButtonPicture)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.qrCodePicture)
        Me.Name = "frm_E상점주문지도포함_POS"
        Me.Text = "frm_E상점주문지도포함_POS"
        CType(Me.최초조사, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.접수내역리스트_SourceDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToolButtonPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StoreGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectedOrderGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RiderGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReservationGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecentOrderGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReceiptGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic판넬_소리_다니엘_배경, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic진행콜_세로바, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic적립오버, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic적립기본, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic일반거리대기_선택, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic인기선택_해제, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic인기선택_진입, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic인기선택, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic기사대기_해제, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic기사대기_오버, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic기사대기_선택, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic기사대기_기본, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_흰색바탕이미지, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_전화온것인경우의버턴2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_전화온것인경우의버턴1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_설정관리, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_공지사항접수배경2_최소컨트롤_타고옴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_공지사항접수배경2_최소컨트롤, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderListGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderButtonPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MapPinImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MapPictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGrid5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InputGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HistoryGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HistoryGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_new, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd접수목록, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCallList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.G_상점_계산내역_차감, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FeeListGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DriverGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DispatchGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv접수내역, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_S출력, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgrdList5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DeliveryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbg선택합계, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DBG_동List, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbg_E_Todayact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CouponSummaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CopyPressedImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CopyHoverImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CopyDefaultImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CallListGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BundleGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountDetailGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FifthPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FourthPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThirdPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirstPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MapLogoImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MapCompassImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MapOverlayImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintPreviewImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScanImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MapLegendImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SettingsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExitImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HomeImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoomOutImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoomInImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EditImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DeleteImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RefreshImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CustomerImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClearImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NextImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BackImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CloseImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SaveImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchCartImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CartImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MapImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.signaturePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stampPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSlot01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picture02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mainPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg_orderInputGoods, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg_rOrderList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg_tableOutOrderList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridOne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxOne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Button9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Button8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Button7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Button5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Button4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Button2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Button0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox322, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox232, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox132, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetMapPictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantAButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantQButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantChaButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantBaButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantPaButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantNaButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantJaButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantMaButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantTaButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantRaButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantKaButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantSaButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantBButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantHaButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantGaMoButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantDaMoButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantAMoButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsonantQMoButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_상품군, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductImage01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.historyBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memberBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.priceBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.quantityBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.customerBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.receiptBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.paymentBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.subtotalBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.taxBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.discountBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.totalBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.printPreviewBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.exitBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.backBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prevBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.saveBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.helpBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.refreshBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.scanBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.zoomBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.confirmBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.searchBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.printBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkoutBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cartBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.productBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mapBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.logoBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv주문요약, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv주문량, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.closeButtonPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.saveButtonPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clearButtonPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.searchButtonPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.modeOnePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.qrCodePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderGrid5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoticePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QrPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SignaturePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StampPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FooterPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeaderPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SavePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScanPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarcodePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGrid6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.orderGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShopPictureBox0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_Order_폐기, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_Order, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_삭제, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_수정, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_추가, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_매장, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetSummaryGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetPaymentGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetHistoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetOrderGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetSearchPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetTotalsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetItemsGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetPrintPictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetMapPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetZoomPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetThumbnailPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetImagePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPushU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFixed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPayGbn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_List, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Sub, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_WhiteList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_PoSang, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv3121, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShippingGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CustomerGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TaxGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiscountGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReturnsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CartGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StockGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrdersGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slipPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mapPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MapPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummaryGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bundleCallGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarcodePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetSummaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowMenu.ResumeLayout(False)
        Me.DelayMenu.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GridMenu.ResumeLayout(False)
        Me.전화검색_패널.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.SummaryPanel5.ResumeLayout(False)
        Me.SidePanel3.ResumeLayout(False)
        Me.SearchPanel.ResumeLayout(False)
        Me.SearchBarPanel.ResumeLayout(False)
        Me.RouteIconPanel.ResumeLayout(False)
        Me.pnl_거리요금제포함_가나다입력용_숫자키패드.ResumeLayout(False)
        Me.panel_일반주소입력.ResumeLayout(False)
        Me.Panel_목적지1_전화검색.ResumeLayout(False)
        Me.Panel30.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.OrderPanel.ResumeLayout(False)
        Me.OrderButtonPicture.ResumeLayout(False)
        Me.MainTabControl.ResumeLayout(False)
        Me.ListTabPage.ResumeLayout(False)
        Me.KeywordPanel.ResumeLayout(False)
        Me.HintPanel.ResumeLayout(False)
        Me.HeaderPanel6.ResumeLayout(False)
        Me.HeaderPanel2.ResumeLayout(False)
        Me.FooterPanel6.ResumeLayout(False)
        Me.FixedFarePanel.ResumeLayout(False)
        Me.DriverPanel.ResumeLayout(False)
        Me.DetailPanel2.ResumeLayout(False)
        Me.DeliveryOptionsPanel.ResumeLayout(False)
        Me.CustomerPanel.ResumeLayout(False)
        Me.AddressSearchPanel.ResumeLayout(False)
        Me.AddressResultPanel.ResumeLayout(False)
        Me.AddressListPanel.ResumeLayout(False)
        Me.groupBox.ResumeLayout(False)
        Me.buttonPanel5.ResumeLayout(False)
        Me.ThirdPanel.ResumeLayout(False)
        Me.FirstPanel.ResumeLayout(False)
        Me.SecondPanel.ResumeLayout(False)
        Me.MousePanel.ResumeLayout(False)
        Me.ExtraTabPage.ResumeLayout(False)
        Me.SummaryPanel6.ResumeLayout(False)
        Me.FooterPanel8.ResumeLayout(False)
        Me.HeaderPanel4.ResumeLayout(False)
        Me.buttonPanel.ResumeLayout(False)
        Me.detailTab.ResumeLayout(False)
        Me.PanelSlot27.ResumeLayout(False)
        Me.PanelSlot10.ResumeLayout(False)
        Me.panel02.ResumeLayout(False)
        Me.panel01.ResumeLayout(False)
        Me.MapHostPanel.ResumeLayout(False)
        Me.TabControl_allorder.ResumeLayout(False)
        Me.MapTabPage.ResumeLayout(False)
        Me.pnlOrderTable.ResumeLayout(False)
        Me.contentPanel.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.TabPageOne.ResumeLayout(False)
        Me.MainContentPanel.ResumeLayout(False)
        Me.Panel_Pay.ResumeLayout(False)
        Me.GetMapPanel5.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ConsonantSearchPanel.ResumeLayout(False)
        Me.ImagePanel.ResumeLayout(False)
        Me.buttonPanel2.ResumeLayout(False)
        Me.statusPanel.ResumeLayout(False)
        Me.toolPanel2.ResumeLayout(False)
        Me.contentPanel2.ResumeLayout(False)
        Me.sidePanel.ResumeLayout(False)
        Me.soundPanel.ResumeLayout(False)
        Me.contentPanel5.ResumeLayout(False)
        Me.mapPanel4.ResumeLayout(False)
        Me.closeButtonPicture.ResumeLayout(False)
        Me.mapGroupBox.ResumeLayout(False)
        Me.footerPanel2.ResumeLayout(False)
        Me.headerPanel.ResumeLayout(False)
        Me.ListPanel2.ResumeLayout(False)
        Me.ContentPanel4.ResumeLayout(False)
        Me.BorderPanel.ResumeLayout(False)
        Me.FooterPanel4.ResumeLayout(False)
        Me.HeaderPanel3.ResumeLayout(False)
        Me.SummaryPanel.ResumeLayout(False)
        Me.PaintPanel.ResumeLayout(False)
        Me.DragPanel.ResumeLayout(False)
        Me.MainPanel.ResumeLayout(False)
        Me.SummaryPanel3.ResumeLayout(False)
        Me.FilterPanel.ResumeLayout(False)
        Me.SidePanel4.ResumeLayout(False)
        Me.ButtonPanel3.ResumeLayout(False)
        Me.ContentPanel6.ResumeLayout(False)
        Me.FooterPanel7.ResumeLayout(False)
        Me.HeaderPanel5.ResumeLayout(False)
        Me.SummaryPanel2.ResumeLayout(False)
        Me.DetailPanel.ResumeLayout(False)
        Me.DetailTab2.ResumeLayout(False)
        Me.OptionsGroupBox.ResumeLayout(False)
        Me.ProductPanel.ResumeLayout(False)
        Me.paymentGroupBox.ResumeLayout(False)
        Me.buttonPanel7.ResumeLayout(False)
        Me.canvasPanel.ResumeLayout(False)
        Me.mapPanel3.ResumeLayout(False)
        Me.itemPanel.ResumeLayout(False)
        Me.FooterPanel.ResumeLayout(False)
        Me.FourthTabPage.ResumeLayout(False)
        Me.ThirdTabPage.ResumeLayout(False)
        Me.SubTabs.ResumeLayout(False)
        Me.ContentPanel3.ResumeLayout(False)
        Me.SecondTabPage.ResumeLayout(False)
        Me.FirstTabPage.ResumeLayout(False)
        Me.MainTabs.ResumeLayout(False)
        Me.TotalsGroup.ResumeLayout(False)
        Me.DiscountPanel.ResumeLayout(False)
        Me.PaymentPanel.ResumeLayout(False)
        Me.CartPanel.ResumeLayout(False)
        Me.ToolbarPanel.ResumeLayout(False)
        Me.ReportTab.ResumeLayout(False)
        Me.RightPanel.ResumeLayout(False)
        Me.LeftPanel.ResumeLayout(False)
        Me.FilterGroup.ResumeLayout(False)
        Me.SecondTab2.ResumeLayout(False)
        Me.FirstTab.ResumeLayout(False)
        Me.BodyPanel.ResumeLayout(False)
        Me.FooterPanel3.ResumeLayout(False)
        Me.toolPanel.ResumeLayout(False)
        Me.listPanel.ResumeLayout(False)
        Me.mapPanel.ResumeLayout(False)
        Me.ShopPanel.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel108.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.SidePanel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel115.ResumeLayout(False)
        Me.Panel117.ResumeLayout(False)
        Me.GetItemsTab.ResumeLayout(False)
        Me.GetMapTab2.ResumeLayout(False)
        Me.Pnl_Map_52.ResumeLayout(False)
        Me.Pn_OrderMapU.ResumeLayout(False)
        Me.pnl_Only_Check.ResumeLayout(False)
        Me.pnl_over_zero.ResumeLayout(False)
        Me.Pnl_Bf_Right_A1.ResumeLayout(False)
        Me.Pnl_TotalLeft2.ResumeLayout(False)
        Me.Pnl_To_IP.ResumeLayout(False)
        Me.Pnl_Right0.ResumeLayout(False)
        Me.MapTab2.ResumeLayout(False)
        Me.summaryPanel4.ResumeLayout(False)
        Me.orderTabControl.ResumeLayout(False)
        Me.orderGroupBox.ResumeLayout(False)
        Me.MapPanel2.ResumeLayout(False)
        Me.MapTab.ResumeLayout(False)
        Me.OrderTab.ResumeLayout(False)
        Me.PaymentPanel2.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.ButtonPanel4.ResumeLayout(False)
        Me.SecondTab.ResumeLayout(False)
        Me.MainTab.ResumeLayout(False)
        Me.bottomPanel.ResumeLayout(False)
        Me.orderTabPage.ResumeLayout(False)
        Me.customerGroup.ResumeLayout(False)
        Me.takeoutGroup.ResumeLayout(False)
        Me.discountGroup.ResumeLayout(False)
        Me.paymentGroup.ResumeLayout(False)
        Me.searchGroup.ResumeLayout(False)
        Me.mainGroup.ResumeLayout(False)
        Me.MainTabPage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ' The controls below are named by the code of this form but were declared in none of its pieces.
    Friend WithEvents AccountDetailGrid As System.Windows.Forms.DataGridView
    Friend WithEvents AddressBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressInputBox As TextBoxHint
    Friend WithEvents AddressLabel As TextBoxHint
    Friend WithEvents AddressListPanel As System.Windows.Forms.Panel
    Friend WithEvents AddressResultPanel As System.Windows.Forms.Panel
    Friend WithEvents AddressSearchBox As TextBoxHint
    Friend WithEvents AddressSearchPanel As System.Windows.Forms.Panel
    Friend WithEvents AmountMaskBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents AmountTextBox2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents AutoPrintCheck As System.Windows.Forms.CheckBox
    Friend WithEvents BackButton As System.Windows.Forms.Button
    Friend WithEvents BannerTimer As System.Windows.Forms.Timer
    Friend WithEvents btn_F11_Black As System.Windows.Forms.Button
    Friend WithEvents btn_목적지없이이동 As System.Windows.Forms.Button
    Friend WithEvents BTN_중앙아래 As System.Windows.Forms.Button
    Friend WithEvents btt_Edit As System.Windows.Forms.Button
    Friend WithEvents BundleCallCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BundleGrid As System.Windows.Forms.DataGridView
    Friend WithEvents bundleCallGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Button102 As System.Windows.Forms.Button
    Friend WithEvents Button110 As System.Windows.Forms.Button
    Friend WithEvents Button111 As System.Windows.Forms.Button
    Friend WithEvents Button132 As System.Windows.Forms.Button
    Friend WithEvents Button142 As System.Windows.Forms.Button
    Friend WithEvents Button152 As System.Windows.Forms.Button
    Friend WithEvents Button162 As System.Windows.Forms.Button
    Friend WithEvents Button172 As System.Windows.Forms.Button
    Friend WithEvents Button182 As System.Windows.Forms.Button
    Friend WithEvents Button192 As System.Windows.Forms.Button
    Friend WithEvents Button242 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents callGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CallListGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CancelButton12 As System.Windows.Forms.Button
    Friend WithEvents CancelButton5 As System.Windows.Forms.Button
    Friend WithEvents CancelButton8 As System.Windows.Forms.Button
    Friend WithEvents CardRadio2 As System.Windows.Forms.RadioButton
    Friend WithEvents CardRadio4 As System.Windows.Forms.RadioButton
    Friend WithEvents CardRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents CashRadio3 As System.Windows.Forms.RadioButton
    Friend WithEvents CashRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents cbo검색_상태 As System.Windows.Forms.ComboBox
    Friend WithEvents ChannelRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ChargeDetailOneButton As System.Windows.Forms.Button
    Friend WithEvents ChargeDetailTwoButton As System.Windows.Forms.Button
    Friend WithEvents ChargeHistoryButton As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChequeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents chk_출발지전화번호검색여부 As System.Windows.Forms.CheckBox
    Friend WithEvents chk수동출력사용여부 As System.Windows.Forms.CheckBox
    Friend WithEvents ClearButton6 As System.Windows.Forms.Button
    Friend WithEvents ClockTimer2 As System.Windows.Forms.Timer
    Friend WithEvents CloseBadgeLabel As System.Windows.Forms.Label
    Friend WithEvents CodeMaskBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ConfirmOrderButton As System.Windows.Forms.Button
    Friend WithEvents CopyButton As System.Windows.Forms.Button
    Friend WithEvents CopyDefaultImage As System.Windows.Forms.PictureBox
    Friend WithEvents CopyHoverImage As System.Windows.Forms.PictureBox
    Friend WithEvents CopyPressedImage As System.Windows.Forms.PictureBox
    Friend WithEvents CouponHistoryButton As System.Windows.Forms.Button
    Friend WithEvents CouponMonthBox As System.Windows.Forms.TextBox
    Friend WithEvents CouponSummaryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CreditRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CreditRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CustomerComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CustomerComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents CustomerPanel As System.Windows.Forms.Panel
    Friend WithEvents DateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DateMaskBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents DateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents dbg_E_Todayact As System.Windows.Forms.DataGridView
    Friend WithEvents DBG_동List As System.Windows.Forms.DataGridView
    Friend WithEvents dbg선택합계 As System.Windows.Forms.DataGridView
    Friend WithEvents DefaultAppButton As System.Windows.Forms.Button
    Friend WithEvents DelayMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DelayMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelayMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelayMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelayMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelayMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelayMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelayMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelayMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelayMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeliveryFeeBox As System.Windows.Forms.TextBox
    Friend WithEvents DeliveryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DeliveryOptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents DetailButton As System.Windows.Forms.Button
    Friend WithEvents DetailPanel2 As System.Windows.Forms.Panel
    Friend WithEvents dgrdList5 As System.Windows.Forms.DataGridView
    Friend WithEvents Dgv_S출력 As System.Windows.Forms.DataGridView
    Friend WithEvents dgv_전표 As System.Windows.Forms.DataGridView
    Friend WithEvents dgv접수내역 As System.Windows.Forms.DataGridView
    Friend WithEvents DiscountButton2 As System.Windows.Forms.Button
    Friend WithEvents DiscountButton3 As System.Windows.Forms.Button
    Friend WithEvents DispatchGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DistrictInputBox As TextBoxHint
    Friend WithEvents DistrictSearchBox As TextBoxHint
    Friend WithEvents DriverGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DriverPanel As System.Windows.Forms.Panel
    Friend WithEvents ExtraPrintCheck As System.Windows.Forms.CheckBox
    Friend WithEvents FareInfoLabel As System.Windows.Forms.Label
    Friend WithEvents FeeCalcButton As System.Windows.Forms.Button
    Friend WithEvents FeeListGrid As System.Windows.Forms.DataGridView
    Friend WithEvents FifthButton2 As System.Windows.Forms.Button
    Friend WithEvents FifthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FixedFarePanel As System.Windows.Forms.Panel
    Friend WithEvents FooterPanel6 As System.Windows.Forms.Panel
    Friend WithEvents FourthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents G_상점_계산내역_차감 As System.Windows.Forms.DataGridView
    Friend WithEvents grdCallList As System.Windows.Forms.DataGridView
    Friend WithEvents grd접수목록 As System.Windows.Forms.DataGridView
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents grid_new As System.Windows.Forms.DataGridView
    Friend WithEvents GridMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents HeaderPanel2 As System.Windows.Forms.Panel
    Friend WithEvents HeaderPanel6 As System.Windows.Forms.Panel
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents HintPanel As System.Windows.Forms.Panel
    Friend WithEvents HistoryGrid2 As System.Windows.Forms.DataGridView
    Friend WithEvents HistoryGrid3 As System.Windows.Forms.DataGridView
    Friend WithEvents HoldButton As System.Windows.Forms.Button
    Friend WithEvents HoldButton2 As System.Windows.Forms.Button
    Friend WithEvents ImageSlot10 As System.Windows.Forms.PictureBox
    Friend WithEvents InputGrid As System.Windows.Forms.DataGridView
    Friend WithEvents InvoicePhoneBox As TextBoxHint
    Friend WithEvents ItemButton As System.Windows.Forms.Button
    Friend WithEvents ItemsGrid3 As System.Windows.Forms.DataGridView
    Friend WithEvents ItemsGrid5 As System.Windows.Forms.DataGridView
    Friend WithEvents KeypadTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KeywordPanel As System.Windows.Forms.Panel
    Friend WithEvents KeywordTextBox As TextBoxHint
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbl_공지사항온갯수 As System.Windows.Forms.Label
    Friend WithEvents lbl_전화온것1 As System.Windows.Forms.Label
    Friend WithEvents lbl_전화온것1의_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_전화온것2 As System.Windows.Forms.Label
    Friend WithEvents lbl_초기화면_가나다주소검색_POS As TextBoxHint
    Friend WithEvents lbl빈차갯수 As System.Windows.Forms.Label
    Friend WithEvents lbl최종접수일자 As System.Windows.Forms.Label
    Friend WithEvents LinesGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ListTabPage As System.Windows.Forms.Panel
    Friend WithEvents LotNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Ls_fare_ARS As System.Windows.Forms.Label
    Friend WithEvents Main_CheckBox01 As System.Windows.Forms.CheckBox
    Friend WithEvents Main_CheckBox02 As System.Windows.Forms.CheckBox
    Friend WithEvents Main_CheckBox03 As System.Windows.Forms.CheckBox
    Friend WithEvents Main_CheckBox04 As System.Windows.Forms.CheckBox
    Friend WithEvents Main_CheckBox05 As System.Windows.Forms.CheckBox
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents MapAddressBox As System.Windows.Forms.TextBox
    Friend WithEvents MapInfoLabel As System.Windows.Forms.Label
    Friend WithEvents MapPictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents MapPinImage As System.Windows.Forms.PictureBox
    Friend WithEvents MapToggleButton As System.Windows.Forms.Button
    ' Not WithEvents: the implicit _MarqueeLabel would clash with the field _marqueeLabel (frm_E_________POS.77.vb).
    Friend MarqueeLabel As System.Windows.Forms.Label
    Friend WithEvents MarqueeTickTimer As System.Windows.Forms.Timer
    Friend WithEvents MemoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents mskTXT등록전화_실시간취소 As TextBoxHint
    Friend WithEvents NewOrderButton As System.Windows.Forms.Button
    Friend WithEvents NextButton4 As System.Windows.Forms.Button
    Friend WithEvents NextButton5 As System.Windows.Forms.Button
    Friend WithEvents NinthButton2 As System.Windows.Forms.Button
    Friend WithEvents NoticeBox As System.Windows.Forms.TextBox
    Friend WithEvents NoticeCheckButton As System.Windows.Forms.Button
    Friend WithEvents NoticeRefreshButton As System.Windows.Forms.Button
    Friend WithEvents NoticeRefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents NoticeTimer3 As System.Windows.Forms.Timer
    Friend WithEvents NumberInput As NumberInputControl.NumberInput
    Friend WithEvents OrderBadgeLabel As System.Windows.Forms.Label
    Friend WithEvents OrderButtonPicture As System.Windows.Forms.PictureBox
    Friend WithEvents OrderDataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents OrderDateLabel As System.Windows.Forms.Label
    Friend WithEvents OrderListGrid As System.Windows.Forms.DataGridView
    Friend WithEvents OrderPanel As System.Windows.Forms.Panel
    Friend WithEvents OrderSortCheck1 As System.Windows.Forms.CheckBox
    Friend WithEvents OrderSortCheck2 As System.Windows.Forms.CheckBox
    Friend WithEvents OrderSortCheck3 As System.Windows.Forms.CheckBox
    Friend WithEvents OrderSortCheck4 As System.Windows.Forms.CheckBox
    Friend WithEvents OrderSortCheck5 As System.Windows.Forms.CheckBox
    Friend WithEvents OrderStatusLabel As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents Panel_목적지1_전화검색 As System.Windows.Forms.Panel
    Friend WithEvents panel_일반주소입력 As System.Windows.Forms.Panel
    Friend WithEvents PaymentButton As System.Windows.Forms.Button
    Friend WithEvents PaymentCombo As System.Windows.Forms.ComboBox
    Friend WithEvents PaymentComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PaymentGrid2 As System.Windows.Forms.DataGridView
    Friend WithEvents PhoneInput2 As InputTel
    Friend WithEvents PhoneNumberBox As System.Windows.Forms.TextBox
    Friend WithEvents PhoneTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Pic_공지사항접수배경2_최소컨트롤 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_공지사항접수배경2_최소컨트롤_타고옴 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_설정관리 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_전화온것인경우의버턴1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_전화온것인경우의버턴2 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_흰색바탕이미지 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture01 As System.Windows.Forms.PictureBox
    Friend WithEvents pic기사대기_기본 As System.Windows.Forms.PictureBox
    Friend WithEvents pic기사대기_선택 As System.Windows.Forms.PictureBox
    Friend WithEvents pic기사대기_오버 As System.Windows.Forms.PictureBox
    Friend WithEvents pic기사대기_해제 As System.Windows.Forms.PictureBox
    Friend WithEvents pic인기선택 As System.Windows.Forms.PictureBox
    Friend WithEvents pic인기선택_진입 As System.Windows.Forms.PictureBox
    Friend WithEvents pic인기선택_해제 As System.Windows.Forms.PictureBox
    Friend WithEvents pic일반거리대기_선택 As System.Windows.Forms.PictureBox
    Friend WithEvents pic적립기본 As System.Windows.Forms.PictureBox
    Friend WithEvents pic적립오버 As System.Windows.Forms.PictureBox
    Friend WithEvents pic진행콜_세로바 As System.Windows.Forms.PictureBox
    Friend WithEvents pic판넬_소리_다니엘_배경 As System.Windows.Forms.PictureBox
    Friend WithEvents PlaceNameBox As TextBoxHint
    Friend WithEvents pnl_거리요금제포함_가나다입력용_숫자키패드 As System.Windows.Forms.Panel
    Friend WithEvents PreviousButton4 As System.Windows.Forms.Button
    Friend WithEvents PrintButton4 As System.Windows.Forms.Button
    Friend WithEvents PrintButton9 As System.Windows.Forms.Button
    Friend WithEvents PrintMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ProductNameBox As System.Windows.Forms.TextBox
    Friend WithEvents QuickButton15 As System.Windows.Forms.Button
    Friend WithEvents QuickButton2 As System.Windows.Forms.Button
    Friend WithEvents radBaeMinOpen As System.Windows.Forms.RadioButton
    Friend WithEvents radRealOpen As System.Windows.Forms.RadioButton
    Friend WithEvents radTogetherOpen As System.Windows.Forms.RadioButton
    Friend WithEvents ReceiptButton As System.Windows.Forms.Button
    Friend WithEvents ReceiptGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ReceivedRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ReceiveOverrun As System.Windows.Forms.DataGridView
    Friend WithEvents RecentOrderGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RefreshTimer5 As System.Windows.Forms.Timer
    Friend WithEvents RefundButton2 As System.Windows.Forms.Button
    Friend WithEvents RegionInput As TextBoxHint
    Friend WithEvents RegionInputBox As System.Windows.Forms.TextBox
    Friend WithEvents RemittanceConfirmButton As System.Windows.Forms.Button
    Friend WithEvents ReservationGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RiderGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RouteButton As System.Windows.Forms.Button
    Friend WithEvents RouteIconPanel As System.Windows.Forms.Panel
    Friend WithEvents SaveButton4 As System.Windows.Forms.Button
    Friend WithEvents SaveButton5 As System.Windows.Forms.Button
    Friend WithEvents SaveButton8 As System.Windows.Forms.Button
    Friend WithEvents ScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents SearchAddressBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchBarPanel As System.Windows.Forms.Panel
    Friend WithEvents SearchButton3 As System.Windows.Forms.Button
    Friend WithEvents SearchButton5 As System.Windows.Forms.Button
    Friend WithEvents SearchHintBox As TextBoxHint
    Friend WithEvents SearchPanel As System.Windows.Forms.Panel
    Friend WithEvents SearchPopupBox As TextBoxHint
    Friend WithEvents SelectedOrderGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SequenceFilterCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SerialStatusLabel As System.Windows.Forms.Label
    Friend WithEvents SettlementViewButton As System.Windows.Forms.Button
    Friend WithEvents ShortcutButton52 As System.Windows.Forms.Button
    Friend WithEvents ShowMemoCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SidePanel3 As System.Windows.Forms.Panel
    Friend WithEvents SlipGrid As System.Windows.Forms.DataGridView
    Friend WithEvents StaffMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticsButton As System.Windows.Forms.Button
    Friend WithEvents StatusGrid As System.Windows.Forms.DataGridView
    Friend WithEvents StoreGrid As System.Windows.Forms.DataGridView
    Friend WithEvents storeOrderGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SubtotalLabel3 As System.Windows.Forms.Label
    Friend WithEvents SubtotalLabel4 As System.Windows.Forms.Label
    Friend WithEvents SummaryPanel5 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TaxCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents tb_RECP_PLOT As System.Windows.Forms.TextBox
    Friend WithEvents tbx_요금 As System.Windows.Forms.TextBox
    Friend WithEvents tc속성로켓4_복사_복사_복사_2 As System.Windows.Forms.Label
    Friend WithEvents ThirdMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_대기중_9개국어_Enabled As System.Windows.Forms.Timer
    Friend WithEvents TitleLabel7 As System.Windows.Forms.Label
    Friend WithEvents ToolButtonPicture As System.Windows.Forms.PictureBox
    Friend WithEvents TotalButton As System.Windows.Forms.Button
    Friend WithEvents TotalLabel15 As System.Windows.Forms.Label
    Friend WithEvents txt_E1배달시_상세위치 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Reaserch As TextBoxHint
    Friend WithEvents txt_So_area As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Tel_2_1 As TextBoxHint
    Friend WithEvents txt_거리요금제_목적지_도로명_가나다요금제포함 As TextBoxHint
    Friend WithEvents txt_목적지 As TextBoxHint
    Friend WithEvents Txt_선택지번도로명 As System.Windows.Forms.TextBox
    Friend WithEvents txt_주소즐겨찾기_input1 As TextBoxHint
    Friend WithEvents txt상점주문_선결제 As System.Windows.Forms.TextBox
    Friend WithEvents txt입력전화번호_등록하지않는다 As System.Windows.Forms.TextBox
    Friend WithEvents txt콜센터_호출_요금제_목적지직접입력 As TextBoxHint
    Friend WithEvents UserLabel As System.Windows.Forms.Label
    Friend WithEvents VoidButton As System.Windows.Forms.Button
    Friend WithEvents 전화검색_문자열_입력란 As System.Windows.Forms.TextBox
    Friend WithEvents 전화검색_패널 As System.Windows.Forms.Panel
    Friend WithEvents 전화번호 As System.Windows.Forms.TextBox
    Friend WithEvents 전화번호_확인_경과시간 As System.Windows.Forms.Label
    Friend WithEvents 접수내역리스트_SourceDataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents 주문접수_지역선택버턴 As System.Windows.Forms.Button
    Friend WithEvents 주문정보리스트ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 주문정보입력ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 최초조사 As System.Windows.Forms.DataGridView
    Friend WithEvents 자동접수 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 지연 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 시간 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GetSummaryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSEQ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Header1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Header2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CallColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CallColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CallColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CallColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CallColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CallColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace

Namespace LANVOLOR
Partial Class Frm_25_상점카드충전_페이링_신청작성
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PersonalCardPanel = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ReferenceBox = New System.Windows.Forms.TextBox()
        Me.BusinessNumberPanel = New System.Windows.Forms.Panel()
        Me.PhoneLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.CardNumberLabel = New System.Windows.Forms.Label()
        Me.OwnerNameBox = New System.Windows.Forms.TextBox()
        Me.AmountBox = New System.Windows.Forms.TextBox()
        Me.CardNumberBox = New System.Windows.Forms.TextBox()
        Me.BusinessRadio = New System.Windows.Forms.RadioButton()
        Me.PersonalCardRadio = New System.Windows.Forms.RadioButton()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.AllAutoChargeButton = New System.Windows.Forms.Button()
        Me.AutoChargeOffButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.AgreeCheckBox = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.AddNewButton = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.CardNumber1TextBox = New System.Windows.Forms.TextBox()
        Me.AddressBox = New System.Windows.Forms.TextBox()
        Me.CardPassword2TextBox = New System.Windows.Forms.TextBox()
        Me.EmailBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CardNumber2TextBox = New System.Windows.Forms.TextBox()
        Me.NoticeLabel = New System.Windows.Forms.Label()
        Me.ExpiryBox = New System.Windows.Forms.TextBox()
        Me.CvcBox = New System.Windows.Forms.TextBox()
        Me.SubmitButton = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ExpiryLabel = New System.Windows.Forms.Label()
        Me.RegisteredCardsGrid = New System.Windows.Forms.DataGridView()
        Me.InquiryMailTextBox = New System.Windows.Forms.TextBox()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OwnerNameLabel = New System.Windows.Forms.Label()
        Me.PaymentInput = New InputTel()
        Me.ChargeInput = New InputTel()
        Me.PinBox = New System.Windows.Forms.TextBox()
        Me.PinLabel = New System.Windows.Forms.Label()
        Me.BonusLabel = New System.Windows.Forms.Label()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.NoticeCheckBox = New System.Windows.Forms.CheckBox()
        Me.ReceiptLabel = New System.Windows.Forms.Label()
        Me.NameBox = New System.Windows.Forms.TextBox()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ItemTextBox = New System.Windows.Forms.TextBox()
        Me.BusinessTypeTextBox = New System.Windows.Forms.TextBox()
        Me.RepresentativeTextBox = New System.Windows.Forms.TextBox()
        Me.CompanyNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5V = New System.Windows.Forms.Label()
        Me.P_카드충전_등록하기 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.l사업자등록번 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lab_상점_el11 = New System.Windows.Forms.Label()
        Me.Lab_상점_el16 = New System.Windows.Forms.Label()
        Me.Lab_상점_el12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ChK_법인번호 = New System.Windows.Forms.CheckBox()
        Me.lab_법인줄 = New System.Windows.Forms.Label()
        Me.lab_주민번호입력필 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ContentPanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PersonalCardPanel.SuspendLayout()
        Me.BusinessNumberPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.P_카드충전_등록하기.SuspendLayout()
        CType(Me.RegisteredCardsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContentPanel
        '
        Me.ContentPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ContentPanel.BackColor = System.Drawing.Color.White
        Me.ContentPanel.Controls.Add(Me.Panel2)
        Me.ContentPanel.Controls.Add(Me.AllAutoChargeButton)
        Me.ContentPanel.Controls.Add(Me.AutoChargeOffButton)
        Me.ContentPanel.Controls.Add(Me.DeleteButton)
        Me.ContentPanel.Controls.Add(Me.TitleLabel)
        Me.ContentPanel.Controls.Add(Me.AgreeCheckBox)
        Me.ContentPanel.Controls.Add(Me.Panel1)
        Me.ContentPanel.Controls.Add(Me.RegisteredCardsGrid)
        Me.ContentPanel.Controls.Add(Me.InquiryMailTextBox)
        Me.ContentPanel.Controls.Add(Me.CancelButton)
        Me.ContentPanel.Controls.Add(Me.OwnerNameLabel)
        Me.ContentPanel.Controls.Add(Me.PaymentInput)
        Me.ContentPanel.Controls.Add(Me.ChargeInput)
        Me.ContentPanel.Controls.Add(Me.PinBox)
        Me.ContentPanel.Controls.Add(Me.PinLabel)
        Me.ContentPanel.Controls.Add(Me.BonusLabel)
        Me.ContentPanel.Controls.Add(Me.BalanceLabel)
        Me.ContentPanel.Controls.Add(Me.NoticeCheckBox)
        Me.ContentPanel.Controls.Add(Me.ReceiptLabel)
        Me.ContentPanel.Controls.Add(Me.NameBox)
        Me.ContentPanel.Controls.Add(Me.FooterLabel)
        Me.ContentPanel.Controls.Add(Me.Label11)
        Me.ContentPanel.Controls.Add(Me.ItemTextBox)
        Me.ContentPanel.Controls.Add(Me.BusinessTypeTextBox)
        Me.ContentPanel.Controls.Add(Me.RepresentativeTextBox)
        Me.ContentPanel.Controls.Add(Me.CompanyNameTextBox)
        Me.ContentPanel.Controls.Add(Me.Label1)
        Me.ContentPanel.Controls.Add(Me.Label14)
        Me.ContentPanel.Controls.Add(Me.Label13)
        Me.ContentPanel.Controls.Add(Me.Label8)
        Me.ContentPanel.Controls.Add(Me.Label5V)
        Me.ContentPanel.Controls.Add(Me.P_카드충전_등록하기)
        Me.ContentPanel.Location = New System.Drawing.Point(3, 4)
        Me.ContentPanel.Name = "Panel1"
        Me.ContentPanel.Size = New System.Drawing.Size(878, 609)
        Me.ContentPanel.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Panel2.Controls.Add(Me.PersonalCardPanel)
        Me.Panel2.Controls.Add(Me.BusinessNumberPanel)
        Me.Panel2.Controls.Add(Me.BusinessRadio)
        Me.Panel2.Controls.Add(Me.PersonalCardRadio)
        Me.Panel2.Controls.Add(Me.DateLabel)
        Me.Panel2.Location = New System.Drawing.Point(6, 156)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(860, 81)
        Me.Panel2.TabIndex = 8037
        '
        'PersonalCardPanel
        '
        Me.PersonalCardPanel.Controls.Add(Me.Label38)
        Me.PersonalCardPanel.Controls.Add(Me.ReferenceBox)
        Me.PersonalCardPanel.Location = New System.Drawing.Point(3, 46)
        Me.PersonalCardPanel.Name = "PersonalCardPanel"
        Me.PersonalCardPanel.Size = New System.Drawing.Size(233, 28)
        Me.PersonalCardPanel.TabIndex = 8036
        '
        'Label38
        '
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label38.Location = New System.Drawing.Point(4, 3)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(117, 23)
        Me.Label38.TabIndex = 98
        Me.Label38.Text = ""
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReferenceBox
        '
        Me.ReferenceBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ReferenceBox.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ReferenceBox.Location = New System.Drawing.Point(127, 4)
        Me.ReferenceBox.MaxLength = 6
        Me.ReferenceBox.Name = "tran_time"
        Me.ReferenceBox.Size = New System.Drawing.Size(68, 23)
        Me.ReferenceBox.TabIndex = 2
        Me.ReferenceBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BusinessNumberPanel
        '
        Me.BusinessNumberPanel.Controls.Add(Me.PhoneLabel)
        Me.BusinessNumberPanel.Controls.Add(Me.AmountLabel)
        Me.BusinessNumberPanel.Controls.Add(Me.CardNumberLabel)
        Me.BusinessNumberPanel.Controls.Add(Me.OwnerNameBox)
        Me.BusinessNumberPanel.Controls.Add(Me.AmountBox)
        Me.BusinessNumberPanel.Controls.Add(Me.CardNumberBox)
        Me.BusinessNumberPanel.Location = New System.Drawing.Point(373, 47)
        Me.BusinessNumberPanel.Name = "BusinessNumberPanel"
        Me.BusinessNumberPanel.Size = New System.Drawing.Size(318, 29)
        Me.BusinessNumberPanel.TabIndex = 8035
        Me.BusinessNumberPanel.Visible = False
        '
        'PhoneLabel
        '
        Me.PhoneLabel.BackColor = System.Drawing.Color.White
        Me.PhoneLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PhoneLabel.Location = New System.Drawing.Point(3, 3)
        Me.PhoneLabel.Name = "PhoneLabel"
        Me.PhoneLabel.Size = New System.Drawing.Size(118, 23)
        Me.PhoneLabel.TabIndex = 8016
        Me.PhoneLabel.Text = ""
        Me.PhoneLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AmountLabel.Location = New System.Drawing.Point(161, 8)
        Me.AmountLabel.Name = "TreeLabel4"
        Me.AmountLabel.Size = New System.Drawing.Size(15, 15)
        Me.AmountLabel.TabIndex = 8023
        Me.AmountLabel.Text = ":"
        '
        'CardNumberLabel
        '
        Me.CardNumberLabel.AutoSize = True
        Me.CardNumberLabel.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.CardNumberLabel.Location = New System.Drawing.Point(201, 8)
        Me.CardNumberLabel.Name = "TreeLabel5"
        Me.CardNumberLabel.Size = New System.Drawing.Size(15, 15)
        Me.CardNumberLabel.TabIndex = 8022
        Me.CardNumberLabel.Text = ":"
        '
        'OwnerNameBox
        '
        Me.OwnerNameBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.OwnerNameBox.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.OwnerNameBox.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.OwnerNameBox.Location = New System.Drawing.Point(127, 3)
        Me.OwnerNameBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OwnerNameBox.MaxLength = 3
        Me.OwnerNameBox.Name = "TreeTime3"
        Me.OwnerNameBox.Size = New System.Drawing.Size(33, 23)
        Me.OwnerNameBox.TabIndex = 8019
        Me.OwnerNameBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AmountBox
        '
        Me.AmountBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.AmountBox.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AmountBox.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.AmountBox.Location = New System.Drawing.Point(177, 3)
        Me.AmountBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.AmountBox.MaxLength = 2
        Me.AmountBox.Name = "TreeTime5"
        Me.AmountBox.Size = New System.Drawing.Size(24, 23)
        Me.AmountBox.TabIndex = 8020
        Me.AmountBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CardNumberBox
        '
        Me.CardNumberBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.CardNumberBox.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.CardNumberBox.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.CardNumberBox.Location = New System.Drawing.Point(217, 3)
        Me.CardNumberBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CardNumberBox.MaxLength = 5
        Me.CardNumberBox.Name = "TreeTime6"
        Me.CardNumberBox.Size = New System.Drawing.Size(44, 23)
        Me.CardNumberBox.TabIndex = 8021
        Me.CardNumberBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BusinessRadio
        '
        Me.BusinessRadio.AutoSize = True
        Me.BusinessRadio.Location = New System.Drawing.Point(373, 31)
        Me.BusinessRadio.Name = "Label29"
        Me.BusinessRadio.Size = New System.Drawing.Size(207, 16)
        Me.BusinessRadio.TabIndex = 8034
        Me.BusinessRadio.Text = "미입력시 매출정산은 보수1%입니다."
        Me.BusinessRadio.UseVisualStyleBackColor = True
        '
        'PersonalCardRadio
        '
        Me.PersonalCardRadio.AutoSize = True
        Me.PersonalCardRadio.Checked = True
        Me.PersonalCardRadio.Location = New System.Drawing.Point(11, 28)
        Me.PersonalCardRadio.Name = "chulman_sales"
        Me.PersonalCardRadio.Size = New System.Drawing.Size(183, 16)
        Me.PersonalCardRadio.TabIndex = 8034
        Me.PersonalCardRadio.TabStop = True
        Me.PersonalCardRadio.Text = "미입력시 본사에서 배정됩니다."
        Me.PersonalCardRadio.UseVisualStyleBackColor = True
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.DateLabel.ForeColor = System.Drawing.Color.Red
        Me.DateLabel.Location = New System.Drawing.Point(7, 12)
        Me.DateLabel.Name = "Label27"
        Me.DateLabel.Size = New System.Drawing.Size(529, 12)
        Me.DateLabel.TabIndex = 90
        Me.DateLabel.Text = "페이링 앱으로 고객이 가입하면 해당 고객의 매출에서 -중개사수수료+총판수수료+회사 수수료(3%-총판,대리점) 총 3%를" & _
            " 수수료로 지급합니다 "
        '
        'AllAutoChargeButton
        '
        Me.AllAutoChargeButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AllAutoChargeButton.Location = New System.Drawing.Point(17, 515)
        Me.AllAutoChargeButton.Name = "BtnMemCard"
        Me.AllAutoChargeButton.Size = New System.Drawing.Size(198, 31)
        Me.AllAutoChargeButton.TabIndex = 8033
        Me.AllAutoChargeButton.Text = "초기화"
        Me.AllAutoChargeButton.UseVisualStyleBackColor = False
        Me.AllAutoChargeButton.Visible = False
        '
        'AutoChargeOffButton
        '
        Me.AutoChargeOffButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AutoChargeOffButton.Location = New System.Drawing.Point(221, 515)
        Me.AutoChargeOffButton.Name = "BtnMemAcnt"
        Me.AutoChargeOffButton.Size = New System.Drawing.Size(181, 31)
        Me.AutoChargeOffButton.TabIndex = 8032
        Me.AutoChargeOffButton.Text = "수정(가맹점아이디,비밀번호)"
        Me.AutoChargeOffButton.UseVisualStyleBackColor = False
        Me.AutoChargeOffButton.Visible = False
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DeleteButton.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.DeleteButton.Location = New System.Drawing.Point(8, 562)
        Me.DeleteButton.Name = "Label97"
        Me.DeleteButton.Size = New System.Drawing.Size(400, 33)
        Me.DeleteButton.TabIndex = 8031
        Me.DeleteButton.Text = "신청(가맹점아이디 16자리 입력)"
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.TitleLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TitleLabel.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(739, 443)
        Me.TitleLabel.Name = "Label50"
        Me.TitleLabel.Size = New System.Drawing.Size(469, 36)
        Me.TitleLabel.TabIndex = 117
        Me.TitleLabel.Text = "※ 이므두은 숫자.특수문자 2자 이상, 영문자 4자 이상, 영문,숫자, 특수문자는 4가지 중 2가지 " & _
            "이상 조합으로 이루어 져야 합니다."
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TitleLabel.Visible = False
        '
        'AgreeCheckBox
        '
        Me.AgreeCheckBox.AutoSize = True
        Me.AgreeCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AgreeCheckBox.Checked = True
        Me.AgreeCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AgreeCheckBox.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AgreeCheckBox.ForeColor = System.Drawing.Color.White
        Me.AgreeCheckBox.Location = New System.Drawing.Point(629, 448)
        Me.AgreeCheckBox.Name = "PM_Main_YN"
        Me.AgreeCheckBox.Size = New System.Drawing.Size(98, 24)
        Me.AgreeCheckBox.TabIndex = 108
        Me.AgreeCheckBox.Text = "대표가맹점"
        Me.AgreeCheckBox.UseVisualStyleBackColor = False
        Me.AgreeCheckBox.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.AddNewButton)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.CardNumber1TextBox)
        Me.Panel1.Controls.Add(Me.AddressBox)
        Me.Panel1.Controls.Add(Me.CardPassword2TextBox)
        Me.Panel1.Controls.Add(Me.EmailBox)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.CardNumber2TextBox)
        Me.Panel1.Controls.Add(Me.NoticeLabel)
        Me.Panel1.Controls.Add(Me.ExpiryBox)
        Me.Panel1.Controls.Add(Me.CvcBox)
        Me.Panel1.Controls.Add(Me.SubmitButton)
        Me.Panel1.Controls.Add(Me.StatusLabel)
        Me.Panel1.Controls.Add(Me.ExpiryLabel)
        Me.Panel1.Location = New System.Drawing.Point(9, 271)
        Me.Panel1.Name = "Panel3"
        Me.Panel1.Size = New System.Drawing.Size(859, 134)
        Me.Panel1.TabIndex = 8030
        '
        'AddNewButton
        '
        Me.AddNewButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AddNewButton.Location = New System.Drawing.Point(6, 94)
        Me.AddNewButton.Name = "Btn_New_PM"
        Me.AddNewButton.Size = New System.Drawing.Size(170, 31)
        Me.AddNewButton.TabIndex = 8028
        Me.AddNewButton.Text = "신규 가맹점 등록"
        Me.AddNewButton.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label39.Location = New System.Drawing.Point(6, 4)
        Me.Label39.Name = "Label6"
        Me.Label39.Size = New System.Drawing.Size(117, 25)
        Me.Label39.TabIndex = 97
        Me.Label39.Text = "거래시작시간"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CardNumber1TextBox
        '
        Me.CardNumber1TextBox.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.CardNumber1TextBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.CardNumber1TextBox.Location = New System.Drawing.Point(129, 4)
        Me.CardNumber1TextBox.MaxLength = 4
        Me.CardNumber1TextBox.Name = "CardNumber1TextBox"
        Me.CardNumber1TextBox.Size = New System.Drawing.Size(59, 25)
        Me.CardNumber1TextBox.TabIndex = 5
        Me.CardNumber1TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AddressBox
        '
        Me.AddressBox.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AddressBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.AddressBox.Location = New System.Drawing.Point(321, 4)
        Me.AddressBox.MaxLength = 4
        Me.AddressBox.Name = "PB_ProSaleRate"
        Me.AddressBox.Size = New System.Drawing.Size(59, 25)
        Me.AddressBox.TabIndex = 8
        Me.AddressBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CardPassword2TextBox
        '
        Me.CardPassword2TextBox.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.CardPassword2TextBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.CardPassword2TextBox.Location = New System.Drawing.Point(129, 62)
        Me.CardPassword2TextBox.MaxLength = 2
        Me.CardPassword2TextBox.Name = "BtnMemCard_Pass"
        Me.CardPassword2TextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.CardPassword2TextBox.Size = New System.Drawing.Size(46, 25)
        Me.CardPassword2TextBox.TabIndex = 8025
        Me.CardPassword2TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EmailBox
        '
        Me.EmailBox.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.EmailBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.EmailBox.Location = New System.Drawing.Point(257, 4)
        Me.EmailBox.MaxLength = 4
        Me.EmailBox.Name = "PB_ProSalePart"
        Me.EmailBox.Size = New System.Drawing.Size(59, 25)
        Me.EmailBox.TabIndex = 7
        Me.EmailBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(6, 62)
        Me.Label3.Name = "Label33"
        Me.Label3.Size = New System.Drawing.Size(117, 25)
        Me.Label3.TabIndex = 8027
        Me.Label3.Text = "초기관리자비밀번호"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CardNumber2TextBox
        '
        Me.CardNumber2TextBox.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.CardNumber2TextBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.CardNumber2TextBox.Location = New System.Drawing.Point(193, 4)
        Me.CardNumber2TextBox.MaxLength = 4
        Me.CardNumber2TextBox.Name = "Label_PB_ProSalePart"
        Me.CardNumber2TextBox.Size = New System.Drawing.Size(59, 25)
        Me.CardNumber2TextBox.TabIndex = 6
        Me.CardNumber2TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NoticeLabel
        '
        Me.NoticeLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NoticeLabel.Location = New System.Drawing.Point(6, 33)
        Me.NoticeLabel.Name = "Label38"
        Me.NoticeLabel.Size = New System.Drawing.Size(117, 25)
        Me.NoticeLabel.TabIndex = 113
        Me.NoticeLabel.Text = "초기업체아이디"
        Me.NoticeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExpiryBox
        '
        Me.ExpiryBox.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ExpiryBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.ExpiryBox.Location = New System.Drawing.Point(195, 33)
        Me.ExpiryBox.MaxLength = 2
        Me.ExpiryBox.Name = "PB_AgenCode"
        Me.ExpiryBox.Size = New System.Drawing.Size(46, 25)
        Me.ExpiryBox.TabIndex = 10
        Me.ExpiryBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CvcBox
        '
        Me.CvcBox.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.CvcBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.CvcBox.Location = New System.Drawing.Point(129, 33)
        Me.CvcBox.MaxLength = 2
        Me.CvcBox.Name = "Label_PB_AgenCode"
        Me.CvcBox.Size = New System.Drawing.Size(46, 25)
        Me.CvcBox.TabIndex = 9
        Me.CvcBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SubmitButton
        '
        Me.SubmitButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SubmitButton.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.SubmitButton.Location = New System.Drawing.Point(199, 94)
        Me.SubmitButton.Name = "PB_MemCard"
        Me.SubmitButton.Size = New System.Drawing.Size(381, 31)
        Me.SubmitButton.TabIndex = 11
        Me.SubmitButton.Text = "등록"
        Me.SubmitButton.UseVisualStyleBackColor = False
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.ForeColor = System.Drawing.Color.Red
        Me.StatusLabel.Location = New System.Drawing.Point(255, 42)
        Me.StatusLabel.Name = "Label43"
        Me.StatusLabel.Size = New System.Drawing.Size(269, 12)
        Me.StatusLabel.TabIndex = 119
        Me.StatusLabel.Text = "로그인 ID(영문숫자통합,6자이상), PASS(4자이상)"
        '
        'ExpiryLabel
        '
        Me.ExpiryLabel.AutoSize = True
        Me.ExpiryLabel.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ExpiryLabel.Location = New System.Drawing.Point(179, 39)
        Me.ExpiryLabel.Name = "Label23"
        Me.ExpiryLabel.Size = New System.Drawing.Size(14, 15)
        Me.ExpiryLabel.TabIndex = 120
        Me.ExpiryLabel.Text = "-"
        '
        'RegisteredCardsGrid
        '
        Me.RegisteredCardsGrid.AllowUserToAddRows = False
        Me.RegisteredCardsGrid.AllowUserToDeleteRows = False
        Me.RegisteredCardsGrid.AllowUserToResizeRows = False
        Me.RegisteredCardsGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RegisteredCardsGrid.BackgroundColor = System.Drawing.Color.White
        Me.RegisteredCardsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.[AutoSize]
        Me.RegisteredCardsGrid.Location = New System.Drawing.Point(8, 412)
        Me.RegisteredCardsGrid.Name = "DataGrid1"
        Me.RegisteredCardsGrid.RowHeadersVisible = False
        Me.RegisteredCardsGrid.RowTemplate.Height = 23
        Me.RegisteredCardsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.RegisteredCardsGrid.Size = New System.Drawing.Size(860, 143)
        Me.RegisteredCardsGrid.TabIndex = 8029
        '
        'InquiryMailTextBox
        '
        Me.InquiryMailTextBox.BackColor = System.Drawing.Color.Azure
        Me.InquiryMailTextBox.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.InquiryMailTextBox.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.InquiryMailTextBox.Location = New System.Drawing.Point(135, 104)
        Me.InquiryMailTextBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.InquiryMailTextBox.Name = "REC_MAIL"
        Me.InquiryMailTextBox.Size = New System.Drawing.Size(258, 23)
        Me.InquiryMailTextBox.TabIndex = 8018
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CancelButton.Location = New System.Drawing.Point(696, 564)
        Me.CancelButton.Name = "Btn_New_Close"
        Me.CancelButton.Size = New System.Drawing.Size(171, 31)
        Me.CancelButton.TabIndex = 11
        Me.CancelButton.Text = "닫 기"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OwnerNameLabel
        '
        Me.OwnerNameLabel.BackColor = System.Drawing.Color.White
        Me.OwnerNameLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OwnerNameLabel.Location = New System.Drawing.Point(12, 104)
        Me.OwnerNameLabel.Name = "Label21"
        Me.OwnerNameLabel.Size = New System.Drawing.Size(118, 23)
        Me.OwnerNameLabel.TabIndex = 8017
        Me.OwnerNameLabel.Text = "문의메일"
        Me.OwnerNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PaymentInput
        '
        Me.PaymentInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.PaymentInput.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PaymentInput.Location = New System.Drawing.Point(521, 56)
        Me.PaymentInput.Name = "TxtTrTelephone"
        Me.PaymentInput.Size = New System.Drawing.Size(135, 23)
        Me.PaymentInput.TabIndex = 8014
        '
        'ChargeInput
        '
        Me.ChargeInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ChargeInput.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ChargeInput.Location = New System.Drawing.Point(136, 56)
        Me.ChargeInput.Name = "TxtTrHp"
        Me.ChargeInput.Size = New System.Drawing.Size(135, 23)
        Me.ChargeInput.TabIndex = 8013
        '
        'PinBox
        '
        Me.PinBox.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PinBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.PinBox.Location = New System.Drawing.Point(135, 80)
        Me.PinBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PinBox.Name = "TxtTrAdd2"
        Me.PinBox.Size = New System.Drawing.Size(645, 23)
        Me.PinBox.TabIndex = 8015
        '
        'PinLabel
        '
        Me.PinLabel.BackColor = System.Drawing.Color.White
        Me.PinLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PinLabel.Location = New System.Drawing.Point(12, 56)
        Me.PinLabel.Name = "Label19"
        Me.PinLabel.Size = New System.Drawing.Size(118, 23)
        Me.PinLabel.TabIndex = 8010
        Me.PinLabel.Text = "휴대폰번호"
        Me.PinLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BonusLabel
        '
        Me.BonusLabel.BackColor = System.Drawing.Color.White
        Me.BonusLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BonusLabel.Location = New System.Drawing.Point(12, 80)
        Me.BonusLabel.Name = "Label18"
        Me.BonusLabel.Size = New System.Drawing.Size(118, 23)
        Me.BonusLabel.TabIndex = 8011
        Me.BonusLabel.Text = "주소1"
        Me.BonusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BalanceLabel
        '
        Me.BalanceLabel.BackColor = System.Drawing.Color.White
        Me.BalanceLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BalanceLabel.Location = New System.Drawing.Point(397, 56)
        Me.BalanceLabel.Name = "Label17"
        Me.BalanceLabel.Size = New System.Drawing.Size(118, 23)
        Me.BalanceLabel.TabIndex = 8012
        Me.BalanceLabel.Text = "고정전화"
        Me.BalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NoticeCheckBox
        '
        Me.NoticeCheckBox.AutoSize = True
        Me.NoticeCheckBox.Location = New System.Drawing.Point(686, 501)
        Me.NoticeCheckBox.Name = "Label_Over_PM"
        Me.NoticeCheckBox.Size = New System.Drawing.Size(72, 16)
        Me.NoticeCheckBox.TabIndex = 107
        Me.NoticeCheckBox.Text = "비료사용"
        Me.NoticeCheckBox.UseVisualStyleBackColor = True
        Me.NoticeCheckBox.Visible = False
        '
        'ReceiptLabel
        '
        Me.ReceiptLabel.AutoSize = True
        Me.ReceiptLabel.Location = New System.Drawing.Point(764, 502)
        Me.ReceiptLabel.Name = "Label39"
        Me.ReceiptLabel.Size = New System.Drawing.Size(11, 12)
        Me.ReceiptLabel.TabIndex = 100
        Me.ReceiptLabel.Text = "%"
        Me.ReceiptLabel.Visible = False
        '
        'NameBox
        '
        Me.NameBox.Location = New System.Drawing.Point(776, 498)
        Me.NameBox.MaxLength = 7
        Me.NameBox.Name = "Label_Over_PM_Value"
        Me.NameBox.Size = New System.Drawing.Size(71, 21)
        Me.NameBox.TabIndex = 87
        Me.NameBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NameBox.Visible = False
        '
        'FooterLabel
        '
        Me.FooterLabel.AutoSize = True
        Me.FooterLabel.ForeColor = System.Drawing.Color.Red
        Me.FooterLabel.Location = New System.Drawing.Point(399, 37)
        Me.FooterLabel.Name = "Label30"
        Me.FooterLabel.Size = New System.Drawing.Size(357, 12)
        Me.FooterLabel.TabIndex = 89
        Me.FooterLabel.Text = "입력하지 않으면 매출정산은 보수1%로 설정됩니다"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(399, 13)
        Me.Label11.Name = "Label26"
        Me.Label11.Size = New System.Drawing.Size(173, 12)
        Me.Label11.TabIndex = 88
        Me.Label11.Text = "입력하지 않으면 업셋에 귀속됩니다"
        '
        'ItemTextBox
        '
        Me.ItemTextBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.ItemTextBox.Location = New System.Drawing.Point(136, 130)
        Me.ItemTextBox.Name = "PM_BizNum"
        Me.ItemTextBox.Size = New System.Drawing.Size(258, 21)
        Me.ItemTextBox.TabIndex = 4
        '
        'BusinessTypeTextBox
        '
        Me.BusinessTypeTextBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.BusinessTypeTextBox.Location = New System.Drawing.Point(522, 105)
        Me.BusinessTypeTextBox.Name = "PM_BizName"
        Me.BusinessTypeTextBox.Size = New System.Drawing.Size(258, 21)
        Me.BusinessTypeTextBox.TabIndex = 3
        '
        'RepresentativeTextBox
        '
        Me.RepresentativeTextBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.RepresentativeTextBox.Location = New System.Drawing.Point(135, 34)
        Me.RepresentativeTextBox.Name = "PM_BizCode"
        Me.RepresentativeTextBox.Size = New System.Drawing.Size(258, 21)
        Me.RepresentativeTextBox.TabIndex = 1
        '
        'CompanyNameTextBox
        '
        Me.CompanyNameTextBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.CompanyNameTextBox.Location = New System.Drawing.Point(135, 10)
        Me.CompanyNameTextBox.Name = "PM_Code"
        Me.CompanyNameTextBox.Size = New System.Drawing.Size(258, 21)
        Me.CompanyNameTextBox.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(13, 128)
        Me.Label1.Name = "Label14"
        Me.Label1.Size = New System.Drawing.Size(117, 23)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "사업자번호"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Location = New System.Drawing.Point(399, 104)
        Me.Label14.Name = "Label15"
        Me.Label14.Size = New System.Drawing.Size(117, 23)
        Me.Label14.TabIndex = 94
        Me.Label14.Text = "상호명"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Font = New System.Drawing.Font("굴림체", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label13.Location = New System.Drawing.Point(11, 244)
        Me.Label13.Name = "Label16"
        Me.Label13.Size = New System.Drawing.Size(856, 23)
        Me.Label13.TabIndex = 95
        Me.Label13.Text = "제3조(개인정보의 수집, 이용, 목적, 제 3자 제공) ㈜파인페이먼츠는 서비스를 제공하기 위하여 " & _
            "파킹,세차,렌트카빌링,클린하우스,주차장감시,공공시설물관리업을 포함한 서비스를 제공하기 위하여"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(12, 32)
        Me.Label8.Name = "Label20"
        Me.Label8.Size = New System.Drawing.Size(117, 23)
        Me.Label8.TabIndex = 92
        Me.Label8.Text = "초기가맹점명"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5V
        '
        Me.Label5V.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5V.Location = New System.Drawing.Point(12, 8)
        Me.Label5V.Name = "Label22"
        Me.Label5V.Size = New System.Drawing.Size(117, 23)
        Me.Label5V.TabIndex = 92
        Me.Label5V.Text = "등록기업명"
        Me.Label5V.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_카드충전_등록하기
        '
        Me.P_카드충전_등록하기.Controls.Add(Me.Label37)
        Me.P_카드충전_등록하기.Controls.Add(Me.Label36)
        Me.P_카드충전_등록하기.Controls.Add(Me.l사업자등록번)
        Me.P_카드충전_등록하기.Controls.Add(Me.Label4)
        Me.P_카드충전_등록하기.Controls.Add(Me.Lab_상점_el11)
        Me.P_카드충전_등록하기.Controls.Add(Me.Lab_상점_el16)
        Me.P_카드충전_등록하기.Controls.Add(Me.Lab_상점_el12)
        Me.P_카드충전_등록하기.Controls.Add(Me.Label15)
        Me.P_카드충전_등록하기.Controls.Add(Me.Label12)
        Me.P_카드충전_등록하기.Controls.Add(Me.Label7)
        Me.P_카드충전_등록하기.Controls.Add(Me.Label6)
        Me.P_카드충전_등록하기.Controls.Add(Me.ChK_법인번호)
        Me.P_카드충전_등록하기.Controls.Add(Me.lab_법인줄)
        Me.P_카드충전_등록하기.Controls.Add(Me.lab_주민번호입력필)
        Me.P_카드충전_등록하기.Controls.Add(Me.Label10)
        Me.P_카드충전_등록하기.Location = New System.Drawing.Point(6, 452)
        Me.P_카드충전_등록하기.Name = "P_카드충전_등록하기"
        Me.P_카드충전_등록하기.Size = New System.Drawing.Size(860, 56)
        Me.P_카드충전_등록하기.TabIndex = 8040
        Me.P_카드충전_등록하기.Visible = False
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(4, 4)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(100, 22)
        Me.Label37.TabIndex = 0
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(110, 4)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(100, 22)
        Me.Label36.TabIndex = 1
        '
        'l사업자등록번
        '
        Me.l사업자등록번.Location = New System.Drawing.Point(216, 4)
        Me.l사업자등록번.Name = "l사업자등록번"
        Me.l사업자등록번.Size = New System.Drawing.Size(100, 22)
        Me.l사업자등록번.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(322, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 22)
        Me.Label4.TabIndex = 3
        '
        'Lab_상점_el11
        '
        Me.Lab_상점_el11.Location = New System.Drawing.Point(428, 4)
        Me.Lab_상점_el11.Name = "Lab_상점_el11"
        Me.Lab_상점_el11.Size = New System.Drawing.Size(100, 22)
        Me.Lab_상점_el11.TabIndex = 4
        '
        'Lab_상점_el16
        '
        Me.Lab_상점_el16.Location = New System.Drawing.Point(534, 4)
        Me.Lab_상점_el16.Name = "Lab_상점_el16"
        Me.Lab_상점_el16.Size = New System.Drawing.Size(100, 22)
        Me.Lab_상점_el16.TabIndex = 5
        '
        'Lab_상점_el12
        '
        Me.Lab_상점_el12.Location = New System.Drawing.Point(640, 4)
        Me.Lab_상점_el12.Name = "Lab_상점_el12"
        Me.Lab_상점_el12.Size = New System.Drawing.Size(100, 22)
        Me.Lab_상점_el12.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(746, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 22)
        Me.Label15.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(4, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 22)
        Me.Label12.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(110, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 22)
        Me.Label7.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(216, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 22)
        Me.Label6.TabIndex = 10
        '
        'ChK_법인번호
        '
        Me.ChK_법인번호.AutoSize = True
        Me.ChK_법인번호.Location = New System.Drawing.Point(322, 30)
        Me.ChK_법인번호.Name = "ChK_법인번호"
        Me.ChK_법인번호.Size = New System.Drawing.Size(100, 22)
        Me.ChK_법인번호.TabIndex = 11
        Me.ChK_법인번호.UseVisualStyleBackColor = True
        '
        'lab_법인줄
        '
        Me.lab_법인줄.Location = New System.Drawing.Point(428, 30)
        Me.lab_법인줄.Name = "lab_법인줄"
        Me.lab_법인줄.Size = New System.Drawing.Size(100, 22)
        Me.lab_법인줄.TabIndex = 12
        '
        'lab_주민번호입력필
        '
        Me.lab_주민번호입력필.Location = New System.Drawing.Point(534, 30)
        Me.lab_주민번호입력필.Name = "lab_주민번호입력필"
        Me.lab_주민번호입력필.Size = New System.Drawing.Size(100, 22)
        Me.lab_주민번호입력필.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(640, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 22)
        Me.Label10.TabIndex = 14
        '
        'Frm_25_상점카드충전_페이링_신청작성
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 616)
        Me.Controls.Add(Me.ContentPanel)
        Me.Name = "Frm_25_상점카드충전_페이링_신청작성"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_25_상점카드충전_페이링_신청작성"
        Me.ContentPanel.ResumeLayout(False)
        Me.ContentPanel.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PersonalCardPanel.ResumeLayout(False)
        Me.PersonalCardPanel.PerformLayout()
        Me.BusinessNumberPanel.ResumeLayout(False)
        Me.BusinessNumberPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.P_카드충전_등록하기.ResumeLayout(False)
        Me.P_카드충전_등록하기.PerformLayout()
        CType(Me.RegisteredCardsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

        ' The fields below are other names for the same controls.
        Me.DBG_등록카드보기 = Me.RegisteredCardsGrid
        Me.TXT_사업자1 = Me.OwnerNameBox
        Me.TXT_사업자2 = Me.AmountBox
        Me.TXT_사업자3 = Me.CardNumberBox
        Me.txt_이메일 = Me.InquiryMailTextBox
        Me.txt_상점_휴대전화 = Me.PaymentInput
        Me.txt_상점_전화번호 = Me.ChargeInput
        Me.txt_상점_주소 = Me.PinBox
        Me.btn_카드충전_등록하기 = Me.SubmitButton
        Me.txt_카드등록_유효기간월 = Me.CvcBox
        Me.txt_카드등록_유효기간년도 = Me.ExpiryBox
        Me.txt_카드등록_카드번호1 = Me.CardNumber1TextBox
        Me.txt_카드등록_카드번호2 = Me.CardNumber2TextBox
        Me.txt_카드등록_카드번호3 = Me.EmailBox
        Me.txt_카드등록_카드번호4 = Me.AddressBox
        Me.CHK_카드등록_카드번호_등록여부 = Me.AgreeCheckBox
        Me.msk_txt_카드등록_주민번호1 = Me.ReferenceBox
        Me.msk_txt_카드등록_주민번호2 = Me.NameBox
        Me.txt_카드등록_종목 = Me.ItemTextBox
        Me.txt_카드등록_업태 = Me.BusinessTypeTextBox
        Me.txt_카드등록_대표 = Me.RepresentativeTextBox
        Me.txt_카드등록_상호 = Me.CompanyNameTextBox
        Me.Label5_V = Me.Label5V
        Me.btn_취소 = Me.CancelButton
        Me.Txt_카드암호2자리 = Me.CardPassword2TextBox
        Me.Btn_삭제 = Me.DeleteButton
        Me.Btn_자동충전_사용안함 = Me.AutoChargeOffButton
        Me.Btn_전체자동충전허용 = Me.AllAutoChargeButton
        Me.Btn_새로추가 = Me.AddNewButton
        Me.P_개인카드선택 = Me.PersonalCardPanel
        Me.P_사업자번호선택 = Me.BusinessNumberPanel
        Me.RD_사업자선택 = Me.BusinessRadio
        Me.RD_개인카드 = Me.PersonalCardRadio
        Me.cardRegisterPanel = Me.P_카드충전_등록하기
        Me.businessNoPart3Box = Me.TXT_사업자3
        Me.businessNoPart2Box = Me.TXT_사업자2
        Me.businessNoPart1Box = Me.TXT_사업자1
        Me.businessNoHintLabel = Me.Label37
        Me.businessNoCaptionLabel = Me.Label36
        Me.businessRegNoLabel = Me.l사업자등록번
        Me.shopHeaderLabel = Me.Label4
        Me.shopMobileInput = Me.txt_상점_휴대전화
        Me.shopPhoneInput = Me.txt_상점_전화번호
        Me.shopAddressBox = Me.txt_상점_주소
        Me.shopNotice11Label = Me.Lab_상점_el11
        Me.shopNotice16Label = Me.Lab_상점_el16
        Me.shopNotice12Label = Me.Lab_상점_el12
        Me.cardFormLabel15 = Me.Label15
        Me.cardFormLabel12 = Me.Label12
        Me.registerCardButton = Me.btn_카드충전_등록하기
        Me.cardFormLabel7 = Me.Label7
        Me.cardExpiryMonthBox = Me.txt_카드등록_유효기간월
        Me.cardExpiryYearBox = Me.txt_카드등록_유효기간년도
        Me.cardFormLabel6 = Me.Label6
        Me.cardNumberPart2Box = Me.txt_카드등록_카드번호2
        Me.cardNumberPart3Box = Me.txt_카드등록_카드번호3
        Me.cardNumberPart4Box = Me.txt_카드등록_카드번호4
        Me.cardRegisteredCheck = Me.CHK_카드등록_카드번호_등록여부
        Me.corporateNoCheck = Me.ChK_법인번호
        Me.residentNoCaptionLabel = Me.lab_법인줄
        Me.residentNoPart2Box = Me.msk_txt_카드등록_주민번호2
        Me.residentNoPart1Box = Me.msk_txt_카드등록_주민번호1
        Me.residentNoRequiredLabel = Me.lab_주민번호입력필
        Me.cardFormLabel10 = Me.Label10

    End Sub

    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents PersonalCardPanel As System.Windows.Forms.Panel
    Friend WithEvents ReferenceBox As System.Windows.Forms.TextBox
    Friend WithEvents BusinessNumberPanel As System.Windows.Forms.Panel
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents CardNumberLabel As System.Windows.Forms.Label
    Friend WithEvents OwnerNameBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountBox As System.Windows.Forms.TextBox
    Friend WithEvents CardNumberBox As System.Windows.Forms.TextBox
    Friend WithEvents BusinessRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PersonalCardRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents AllAutoChargeButton As System.Windows.Forms.Button
    Friend WithEvents AutoChargeOffButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents AgreeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AddNewButton As System.Windows.Forms.Button
    Friend WithEvents CardNumber1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressBox As System.Windows.Forms.TextBox
    Friend WithEvents CardPassword2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailBox As System.Windows.Forms.TextBox
    Friend WithEvents CardNumber2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents NoticeLabel As System.Windows.Forms.Label
    Friend WithEvents ExpiryBox As System.Windows.Forms.TextBox
    Friend WithEvents CvcBox As System.Windows.Forms.TextBox
    Friend WithEvents SubmitButton As System.Windows.Forms.Button
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ExpiryLabel As System.Windows.Forms.Label
    Friend WithEvents RegisteredCardsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents InquiryMailTextBox As System.Windows.Forms.TextBox
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents OwnerNameLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentInput As InputTel
    Friend WithEvents ChargeInput As InputTel
    Friend WithEvents PinBox As System.Windows.Forms.TextBox
    Friend WithEvents PinLabel As System.Windows.Forms.Label
    Friend WithEvents BonusLabel As System.Windows.Forms.Label
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents NoticeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ReceiptLabel As System.Windows.Forms.Label
    Friend WithEvents NameBox As System.Windows.Forms.TextBox
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents ItemTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BusinessTypeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RepresentativeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CompanyNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5V As System.Windows.Forms.Label

End Class
End Namespace

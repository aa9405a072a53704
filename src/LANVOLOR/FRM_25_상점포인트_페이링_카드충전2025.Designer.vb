Namespace LANVOLOR
Partial Class FRM_25_상점포인트_페이링_카드충전2025
    Inherits System.Windows.Forms.Form

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tab_카드충전설정 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.P_카드선택 = New System.Windows.Forms.Panel()
        Me.lab_등록카드선택 = New System.Windows.Forms.Label()
        Me.btn_카드선택1 = New System.Windows.Forms.Button()
        Me.btn_카드선택2 = New System.Windows.Forms.Button()
        Me.btn_카드선택3 = New System.Windows.Forms.Button()
        Me.btn_카드선택4 = New System.Windows.Forms.Button()
        Me.P_카드번호넣기 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TXT_카드번호1 = New System.Windows.Forms.TextBox()
        Me.TXT_카드번호2 = New System.Windows.Forms.TextBox()
        Me.TXT_카드번호3 = New System.Windows.Forms.TextBox()
        Me.TXT_카드번호4 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TXT_유효기간월 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TXT_유효기간년 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LAB_등록카드번호 = New System.Windows.Forms.Label()
        Me.Label카드번호 = New System.Windows.Forms.Label()
        Me.Label결제카드번호 = New System.Windows.Forms.Label()
        Me.PicCircle2 = New System.Windows.Forms.PictureBox()
        Me.Label보호카드번호 = New System.Windows.Forms.Label()
        Me.Label카드번호_아이폰위 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_카드충전_금액 = New NumberInputControl.NumberInput()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CMB_할부개월 = New System.Windows.Forms.ComboBox()
        Me.CHK_신한충전전용 = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CHK_자동충전설 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUM_자동추가금액 = New NumberInputControl.NumberInput()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.num_대리점포인트유지잔액 = New NumberInputControl.NumberInput()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Btn_카드_자동충전_설정 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Btn_카드직접입 = New System.Windows.Forms.Button()
        Me.Btn_카드추가등록2 = New System.Windows.Forms.Button()
        Me.P_CMSID보기 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TXT_CMSID = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Cmb_아이디사용_할부개월 = New System.Windows.Forms.ComboBox()
        Me.DBG_등록카드보기 = New System.Windows.Forms.DataGridView()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lab결제여부 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btn_충전하기2 = New System.Windows.Forms.Button()
        Me.Btn_카드추가등록3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btn_선택 = New System.Windows.Forms.Button()
        Me.btn_선택_안함 = New System.Windows.Forms.Button()
        Me.P_안내 = New System.Windows.Forms.Panel()
        Me.lab_안내 = New System.Windows.Forms.Label()
        Me.Btn_확인 = New System.Windows.Forms.Button()
        Me.Btn_취소 = New System.Windows.Forms.Button()
        Me.btn_종료하기2 = New System.Windows.Forms.Button()
        Me.btn카드5 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.말도움 = New System.Windows.Forms.ToolTip(Me.components)
        Me.IconLIST = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1.SuspendLayout()
        Me.tab_카드충전설정.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.P_카드선택.SuspendLayout()
        Me.P_카드번호넣기.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.P_CMSID보기.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.P_안내.SuspendLayout()
        CType(Me.PicCircle2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBG_등록카드보기, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(584, 62)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(360, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "상점포인트 카드충전"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(12, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "사용가능 포인트 : 0"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(380, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(196, 24)
        Me.Label9.TabIndex = 3
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tab_카드충전설정
        '
        Me.tab_카드충전설정.Controls.Add(Me.TabPage1)
        Me.tab_카드충전설정.Controls.Add(Me.TabPage2)
        Me.tab_카드충전설정.ImageList = Me.IconLIST
        Me.tab_카드충전설정.Location = New System.Drawing.Point(6, 68)
        Me.tab_카드충전설정.Name = "tab_카드충전설정"
        Me.tab_카드충전설정.Size = New System.Drawing.Size(572, 452)
        Me.tab_카드충전설정.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.P_카드선택)
        Me.TabPage1.Controls.Add(Me.P_카드번호넣기)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(564, 426)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "카드번호 충전"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.P_CMSID보기)
        Me.TabPage2.Controls.Add(Me.DBG_등록카드보기)
        Me.TabPage2.Controls.Add(Me.Panel7)
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(564, 426)
        Me.TabPage2.TabIndex = 6
        Me.TabPage2.Text = "카드ID 충전"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'P_카드선택
        '
        Me.P_카드선택.Controls.Add(Me.lab_등록카드선택)
        Me.P_카드선택.Controls.Add(Me.btn_카드선택1)
        Me.P_카드선택.Controls.Add(Me.btn_카드선택2)
        Me.P_카드선택.Controls.Add(Me.btn_카드선택3)
        Me.P_카드선택.Controls.Add(Me.btn_카드선택4)
        Me.P_카드선택.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_카드선택.Location = New System.Drawing.Point(6, 6)
        Me.P_카드선택.Name = "P_카드선택"
        Me.P_카드선택.Size = New System.Drawing.Size(552, 60)
        Me.P_카드선택.TabIndex = 7
        Me.P_카드선택.Visible = False
        '
        'lab_등록카드선택
        '
        Me.lab_등록카드선택.Location = New System.Drawing.Point(6, 16)
        Me.lab_등록카드선택.Name = "lab_등록카드선택"
        Me.lab_등록카드선택.Size = New System.Drawing.Size(90, 24)
        Me.lab_등록카드선택.TabIndex = 8
        Me.lab_등록카드선택.Text = "등록카드 선택"
        Me.lab_등록카드선택.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_카드선택1
        '
        Me.btn_카드선택1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_카드선택1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_카드선택1.Location = New System.Drawing.Point(100, 8)
        Me.btn_카드선택1.Name = "btn_카드선택1"
        Me.btn_카드선택1.Size = New System.Drawing.Size(108, 40)
        Me.btn_카드선택1.TabIndex = 9
        Me.btn_카드선택1.Text = "카드 1"
        Me.btn_카드선택1.UseVisualStyleBackColor = True
        Me.btn_카드선택1.Visible = False
        '
        'btn_카드선택2
        '
        Me.btn_카드선택2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_카드선택2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_카드선택2.Location = New System.Drawing.Point(212, 8)
        Me.btn_카드선택2.Name = "btn_카드선택2"
        Me.btn_카드선택2.Size = New System.Drawing.Size(108, 40)
        Me.btn_카드선택2.TabIndex = 10
        Me.btn_카드선택2.Text = "카드 2"
        Me.btn_카드선택2.UseVisualStyleBackColor = True
        Me.btn_카드선택2.Visible = False
        '
        'btn_카드선택3
        '
        Me.btn_카드선택3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_카드선택3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_카드선택3.Location = New System.Drawing.Point(324, 8)
        Me.btn_카드선택3.Name = "btn_카드선택3"
        Me.btn_카드선택3.Size = New System.Drawing.Size(108, 40)
        Me.btn_카드선택3.TabIndex = 11
        Me.btn_카드선택3.Text = "카드 3"
        Me.btn_카드선택3.UseVisualStyleBackColor = True
        Me.btn_카드선택3.Visible = False
        '
        'btn_카드선택4
        '
        Me.btn_카드선택4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_카드선택4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_카드선택4.Location = New System.Drawing.Point(436, 8)
        Me.btn_카드선택4.Name = "btn_카드선택4"
        Me.btn_카드선택4.Size = New System.Drawing.Size(108, 40)
        Me.btn_카드선택4.TabIndex = 12
        Me.btn_카드선택4.Text = "카드 4"
        Me.btn_카드선택4.UseVisualStyleBackColor = True
        Me.btn_카드선택4.Visible = False
        '
        'P_카드번호넣기
        '
        Me.P_카드번호넣기.Controls.Add(Me.Label3)
        Me.P_카드번호넣기.Controls.Add(Me.TXT_카드번호1)
        Me.P_카드번호넣기.Controls.Add(Me.TXT_카드번호2)
        Me.P_카드번호넣기.Controls.Add(Me.TXT_카드번호3)
        Me.P_카드번호넣기.Controls.Add(Me.TXT_카드번호4)
        Me.P_카드번호넣기.Controls.Add(Me.Label4)
        Me.P_카드번호넣기.Controls.Add(Me.TXT_유효기간월)
        Me.P_카드번호넣기.Controls.Add(Me.Label7)
        Me.P_카드번호넣기.Controls.Add(Me.TXT_유효기간년)
        Me.P_카드번호넣기.Controls.Add(Me.Label8)
        Me.P_카드번호넣기.Controls.Add(Me.LAB_등록카드번호)
        Me.P_카드번호넣기.Controls.Add(Me.Label카드번호)
        Me.P_카드번호넣기.Controls.Add(Me.Label결제카드번호)
        Me.P_카드번호넣기.Controls.Add(Me.PicCircle2)
        Me.P_카드번호넣기.Controls.Add(Me.Label보호카드번호)
        Me.P_카드번호넣기.Controls.Add(Me.Label카드번호_아이폰위)
        Me.P_카드번호넣기.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.P_카드번호넣기.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_카드번호넣기.Location = New System.Drawing.Point(6, 70)
        Me.P_카드번호넣기.Name = "P_카드번호넣기"
        Me.P_카드번호넣기.Size = New System.Drawing.Size(552, 126)
        Me.P_카드번호넣기.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 23)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "카드번호"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_카드번호1
        '
        Me.TXT_카드번호1.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TXT_카드번호1.Location = New System.Drawing.Point(92, 10)
        Me.TXT_카드번호1.MaxLength = 4
        Me.TXT_카드번호1.Name = "TXT_카드번호1"
        Me.TXT_카드번호1.Size = New System.Drawing.Size(60, 23)
        Me.TXT_카드번호1.TabIndex = 15
        Me.TXT_카드번호1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_카드번호2
        '
        Me.TXT_카드번호2.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TXT_카드번호2.Location = New System.Drawing.Point(160, 10)
        Me.TXT_카드번호2.MaxLength = 4
        Me.TXT_카드번호2.Name = "TXT_카드번호2"
        Me.TXT_카드번호2.Size = New System.Drawing.Size(60, 23)
        Me.TXT_카드번호2.TabIndex = 16
        Me.TXT_카드번호2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_카드번호3
        '
        Me.TXT_카드번호3.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TXT_카드번호3.Location = New System.Drawing.Point(228, 10)
        Me.TXT_카드번호3.MaxLength = 4
        Me.TXT_카드번호3.Name = "TXT_카드번호3"
        Me.TXT_카드번호3.Size = New System.Drawing.Size(60, 23)
        Me.TXT_카드번호3.TabIndex = 17
        Me.TXT_카드번호3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_카드번호4
        '
        Me.TXT_카드번호4.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TXT_카드번호4.Location = New System.Drawing.Point(296, 10)
        Me.TXT_카드번호4.MaxLength = 4
        Me.TXT_카드번호4.Name = "TXT_카드번호4"
        Me.TXT_카드번호4.Size = New System.Drawing.Size(60, 23)
        Me.TXT_카드번호4.TabIndex = 18
        Me.TXT_카드번호4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 23)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "유효기간"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_유효기간월
        '
        Me.TXT_유효기간월.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TXT_유효기간월.Location = New System.Drawing.Point(92, 40)
        Me.TXT_유효기간월.MaxLength = 2
        Me.TXT_유효기간월.Name = "TXT_유효기간월"
        Me.TXT_유효기간월.Size = New System.Drawing.Size(36, 23)
        Me.TXT_유효기간월.TabIndex = 20
        Me.TXT_유효기간월.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(130, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 23)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "월"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_유효기간년
        '
        Me.TXT_유효기간년.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TXT_유효기간년.Location = New System.Drawing.Point(156, 40)
        Me.TXT_유효기간년.MaxLength = 2
        Me.TXT_유효기간년.Name = "TXT_유효기간년"
        Me.TXT_유효기간년.Size = New System.Drawing.Size(36, 23)
        Me.TXT_유효기간년.TabIndex = 22
        Me.TXT_유효기간년.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(194, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 23)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "년"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LAB_등록카드번호
        '
        Me.LAB_등록카드번호.Location = New System.Drawing.Point(6, 72)
        Me.LAB_등록카드번호.Name = "LAB_등록카드번호"
        Me.LAB_등록카드번호.Size = New System.Drawing.Size(80, 23)
        Me.LAB_등록카드번호.TabIndex = 24
        Me.LAB_등록카드번호.Text = "등록카드"
        Me.LAB_등록카드번호.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label카드번호
        '
        Me.Label카드번호.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label카드번호.Location = New System.Drawing.Point(92, 72)
        Me.Label카드번호.Name = "Label카드번호"
        Me.Label카드번호.Size = New System.Drawing.Size(130, 23)
        Me.Label카드번호.TabIndex = 25
        Me.Label카드번호.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label결제카드번호
        '
        Me.Label결제카드번호.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label결제카드번호.Location = New System.Drawing.Point(228, 72)
        Me.Label결제카드번호.Name = "Label결제카드번호"
        Me.Label결제카드번호.Size = New System.Drawing.Size(180, 23)
        Me.Label결제카드번호.TabIndex = 26
        Me.Label결제카드번호.Text = "●●●●-●●●●-●●●●-●●●●"
        Me.Label결제카드번호.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicCircle2
        '
        Me.PicCircle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PicCircle2.Location = New System.Drawing.Point(414, 8)
        Me.PicCircle2.Name = "PicCircle2"
        Me.PicCircle2.Size = New System.Drawing.Size(130, 80)
        Me.PicCircle2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCircle2.TabIndex = 27
        Me.PicCircle2.TabStop = False
        Me.PicCircle2.Visible = False
        '
        'Label보호카드번호
        '
        Me.Label보호카드번호.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label보호카드번호.Location = New System.Drawing.Point(414, 92)
        Me.Label보호카드번호.Name = "Label보호카드번호"
        Me.Label보호카드번호.Size = New System.Drawing.Size(130, 23)
        Me.Label보호카드번호.TabIndex = 28
        Me.Label보호카드번호.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label카드번호_아이폰위
        '
        Me.Label카드번호_아이폰위.Location = New System.Drawing.Point(414, 36)
        Me.Label카드번호_아이폰위.Name = "Label카드번호_아이폰위"
        Me.Label카드번호_아이폰위.Size = New System.Drawing.Size(130, 23)
        Me.Label카드번호_아이폰위.TabIndex = 29
        Me.Label카드번호_아이폰위.Text = "카드번호 입력"
        Me.Label카드번호_아이폰위.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txt_카드충전_금액)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.CMB_할부개월)
        Me.Panel2.Controls.Add(Me.CHK_신한충전전용)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(6, 200)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(552, 70)
        Me.Panel2.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 23)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "충전금액"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_카드충전_금액
        '
        Me.txt_카드충전_금액.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_카드충전_금액.Location = New System.Drawing.Point(92, 8)
        Me.txt_카드충전_금액.Name = "txt_카드충전_금액"
        Me.txt_카드충전_금액.Size = New System.Drawing.Size(140, 23)
        Me.txt_카드충전_금액.TabIndex = 32
        Me.txt_카드충전_금액.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_카드충전_금액.Use1000Comma = True
        Me.txt_카드충전_금액.UseEnterKey = True
        Me.txt_카드충전_금액.UseFloatInput = False
        Me.txt_카드충전_금액.UseMinusInput = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 23)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "할부개월"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CMB_할부개월
        '
        Me.CMB_할부개월.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_할부개월.FormattingEnabled = True
        Me.CMB_할부개월.Items.AddRange(New Object() {"일시불", "2개월", "3개월", "4개월", "5개월", "6개월", "7개월", "8개월", "9개월", "10개월", "11개월", "12개월"})
        Me.CMB_할부개월.Location = New System.Drawing.Point(92, 38)
        Me.CMB_할부개월.Name = "CMB_할부개월"
        Me.CMB_할부개월.Size = New System.Drawing.Size(140, 20)
        Me.CMB_할부개월.TabIndex = 34
        '
        'CHK_신한충전전용
        '
        Me.CHK_신한충전전용.Location = New System.Drawing.Point(250, 8)
        Me.CHK_신한충전전용.Name = "CHK_신한충전전용"
        Me.CHK_신한충전전용.Size = New System.Drawing.Size(180, 23)
        Me.CHK_신한충전전용.TabIndex = 35
        Me.CHK_신한충전전용.Text = "신한카드 충전전용"
        Me.CHK_신한충전전용.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.CHK_자동충전설)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.NUM_자동추가금액)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.num_대리점포인트유지잔액)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Btn_카드_자동충전_설정)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(6, 274)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(552, 98)
        Me.Panel3.TabIndex = 36
        '
        'CHK_자동충전설
        '
        Me.CHK_자동충전설.Location = New System.Drawing.Point(6, 6)
        Me.CHK_자동충전설.Name = "CHK_자동충전설"
        Me.CHK_자동충전설.Size = New System.Drawing.Size(160, 23)
        Me.CHK_자동충전설.TabIndex = 37
        Me.CHK_자동충전설.Text = "포인트 자동충전"
        Me.CHK_자동충전설.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 23)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "자동충전금액"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUM_자동추가금액
        '
        Me.NUM_자동추가금액.Location = New System.Drawing.Point(100, 36)
        Me.NUM_자동추가금액.Name = "NUM_자동추가금액"
        Me.NUM_자동추가금액.Size = New System.Drawing.Size(120, 23)
        Me.NUM_자동추가금액.TabIndex = 39
        Me.NUM_자동추가금액.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NUM_자동추가금액.Use1000Comma = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(230, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 23)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "포인트비율"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'num_대리점포인트유지잔액
        '
        Me.num_대리점포인트유지잔액.Location = New System.Drawing.Point(344, 36)
        Me.num_대리점포인트유지잔액.Name = "num_대리점포인트유지잔액"
        Me.num_대리점포인트유지잔액.Size = New System.Drawing.Size(80, 23)
        Me.num_대리점포인트유지잔액.TabIndex = 41
        Me.num_대리점포인트유지잔액.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num_대리점포인트유지잔액.Use1000Comma = True
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 66)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(400, 23)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "잔액이 비율 이하가 되면 자동충전금액만큼 충전합니다."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_카드_자동충전_설정
        '
        Me.Btn_카드_자동충전_설정.Location = New System.Drawing.Point(432, 34)
        Me.Btn_카드_자동충전_설정.Name = "Btn_카드_자동충전_설정"
        Me.Btn_카드_자동충전_설정.Size = New System.Drawing.Size(112, 52)
        Me.Btn_카드_자동충전_설정.TabIndex = 43
        Me.Btn_카드_자동충전_설정.Text = "자동충전 설정저장"
        Me.Btn_카드_자동충전_설정.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Button1)
        Me.Panel4.Controls.Add(Me.Btn_카드직접입)
        Me.Panel4.Controls.Add(Me.Btn_카드추가등록2)
        Me.Panel4.Location = New System.Drawing.Point(6, 376)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(552, 44)
        Me.Panel4.TabIndex = 44
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Button1.Location = New System.Drawing.Point(0, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 36)
        Me.Button1.TabIndex = 45
        Me.Button1.Text = "카드 충전하기"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Btn_카드직접입
        '
        Me.Btn_카드직접입.Location = New System.Drawing.Point(146, 4)
        Me.Btn_카드직접입.Name = "Btn_카드직접입"
        Me.Btn_카드직접입.Size = New System.Drawing.Size(140, 36)
        Me.Btn_카드직접입.TabIndex = 46
        Me.Btn_카드직접입.Text = "카드번호 직접입력"
        Me.Btn_카드직접입.UseVisualStyleBackColor = True
        '
        'Btn_카드추가등록2
        '
        Me.Btn_카드추가등록2.Location = New System.Drawing.Point(292, 4)
        Me.Btn_카드추가등록2.Name = "Btn_카드추가등록2"
        Me.Btn_카드추가등록2.Size = New System.Drawing.Size(140, 36)
        Me.Btn_카드추가등록2.TabIndex = 47
        Me.Btn_카드추가등록2.Text = "카드 추가등록"
        Me.Btn_카드추가등록2.UseVisualStyleBackColor = True
        '
        'P_CMSID보기
        '
        Me.P_CMSID보기.Controls.Add(Me.Label10)
        Me.P_CMSID보기.Controls.Add(Me.TXT_CMSID)
        Me.P_CMSID보기.Controls.Add(Me.Label13)
        Me.P_CMSID보기.Controls.Add(Me.Cmb_아이디사용_할부개월)
        Me.P_CMSID보기.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.P_CMSID보기.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_CMSID보기.Location = New System.Drawing.Point(6, 6)
        Me.P_CMSID보기.Name = "P_CMSID보기"
        Me.P_CMSID보기.Size = New System.Drawing.Size(552, 66)
        Me.P_CMSID보기.TabIndex = 48
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 23)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "카드ID"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_CMSID
        '
        Me.TXT_CMSID.Font = New System.Drawing.Font("굴림체", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TXT_CMSID.Location = New System.Drawing.Point(92, 8)
        Me.TXT_CMSID.Name = "TXT_CMSID"
        Me.TXT_CMSID.Size = New System.Drawing.Size(250, 23)
        Me.TXT_CMSID.TabIndex = 50
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 36)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 23)
        Me.Label13.TabIndex = 51
        Me.Label13.Text = "할부개월"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cmb_아이디사용_할부개월
        '
        Me.Cmb_아이디사용_할부개월.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_아이디사용_할부개월.FormattingEnabled = True
        Me.Cmb_아이디사용_할부개월.Items.AddRange(New Object() {"일시불", "2개월", "3개월", "4개월", "5개월", "6개월", "7개월", "8개월", "9개월", "10개월", "11개월", "12개월"})
        Me.Cmb_아이디사용_할부개월.Location = New System.Drawing.Point(92, 36)
        Me.Cmb_아이디사용_할부개월.Name = "Cmb_아이디사용_할부개월"
        Me.Cmb_아이디사용_할부개월.Size = New System.Drawing.Size(140, 20)
        Me.Cmb_아이디사용_할부개월.TabIndex = 52
        '
        'DBG_등록카드보기
        '
        Me.DBG_등록카드보기.AllowUserToAddRows = False
        Me.DBG_등록카드보기.AllowUserToDeleteRows = False
        Me.DBG_등록카드보기.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DBG_등록카드보기.Location = New System.Drawing.Point(6, 76)
        Me.DBG_등록카드보기.Name = "DBG_등록카드보기"
        Me.DBG_등록카드보기.ReadOnly = True
        Me.DBG_등록카드보기.RowHeadersVisible = False
        Me.DBG_등록카드보기.RowTemplate.Height = 23
        Me.DBG_등록카드보기.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DBG_등록카드보기.Size = New System.Drawing.Size(552, 200)
        Me.DBG_등록카드보기.TabIndex = 53
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label17)
        Me.Panel7.Controls.Add(Me.Label15)
        Me.Panel7.Controls.Add(Me.Label18)
        Me.Panel7.Controls.Add(Me.lab결제여부)
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(6, 280)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(552, 92)
        Me.Panel7.TabIndex = 54
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(538, 23)
        Me.Label17.TabIndex = 55
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 34)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(538, 23)
        Me.Label15.TabIndex = 56
        Me.Label15.Text = "카드ID는 등록된 카드의 회원카드번호입니다."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(6, 62)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(380, 23)
        Me.Label18.TabIndex = 57
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lab결제여부
        '
        Me.lab결제여부.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lab결제여부.ForeColor = System.Drawing.Color.Red
        Me.lab결제여부.Location = New System.Drawing.Point(392, 62)
        Me.lab결제여부.Name = "lab결제여부"
        Me.lab결제여부.Size = New System.Drawing.Size(152, 23)
        Me.lab결제여부.TabIndex = 58
        Me.lab결제여부.Text = "결제확인"
        Me.lab결제여부.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lab결제여부.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btn_충전하기2)
        Me.Panel5.Controls.Add(Me.Btn_카드추가등록3)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.btn_선택)
        Me.Panel5.Controls.Add(Me.btn_선택_안함)
        Me.Panel5.Location = New System.Drawing.Point(6, 376)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(552, 44)
        Me.Panel5.TabIndex = 59
        '
        'btn_충전하기2
        '
        Me.btn_충전하기2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_충전하기2.Location = New System.Drawing.Point(0, 4)
        Me.btn_충전하기2.Name = "btn_충전하기2"
        Me.btn_충전하기2.Size = New System.Drawing.Size(120, 36)
        Me.btn_충전하기2.TabIndex = 60
        Me.btn_충전하기2.Text = "카드ID 충전하기"
        Me.btn_충전하기2.UseVisualStyleBackColor = True
        '
        'Btn_카드추가등록3
        '
        Me.Btn_카드추가등록3.Location = New System.Drawing.Point(124, 4)
        Me.Btn_카드추가등록3.Name = "Btn_카드추가등록3"
        Me.Btn_카드추가등록3.Size = New System.Drawing.Size(110, 36)
        Me.Btn_카드추가등록3.TabIndex = 61
        Me.Btn_카드추가등록3.Text = "카드 추가등록"
        Me.Btn_카드추가등록3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(238, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 36)
        Me.Button2.TabIndex = 62
        Me.Button2.Text = "입력 초기화"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btn_선택
        '
        Me.btn_선택.Location = New System.Drawing.Point(342, 4)
        Me.btn_선택.Name = "btn_선택"
        Me.btn_선택.Size = New System.Drawing.Size(100, 36)
        Me.btn_선택.TabIndex = 63
        Me.btn_선택.Text = "선택"
        Me.btn_선택.UseVisualStyleBackColor = True
        '
        'btn_선택_안함
        '
        Me.btn_선택_안함.Location = New System.Drawing.Point(446, 4)
        Me.btn_선택_안함.Name = "btn_선택_안함"
        Me.btn_선택_안함.Size = New System.Drawing.Size(100, 36)
        Me.btn_선택_안함.TabIndex = 64
        Me.btn_선택_안함.Text = "선택 안함"
        Me.btn_선택_안함.UseVisualStyleBackColor = True
        '
        'P_안내
        '
        Me.P_안내.Controls.Add(Me.lab_안내)
        Me.P_안내.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.P_안내.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_안내.Location = New System.Drawing.Point(6, 524)
        Me.P_안내.Name = "P_안내"
        Me.P_안내.Size = New System.Drawing.Size(572, 44)
        Me.P_안내.TabIndex = 65
        '
        'lab_안내
        '
        Me.lab_안내.Location = New System.Drawing.Point(4, 4)
        Me.lab_안내.Name = "lab_안내"
        Me.lab_안내.Size = New System.Drawing.Size(562, 34)
        Me.lab_안내.TabIndex = 66
        Me.lab_안내.Text = "충전금액은 1,000원 이상 999,999원 이하로 입력하세요. 카드정보는 결제 후 암호화되어 저장됩니다."
        Me.lab_안내.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_확인
        '
        Me.Btn_확인.Location = New System.Drawing.Point(222, 574)
        Me.Btn_확인.Name = "Btn_확인"
        Me.Btn_확인.Size = New System.Drawing.Size(116, 34)
        Me.Btn_확인.TabIndex = 67
        Me.Btn_확인.Text = "확인"
        Me.Btn_확인.UseVisualStyleBackColor = True
        '
        'Btn_취소
        '
        Me.Btn_취소.Location = New System.Drawing.Point(342, 574)
        Me.Btn_취소.Name = "Btn_취소"
        Me.Btn_취소.Size = New System.Drawing.Size(116, 34)
        Me.Btn_취소.TabIndex = 68
        Me.Btn_취소.Text = "취소"
        Me.Btn_취소.UseVisualStyleBackColor = True
        '
        'btn_종료하기2
        '
        Me.btn_종료하기2.Location = New System.Drawing.Point(462, 574)
        Me.btn_종료하기2.Name = "btn_종료하기2"
        Me.btn_종료하기2.Size = New System.Drawing.Size(116, 34)
        Me.btn_종료하기2.TabIndex = 69
        Me.btn_종료하기2.Text = "종료하기"
        Me.btn_종료하기2.UseVisualStyleBackColor = True
        '
        'btn카드5
        '
        Me.btn카드5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn카드5.Location = New System.Drawing.Point(6, 574)
        Me.btn카드5.Name = "btn카드5"
        Me.btn카드5.Size = New System.Drawing.Size(60, 34)
        Me.btn카드5.TabIndex = 70
        Me.btn카드5.UseVisualStyleBackColor = True
        Me.btn카드5.Visible = False
        '
        'Button7
        '
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.Location = New System.Drawing.Point(70, 574)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(60, 34)
        Me.Button7.TabIndex = 71
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        '말도움
        '
        Me.말도움.SetToolTip(Me.btn_카드선택1, "등록된 첫번째 카드")
        Me.말도움.SetToolTip(Me.Btn_카드_자동충전_설정, "자동충전 사용여부와 금액을 저장합니다")
        '
        'IconLIST
        '
        Me.IconLIST.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.IconLIST.ImageSize = New System.Drawing.Size(16, 16)
        Me.IconLIST.TransparentColor = System.Drawing.Color.Transparent
        '
        'FRM_25_상점포인트_페이링_카드충전2025
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 614)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.btn카드5)
        Me.Controls.Add(Me.btn_종료하기2)
        Me.Controls.Add(Me.Btn_취소)
        Me.Controls.Add(Me.Btn_확인)
        Me.Controls.Add(Me.P_안내)
        Me.Controls.Add(Me.tab_카드충전설정)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_25_상점포인트_페이링_카드충전2025"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "상점포인트 페이링 카드충전"
        CType(Me.PicCircle2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DBG_등록카드보기, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P_안내.ResumeLayout(False)
        Me.P_안내.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.P_CMSID보기.ResumeLayout(False)
        Me.P_CMSID보기.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.P_카드번호넣기.ResumeLayout(False)
        Me.P_카드번호넣기.PerformLayout()
        Me.P_카드선택.ResumeLayout(False)
        Me.P_카드선택.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.tab_카드충전설정.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

        ' The English-named fields are the same controls.
        Me._panelMain = Me.Panel1
        Me._labelPoint = Me.Label1
        Me._labelSubtitle = Me.Label2
        Me._labelCardNumberHeader = Me.Label3
        Me._textCardNumber1 = Me.TXT_카드번호1
        Me._textCardNumber2 = Me.TXT_카드번호2
        Me._textCardNumber3 = Me.TXT_카드번호3
        Me._textCardNumber4 = Me.TXT_카드번호4
        Me._textExpiryMonth = Me.TXT_유효기간월
        Me._textExpiryYear = Me.TXT_유효기간년
        Me._labelExpiryDate = Me.Label4
        Me._labelChargeAmount = Me.Label5
        Me._labelInstallment = Me.Label6
        Me._numChargeAmount = Me.txt_카드충전_금액
        Me._checkShinhanOnly = Me.CHK_신한충전전용
        Me._labelSeven = Me.Label7
        Me._labelEight = Me.Label8
        Me._comboInstallmentMonths = Me.CMB_할부개월
        Me._buttonCardAutoChargeSettings = Me.Btn_카드_자동충전_설정
        Me._labelGuide = Me.lab_안내
        Me._toolTipHelp = Me.말도움
        Me._panelGuide = Me.P_안내
        Me._labelUser = Me.Label9
        Me._numAgencyPointBalance = Me.num_대리점포인트유지잔액
        Me._panelThree = Me.Panel3
        Me._numAutoAddAmount = Me.NUM_자동추가금액
        Me._panelTwo = Me.Panel2
        Me._labelFourteen = Me.Label14
        Me._labelTwelve = Me.Label12
        Me._labelEleven = Me.Label11
        Me._panelFour = Me.Panel4
        Me.panelFive = Me.Panel5
        Me.tabChargeSettings = Me.tab_카드충전설정
        Me.tabPageOne = Me.TabPage1
        Me.tabPageTwo = Me.TabPage2
        Me.imageListIcons = Me.IconLIST
        Me.panelCardSelect = Me.P_카드선택
        Me.labelRegisteredCardSelect = Me.lab_등록카드선택
        Me.buttonSelectCard1 = Me.btn_카드선택1
        Me.buttonSelectCard4 = Me.btn_카드선택4
        Me.buttonSelectCard3 = Me.btn_카드선택3
        Me.buttonSelectCard2 = Me.btn_카드선택2
        Me.panelSeven = Me.Panel7
        Me.labelSeventeen = Me.Label17
        Me.labelFifteen = Me.Label15
        Me.panelEnterCardNumber = Me.P_카드번호넣기
        Me.panelShowCmsId = Me.P_CMSID보기
        Me.labelTen = Me.Label10
        Me.textCmsId = Me.TXT_CMSID
        Me.labelRegisteredCardNumber = Me.LAB_등록카드번호
        Me.gridRegisteredCards = Me.DBG_등록카드보기
        Me.labelEighteen = Me.Label18
        Me.checkAutoChargeEnabled = Me.CHK_자동충전설
        Me.buttonAddCardTwo = Me.Btn_카드추가등록2
        Me.buttonExitTwo = Me.btn_종료하기2
        Me.buttonEnterCardDirect = Me.Btn_카드직접입
        Me.buttonTwo = Me.Button2
        Me.buttonChargeTwo = Me.btn_충전하기2
        Me.buttonAddCardThree = Me.Btn_카드추가등록3
        Me.buttonCancel = Me.Btn_취소
        Me.buttonConfirm = Me.Btn_확인
        Me.buttonSelect = Me.btn_선택
        Me.buttonSelectNone = Me.btn_선택_안함

    End Sub
    Friend WithEvents Label카드번호 As System.Windows.Forms.Label
    Friend WithEvents Label결제카드번호 As System.Windows.Forms.Label
    Friend WithEvents PicCircle2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label카드번호_아이폰위 As System.Windows.Forms.Label
    Friend WithEvents Label보호카드번호 As System.Windows.Forms.Label
    Friend WithEvents btn카드5 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents lab결제여부 As System.Windows.Forms.Label
End Class
End Namespace

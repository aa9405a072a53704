Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_환경설정
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_환경설정))
        Me.FirstOptionButton = New System.Windows.Forms.Button
        Me.SecondOptionButton = New System.Windows.Forms.Button
        Me.UserNameBox = New System.Windows.Forms.TextBox
        Me.DatabaseNameBox = New System.Windows.Forms.TextBox
        Me.cmbIP주소 = New System.Windows.Forms.ComboBox
        Me.PasswordBox = New System.Windows.Forms.TextBox
        Me.UserPathLabel = New System.Windows.Forms.Label
        Me.ServerTypeBox = New System.Windows.Forms.ComboBox
        Me.CallStarCheckBox = New System.Windows.Forms.CheckBox
        Me.SoundGroupBox = New System.Windows.Forms.GroupBox
        Me.CloseButton = New System.Windows.Forms.Button
        Me.SilentCheckBox = New System.Windows.Forms.CheckBox
        Me.BankGroupBox = New System.Windows.Forms.GroupBox
        Me.BankLabelOne = New System.Windows.Forms.Label
        Me.AccountNumberBox = New System.Windows.Forms.TextBox
        Me.DepositorBox = New System.Windows.Forms.TextBox
        Me.BankNameBox = New System.Windows.Forms.TextBox
        Me.AccountLabel = New System.Windows.Forms.Label
        Me.DepositorLabel = New System.Windows.Forms.Label
        Me.BankNameLabel = New System.Windows.Forms.Label
        Me.ShowAccountCheckBox = New System.Windows.Forms.CheckBox
        Me.SaveButton = New System.Windows.Forms.Button
        Me.SoundNotifyCheckBox = New System.Windows.Forms.CheckBox
        Me.RefreshIntervalBox = New System.Windows.Forms.NumericUpDown
        Me.HiddenButton = New System.Windows.Forms.Button
        Me.chk배달지역공유 = New System.Windows.Forms.CheckBox
        Me.OrderTimeCheckBox = New System.Windows.Forms.CheckBox
        Me.DeliveryOperationGroupBox = New System.Windows.Forms.GroupBox
        Me.DeliveryTimeCheckBox = New System.Windows.Forms.CheckBox
        Me.MinuteLabelTwo = New System.Windows.Forms.Label
        Me.MinuteLabelOne = New System.Windows.Forms.Label
        Me.OrderEndMinuteBox = New System.Windows.Forms.NumericUpDown
        Me.OrderStartMinuteBox = New System.Windows.Forms.NumericUpDown
        Me.HourLabelTwo = New System.Windows.Forms.Label
        Me.HourLabelOne = New System.Windows.Forms.Label
        Me.OrderEndHourBox = New System.Windows.Forms.NumericUpDown
        Me.OrderStartHourBox = New System.Windows.Forms.NumericUpDown
        Me.ServerTypeButton = New System.Windows.Forms.Button
        Me.ServerComboBox = New System.Windows.Forms.ComboBox
        Me.CallTimeSyncCheckBox = New System.Windows.Forms.CheckBox
        Me.SavePanel = New System.Windows.Forms.Panel
        Me.CancelPanel = New System.Windows.Forms.Panel
        Me.SaveDefaultPanel = New System.Windows.Forms.Panel
        Me.SaveMdPanel = New System.Windows.Forms.Panel
        Me.SaveMoPanel = New System.Windows.Forms.Panel
        Me.CancelDefaultPanel = New System.Windows.Forms.Panel
        Me.CancelMoPanel = New System.Windows.Forms.Panel
        Me.CancelMdPanel = New System.Windows.Forms.Panel
        Me.SoundGroupBox.SuspendLayout()
        Me.BankGroupBox.SuspendLayout()
        CType(Me.RefreshIntervalBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DeliveryOperationGroupBox.SuspendLayout()
        CType(Me.OrderEndMinuteBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderStartMinuteBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderEndHourBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderStartHourBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FirstOptionButton
        '
        Me.FirstOptionButton.Location = New System.Drawing.Point(329, 19)
        Me.FirstOptionButton.Name = "Button2"
        Me.FirstOptionButton.Size = New System.Drawing.Size(113, 24)
        Me.FirstOptionButton.TabIndex = 1
        Me.FirstOptionButton.Text = "EMAIL 정보전달"
        Me.FirstOptionButton.UseVisualStyleBackColor = True
        Me.FirstOptionButton.Visible = False
        '
        'SecondOptionButton
        '
        Me.SecondOptionButton.Location = New System.Drawing.Point(329, 48)
        Me.SecondOptionButton.Name = "Button3"
        Me.SecondOptionButton.Size = New System.Drawing.Size(113, 24)
        Me.SecondOptionButton.TabIndex = 2
        Me.SecondOptionButton.Text = "SMS 정보전달"
        Me.SecondOptionButton.UseVisualStyleBackColor = True
        Me.SecondOptionButton.Visible = False
        '
        'UserNameBox
        '
        Me.UserNameBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UserNameBox.Location = New System.Drawing.Point(131, 57)
        Me.UserNameBox.Name = "txt사용자명"
        Me.UserNameBox.Size = New System.Drawing.Size(173, 14)
        Me.UserNameBox.TabIndex = 3
        '
        'DatabaseNameBox
        '
        Me.DatabaseNameBox.Enabled = False
        Me.DatabaseNameBox.Location = New System.Drawing.Point(444, 22)
        Me.DatabaseNameBox.Name = "txtDBname"
        Me.DatabaseNameBox.Size = New System.Drawing.Size(173, 21)
        Me.DatabaseNameBox.TabIndex = 4
        Me.DatabaseNameBox.Text = "exec_mobil_call"
        Me.DatabaseNameBox.Visible = False
        '
        'cmbIP주소
        '
        Me.cmbIP주소.Enabled = False
        Me.cmbIP주소.FormattingEnabled = True
        Me.cmbIP주소.Items.AddRange(New Object() {"ip주소"})
        Me.cmbIP주소.Location = New System.Drawing.Point(445, 51)
        Me.cmbIP주소.Name = "cmbIP주소"
        Me.cmbIP주소.Size = New System.Drawing.Size(171, 20)
        Me.cmbIP주소.TabIndex = 5
        Me.cmbIP주소.Visible = False
        '
        'PasswordBox
        '
        Me.PasswordBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PasswordBox.Location = New System.Drawing.Point(131, 91)
        Me.PasswordBox.Name = "txt입력암호"
        Me.PasswordBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordBox.Size = New System.Drawing.Size(173, 14)
        Me.PasswordBox.TabIndex = 10
        '
        'UserPathLabel
        '
        Me.UserPathLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UserPathLabel.AutoSize = True
        Me.UserPathLabel.Location = New System.Drawing.Point(12, 198)
        Me.UserPathLabel.Name = "lab사용자경로"
        Me.UserPathLabel.Size = New System.Drawing.Size(295, 12)
        Me.UserPathLabel.TabIndex = 11
        Me.UserPathLabel.Text = "Label8 C:\Program Files\Microsoft SQL Server\MSSQL.1\MSSQL\Data"
        Me.UserPathLabel.Visible = False
        '
        'ServerTypeBox
        '
        Me.ServerTypeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ServerTypeBox.FormattingEnabled = True
        Me.ServerTypeBox.Items.AddRange(New Object() {"맛콜", "데림"})
        Me.ServerTypeBox.Location = New System.Drawing.Point(126, 121)
        Me.ServerTypeBox.Name = "CMB유형"
        Me.ServerTypeBox.Size = New System.Drawing.Size(192, 20)
        Me.ServerTypeBox.TabIndex = 5
        '
        'CallStarCheckBox
        '
        Me.CallStarCheckBox.AutoSize = True
        Me.CallStarCheckBox.Location = New System.Drawing.Point(167, 230)
        Me.CallStarCheckBox.Name = "CHKCallStar"
        Me.CallStarCheckBox.Size = New System.Drawing.Size(117, 16)
        Me.CallStarCheckBox.TabIndex = 8
        Me.CallStarCheckBox.Text = "콜스타업체 사용"
        Me.CallStarCheckBox.UseVisualStyleBackColor = True
        Me.CallStarCheckBox.Visible = False
        '
        'SoundGroupBox
        '
        Me.SoundGroupBox.Controls.Add(Me.CloseButton)
        Me.SoundGroupBox.Controls.Add(Me.SilentCheckBox)
        Me.SoundGroupBox.Controls.Add(Me.BankGroupBox)
        Me.SoundGroupBox.Controls.Add(Me.SaveButton)
        Me.SoundGroupBox.Controls.Add(Me.SoundNotifyCheckBox)
        Me.SoundGroupBox.Location = New System.Drawing.Point(4, 225)
        Me.SoundGroupBox.Name = "GroupBox2"
        Me.SoundGroupBox.Size = New System.Drawing.Size(322, 50)
        Me.SoundGroupBox.TabIndex = 12
        Me.SoundGroupBox.TabStop = False
        Me.SoundGroupBox.Text = "현재추가진행중인 화면들"
        Me.SoundGroupBox.Visible = False
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CloseButton.Location = New System.Drawing.Point(195, -10)
        Me.CloseButton.Name = "Button5"
        Me.CloseButton.Size = New System.Drawing.Size(106, 38)
        Me.CloseButton.TabIndex = 284
        Me.CloseButton.Text = "카카오톡 파일 먼저 열기"
        Me.CloseButton.UseVisualStyleBackColor = False
        Me.CloseButton.Visible = False
        '
        'SilentCheckBox
        '
        Me.SilentCheckBox.AutoSize = True
        Me.SilentCheckBox.Location = New System.Drawing.Point(162, 20)
        Me.SilentCheckBox.Name = "chk소리없음"
        Me.SilentCheckBox.Size = New System.Drawing.Size(76, 16)
        Me.SilentCheckBox.TabIndex = 0
        Me.SilentCheckBox.Text = "소리 알림"
        Me.SilentCheckBox.UseVisualStyleBackColor = True
        '
        'BankGroupBox
        '
        Me.BankGroupBox.Controls.Add(Me.BankLabelOne)
        Me.BankGroupBox.Controls.Add(Me.AccountNumberBox)
        Me.BankGroupBox.Controls.Add(Me.DepositorBox)
        Me.BankGroupBox.Controls.Add(Me.BankNameBox)
        Me.BankGroupBox.Controls.Add(Me.AccountLabel)
        Me.BankGroupBox.Controls.Add(Me.DepositorLabel)
        Me.BankGroupBox.Controls.Add(Me.BankNameLabel)
        Me.BankGroupBox.Controls.Add(Me.ShowAccountCheckBox)
        Me.BankGroupBox.Location = New System.Drawing.Point(4, 44)
        Me.BankGroupBox.Name = "GP은행설정"
        Me.BankGroupBox.Size = New System.Drawing.Size(318, 129)
        Me.BankGroupBox.TabIndex = 282
        Me.BankGroupBox.TabStop = False
        Me.BankGroupBox.Visible = False
        '
        'BankLabelOne
        '
        Me.BankLabelOne.Enabled = False
        Me.BankLabelOne.Location = New System.Drawing.Point(261, 42)
        Me.BankLabelOne.Name = "lab은행1"
        Me.BankLabelOne.Size = New System.Drawing.Size(34, 21)
        Me.BankLabelOne.TabIndex = 3
        Me.BankLabelOne.Text = "우리"
        Me.BankLabelOne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AccountNumberBox
        '
        Me.AccountNumberBox.Enabled = False
        Me.AccountNumberBox.Location = New System.Drawing.Point(122, 95)
        Me.AccountNumberBox.Name = "txt계좌번호"
        Me.AccountNumberBox.Size = New System.Drawing.Size(171, 21)
        Me.AccountNumberBox.TabIndex = 2
        '
        'DepositorBox
        '
        Me.DepositorBox.Enabled = False
        Me.DepositorBox.Location = New System.Drawing.Point(122, 68)
        Me.DepositorBox.Name = "txt얘금주"
        Me.DepositorBox.Size = New System.Drawing.Size(171, 21)
        Me.DepositorBox.TabIndex = 2
        '
        'BankNameBox
        '
        Me.BankNameBox.Enabled = False
        Me.BankNameBox.Location = New System.Drawing.Point(122, 41)
        Me.BankNameBox.Name = "txt은행"
        Me.BankNameBox.Size = New System.Drawing.Size(136, 21)
        Me.BankNameBox.TabIndex = 2
        '
        'AccountLabel
        '
        Me.AccountLabel.Enabled = False
        Me.AccountLabel.Location = New System.Drawing.Point(9, 95)
        Me.AccountLabel.Name = "lab계좌번호"
        Me.AccountLabel.Size = New System.Drawing.Size(110, 21)
        Me.AccountLabel.TabIndex = 1
        Me.AccountLabel.Text = "계좌번호"
        Me.AccountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DepositorLabel
        '
        Me.DepositorLabel.Enabled = False
        Me.DepositorLabel.Location = New System.Drawing.Point(9, 68)
        Me.DepositorLabel.Name = "lab얘금주"
        Me.DepositorLabel.Size = New System.Drawing.Size(110, 21)
        Me.DepositorLabel.TabIndex = 1
        Me.DepositorLabel.Text = "얘금주"
        Me.DepositorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BankNameLabel
        '
        Me.BankNameLabel.Enabled = False
        Me.BankNameLabel.Location = New System.Drawing.Point(9, 41)
        Me.BankNameLabel.Name = "lab은행명"
        Me.BankNameLabel.Size = New System.Drawing.Size(110, 21)
        Me.BankNameLabel.TabIndex = 1
        Me.BankNameLabel.Text = "은행명"
        Me.BankNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShowAccountCheckBox
        '
        Me.ShowAccountCheckBox.AutoSize = True
        Me.ShowAccountCheckBox.Location = New System.Drawing.Point(10, 17)
        Me.ShowAccountCheckBox.Name = "chk계좌정보표시하기"
        Me.ShowAccountCheckBox.Size = New System.Drawing.Size(164, 16)
        Me.ShowAccountCheckBox.TabIndex = 0
        Me.ShowAccountCheckBox.Text = "배달비 은행 계좌 표시"
        Me.ShowAccountCheckBox.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SaveButton.Location = New System.Drawing.Point(60, -10)
        Me.SaveButton.Name = "Button4"
        Me.SaveButton.Size = New System.Drawing.Size(113, 38)
        Me.SaveButton.TabIndex = 283
        Me.SaveButton.Text = "음성 정보 지원 미사용"
        Me.SaveButton.UseVisualStyleBackColor = False
        Me.SaveButton.Visible = False
        '
        'SoundNotifyCheckBox
        '
        Me.SoundNotifyCheckBox.AutoSize = True
        Me.SoundNotifyCheckBox.Checked = True
        Me.SoundNotifyCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SoundNotifyCheckBox.Location = New System.Drawing.Point(15, 20)
        Me.SoundNotifyCheckBox.Name = "chk소리알림"
        Me.SoundNotifyCheckBox.Size = New System.Drawing.Size(76, 16)
        Me.SoundNotifyCheckBox.TabIndex = 0
        Me.SoundNotifyCheckBox.Text = "화면 갱신"
        Me.SoundNotifyCheckBox.UseVisualStyleBackColor = True
        '
        'RefreshIntervalBox
        '
        Me.RefreshIntervalBox.Location = New System.Drawing.Point(127, 331)
        Me.RefreshIntervalBox.Name = "num화면갱신시간"
        Me.RefreshIntervalBox.Size = New System.Drawing.Size(104, 21)
        Me.RefreshIntervalBox.TabIndex = 13
        Me.RefreshIntervalBox.Value = New Decimal(New Integer() {3, 0, 0, 0})
        Me.RefreshIntervalBox.Visible = False
        '
        'HiddenButton
        '
        Me.HiddenButton.Location = New System.Drawing.Point(12, 329)
        Me.HiddenButton.Name = "Button8"
        Me.HiddenButton.Size = New System.Drawing.Size(113, 24)
        Me.HiddenButton.TabIndex = 9
        Me.HiddenButton.Text = "화면 갱신 시간(초)"
        Me.HiddenButton.UseVisualStyleBackColor = True
        Me.HiddenButton.Visible = False
        '
        'chk배달지역공유
        '
        Me.chk배달지역공유.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk배달지역공유.AutoSize = True
        Me.chk배달지역공유.Location = New System.Drawing.Point(248, 245)
        Me.chk배달지역공유.Name = "chk배달지역공유"
        Me.chk배달지역공유.Size = New System.Drawing.Size(124, 16)
        Me.chk배달지역공유.TabIndex = 8
        Me.chk배달지역공유.Text = "배달지역 휴대폰공유"
        Me.chk배달지역공유.UseVisualStyleBackColor = True
        Me.chk배달지역공유.Visible = False
        '
        'OrderTimeCheckBox
        '
        Me.OrderTimeCheckBox.AutoSize = True
        Me.OrderTimeCheckBox.Location = New System.Drawing.Point(-113, 192)
        Me.OrderTimeCheckBox.Name = "CHK주문시간설정"
        Me.OrderTimeCheckBox.Size = New System.Drawing.Size(96, 16)
        Me.OrderTimeCheckBox.TabIndex = 279
        Me.OrderTimeCheckBox.Text = "주문시간설정"
        Me.OrderTimeCheckBox.UseVisualStyleBackColor = True
        '
        'DeliveryOperationGroupBox
        '
        Me.DeliveryOperationGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.DeliveryOperationGroupBox.Controls.Add(Me.DeliveryTimeCheckBox)
        Me.DeliveryOperationGroupBox.Controls.Add(Me.MinuteLabelTwo)
        Me.DeliveryOperationGroupBox.Controls.Add(Me.MinuteLabelOne)
        Me.DeliveryOperationGroupBox.Controls.Add(Me.OrderEndMinuteBox)
        Me.DeliveryOperationGroupBox.Controls.Add(Me.OrderStartMinuteBox)
        Me.DeliveryOperationGroupBox.Controls.Add(Me.HourLabelTwo)
        Me.DeliveryOperationGroupBox.Controls.Add(Me.HourLabelOne)
        Me.DeliveryOperationGroupBox.Controls.Add(Me.OrderEndHourBox)
        Me.DeliveryOperationGroupBox.Controls.Add(Me.OrderStartHourBox)
        Me.DeliveryOperationGroupBox.Location = New System.Drawing.Point(5, 290)
        Me.DeliveryOperationGroupBox.Name = "배달운영설정"
        Me.DeliveryOperationGroupBox.Size = New System.Drawing.Size(322, 71)
        Me.DeliveryOperationGroupBox.TabIndex = 280
        Me.DeliveryOperationGroupBox.TabStop = False
        Me.DeliveryOperationGroupBox.Visible = False
        '
        'DeliveryTimeCheckBox
        '
        Me.DeliveryTimeCheckBox.AutoSize = True
        Me.DeliveryTimeCheckBox.ForeColor = System.Drawing.Color.Navy
        Me.DeliveryTimeCheckBox.Location = New System.Drawing.Point(15, 20)
        Me.DeliveryTimeCheckBox.Name = "chk배달시간설정"
        Me.DeliveryTimeCheckBox.Size = New System.Drawing.Size(188, 16)
        Me.DeliveryTimeCheckBox.TabIndex = 297
        Me.DeliveryTimeCheckBox.Text = "미사용 주문번호 관리하기"
        Me.DeliveryTimeCheckBox.UseVisualStyleBackColor = True
        '
        'MinuteLabelTwo
        '
        Me.MinuteLabelTwo.AutoSize = True
        Me.MinuteLabelTwo.Enabled = False
        Me.MinuteLabelTwo.Location = New System.Drawing.Point(268, 48)
        Me.MinuteLabelTwo.Name = "분2"
        Me.MinuteLabelTwo.Size = New System.Drawing.Size(41, 12)
        Me.MinuteLabelTwo.TabIndex = 293
        Me.MinuteLabelTwo.Text = "분부터"
        '
        'MinuteLabelOne
        '
        Me.MinuteLabelOne.AutoSize = True
        Me.MinuteLabelOne.Enabled = False
        Me.MinuteLabelOne.Location = New System.Drawing.Point(119, 47)
        Me.MinuteLabelOne.Name = "분1"
        Me.MinuteLabelOne.Size = New System.Drawing.Size(41, 12)
        Me.MinuteLabelOne.TabIndex = 294
        Me.MinuteLabelOne.Text = "분까지"
        '
        'OrderEndMinuteBox
        '
        Me.OrderEndMinuteBox.Enabled = False
        Me.OrderEndMinuteBox.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.OrderEndMinuteBox.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.OrderEndMinuteBox.Location = New System.Drawing.Point(222, 43)
        Me.OrderEndMinuteBox.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.OrderEndMinuteBox.Name = "n주문종료시간분"
        Me.OrderEndMinuteBox.Size = New System.Drawing.Size(44, 22)
        Me.OrderEndMinuteBox.TabIndex = 292
        '
        'OrderStartMinuteBox
        '
        Me.OrderStartMinuteBox.Enabled = False
        Me.OrderStartMinuteBox.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.OrderStartMinuteBox.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.OrderStartMinuteBox.Location = New System.Drawing.Point(74, 42)
        Me.OrderStartMinuteBox.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.OrderStartMinuteBox.Name = "n주문시간시작분"
        Me.OrderStartMinuteBox.Size = New System.Drawing.Size(44, 22)
        Me.OrderStartMinuteBox.TabIndex = 291
        '
        'HourLabelTwo
        '
        Me.HourLabelTwo.AutoSize = True
        Me.HourLabelTwo.Enabled = False
        Me.HourLabelTwo.Location = New System.Drawing.Point(206, 48)
        Me.HourLabelTwo.Name = "시간2"
        Me.HourLabelTwo.Size = New System.Drawing.Size(17, 12)
        Me.HourLabelTwo.TabIndex = 295
        Me.HourLabelTwo.Text = "시"
        '
        'HourLabelOne
        '
        Me.HourLabelOne.AutoSize = True
        Me.HourLabelOne.Enabled = False
        Me.HourLabelOne.Location = New System.Drawing.Point(57, 46)
        Me.HourLabelOne.Name = "시간1"
        Me.HourLabelOne.Size = New System.Drawing.Size(17, 12)
        Me.HourLabelOne.TabIndex = 296
        Me.HourLabelOne.Text = "시"
        '
        'OrderEndHourBox
        '
        Me.OrderEndHourBox.Enabled = False
        Me.OrderEndHourBox.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.OrderEndHourBox.Location = New System.Drawing.Point(162, 42)
        Me.OrderEndHourBox.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.OrderEndHourBox.Name = "n주문종료시간시"
        Me.OrderEndHourBox.Size = New System.Drawing.Size(44, 22)
        Me.OrderEndHourBox.TabIndex = 290
        Me.OrderEndHourBox.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'OrderStartHourBox
        '
        Me.OrderStartHourBox.Enabled = False
        Me.OrderStartHourBox.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.OrderStartHourBox.Location = New System.Drawing.Point(15, 42)
        Me.OrderStartHourBox.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.OrderStartHourBox.Name = "N주문시간시작시"
        Me.OrderStartHourBox.Size = New System.Drawing.Size(41, 22)
        Me.OrderStartHourBox.TabIndex = 289
        Me.OrderStartHourBox.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ServerTypeButton
        '
        Me.ServerTypeButton.Location = New System.Drawing.Point(14, 416)
        Me.ServerTypeButton.Name = "btn서버구분"
        Me.ServerTypeButton.Size = New System.Drawing.Size(113, 24)
        Me.ServerTypeButton.TabIndex = 2
        Me.ServerTypeButton.Text = "감시 컴퓨터 설정"
        Me.ServerTypeButton.UseVisualStyleBackColor = True
        Me.ServerTypeButton.Visible = False
        '
        'ServerComboBox
        '
        Me.ServerComboBox.FormattingEnabled = True
        Me.ServerComboBox.Items.AddRange(New Object() {"구분없음", "감시  (매장전화를 취득합니다)", "서버  (중개 & 감시 겸용)", "DB서버 PC ( 서버 중개 & 감시를 감당할 수 없을 때 )"})
        Me.ServerComboBox.Location = New System.Drawing.Point(130, 419)
        Me.ServerComboBox.Name = "cmb서버구분"
        Me.ServerComboBox.Size = New System.Drawing.Size(171, 20)
        Me.ServerComboBox.TabIndex = 5
        Me.ServerComboBox.Visible = False
        '
        'CallTimeSyncCheckBox
        '
        Me.CallTimeSyncCheckBox.AutoSize = True
        Me.CallTimeSyncCheckBox.Location = New System.Drawing.Point(17, 322)
        Me.CallTimeSyncCheckBox.Name = "chk호출시간동기화"
        Me.CallTimeSyncCheckBox.Size = New System.Drawing.Size(108, 16)
        Me.CallTimeSyncCheckBox.TabIndex = 281
        Me.CallTimeSyncCheckBox.Text = "진행화면 사용"
        Me.CallTimeSyncCheckBox.UseVisualStyleBackColor = True
        Me.CallTimeSyncCheckBox.Visible = False
        '
        'SavePanel
        '
        Me.SavePanel.BackgroundImage = CType(resources.GetObject("P_저장.BackgroundImage"), System.Drawing.Image)
        Me.SavePanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SavePanel.Location = New System.Drawing.Point(126, 155)
        Me.SavePanel.Name = "P_저장"
        Me.SavePanel.Size = New System.Drawing.Size(92, 42)
        Me.SavePanel.TabIndex = 282
        '
        'CancelPanel
        '
        Me.CancelPanel.BackgroundImage = CType(resources.GetObject("P_취소.BackgroundImage"), System.Drawing.Image)
        Me.CancelPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelPanel.Location = New System.Drawing.Point(226, 155)
        Me.CancelPanel.Name = "P_취소"
        Me.CancelPanel.Size = New System.Drawing.Size(92, 42)
        Me.CancelPanel.TabIndex = 282
        '
        'SaveDefaultPanel
        '
        Me.SaveDefaultPanel.BackgroundImage = CType(resources.GetObject("p_저장_기본.BackgroundImage"), System.Drawing.Image)
        Me.SaveDefaultPanel.Location = New System.Drawing.Point(8, 197)
        Me.SaveDefaultPanel.Name = "p_저장_기본"
        Me.SaveDefaultPanel.Size = New System.Drawing.Size(100, 42)
        Me.SaveDefaultPanel.TabIndex = 282
        Me.SaveDefaultPanel.Visible = False
        '
        'SaveMdPanel
        '
        Me.SaveMdPanel.BackgroundImage = CType(resources.GetObject("p_저장_MD.BackgroundImage"), System.Drawing.Image)
        Me.SaveMdPanel.Location = New System.Drawing.Point(27, 190)
        Me.SaveMdPanel.Name = "p_저장_MD"
        Me.SaveMdPanel.Size = New System.Drawing.Size(100, 42)
        Me.SaveMdPanel.TabIndex = 282
        Me.SaveMdPanel.Visible = False
        '
        'SaveMoPanel
        '
        Me.SaveMoPanel.BackgroundImage = CType(resources.GetObject("p_저장_MO.BackgroundImage"), System.Drawing.Image)
        Me.SaveMoPanel.Location = New System.Drawing.Point(48, 170)
        Me.SaveMoPanel.Name = "p_저장_MO"
        Me.SaveMoPanel.Size = New System.Drawing.Size(100, 42)
        Me.SaveMoPanel.TabIndex = 282
        Me.SaveMoPanel.Visible = False
        '
        'CancelDefaultPanel
        '
        Me.CancelDefaultPanel.BackgroundImage = CType(resources.GetObject("P_취소_기본.BackgroundImage"), System.Drawing.Image)
        Me.CancelDefaultPanel.Location = New System.Drawing.Point(171, 203)
        Me.CancelDefaultPanel.Name = "P_취소_기본"
        Me.CancelDefaultPanel.Size = New System.Drawing.Size(100, 42)
        Me.CancelDefaultPanel.TabIndex = 282
        Me.CancelDefaultPanel.Visible = False
        '
        'CancelMoPanel
        '
        Me.CancelMoPanel.BackgroundImage = CType(resources.GetObject("P_취소_MO.BackgroundImage"), System.Drawing.Image)
        Me.CancelMoPanel.Location = New System.Drawing.Point(197, 190)
        Me.CancelMoPanel.Name = "P_취소_MO"
        Me.CancelMoPanel.Size = New System.Drawing.Size(100, 42)
        Me.CancelMoPanel.TabIndex = 282
        Me.CancelMoPanel.Visible = False
        '
        'CancelMdPanel
        '
        Me.CancelMdPanel.BackgroundImage = CType(resources.GetObject("P_취소_MD.BackgroundImage"), System.Drawing.Image)
        Me.CancelMdPanel.Location = New System.Drawing.Point(203, 168)
        Me.CancelMdPanel.Name = "P_취소_MD"
        Me.CancelMdPanel.Size = New System.Drawing.Size(100, 42)
        Me.CancelMdPanel.TabIndex = 282
        Me.CancelMdPanel.Visible = False
        '
        'frm_환경설정
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(336, 219)
        Me.ControlBox = False
        Me.Controls.Add(Me.CancelMdPanel)
        Me.Controls.Add(Me.CancelMoPanel)
        Me.Controls.Add(Me.CancelDefaultPanel)
        Me.Controls.Add(Me.CancelPanel)
        Me.Controls.Add(Me.SaveMoPanel)
        Me.Controls.Add(Me.SaveMdPanel)
        Me.Controls.Add(Me.SaveDefaultPanel)
        Me.Controls.Add(Me.SavePanel)
        Me.Controls.Add(Me.CallTimeSyncCheckBox)
        Me.Controls.Add(Me.DeliveryOperationGroupBox)
        Me.Controls.Add(Me.OrderTimeCheckBox)
        Me.Controls.Add(Me.RefreshIntervalBox)
        Me.Controls.Add(Me.SoundGroupBox)
        Me.Controls.Add(Me.UserPathLabel)
        Me.Controls.Add(Me.PasswordBox)
        Me.Controls.Add(Me.HiddenButton)
        Me.Controls.Add(Me.CallStarCheckBox)
        Me.Controls.Add(Me.chk배달지역공유)
        Me.Controls.Add(Me.ServerComboBox)
        Me.Controls.Add(Me.ServerTypeBox)
        Me.Controls.Add(Me.cmbIP주소)
        Me.Controls.Add(Me.DatabaseNameBox)
        Me.Controls.Add(Me.UserNameBox)
        Me.Controls.Add(Me.ServerTypeButton)
        Me.Controls.Add(Me.SecondOptionButton)
        Me.Controls.Add(Me.FirstOptionButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_환경설정"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "환경 설정"
        Me.SoundGroupBox.ResumeLayout(False)
        Me.SoundGroupBox.PerformLayout()
        Me.BankGroupBox.ResumeLayout(False)
        Me.BankGroupBox.PerformLayout()
        CType(Me.RefreshIntervalBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DeliveryOperationGroupBox.ResumeLayout(False)
        Me.DeliveryOperationGroupBox.PerformLayout()
        CType(Me.OrderEndMinuteBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderStartMinuteBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderEndHourBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderStartHourBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FirstOptionButton As System.Windows.Forms.Button
    Friend WithEvents SecondOptionButton As System.Windows.Forms.Button
    Friend WithEvents UserNameBox As System.Windows.Forms.TextBox
    Friend WithEvents DatabaseNameBox As System.Windows.Forms.TextBox
    Friend WithEvents cmbIP주소 As System.Windows.Forms.ComboBox
    Friend WithEvents PasswordBox As System.Windows.Forms.TextBox
    Friend WithEvents UserPathLabel As System.Windows.Forms.Label
    Friend WithEvents ServerTypeBox As System.Windows.Forms.ComboBox
    Friend WithEvents CallStarCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SoundGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SilentCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SoundNotifyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RefreshIntervalBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents HiddenButton As System.Windows.Forms.Button
    Friend WithEvents chk배달지역공유 As System.Windows.Forms.CheckBox
    Friend WithEvents OrderTimeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DeliveryOperationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DeliveryTimeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MinuteLabelTwo As System.Windows.Forms.Label
    Friend WithEvents MinuteLabelOne As System.Windows.Forms.Label
    Friend WithEvents OrderEndMinuteBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents OrderStartMinuteBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents HourLabelTwo As System.Windows.Forms.Label
    Friend WithEvents HourLabelOne As System.Windows.Forms.Label
    Friend WithEvents OrderEndHourBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents OrderStartHourBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents ServerTypeButton As System.Windows.Forms.Button
    Friend WithEvents ServerComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CallTimeSyncCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BankGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents BankNameBox As System.Windows.Forms.TextBox
    Friend WithEvents AccountLabel As System.Windows.Forms.Label
    Friend WithEvents DepositorLabel As System.Windows.Forms.Label
    Friend WithEvents BankNameLabel As System.Windows.Forms.Label
    Friend WithEvents ShowAccountCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BankLabelOne As System.Windows.Forms.Label
    Friend WithEvents AccountNumberBox As System.Windows.Forms.TextBox
    Friend WithEvents DepositorBox As System.Windows.Forms.TextBox
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SavePanel As System.Windows.Forms.Panel
    Friend WithEvents CancelPanel As System.Windows.Forms.Panel
    Friend WithEvents SaveDefaultPanel As System.Windows.Forms.Panel
    Friend WithEvents SaveMdPanel As System.Windows.Forms.Panel
    Friend WithEvents SaveMoPanel As System.Windows.Forms.Panel
    Friend WithEvents CancelDefaultPanel As System.Windows.Forms.Panel
    Friend WithEvents CancelMoPanel As System.Windows.Forms.Panel
    Friend WithEvents CancelMdPanel As System.Windows.Forms.Panel
End Class
End Namespace

Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_0_암호입력_상점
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_0_암호입력_상점))
        Me.IdTextBox = New System.Windows.Forms.TextBox
        Me.PasswordTextBox = New System.Windows.Forms.TextBox
        Me.RememberCheckBox = New System.Windows.Forms.CheckBox
        Me.SharedGrid = New System.Windows.Forms.DataGridView
        Me.SizeLabel = New System.Windows.Forms.Label
        Me.SettingsButton = New System.Windows.Forms.Button
        Me.ConfirmButton = New System.Windows.Forms.Button
        Me.LogoPanel = New System.Windows.Forms.Panel
        Me.TitleLabel = New LANVOLOR.TLabel
        Me.CloseLabel = New LANVOLOR.TLabel
        Me.RemoteSelectLabel = New LANVOLOR.TLabel
        Me.NewVersionLabel = New LANVOLOR.TLabel
        CType(Me.SharedGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LogoPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'IdTextBox
        '
        Me.IdTextBox.BackColor = System.Drawing.Color.White
        Me.IdTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.IdTextBox.Font = New System.Drawing.Font("나눔고딕", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.IdTextBox.ForeColor = System.Drawing.Color.Black
        Me.IdTextBox.Location = New System.Drawing.Point(186, 187)
        Me.IdTextBox.Name = "txt아이디"
        Me.IdTextBox.Size = New System.Drawing.Size(336, 28)
        Me.IdTextBox.TabIndex = 69
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.BackColor = System.Drawing.Color.White
        Me.PasswordTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PasswordTextBox.Font = New System.Drawing.Font("나눔고딕", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PasswordTextBox.ForeColor = System.Drawing.Color.Black
        Me.PasswordTextBox.Location = New System.Drawing.Point(186, 242)
        Me.PasswordTextBox.Name = "txt암호"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(336, 28)
        Me.PasswordTextBox.TabIndex = 70
        '
        'RememberCheckBox
        '
        Me.RememberCheckBox.AutoSize = True
        Me.RememberCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.RememberCheckBox.Checked = True
        Me.RememberCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RememberCheckBox.Font = New System.Drawing.Font("나눔고딕", 12.0!)
        Me.RememberCheckBox.ForeColor = System.Drawing.Color.Navy
        Me.RememberCheckBox.Location = New System.Drawing.Point(186, 313)
        Me.RememberCheckBox.Name = "chk암호기억"
        Me.RememberCheckBox.Size = New System.Drawing.Size(128, 20)
        Me.RememberCheckBox.TabIndex = 71
        Me.RememberCheckBox.Text = "암호 기억"
        Me.RememberCheckBox.UseVisualStyleBackColor = False
        '
        'SharedGrid
        '
        Me.SharedGrid.AllowUserToAddRows = False
        Me.SharedGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SharedGrid.Location = New System.Drawing.Point(24, 390)
        Me.SharedGrid.Name = "DBG공유1"
        Me.SharedGrid.RowTemplate.Height = 23
        Me.SharedGrid.Size = New System.Drawing.Size(267, 39)
        Me.SharedGrid.TabIndex = 77
        Me.SharedGrid.Visible = False
        '
        'SizeLabel
        '
        Me.SizeLabel.BackColor = System.Drawing.Color.White
        Me.SizeLabel.Font = New System.Drawing.Font("나눔고딕", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.SizeLabel.ForeColor = System.Drawing.Color.Navy
        Me.SizeLabel.Location = New System.Drawing.Point(13, 14)
        Me.SizeLabel.Name = "label_size"
        Me.SizeLabel.Size = New System.Drawing.Size(532, 46)
        Me.SizeLabel.TabIndex = 78
        Me.SizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SettingsButton
        '
        Me.SettingsButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.SettingsButton.Location = New System.Drawing.Point(73, 313)
        Me.SettingsButton.Name = "환경설정"
        Me.SettingsButton.Size = New System.Drawing.Size(87, 20)
        Me.SettingsButton.TabIndex = 79
        Me.SettingsButton.Text = "환경설정"
        Me.SettingsButton.UseVisualStyleBackColor = False
        Me.SettingsButton.Visible = False
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.ConfirmButton.BackgroundImage = CType(resources.GetObject("but_확인.BackgroundImage"), System.Drawing.Image)
        Me.ConfirmButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ConfirmButton.Font = New System.Drawing.Font("맑은 고딕", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.ForeColor = System.Drawing.Color.Navy
        Me.ConfirmButton.Location = New System.Drawing.Point(414, 297)
        Me.ConfirmButton.Name = "but_확인"
        Me.ConfirmButton.Size = New System.Drawing.Size(124, 49)
        Me.ConfirmButton.TabIndex = 81
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'LogoPanel
        '
        Me.LogoPanel.BackColor = System.Drawing.Color.Transparent
        Me.LogoPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.LogoPanel.Controls.Add(Me.SizeLabel)
        Me.LogoPanel.Location = New System.Drawing.Point(26, 57)
        Me.LogoPanel.Name = "P_로고판넬"
        Me.LogoPanel.Size = New System.Drawing.Size(556, 74)
        Me.LogoPanel.TabIndex = 83
        '
        'TitleLabel
        '
        Me.TitleLabel.BorderColor = System.Drawing.Color.Black
        Me.TitleLabel.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.TitleLabel.BorderWidth = 1.0!
        Me.TitleLabel.Image = Nothing
        Me.TitleLabel.Location = New System.Drawing.Point(353, 419)
        Me.TitleLabel.Name = "TLabel1"
        Me.TitleLabel.Size = New System.Drawing.Size(238, 17)
        Me.TitleLabel.TabIndex = 87
        Me.TitleLabel.Text = "blog.vendor.example"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CloseLabel
        '
        Me.CloseLabel.BorderColor = System.Drawing.Color.Black
        Me.CloseLabel.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.CloseLabel.BorderWidth = 1.0!
        Me.CloseLabel.Image = Nothing
        Me.CloseLabel.Location = New System.Drawing.Point(563, 24)
        Me.CloseLabel.Name = "P_닫기"
        Me.CloseLabel.Size = New System.Drawing.Size(20, 25)
        Me.CloseLabel.TabIndex = 86
        Me.CloseLabel.Text = Nothing
        Me.CloseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RemoteSelectLabel
        '
        Me.RemoteSelectLabel.BorderColor = System.Drawing.Color.Black
        Me.RemoteSelectLabel.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.RemoteSelectLabel.BorderWidth = 1.0!
        Me.RemoteSelectLabel.Image = Nothing
        Me.RemoteSelectLabel.Location = New System.Drawing.Point(26, 26)
        Me.RemoteSelectLabel.Name = "원격선택"
        Me.RemoteSelectLabel.Size = New System.Drawing.Size(36, 27)
        Me.RemoteSelectLabel.TabIndex = 85
        Me.RemoteSelectLabel.Text = Nothing
        Me.RemoteSelectLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NewVersionLabel
        '
        Me.NewVersionLabel.BorderColor = System.Drawing.Color.Black
        Me.NewVersionLabel.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.NewVersionLabel.BorderWidth = 1.0!
        Me.NewVersionLabel.Image = Nothing
        Me.NewVersionLabel.Location = New System.Drawing.Point(12, 2)
        Me.NewVersionLabel.Name = "T_new_ver"
        Me.NewVersionLabel.Size = New System.Drawing.Size(231, 18)
        Me.NewVersionLabel.TabIndex = 82
        Me.NewVersionLabel.Text = "<b><font size=""-1"">로그인 바탕화면1</font></b>"
        Me.NewVersionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frm_0_암호입력_상점
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(610, 437)
        Me.Controls.Add(Me.LogoPanel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.CloseLabel)
        Me.Controls.Add(Me.RemoteSelectLabel)
        Me.Controls.Add(Me.NewVersionLabel)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.SettingsButton)
        Me.Controls.Add(Me.SharedGrid)
        Me.Controls.Add(Me.RememberCheckBox)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.IdTextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_0_암호입력_상점"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "로그인 바탕화면1"
        CType(Me.SharedGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LogoPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents IdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RememberCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SharedGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SizeLabel As System.Windows.Forms.Label
    Friend WithEvents SettingsButton As System.Windows.Forms.Button
    Friend WithEvents ConfirmButton As System.Windows.Forms.Button
    Friend WithEvents NewVersionLabel As LANVOLOR.TLabel
    Friend WithEvents LogoPanel As System.Windows.Forms.Panel
    Friend WithEvents RemoteSelectLabel As LANVOLOR.TLabel
    Friend WithEvents CloseLabel As LANVOLOR.TLabel
    Friend WithEvents TitleLabel As LANVOLOR.TLabel
End Class
End Namespace

Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_카드현금으로완료
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_카드현금으로완료))
        Me.P_닫기 = New System.Windows.Forms.PictureBox
        Me.P_닫기Mo = New System.Windows.Forms.PictureBox
        Me.P_닫기_기본 = New System.Windows.Forms.PictureBox
        Me.PIC_예치금 = New System.Windows.Forms.PictureBox
        Me.P_현금 = New System.Windows.Forms.PictureBox
        Me.PIC_예치금_Mo = New System.Windows.Forms.PictureBox
        Me.PIC_예치금_Md = New System.Windows.Forms.PictureBox
        Me.PIC_예치금_기본 = New System.Windows.Forms.PictureBox
        Me.PIC_현금_MD = New System.Windows.Forms.PictureBox
        Me.PIC_현금_MO = New System.Windows.Forms.PictureBox
        Me.PIC_현금_기본 = New System.Windows.Forms.PictureBox
        Me.PIC_예치금_잔액부족 = New System.Windows.Forms.PictureBox
        Me.PIC_예치금_사용안됨 = New System.Windows.Forms.PictureBox
        Me.Tlab_결제금액 = New LANVOLOR.TLabel
        Me.t지급확인 = New LANVOLOR.TLabel
        Me.T_Lab_기사이름 = New LANVOLOR.TLabel
        CType(Me.P_닫기, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_닫기Mo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_닫기_기본, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_예치금, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_현금, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_예치금_Mo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_예치금_Md, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_예치금_기본, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_현금_MD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_현금_MO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_현금_기본, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_예치금_잔액부족, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_예치금_사용안됨, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'P_닫기
        '
        Me.P_닫기.BackColor = System.Drawing.Color.Transparent
        Me.P_닫기.BackgroundImage = CType(resources.GetObject("P_닫기.BackgroundImage"), System.Drawing.Image)
        Me.P_닫기.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.P_닫기.Location = New System.Drawing.Point(344, 0)
        Me.P_닫기.Name = "P_닫기"
        Me.P_닫기.Size = New System.Drawing.Size(69, 69)
        Me.P_닫기.TabIndex = 41
        Me.P_닫기.TabStop = False
        Me.P_닫기.WaitOnLoad = True
        '
        'P_닫기Mo
        '
        Me.P_닫기Mo.BackColor = System.Drawing.Color.Transparent
        Me.P_닫기Mo.BackgroundImage = CType(resources.GetObject("P_닫기Mo.BackgroundImage"), System.Drawing.Image)
        Me.P_닫기Mo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.P_닫기Mo.Location = New System.Drawing.Point(284, 28)
        Me.P_닫기Mo.Name = "P_닫기Mo"
        Me.P_닫기Mo.Size = New System.Drawing.Size(41, 39)
        Me.P_닫기Mo.TabIndex = 41
        Me.P_닫기Mo.TabStop = False
        Me.P_닫기Mo.Visible = False
        '
        'P_닫기_기본
        '
        Me.P_닫기_기본.BackColor = System.Drawing.Color.Transparent
        Me.P_닫기_기본.BackgroundImage = CType(resources.GetObject("P_닫기_기본.BackgroundImage"), System.Drawing.Image)
        Me.P_닫기_기본.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.P_닫기_기본.Location = New System.Drawing.Point(270, 12)
        Me.P_닫기_기본.Name = "P_닫기_기본"
        Me.P_닫기_기본.Size = New System.Drawing.Size(41, 39)
        Me.P_닫기_기본.TabIndex = 41
        Me.P_닫기_기본.TabStop = False
        Me.P_닫기_기본.Visible = False
        '
        'PIC_예치금
        '
        Me.PIC_예치금.BackgroundImage = CType(resources.GetObject("PIC_예치금.BackgroundImage"), System.Drawing.Image)
        Me.PIC_예치금.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PIC_예치금.Location = New System.Drawing.Point(17, 195)
        Me.PIC_예치금.Name = "PIC_예치금"
        Me.PIC_예치금.Size = New System.Drawing.Size(185, 110)
        Me.PIC_예치금.TabIndex = 42
        Me.PIC_예치금.TabStop = False
        '
        'P_현금
        '
        Me.P_현금.BackgroundImage = CType(resources.GetObject("P_현금.BackgroundImage"), System.Drawing.Image)
        Me.P_현금.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.P_현금.Location = New System.Drawing.Point(216, 195)
        Me.P_현금.Name = "P_현금"
        Me.P_현금.Size = New System.Drawing.Size(185, 110)
        Me.P_현금.TabIndex = 42
        Me.P_현금.TabStop = False
        '
        'PIC_예치금_Mo
        '
        Me.PIC_예치금_Mo.BackgroundImage = CType(resources.GetObject("PIC_예치금_Mo.BackgroundImage"), System.Drawing.Image)
        Me.PIC_예치금_Mo.Location = New System.Drawing.Point(29, 176)
        Me.PIC_예치금_Mo.Name = "PIC_예치금_Mo"
        Me.PIC_예치금_Mo.Size = New System.Drawing.Size(153, 86)
        Me.PIC_예치금_Mo.TabIndex = 42
        Me.PIC_예치금_Mo.TabStop = False
        Me.PIC_예치금_Mo.Visible = False
        '
        'PIC_예치금_Md
        '
        Me.PIC_예치금_Md.BackgroundImage = CType(resources.GetObject("PIC_예치금_Md.BackgroundImage"), System.Drawing.Image)
        Me.PIC_예치금_Md.Location = New System.Drawing.Point(68, 190)
        Me.PIC_예치금_Md.Name = "PIC_예치금_Md"
        Me.PIC_예치금_Md.Size = New System.Drawing.Size(153, 86)
        Me.PIC_예치금_Md.TabIndex = 42
        Me.PIC_예치금_Md.TabStop = False
        Me.PIC_예치금_Md.Visible = False
        '
        'PIC_예치금_기본
        '
        Me.PIC_예치금_기본.BackgroundImage = CType(resources.GetObject("PIC_예치금_기본.BackgroundImage"), System.Drawing.Image)
        Me.PIC_예치금_기본.Location = New System.Drawing.Point(98, 206)
        Me.PIC_예치금_기본.Name = "PIC_예치금_기본"
        Me.PIC_예치금_기본.Size = New System.Drawing.Size(153, 86)
        Me.PIC_예치금_기본.TabIndex = 42
        Me.PIC_예치금_기본.TabStop = False
        Me.PIC_예치금_기본.Visible = False
        '
        'PIC_현금_MD
        '
        Me.PIC_현금_MD.BackgroundImage = CType(resources.GetObject("PIC_현금_MD.BackgroundImage"), System.Drawing.Image)
        Me.PIC_현금_MD.Location = New System.Drawing.Point(257, 176)
        Me.PIC_현금_MD.Name = "PIC_현금_MD"
        Me.PIC_현금_MD.Size = New System.Drawing.Size(153, 86)
        Me.PIC_현금_MD.TabIndex = 42
        Me.PIC_현금_MD.TabStop = False
        Me.PIC_현금_MD.Visible = False
        '
        'PIC_현금_MO
        '
        Me.PIC_현금_MO.BackgroundImage = CType(resources.GetObject("PIC_현금_MO.BackgroundImage"), System.Drawing.Image)
        Me.PIC_현금_MO.Location = New System.Drawing.Point(273, 190)
        Me.PIC_현금_MO.Name = "PIC_현금_MO"
        Me.PIC_현금_MO.Size = New System.Drawing.Size(153, 86)
        Me.PIC_현금_MO.TabIndex = 42
        Me.PIC_현금_MO.TabStop = False
        Me.PIC_현금_MO.Visible = False
        '
        'PIC_현금_기본
        '
        Me.PIC_현금_기본.BackgroundImage = CType(resources.GetObject("PIC_현금_기본.BackgroundImage"), System.Drawing.Image)
        Me.PIC_현금_기본.Location = New System.Drawing.Point(301, 206)
        Me.PIC_현금_기본.Name = "PIC_현금_기본"
        Me.PIC_현금_기본.Size = New System.Drawing.Size(153, 86)
        Me.PIC_현금_기본.TabIndex = 42
        Me.PIC_현금_기본.TabStop = False
        Me.PIC_현금_기본.Visible = False
        '
        'PIC_예치금_잔액부족
        '
        Me.PIC_예치금_잔액부족.BackgroundImage = CType(resources.GetObject("PIC_예치금_잔액부족.BackgroundImage"), System.Drawing.Image)
        Me.PIC_예치금_잔액부족.Location = New System.Drawing.Point(12, 184)
        Me.PIC_예치금_잔액부족.Name = "PIC_예치금_잔액부족"
        Me.PIC_예치금_잔액부족.Size = New System.Drawing.Size(153, 86)
        Me.PIC_예치금_잔액부족.TabIndex = 42
        Me.PIC_예치금_잔액부족.TabStop = False
        Me.PIC_예치금_잔액부족.Visible = False
        '
        'PIC_예치금_사용안됨
        '
        Me.PIC_예치금_사용안됨.BackgroundImage = CType(resources.GetObject("PIC_예치금_사용안됨.BackgroundImage"), System.Drawing.Image)
        Me.PIC_예치금_사용안됨.Location = New System.Drawing.Point(17, 154)
        Me.PIC_예치금_사용안됨.Name = "PIC_예치금_사용안됨"
        Me.PIC_예치금_사용안됨.Size = New System.Drawing.Size(153, 86)
        Me.PIC_예치금_사용안됨.TabIndex = 42
        Me.PIC_예치금_사용안됨.TabStop = False
        Me.PIC_예치금_사용안됨.Visible = False
        '
        'Tlab_결제금액
        '
        Me.Tlab_결제금액.BorderColor = System.Drawing.Color.Black
        Me.Tlab_결제금액.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Tlab_결제금액.BorderWidth = 1.0!
        Me.Tlab_결제금액.Font = New System.Drawing.Font("HY중고딕", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tlab_결제금액.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Tlab_결제금액.Image = Nothing
        Me.Tlab_결제금액.Location = New System.Drawing.Point(64, 85)
        Me.Tlab_결제금액.Name = "Tlab_결제금액"
        Me.Tlab_결제금액.Size = New System.Drawing.Size(290, 93)
        Me.Tlab_결제금액.TabIndex = 43
        Me.Tlab_결제금액.Text = "100,000"
        Me.Tlab_결제금액.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        't지급확인
        '
        Me.t지급확인.BorderColor = System.Drawing.Color.Black
        Me.t지급확인.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.t지급확인.BorderWidth = 1.0!
        Me.t지급확인.Font = New System.Drawing.Font("HY중고딕", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.t지급확인.ForeColor = System.Drawing.Color.White
        Me.t지급확인.Image = Nothing
        Me.t지급확인.Location = New System.Drawing.Point(165, 15)
        Me.t지급확인.Name = "t지급확인"
        Me.t지급확인.Size = New System.Drawing.Size(113, 39)
        Me.t지급확인.TabIndex = 1
        Me.t지급확인.Text = "지급확인"
        Me.t지급확인.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'T_Lab_기사이름
        '
        Me.T_Lab_기사이름.BorderColor = System.Drawing.Color.Black
        Me.T_Lab_기사이름.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.T_Lab_기사이름.BorderWidth = 1.0!
        Me.T_Lab_기사이름.Font = New System.Drawing.Font("HY중고딕", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.T_Lab_기사이름.ForeColor = System.Drawing.Color.White
        Me.T_Lab_기사이름.Image = Nothing
        Me.T_Lab_기사이름.Location = New System.Drawing.Point(16, 15)
        Me.T_Lab_기사이름.Name = "T_Lab_기사이름"
        Me.T_Lab_기사이름.Size = New System.Drawing.Size(134, 39)
        Me.T_Lab_기사이름.TabIndex = 0
        Me.T_Lab_기사이름.Text = "기사이름"
        Me.T_Lab_기사이름.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_카드현금으로완료
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(418, 326)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tlab_결제금액)
        Me.Controls.Add(Me.PIC_현금_기본)
        Me.Controls.Add(Me.PIC_현금_MO)
        Me.Controls.Add(Me.PIC_현금_MD)
        Me.Controls.Add(Me.P_현금)
        Me.Controls.Add(Me.PIC_예치금_사용안됨)
        Me.Controls.Add(Me.PIC_예치금_잔액부족)
        Me.Controls.Add(Me.PIC_예치금_기본)
        Me.Controls.Add(Me.PIC_예치금_Md)
        Me.Controls.Add(Me.PIC_예치금_Mo)
        Me.Controls.Add(Me.PIC_예치금)
        Me.Controls.Add(Me.P_닫기_기본)
        Me.Controls.Add(Me.P_닫기Mo)
        Me.Controls.Add(Me.P_닫기)
        Me.Controls.Add(Me.t지급확인)
        Me.Controls.Add(Me.T_Lab_기사이름)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_카드현금으로완료"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form3"
        CType(Me.P_닫기, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_닫기Mo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_닫기_기본, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_예치금, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_현금, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_예치금_Mo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_예치금_Md, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_예치금_기본, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_현금_MD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_현금_MO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_현금_기본, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_예치금_잔액부족, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_예치금_사용안됨, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents T_Lab_기사이름 As LANVOLOR.TLabel
    Friend WithEvents t지급확인 As LANVOLOR.TLabel
    Friend WithEvents P_닫기 As System.Windows.Forms.PictureBox
    Friend WithEvents P_닫기Mo As System.Windows.Forms.PictureBox
    Friend WithEvents P_닫기_기본 As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_예치금 As System.Windows.Forms.PictureBox
    Friend WithEvents P_현금 As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_예치금_Mo As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_예치금_Md As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_예치금_기본 As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_현금_MD As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_현금_MO As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_현금_기본 As System.Windows.Forms.PictureBox
    Friend WithEvents Tlab_결제금액 As LANVOLOR.TLabel
    Friend WithEvents PIC_예치금_잔액부족 As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_예치금_사용안됨 As System.Windows.Forms.PictureBox

End Class
End Namespace

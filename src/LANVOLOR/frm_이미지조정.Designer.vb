Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_이미지조정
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
        Me.TRACK_크기 = New System.Windows.Forms.TrackBar()
        Me.txt_크기비율 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TRACK_투명도 = New System.Windows.Forms.TrackBar()
        Me.txt_투명도 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.TRACK_크기, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TRACK_투명도, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TRACK_크기
        '
        Me.TRACK_크기.AutoSize = False
        Me.TRACK_크기.Location = New System.Drawing.Point(76, 30)
        Me.TRACK_크기.Margin = New System.Windows.Forms.Padding(4)
        Me.TRACK_크기.Maximum = 100
        Me.TRACK_크기.Name = "TRACK_크기"
        Me.TRACK_크기.Size = New System.Drawing.Size(322, 51)
        Me.TRACK_크기.TabIndex = 0
        Me.TRACK_크기.TickFrequency = 10
        Me.TRACK_크기.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TRACK_크기.Value = 50
        '
        'txt_크기비율
        '
        Me.txt_크기비율.Location = New System.Drawing.Point(17, 37)
        Me.txt_크기비율.Name = "txt_크기비율"
        Me.txt_크기비율.Size = New System.Drawing.Size(59, 26)
        Me.txt_크기비율.TabIndex = 1
        Me.txt_크기비율.Text = "100"
        Me.txt_크기비율.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(81, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(225, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "50"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(374, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "100%"
        '
        'TRACK_투명도
        '
        Me.TRACK_투명도.AutoSize = False
        Me.TRACK_투명도.Location = New System.Drawing.Point(76, 109)
        Me.TRACK_투명도.Margin = New System.Windows.Forms.Padding(4)
        Me.TRACK_투명도.Maximum = 100
        Me.TRACK_투명도.Name = "TRACK_투명도"
        Me.TRACK_투명도.Size = New System.Drawing.Size(322, 51)
        Me.TRACK_투명도.TabIndex = 0
        Me.TRACK_투명도.TickFrequency = 10
        Me.TRACK_투명도.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TRACK_투명도.Value = 50
        '
        'txt_투명도
        '
        Me.txt_투명도.Location = New System.Drawing.Point(17, 116)
        Me.txt_투명도.Name = "txt_투명도"
        Me.txt_투명도.Size = New System.Drawing.Size(59, 26)
        Me.txt_투명도.TabIndex = 1
        Me.txt_투명도.Text = "100"
        Me.txt_투명도.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(81, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(225, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "50"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(374, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "100%"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(204, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "배경 실사이즈"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(212, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 16)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "투명도(%)"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(186, 183)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(108, 28)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "설정완료 및 닫기"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frm_이미지조정
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 223)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_투명도)
        Me.Controls.Add(Me.txt_크기비율)
        Me.Controls.Add(Me.TRACK_투명도)
        Me.Controls.Add(Me.TRACK_크기)
        Me.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frm_이미지조정"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "사이즈 조정 프로그램"
        CType(Me.TRACK_크기, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TRACK_투명도, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TRACK_크기 As System.Windows.Forms.TrackBar
    Friend WithEvents txt_크기비율 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TRACK_투명도 As System.Windows.Forms.TrackBar
    Friend WithEvents txt_투명도 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
End Namespace

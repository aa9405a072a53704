Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_2_1_문자발송_내역보기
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
        Me.btn통계확인 = New System.Windows.Forms.Button()
        Me.btn접수시간 = New System.Windows.Forms.Button()
        Me.msk시작일자 = New System.Windows.Forms.MaskedTextBox()
        Me.msk종료일자 = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Dbg_문자발송내역 = New System.Windows.Forms.DataGridView()
        CType(Me.Dbg_문자발송내역, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn통계확인
        '
        Me.btn통계확인.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn통계확인.Location = New System.Drawing.Point(269, 12)
        Me.btn통계확인.Name = "btn통계확인"
        Me.btn통계확인.Size = New System.Drawing.Size(84, 22)
        Me.btn통계확인.TabIndex = 86
        Me.btn통계확인.Text = "문자발송내역"
        Me.btn통계확인.UseVisualStyleBackColor = False
        '
        'btn접수시간
        '
        Me.btn접수시간.Location = New System.Drawing.Point(1, 12)
        Me.btn접수시간.Name = "btn접수시간"
        Me.btn접수시간.Size = New System.Drawing.Size(70, 21)
        Me.btn접수시간.TabIndex = 82
        Me.btn접수시간.Text = "현재일자"
        Me.btn접수시간.UseVisualStyleBackColor = True
        '
        'msk시작일자
        '
        Me.msk시작일자.Location = New System.Drawing.Point(71, 12)
        Me.msk시작일자.Mask = "0000/00/00"
        Me.msk시작일자.Name = "msk시작일자"
        Me.msk시작일자.Size = New System.Drawing.Size(70, 21)
        Me.msk시작일자.TabIndex = 84
        '
        'msk종료일자
        '
        Me.msk종료일자.Location = New System.Drawing.Point(182, 12)
        Me.msk종료일자.Mask = "0000/00/00"
        Me.msk종료일자.Name = "msk종료일자"
        Me.msk종료일자.Size = New System.Drawing.Size(73, 21)
        Me.msk종료일자.TabIndex = 83
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(147, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = "부터"
        '
        'Dbg_문자발송내역
        '
        Me.Dbg_문자발송내역.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dbg_문자발송내역.BackgroundColor = System.Drawing.Color.White
        Me.Dbg_문자발송내역.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbg_문자발송내역.Location = New System.Drawing.Point(3, 42)
        Me.Dbg_문자발송내역.Name = "Dbg_문자발송내역"
        Me.Dbg_문자발송내역.RowTemplate.Height = 23
        Me.Dbg_문자발송내역.Size = New System.Drawing.Size(1002, 699)
        Me.Dbg_문자발송내역.TabIndex = 87
        '
        'Frm_2_1_문자발송_내역보기
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 742)
        Me.Controls.Add(Me.Dbg_문자발송내역)
        Me.Controls.Add(Me.btn통계확인)
        Me.Controls.Add(Me.btn접수시간)
        Me.Controls.Add(Me.msk시작일자)
        Me.Controls.Add(Me.msk종료일자)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Frm_2_1_문자발송_내역보기"
        Me.Text = "Frm_2_1_통계확인"
        CType(Me.Dbg_문자발송내역, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn통계확인 As System.Windows.Forms.Button
    Friend WithEvents btn접수시간 As System.Windows.Forms.Button
    Friend WithEvents msk시작일자 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents msk종료일자 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Dbg_문자발송내역 As System.Windows.Forms.DataGridView
End Class
End Namespace

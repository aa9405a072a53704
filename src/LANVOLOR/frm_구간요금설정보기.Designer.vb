Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_구간요금설정보기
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
        Me.lbl제목 = New System.Windows.Forms.Label()
        Me.dgv구간요금 = New System.Windows.Forms.DataGridView()
        Me.lbl기본요금 = New System.Windows.Forms.Label()
        Me.btn닫기 = New System.Windows.Forms.Button()
        CType(Me.dgv구간요금, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl제목
        '
        Me.lbl제목.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl제목.Location = New System.Drawing.Point(12, 9)
        Me.lbl제목.Name = "lbl제목"
        Me.lbl제목.Size = New System.Drawing.Size(420, 24)
        Me.lbl제목.TabIndex = 0
        Me.lbl제목.Text = "거리요금 구간설정 (시작거리 ~ 종료거리 : 추가요금)"
        '
        'dgv구간요금
        '
        Me.dgv구간요금.AllowUserToAddRows = False
        Me.dgv구간요금.AllowUserToDeleteRows = False
        Me.dgv구간요금.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv구간요금.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv구간요금.Location = New System.Drawing.Point(12, 40)
        Me.dgv구간요금.Name = "dgv구간요금"
        Me.dgv구간요금.Size = New System.Drawing.Size(420, 300)
        Me.dgv구간요금.TabIndex = 1
        Me.dgv구간요금.ReadOnly = True
        Me.dgv구간요금.RowHeadersVisible = False
        Me.dgv구간요금.RowTemplate.Height = 23
        '
        'lbl기본요금
        '
        Me.lbl기본요금.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl기본요금.Location = New System.Drawing.Point(12, 350)
        Me.lbl기본요금.Name = "lbl기본요금"
        Me.lbl기본요금.Size = New System.Drawing.Size(300, 24)
        Me.lbl기본요금.TabIndex = 2
        '
        'btn닫기
        '
        Me.btn닫기.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn닫기.Location = New System.Drawing.Point(332, 346)
        Me.btn닫기.Name = "btn닫기"
        Me.btn닫기.Size = New System.Drawing.Size(100, 32)
        Me.btn닫기.TabIndex = 3
        Me.btn닫기.Text = "닫기"
        Me.btn닫기.UseVisualStyleBackColor = True
        '
        'frm_구간요금설정보기
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 390)
        Me.Controls.Add(Me.lbl제목)
        Me.Controls.Add(Me.dgv구간요금)
        Me.Controls.Add(Me.lbl기본요금)
        Me.Controls.Add(Me.btn닫기)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_구간요금설정보기"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "구간요금 설정보기"
        CType(Me.dgv구간요금, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl제목 As System.Windows.Forms.Label
    Friend WithEvents dgv구간요금 As System.Windows.Forms.DataGridView
    Friend WithEvents lbl기본요금 As System.Windows.Forms.Label
    Friend WithEvents btn닫기 As System.Windows.Forms.Button
End Class
End Namespace

Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_고객관리_엑셀파일변환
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
        Me.lbl파일 = New System.Windows.Forms.Label()
        Me.txt파일 = New System.Windows.Forms.TextBox()
        Me.btn파일선택 = New System.Windows.Forms.Button()
        Me.dgv미리보기 = New System.Windows.Forms.DataGridView()
        Me.lbl건수 = New System.Windows.Forms.Label()
        Me.btn저장 = New System.Windows.Forms.Button()
        Me.btn닫기 = New System.Windows.Forms.Button()
        CType(Me.dgv미리보기, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl파일
        '
        Me.lbl파일.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl파일.Location = New System.Drawing.Point(12, 15)
        Me.lbl파일.Name = "lbl파일"
        Me.lbl파일.Size = New System.Drawing.Size(70, 24)
        Me.lbl파일.TabIndex = 0
        Me.lbl파일.Text = "파일"
        '
        'txt파일
        '
        Me.txt파일.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt파일.Location = New System.Drawing.Point(85, 12)
        Me.txt파일.Name = "txt파일"
        Me.txt파일.Size = New System.Drawing.Size(420, 24)
        Me.txt파일.TabIndex = 1
        Me.txt파일.ReadOnly = True
        '
        'btn파일선택
        '
        Me.btn파일선택.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn파일선택.Location = New System.Drawing.Point(510, 10)
        Me.btn파일선택.Name = "btn파일선택"
        Me.btn파일선택.Size = New System.Drawing.Size(90, 28)
        Me.btn파일선택.TabIndex = 2
        Me.btn파일선택.Text = "찾기..."
        Me.btn파일선택.UseVisualStyleBackColor = True
        '
        'dgv미리보기
        '
        Me.dgv미리보기.AllowUserToAddRows = False
        Me.dgv미리보기.AllowUserToDeleteRows = False
        Me.dgv미리보기.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv미리보기.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv미리보기.Location = New System.Drawing.Point(12, 45)
        Me.dgv미리보기.Name = "dgv미리보기"
        Me.dgv미리보기.Size = New System.Drawing.Size(588, 330)
        Me.dgv미리보기.TabIndex = 3
        Me.dgv미리보기.ReadOnly = True
        Me.dgv미리보기.RowHeadersVisible = False
        Me.dgv미리보기.RowTemplate.Height = 23
        '
        'lbl건수
        '
        Me.lbl건수.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl건수.Location = New System.Drawing.Point(12, 385)
        Me.lbl건수.Name = "lbl건수"
        Me.lbl건수.Size = New System.Drawing.Size(360, 24)
        Me.lbl건수.TabIndex = 4
        '
        'btn저장
        '
        Me.btn저장.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn저장.Location = New System.Drawing.Point(390, 380)
        Me.btn저장.Name = "btn저장"
        Me.btn저장.Size = New System.Drawing.Size(100, 34)
        Me.btn저장.TabIndex = 5
        Me.btn저장.Text = "변환저장"
        Me.btn저장.UseVisualStyleBackColor = True
        '
        'btn닫기
        '
        Me.btn닫기.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn닫기.Location = New System.Drawing.Point(500, 380)
        Me.btn닫기.Name = "btn닫기"
        Me.btn닫기.Size = New System.Drawing.Size(100, 34)
        Me.btn닫기.TabIndex = 6
        Me.btn닫기.Text = "닫기"
        Me.btn닫기.UseVisualStyleBackColor = True
        '
        'Frm_고객관리_엑셀파일변환
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 425)
        Me.Controls.Add(Me.lbl파일)
        Me.Controls.Add(Me.txt파일)
        Me.Controls.Add(Me.btn파일선택)
        Me.Controls.Add(Me.dgv미리보기)
        Me.Controls.Add(Me.lbl건수)
        Me.Controls.Add(Me.btn저장)
        Me.Controls.Add(Me.btn닫기)
        Me.Name = "Frm_고객관리_엑셀파일변환"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "고객관리 엑셀파일 변환"
        CType(Me.dgv미리보기, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl파일 As System.Windows.Forms.Label
    Friend WithEvents txt파일 As System.Windows.Forms.TextBox
    Friend WithEvents btn파일선택 As System.Windows.Forms.Button
    Friend WithEvents dgv미리보기 As System.Windows.Forms.DataGridView
    Friend WithEvents lbl건수 As System.Windows.Forms.Label
    Friend WithEvents btn저장 As System.Windows.Forms.Button
    Friend WithEvents btn닫기 As System.Windows.Forms.Button
End Class
End Namespace

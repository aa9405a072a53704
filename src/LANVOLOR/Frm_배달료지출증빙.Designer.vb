Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_배달료지출증빙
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
        Me.lbl안내 = New System.Windows.Forms.Label()
        Me.lbl증빙번호 = New System.Windows.Forms.Label()
        Me.txt증빙번호 = New System.Windows.Forms.TextBox()
        Me.lbl금액 = New System.Windows.Forms.Label()
        Me.txt금액 = New System.Windows.Forms.TextBox()
        Me.btn등록 = New System.Windows.Forms.Button()
        Me.dgv내역 = New System.Windows.Forms.DataGridView()
        Me.btn닫기 = New System.Windows.Forms.Button()
        CType(Me.dgv내역, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl안내
        '
        Me.lbl안내.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl안내.Location = New System.Drawing.Point(12, 12)
        Me.lbl안내.Name = "lbl안내"
        Me.lbl안내.Size = New System.Drawing.Size(423, 40)
        Me.lbl안내.TabIndex = 0
        Me.lbl안내.Text = "배달료 지출증빙(사업자 지출증빙용 현금영수증) 번호와 금액을 등록합니다."
        '
        'lbl증빙번호
        '
        Me.lbl증빙번호.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl증빙번호.Location = New System.Drawing.Point(12, 62)
        Me.lbl증빙번호.Name = "lbl증빙번호"
        Me.lbl증빙번호.Size = New System.Drawing.Size(110, 24)
        Me.lbl증빙번호.TabIndex = 1
        Me.lbl증빙번호.Text = "사업자번호/전화"
        '
        'txt증빙번호
        '
        Me.txt증빙번호.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt증빙번호.Location = New System.Drawing.Point(125, 60)
        Me.txt증빙번호.Name = "txt증빙번호"
        Me.txt증빙번호.Size = New System.Drawing.Size(200, 24)
        Me.txt증빙번호.TabIndex = 2
        '
        'lbl금액
        '
        Me.lbl금액.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl금액.Location = New System.Drawing.Point(12, 95)
        Me.lbl금액.Name = "lbl금액"
        Me.lbl금액.Size = New System.Drawing.Size(110, 24)
        Me.lbl금액.TabIndex = 3
        Me.lbl금액.Text = "금액"
        '
        'txt금액
        '
        Me.txt금액.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt금액.Location = New System.Drawing.Point(125, 93)
        Me.txt금액.Name = "txt금액"
        Me.txt금액.Size = New System.Drawing.Size(200, 24)
        Me.txt금액.TabIndex = 4
        Me.txt금액.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btn등록
        '
        Me.btn등록.Font = New System.Drawing.Font("맑은 고딕", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn등록.Location = New System.Drawing.Point(335, 58)
        Me.btn등록.Name = "btn등록"
        Me.btn등록.Size = New System.Drawing.Size(100, 60)
        Me.btn등록.TabIndex = 5
        Me.btn등록.Text = "등록"
        Me.btn등록.UseVisualStyleBackColor = True
        '
        'dgv내역
        '
        Me.dgv내역.AllowUserToAddRows = False
        Me.dgv내역.AllowUserToDeleteRows = False
        Me.dgv내역.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv내역.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv내역.Location = New System.Drawing.Point(12, 130)
        Me.dgv내역.Name = "dgv내역"
        Me.dgv내역.Size = New System.Drawing.Size(423, 200)
        Me.dgv내역.TabIndex = 6
        Me.dgv내역.ReadOnly = True
        Me.dgv내역.RowHeadersVisible = False
        Me.dgv내역.RowTemplate.Height = 23
        '
        'btn닫기
        '
        Me.btn닫기.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn닫기.Location = New System.Drawing.Point(335, 338)
        Me.btn닫기.Name = "btn닫기"
        Me.btn닫기.Size = New System.Drawing.Size(100, 34)
        Me.btn닫기.TabIndex = 7
        Me.btn닫기.Text = "닫기"
        Me.btn닫기.UseVisualStyleBackColor = True
        '
        'Frm_배달료지출증빙
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 384)
        Me.Controls.Add(Me.lbl안내)
        Me.Controls.Add(Me.lbl증빙번호)
        Me.Controls.Add(Me.txt증빙번호)
        Me.Controls.Add(Me.lbl금액)
        Me.Controls.Add(Me.txt금액)
        Me.Controls.Add(Me.btn등록)
        Me.Controls.Add(Me.dgv내역)
        Me.Controls.Add(Me.btn닫기)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_배달료지출증빙"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "배달료 지출증빙"
        CType(Me.dgv내역, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl안내 As System.Windows.Forms.Label
    Friend WithEvents lbl증빙번호 As System.Windows.Forms.Label
    Friend WithEvents txt증빙번호 As System.Windows.Forms.TextBox
    Friend WithEvents lbl금액 As System.Windows.Forms.Label
    Friend WithEvents txt금액 As System.Windows.Forms.TextBox
    Friend WithEvents btn등록 As System.Windows.Forms.Button
    Friend WithEvents dgv내역 As System.Windows.Forms.DataGridView
    Friend WithEvents btn닫기 As System.Windows.Forms.Button
End Class
End Namespace

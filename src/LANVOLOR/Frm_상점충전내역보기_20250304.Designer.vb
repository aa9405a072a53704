Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_상점충전내역보기_20250304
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
        Me.lbl기간 = New System.Windows.Forms.Label()
        Me.dtp시작 = New System.Windows.Forms.DateTimePicker()
        Me.lbl물결 = New System.Windows.Forms.Label()
        Me.dtp종료 = New System.Windows.Forms.DateTimePicker()
        Me.btn조회 = New System.Windows.Forms.Button()
        Me.dgv충전내역 = New System.Windows.Forms.DataGridView()
        Me.lbl합계 = New System.Windows.Forms.Label()
        Me.btn닫기 = New System.Windows.Forms.Button()
        CType(Me.dgv충전내역, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl기간
        '
        Me.lbl기간.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl기간.Location = New System.Drawing.Point(12, 15)
        Me.lbl기간.Name = "lbl기간"
        Me.lbl기간.Size = New System.Drawing.Size(40, 24)
        Me.lbl기간.TabIndex = 0
        Me.lbl기간.Text = "기간"
        '
        'dtp시작
        '
        Me.dtp시작.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtp시작.Location = New System.Drawing.Point(55, 12)
        Me.dtp시작.Name = "dtp시작"
        Me.dtp시작.Size = New System.Drawing.Size(130, 24)
        Me.dtp시작.TabIndex = 1
        Me.dtp시작.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'lbl물결
        '
        Me.lbl물결.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl물결.Location = New System.Drawing.Point(190, 15)
        Me.lbl물결.Name = "lbl물결"
        Me.lbl물결.Size = New System.Drawing.Size(20, 24)
        Me.lbl물결.TabIndex = 2
        Me.lbl물결.Text = "~"
        '
        'dtp종료
        '
        Me.dtp종료.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtp종료.Location = New System.Drawing.Point(212, 12)
        Me.dtp종료.Name = "dtp종료"
        Me.dtp종료.Size = New System.Drawing.Size(130, 24)
        Me.dtp종료.TabIndex = 3
        Me.dtp종료.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'btn조회
        '
        Me.btn조회.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn조회.Location = New System.Drawing.Point(350, 10)
        Me.btn조회.Name = "btn조회"
        Me.btn조회.Size = New System.Drawing.Size(80, 28)
        Me.btn조회.TabIndex = 4
        Me.btn조회.Text = "조회"
        Me.btn조회.UseVisualStyleBackColor = True
        '
        'dgv충전내역
        '
        Me.dgv충전내역.AllowUserToAddRows = False
        Me.dgv충전내역.AllowUserToDeleteRows = False
        Me.dgv충전내역.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv충전내역.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv충전내역.Location = New System.Drawing.Point(12, 45)
        Me.dgv충전내역.Name = "dgv충전내역"
        Me.dgv충전내역.Size = New System.Drawing.Size(560, 320)
        Me.dgv충전내역.TabIndex = 5
        Me.dgv충전내역.ReadOnly = True
        Me.dgv충전내역.RowHeadersVisible = False
        Me.dgv충전내역.RowTemplate.Height = 23
        '
        'lbl합계
        '
        Me.lbl합계.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl합계.Location = New System.Drawing.Point(12, 373)
        Me.lbl합계.Name = "lbl합계"
        Me.lbl합계.Size = New System.Drawing.Size(400, 24)
        Me.lbl합계.TabIndex = 6
        '
        'btn닫기
        '
        Me.btn닫기.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn닫기.Location = New System.Drawing.Point(472, 369)
        Me.btn닫기.Name = "btn닫기"
        Me.btn닫기.Size = New System.Drawing.Size(100, 32)
        Me.btn닫기.TabIndex = 7
        Me.btn닫기.Text = "닫기"
        Me.btn닫기.UseVisualStyleBackColor = True
        '
        'Frm_상점충전내역보기_20250304
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 412)
        Me.Controls.Add(Me.lbl기간)
        Me.Controls.Add(Me.dtp시작)
        Me.Controls.Add(Me.lbl물결)
        Me.Controls.Add(Me.dtp종료)
        Me.Controls.Add(Me.btn조회)
        Me.Controls.Add(Me.dgv충전내역)
        Me.Controls.Add(Me.lbl합계)
        Me.Controls.Add(Me.btn닫기)
        Me.Name = "Frm_상점충전내역보기_20250304"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "상점 충전내역 보기"
        CType(Me.dgv충전내역, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl기간 As System.Windows.Forms.Label
    Friend WithEvents dtp시작 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl물결 As System.Windows.Forms.Label
    Friend WithEvents dtp종료 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btn조회 As System.Windows.Forms.Button
    Friend WithEvents dgv충전내역 As System.Windows.Forms.DataGridView
    Friend WithEvents lbl합계 As System.Windows.Forms.Label
    Friend WithEvents btn닫기 As System.Windows.Forms.Button
End Class
End Namespace

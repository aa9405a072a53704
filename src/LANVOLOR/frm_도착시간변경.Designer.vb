Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_도착시간변경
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
        Me.lbl현재도착시간 = New System.Windows.Forms.Label()
        Me.lbl추가 = New System.Windows.Forms.Label()
        Me.num추가분 = New System.Windows.Forms.NumericUpDown()
        Me.lbl변경도착시간 = New System.Windows.Forms.Label()
        Me.btn확인 = New System.Windows.Forms.Button()
        Me.btn취소 = New System.Windows.Forms.Button()
        CType(Me.num추가분, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl안내
        '
        Me.lbl안내.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl안내.Location = New System.Drawing.Point(12, 12)
        Me.lbl안내.Name = "lbl안내"
        Me.lbl안내.Size = New System.Drawing.Size(360, 40)
        Me.lbl안내.TabIndex = 0
        Me.lbl안내.Text = "배차된 주문의 도착시간을 변경합니다. 추가할 시간(분)을 선택하세요."
        '
        'lbl현재도착시간
        '
        Me.lbl현재도착시간.Font = New System.Drawing.Font("맑은 고딕", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl현재도착시간.Location = New System.Drawing.Point(12, 60)
        Me.lbl현재도착시간.Name = "lbl현재도착시간"
        Me.lbl현재도착시간.Size = New System.Drawing.Size(360, 30)
        Me.lbl현재도착시간.TabIndex = 1
        '
        'lbl추가
        '
        Me.lbl추가.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl추가.Location = New System.Drawing.Point(12, 105)
        Me.lbl추가.Name = "lbl추가"
        Me.lbl추가.Size = New System.Drawing.Size(120, 26)
        Me.lbl추가.TabIndex = 2
        Me.lbl추가.Text = "추가시간(분)"
        '
        'num추가분
        '
        Me.num추가분.Font = New System.Drawing.Font("맑은 고딕", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.num추가분.Location = New System.Drawing.Point(140, 102)
        Me.num추가분.Name = "num추가분"
        Me.num추가분.Size = New System.Drawing.Size(100, 26)
        Me.num추가분.TabIndex = 3
        Me.num추가분.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.num추가분.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.num추가분.Minimum = New Decimal(New Integer() {60, 0, 0, -2147483648})
        Me.num추가분.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl변경도착시간
        '
        Me.lbl변경도착시간.Font = New System.Drawing.Font("맑은 고딕", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl변경도착시간.Location = New System.Drawing.Point(12, 140)
        Me.lbl변경도착시간.Name = "lbl변경도착시간"
        Me.lbl변경도착시간.Size = New System.Drawing.Size(360, 30)
        Me.lbl변경도착시간.TabIndex = 4
        Me.lbl변경도착시간.ForeColor = System.Drawing.Color.Blue
        '
        'btn확인
        '
        Me.btn확인.Font = New System.Drawing.Font("맑은 고딕", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn확인.Location = New System.Drawing.Point(100, 185)
        Me.btn확인.Name = "btn확인"
        Me.btn확인.Size = New System.Drawing.Size(110, 40)
        Me.btn확인.TabIndex = 5
        Me.btn확인.Text = "확인"
        Me.btn확인.UseVisualStyleBackColor = True
        '
        'btn취소
        '
        Me.btn취소.Font = New System.Drawing.Font("맑은 고딕", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn취소.Location = New System.Drawing.Point(220, 185)
        Me.btn취소.Name = "btn취소"
        Me.btn취소.Size = New System.Drawing.Size(110, 40)
        Me.btn취소.TabIndex = 6
        Me.btn취소.Text = "취소"
        Me.btn취소.UseVisualStyleBackColor = True
        '
        'frm_도착시간변경
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 240)
        Me.Controls.Add(Me.lbl안내)
        Me.Controls.Add(Me.lbl현재도착시간)
        Me.Controls.Add(Me.lbl추가)
        Me.Controls.Add(Me.num추가분)
        Me.Controls.Add(Me.lbl변경도착시간)
        Me.Controls.Add(Me.btn확인)
        Me.Controls.Add(Me.btn취소)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_도착시간변경"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "도착시간 변경"
        CType(Me.num추가분, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl안내 As System.Windows.Forms.Label
    Friend WithEvents lbl현재도착시간 As System.Windows.Forms.Label
    Friend WithEvents lbl추가 As System.Windows.Forms.Label
    Friend WithEvents num추가분 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl변경도착시간 As System.Windows.Forms.Label
    Friend WithEvents btn확인 As System.Windows.Forms.Button
    Friend WithEvents btn취소 As System.Windows.Forms.Button
End Class
End Namespace

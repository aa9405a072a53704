Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_카드결제요청금액변경_201512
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
        Me.lbl현재금액 = New System.Windows.Forms.Label()
        Me.lbl변경금액 = New System.Windows.Forms.Label()
        Me.txt변경금액 = New System.Windows.Forms.TextBox()
        Me.btn확인 = New System.Windows.Forms.Button()
        Me.btn취소 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl안내
        '
        Me.lbl안내.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl안내.Location = New System.Drawing.Point(12, 12)
        Me.lbl안내.Name = "lbl안내"
        Me.lbl안내.Size = New System.Drawing.Size(300, 24)
        Me.lbl안내.TabIndex = 0
        Me.lbl안내.Text = "카드결제 요청금액을 변경합니다."
        '
        'lbl현재금액
        '
        Me.lbl현재금액.Font = New System.Drawing.Font("맑은 고딕", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl현재금액.Location = New System.Drawing.Point(12, 45)
        Me.lbl현재금액.Name = "lbl현재금액"
        Me.lbl현재금액.Size = New System.Drawing.Size(300, 28)
        Me.lbl현재금액.TabIndex = 1
        '
        'lbl변경금액
        '
        Me.lbl변경금액.Font = New System.Drawing.Font("맑은 고딕", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl변경금액.Location = New System.Drawing.Point(12, 85)
        Me.lbl변경금액.Name = "lbl변경금액"
        Me.lbl변경금액.Size = New System.Drawing.Size(100, 26)
        Me.lbl변경금액.TabIndex = 2
        Me.lbl변경금액.Text = "변경금액"
        '
        'txt변경금액
        '
        Me.txt변경금액.Font = New System.Drawing.Font("맑은 고딕", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt변경금액.Location = New System.Drawing.Point(115, 82)
        Me.txt변경금액.Name = "txt변경금액"
        Me.txt변경금액.Size = New System.Drawing.Size(197, 26)
        Me.txt변경금액.TabIndex = 3
        Me.txt변경금액.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btn확인
        '
        Me.btn확인.Font = New System.Drawing.Font("맑은 고딕", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn확인.Location = New System.Drawing.Point(60, 125)
        Me.btn확인.Name = "btn확인"
        Me.btn확인.Size = New System.Drawing.Size(120, 40)
        Me.btn확인.TabIndex = 4
        Me.btn확인.Text = "확인"
        Me.btn확인.UseVisualStyleBackColor = True
        '
        'btn취소
        '
        Me.btn취소.Font = New System.Drawing.Font("맑은 고딕", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn취소.Location = New System.Drawing.Point(190, 125)
        Me.btn취소.Name = "btn취소"
        Me.btn취소.Size = New System.Drawing.Size(120, 40)
        Me.btn취소.TabIndex = 5
        Me.btn취소.Text = "취소"
        Me.btn취소.UseVisualStyleBackColor = True
        '
        'frm_카드결제요청금액변경_201512
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(326, 180)
        Me.Controls.Add(Me.lbl안내)
        Me.Controls.Add(Me.lbl현재금액)
        Me.Controls.Add(Me.lbl변경금액)
        Me.Controls.Add(Me.txt변경금액)
        Me.Controls.Add(Me.btn확인)
        Me.Controls.Add(Me.btn취소)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_카드결제요청금액변경_201512"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "카드결제 요청금액 변경"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl안내 As System.Windows.Forms.Label
    Friend WithEvents lbl현재금액 As System.Windows.Forms.Label
    Friend WithEvents lbl변경금액 As System.Windows.Forms.Label
    Friend WithEvents txt변경금액 As System.Windows.Forms.TextBox
    Friend WithEvents btn확인 As System.Windows.Forms.Button
    Friend WithEvents btn취소 As System.Windows.Forms.Button
End Class
End Namespace

Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_1_암호변경_2021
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
        Me.lbl현재암호 = New System.Windows.Forms.Label()
        Me.txt현재암호 = New System.Windows.Forms.TextBox()
        Me.lbl새암호 = New System.Windows.Forms.Label()
        Me.txt새암호 = New System.Windows.Forms.TextBox()
        Me.lbl새암호확인 = New System.Windows.Forms.Label()
        Me.txt새암호확인 = New System.Windows.Forms.TextBox()
        Me.btn변경 = New System.Windows.Forms.Button()
        Me.btn취소 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl현재암호
        '
        Me.lbl현재암호.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl현재암호.Location = New System.Drawing.Point(12, 15)
        Me.lbl현재암호.Name = "lbl현재암호"
        Me.lbl현재암호.Size = New System.Drawing.Size(110, 24)
        Me.lbl현재암호.TabIndex = 0
        Me.lbl현재암호.Text = "현재 암호"
        '
        'txt현재암호
        '
        Me.txt현재암호.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현재암호.Location = New System.Drawing.Point(125, 12)
        Me.txt현재암호.Name = "txt현재암호"
        Me.txt현재암호.Size = New System.Drawing.Size(180, 24)
        Me.txt현재암호.TabIndex = 1
        Me.txt현재암호.UseSystemPasswordChar = True
        '
        'lbl새암호
        '
        Me.lbl새암호.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl새암호.Location = New System.Drawing.Point(12, 48)
        Me.lbl새암호.Name = "lbl새암호"
        Me.lbl새암호.Size = New System.Drawing.Size(110, 24)
        Me.lbl새암호.TabIndex = 2
        Me.lbl새암호.Text = "새 암호"
        '
        'txt새암호
        '
        Me.txt새암호.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt새암호.Location = New System.Drawing.Point(125, 45)
        Me.txt새암호.Name = "txt새암호"
        Me.txt새암호.Size = New System.Drawing.Size(180, 24)
        Me.txt새암호.TabIndex = 3
        Me.txt새암호.UseSystemPasswordChar = True
        '
        'lbl새암호확인
        '
        Me.lbl새암호확인.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl새암호확인.Location = New System.Drawing.Point(12, 81)
        Me.lbl새암호확인.Name = "lbl새암호확인"
        Me.lbl새암호확인.Size = New System.Drawing.Size(110, 24)
        Me.lbl새암호확인.TabIndex = 4
        Me.lbl새암호확인.Text = "새 암호 확인"
        '
        'txt새암호확인
        '
        Me.txt새암호확인.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt새암호확인.Location = New System.Drawing.Point(125, 78)
        Me.txt새암호확인.Name = "txt새암호확인"
        Me.txt새암호확인.Size = New System.Drawing.Size(180, 24)
        Me.txt새암호확인.TabIndex = 5
        Me.txt새암호확인.UseSystemPasswordChar = True
        '
        'btn변경
        '
        Me.btn변경.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn변경.Location = New System.Drawing.Point(60, 118)
        Me.btn변경.Name = "btn변경"
        Me.btn변경.Size = New System.Drawing.Size(110, 36)
        Me.btn변경.TabIndex = 6
        Me.btn변경.Text = "변경"
        Me.btn변경.UseVisualStyleBackColor = True
        '
        'btn취소
        '
        Me.btn취소.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn취소.Location = New System.Drawing.Point(180, 118)
        Me.btn취소.Name = "btn취소"
        Me.btn취소.Size = New System.Drawing.Size(110, 36)
        Me.btn취소.TabIndex = 7
        Me.btn취소.Text = "취소"
        Me.btn취소.UseVisualStyleBackColor = True
        '
        'Frm_1_암호변경_2021
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 170)
        Me.Controls.Add(Me.lbl현재암호)
        Me.Controls.Add(Me.txt현재암호)
        Me.Controls.Add(Me.lbl새암호)
        Me.Controls.Add(Me.txt새암호)
        Me.Controls.Add(Me.lbl새암호확인)
        Me.Controls.Add(Me.txt새암호확인)
        Me.Controls.Add(Me.btn변경)
        Me.Controls.Add(Me.btn취소)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_1_암호변경_2021"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "암호 변경"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl현재암호 As System.Windows.Forms.Label
    Friend WithEvents txt현재암호 As System.Windows.Forms.TextBox
    Friend WithEvents lbl새암호 As System.Windows.Forms.Label
    Friend WithEvents txt새암호 As System.Windows.Forms.TextBox
    Friend WithEvents lbl새암호확인 As System.Windows.Forms.Label
    Friend WithEvents txt새암호확인 As System.Windows.Forms.TextBox
    Friend WithEvents btn변경 As System.Windows.Forms.Button
    Friend WithEvents btn취소 As System.Windows.Forms.Button
End Class
End Namespace

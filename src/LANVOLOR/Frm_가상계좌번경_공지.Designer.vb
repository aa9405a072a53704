Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_가상계좌번경_공지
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
        Me.lab_가상계좌 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.P_가상계좌변경공지 = New System.Windows.Forms.Panel()
        Me.P_가상계좌변경공지.SuspendLayout()
        Me.SuspendLayout()
        '
        'lab_가상계좌
        '
        Me.lab_가상계좌.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lab_가상계좌.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_가상계좌.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lab_가상계좌.Location = New System.Drawing.Point(18, 157)
        Me.lab_가상계좌.Name = "lab_가상계좌"
        Me.lab_가상계좌.Size = New System.Drawing.Size(478, 93)
        Me.lab_가상계좌.TabIndex = 0
        Me.lab_가상계좌.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(149, 304)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(191, 50)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "확인"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(417, 403)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(191, 50)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "다시는 보지않음"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(53, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(352, 46)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "장비 점검이 완료되었습니다."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_가상계좌변경공지
        '
        Me.P_가상계좌변경공지.Controls.Add(Me.Label1)
        Me.P_가상계좌변경공지.Controls.Add(Me.Button1)
        Me.P_가상계좌변경공지.Controls.Add(Me.lab_가상계좌)
        Me.P_가상계좌변경공지.Location = New System.Drawing.Point(12, 12)
        Me.P_가상계좌변경공지.Name = "P_가상계좌변경공지"
        Me.P_가상계좌변경공지.Size = New System.Drawing.Size(507, 416)
        Me.P_가상계좌변경공지.TabIndex = 3
        '
        'Frm_가상계좌번경_공지
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 443)
        Me.Controls.Add(Me.P_가상계좌변경공지)
        Me.Controls.Add(Me.Button2)
        Me.Name = "Frm_가상계좌번경_공지"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "알림"
        Me.P_가상계좌변경공지.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lab_가상계좌 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents P_가상계좌변경공지 As System.Windows.Forms.Panel
End Class
End Namespace

Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_송금확인_임시_20250912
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
        Me.SubmitButton = New System.Windows.Forms.Button()
        Me.HolderLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.HolderTextBox = New System.Windows.Forms.TextBox()
        Me.AmountInput = New NumberInputControl.NumberInput()
        Me.MemoLabel = New System.Windows.Forms.Label()
        Me.MemoTextBox = New System.Windows.Forms.TextBox()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.ConfirmLabel = New System.Windows.Forms.Label()
        Me.PhoneLabel = New System.Windows.Forms.Label()
        Me.PhoneTextBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'SubmitButton
        '
        Me.SubmitButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SubmitButton.Location = New System.Drawing.Point(261, 318)
        Me.SubmitButton.Name = "Btn_입력전송"
        Me.SubmitButton.Size = New System.Drawing.Size(185, 45)
        Me.SubmitButton.TabIndex = 0
        Me.SubmitButton.Text = "입력완료 이체진행"
        Me.SubmitButton.UseVisualStyleBackColor = False
        '
        'HolderLabel
        '
        Me.HolderLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.HolderLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HolderLabel.Location = New System.Drawing.Point(15, 128)
        Me.HolderLabel.Name = "Label2"
        Me.HolderLabel.Size = New System.Drawing.Size(141, 37)
        Me.HolderLabel.TabIndex = 1
        Me.HolderLabel.Text = "입금은행"
        Me.HolderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountLabel
        '
        Me.AmountLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AmountLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AmountLabel.Location = New System.Drawing.Point(15, 174)
        Me.AmountLabel.Name = "Label3"
        Me.AmountLabel.Size = New System.Drawing.Size(141, 36)
        Me.AmountLabel.TabIndex = 1
        Me.AmountLabel.Text = "입금자"
        Me.AmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HolderTextBox
        '
        Me.HolderTextBox.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.HolderTextBox.Location = New System.Drawing.Point(169, 135)
        Me.HolderTextBox.Name = "Txt_예금주"
        Me.HolderTextBox.Size = New System.Drawing.Size(220, 26)
        Me.HolderTextBox.TabIndex = 2
        '
        'AmountInput
        '
        Me.AmountInput.AcceptsReturn = True
        Me.AmountInput.AcceptsTab = True
        Me.AmountInput.BackColor = System.Drawing.SystemColors.Window
        Me.AmountInput.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AmountInput.Location = New System.Drawing.Point(169, 182)
        Me.AmountInput.MaxLength = 12
        Me.AmountInput.Name = "num_입금액"
        Me.AmountInput.Size = New System.Drawing.Size(94, 22)
        Me.AmountInput.TabIndex = 21
        Me.AmountInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.AmountInput.TextNoComma = ""
        Me.AmountInput.Use1000Comma = True
        Me.AmountInput.UseEnterKey = False
        Me.AmountInput.UseFloatBelowZeroSize = 2
        Me.AmountInput.UseFloatInput = False
        Me.AmountInput.UseMinusInput = True
        '
        'MemoLabel
        '
        Me.MemoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MemoLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MemoLabel.Location = New System.Drawing.Point(15, 259)
        Me.MemoLabel.Name = "Label5"
        Me.MemoLabel.Size = New System.Drawing.Size(141, 33)
        Me.MemoLabel.TabIndex = 1
        Me.MemoLabel.Text = "전달 및 특이사항"
        Me.MemoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MemoTextBox
        '
        Me.MemoTextBox.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MemoTextBox.Location = New System.Drawing.Point(169, 266)
        Me.MemoTextBox.Name = "txt_전달사항"
        Me.MemoTextBox.Size = New System.Drawing.Size(324, 26)
        Me.MemoTextBox.TabIndex = 2
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.Red
        Me.HeaderLabel.Location = New System.Drawing.Point(17, 9)
        Me.HeaderLabel.Name = "Label1"
        Me.HeaderLabel.Size = New System.Drawing.Size(475, 27)
        Me.HeaderLabel.TabIndex = 22
        Me.HeaderLabel.Text = "거래처 계좌 정보"
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ConfirmLabel
        '
        Me.ConfirmLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.ConfirmLabel.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ConfirmLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ConfirmLabel.Location = New System.Drawing.Point(10, 46)
        Me.ConfirmLabel.Name = "Lab_확인"
        Me.ConfirmLabel.Size = New System.Drawing.Size(496, 49)
        Me.ConfirmLabel.TabIndex = 23
        Me.ConfirmLabel.Text = "돈을 나에게 자동으로 보내지는 주요고객에게 가이드를 참조하여 계좌정보를 확인하시고 확인 및 보안 을위해 식별 문자정보를 요구하였다면 아래칸에 확인하여 진행바랍니다. "
        Me.ConfirmLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PhoneLabel
        '
        Me.PhoneLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PhoneLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PhoneLabel.Location = New System.Drawing.Point(15, 218)
        Me.PhoneLabel.Name = "Label4"
        Me.PhoneLabel.Size = New System.Drawing.Size(141, 33)
        Me.PhoneLabel.TabIndex = 1
        Me.PhoneLabel.Text = "전화번호 뒤 4자리"
        Me.PhoneLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PhoneTextBox.Location = New System.Drawing.Point(168, 225)
        Me.PhoneTextBox.Name = "TXT_전화번호"
        Me.PhoneTextBox.Size = New System.Drawing.Size(324, 26)
        Me.PhoneTextBox.TabIndex = 2
        '
        'Frm_송금확인_임시_20250912
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 375)
        Me.Controls.Add(Me.ConfirmLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.AmountInput)
        Me.Controls.Add(Me.PhoneTextBox)
        Me.Controls.Add(Me.MemoTextBox)
        Me.Controls.Add(Me.HolderTextBox)
        Me.Controls.Add(Me.AmountLabel)
        Me.Controls.Add(Me.PhoneLabel)
        Me.Controls.Add(Me.MemoLabel)
        Me.Controls.Add(Me.HolderLabel)
        Me.Controls.Add(Me.SubmitButton)
        Me.Name = "Frm_송금확인_임시_20250912"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "(본사)거래내역 및 정지"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SubmitButton As System.Windows.Forms.Button
    Friend WithEvents HolderLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents HolderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountInput As NumberInputControl.NumberInput
    Friend WithEvents MemoLabel As System.Windows.Forms.Label
    Friend WithEvents MemoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents ConfirmLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneTextBox As System.Windows.Forms.TextBox
End Class
End Namespace

Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_배달요금_추가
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
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.KeypadPanel = New System.Windows.Forms.Panel()
        Me.MinusFiveHundredButton = New System.Windows.Forms.Button()
        Me.MinusThousandButton = New System.Windows.Forms.Button()
        Me.PlusHundredButton = New System.Windows.Forms.Button()
        Me.PlusThousandButton = New System.Windows.Forms.Button()
        Me.PlusFiveHundredButton = New System.Windows.Forms.Button()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.MinusHundredButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ExistingFeeLabel = New System.Windows.Forms.Label()
        Me.AddedAmountLabel = New System.Windows.Forms.Label()
        Me.AddedAmountCaptionLabel = New System.Windows.Forms.Label()
        Me.ChangedFeeLabel = New System.Windows.Forms.Label()
        Me.ChangedFeeCaptionLabel = New System.Windows.Forms.Label()
        Me.KeypadPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TitleLabel.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(12, 9)
        Me.TitleLabel.Name = "Label2"
        Me.TitleLabel.Size = New System.Drawing.Size(146, 46)
        Me.TitleLabel.TabIndex = 395
        Me.TitleLabel.Text = "기존배달요금"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeypadPanel
        '
        Me.KeypadPanel.Controls.Add(Me.MinusFiveHundredButton)
        Me.KeypadPanel.Controls.Add(Me.PlusHundredButton)
        Me.KeypadPanel.Controls.Add(Me.PlusThousandButton)
        Me.KeypadPanel.Controls.Add(Me.MinusThousandButton)
        Me.KeypadPanel.Controls.Add(Me.PlusFiveHundredButton)
        Me.KeypadPanel.Controls.Add(Me.ConfirmButton)
        Me.KeypadPanel.Controls.Add(Me.CancelButton)
        Me.KeypadPanel.Controls.Add(Me.MinusHundredButton)
        Me.KeypadPanel.Location = New System.Drawing.Point(12, 189)
        Me.KeypadPanel.Name = "p숫자버턴"
        Me.KeypadPanel.Size = New System.Drawing.Size(327, 327)
        Me.KeypadPanel.TabIndex = 393
        '
        'MinusFiveHundredButton
        '
        Me.MinusFiveHundredButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.MinusFiveHundredButton.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MinusFiveHundredButton.ForeColor = System.Drawing.Color.Navy
        Me.MinusFiveHundredButton.Location = New System.Drawing.Point(275, 78)
        Me.MinusFiveHundredButton.Name = "M500"
        Me.MinusFiveHundredButton.Size = New System.Drawing.Size(141, 69)
        Me.MinusFiveHundredButton.TabIndex = 300
        Me.MinusFiveHundredButton.Text = "-500"
        Me.MinusFiveHundredButton.UseVisualStyleBackColor = False
        Me.MinusFiveHundredButton.Visible = False
        '
        'MinusThousandButton
        '
        Me.MinusThousandButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.MinusThousandButton.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MinusThousandButton.ForeColor = System.Drawing.Color.Navy
        Me.MinusThousandButton.Location = New System.Drawing.Point(275, 153)
        Me.MinusThousandButton.Name = "M1000"
        Me.MinusThousandButton.Size = New System.Drawing.Size(141, 69)
        Me.MinusThousandButton.TabIndex = 306
        Me.MinusThousandButton.Text = "-1000"
        Me.MinusThousandButton.UseVisualStyleBackColor = False
        Me.MinusThousandButton.Visible = False
        '
        'PlusHundredButton
        '
        Me.PlusHundredButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PlusHundredButton.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PlusHundredButton.ForeColor = System.Drawing.Color.Navy
        Me.PlusHundredButton.Location = New System.Drawing.Point(80, 12)
        Me.PlusHundredButton.Name = "P100"
        Me.PlusHundredButton.Size = New System.Drawing.Size(141, 69)
        Me.PlusHundredButton.TabIndex = 303
        Me.PlusHundredButton.Text = "+100"
        Me.PlusHundredButton.UseVisualStyleBackColor = False
        '
        'PlusThousandButton
        '
        Me.PlusThousandButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PlusThousandButton.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PlusThousandButton.ForeColor = System.Drawing.Color.Navy
        Me.PlusThousandButton.Location = New System.Drawing.Point(80, 162)
        Me.PlusThousandButton.Name = "P1000"
        Me.PlusThousandButton.Size = New System.Drawing.Size(141, 69)
        Me.PlusThousandButton.TabIndex = 314
        Me.PlusThousandButton.Text = "+1000"
        Me.PlusThousandButton.UseVisualStyleBackColor = False
        '
        'PlusFiveHundredButton
        '
        Me.PlusFiveHundredButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PlusFiveHundredButton.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PlusFiveHundredButton.ForeColor = System.Drawing.Color.Navy
        Me.PlusFiveHundredButton.Location = New System.Drawing.Point(80, 87)
        Me.PlusFiveHundredButton.Name = "P500"
        Me.PlusFiveHundredButton.Size = New System.Drawing.Size(141, 69)
        Me.PlusFiveHundredButton.TabIndex = 301
        Me.PlusFiveHundredButton.Text = "+500"
        Me.PlusFiveHundredButton.UseVisualStyleBackColor = False
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ConfirmButton.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ConfirmButton.Location = New System.Drawing.Point(174, 245)
        Me.ConfirmButton.Name = "lab_배당요금추가완료"
        Me.ConfirmButton.Size = New System.Drawing.Size(141, 69)
        Me.ConfirmButton.TabIndex = 383
        Me.ConfirmButton.Text = "완료"
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'MinusHundredButton
        '
        Me.MinusHundredButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.MinusHundredButton.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MinusHundredButton.ForeColor = System.Drawing.Color.Navy
        Me.MinusHundredButton.Location = New System.Drawing.Point(275, 3)
        Me.MinusHundredButton.Name = "M100"
        Me.MinusHundredButton.Size = New System.Drawing.Size(141, 69)
        Me.MinusHundredButton.TabIndex = 299
        Me.MinusHundredButton.Text = "-100"
        Me.MinusHundredButton.UseVisualStyleBackColor = False
        Me.MinusHundredButton.Visible = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CancelButton.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold)
        Me.CancelButton.Location = New System.Drawing.Point(5, 245)
        Me.CancelButton.Name = "btn_배달요금추가_취소"
        Me.CancelButton.Size = New System.Drawing.Size(141, 69)
        Me.CancelButton.TabIndex = 375
        Me.CancelButton.Text = "취소"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'ExistingFeeLabel
        '
        Me.ExistingFeeLabel.BackColor = System.Drawing.Color.PowderBlue
        Me.ExistingFeeLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExistingFeeLabel.Font = New System.Drawing.Font("맑은 고딕", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ExistingFeeLabel.Location = New System.Drawing.Point(164, 9)
        Me.ExistingFeeLabel.Name = "lab_기존배달요금"
        Me.ExistingFeeLabel.Size = New System.Drawing.Size(163, 46)
        Me.ExistingFeeLabel.TabIndex = 390
        Me.ExistingFeeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AddedAmountLabel
        '
        Me.AddedAmountLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AddedAmountLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AddedAmountLabel.Font = New System.Drawing.Font("맑은 고딕", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AddedAmountLabel.Location = New System.Drawing.Point(164, 66)
        Me.AddedAmountLabel.Name = "lab_배달추가금액"
        Me.AddedAmountLabel.Size = New System.Drawing.Size(163, 46)
        Me.AddedAmountLabel.TabIndex = 390
        Me.AddedAmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AddedAmountCaptionLabel
        '
        Me.AddedAmountCaptionLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AddedAmountCaptionLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AddedAmountCaptionLabel.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AddedAmountCaptionLabel.Location = New System.Drawing.Point(12, 66)
        Me.AddedAmountCaptionLabel.Name = "Label4"
        Me.AddedAmountCaptionLabel.Size = New System.Drawing.Size(146, 46)
        Me.AddedAmountCaptionLabel.TabIndex = 395
        Me.AddedAmountCaptionLabel.Text = "배달추가금액"
        Me.AddedAmountCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChangedFeeLabel
        '
        Me.ChangedFeeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ChangedFeeLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ChangedFeeLabel.Font = New System.Drawing.Font("맑은 고딕", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ChangedFeeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ChangedFeeLabel.Location = New System.Drawing.Point(164, 117)
        Me.ChangedFeeLabel.Name = "lab_변경배달요금"
        Me.ChangedFeeLabel.Size = New System.Drawing.Size(163, 46)
        Me.ChangedFeeLabel.TabIndex = 390
        Me.ChangedFeeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChangedFeeCaptionLabel
        '
        Me.ChangedFeeCaptionLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ChangedFeeCaptionLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ChangedFeeCaptionLabel.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ChangedFeeCaptionLabel.Location = New System.Drawing.Point(12, 117)
        Me.ChangedFeeCaptionLabel.Name = "Label6"
        Me.ChangedFeeCaptionLabel.Size = New System.Drawing.Size(146, 46)
        Me.ChangedFeeCaptionLabel.TabIndex = 395
        Me.ChangedFeeCaptionLabel.Text = "변경배달요금"
        Me.ChangedFeeCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frm_배달요금_추가
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(351, 522)
        Me.Controls.Add(Me.ChangedFeeCaptionLabel)
        Me.Controls.Add(Me.AddedAmountCaptionLabel)
        Me.Controls.Add(Me.ChangedFeeLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.AddedAmountLabel)
        Me.Controls.Add(Me.KeypadPanel)
        Me.Controls.Add(Me.ExistingFeeLabel)
        Me.Name = "Frm_배달요금_추가"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "배달요금 변경"
        Me.KeypadPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents KeypadPanel As System.Windows.Forms.Panel
    Friend WithEvents MinusFiveHundredButton As System.Windows.Forms.Button
    Friend WithEvents MinusThousandButton As System.Windows.Forms.Button
    Friend WithEvents PlusHundredButton As System.Windows.Forms.Button
    Friend WithEvents PlusThousandButton As System.Windows.Forms.Button
    Friend WithEvents PlusFiveHundredButton As System.Windows.Forms.Button
    Friend WithEvents ConfirmButton As System.Windows.Forms.Button
    Friend WithEvents MinusHundredButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ExistingFeeLabel As System.Windows.Forms.Label
    Friend WithEvents AddedAmountLabel As System.Windows.Forms.Label
    Friend WithEvents AddedAmountCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ChangedFeeLabel As System.Windows.Forms.Label
    Friend WithEvents ChangedFeeCaptionLabel As System.Windows.Forms.Label
End Class
End Namespace

Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_카드결제금액입력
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_카드결제금액입력))
        Me.BackspaceButton = New System.Windows.Forms.Button
        Me.Digit3Button = New System.Windows.Forms.Button
        Me.Digit6Button = New System.Windows.Forms.Button
        Me.Digit9Button = New System.Windows.Forms.Button
        Me.Digit0Button = New System.Windows.Forms.Button
        Me.Digit000Button = New System.Windows.Forms.Button
        Me.Digit2Button = New System.Windows.Forms.Button
        Me.Digit1Button = New System.Windows.Forms.Button
        Me.Digit5Button = New System.Windows.Forms.Button
        Me.Digit4Button = New System.Windows.Forms.Button
        Me.Digit8Button = New System.Windows.Forms.Button
        Me.Digit7Button = New System.Windows.Forms.Button
        Me.AmountInput = New NumberInputControl.NumberInput
        Me.ClearButton = New System.Windows.Forms.Button
        Me.ConfirmButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.KeypadPanel = New System.Windows.Forms.Panel
        Me.DelayOptionsPanel = New System.Windows.Forms.Panel
        Me.ImmediateRadio = New System.Windows.Forms.RadioButton
        Me.Delay10Radio = New System.Windows.Forms.RadioButton
        Me.Delay25Radio = New System.Windows.Forms.RadioButton
        Me.Delay15Radio = New System.Windows.Forms.RadioButton
        Me.Delay30Radio = New System.Windows.Forms.RadioButton
        Me.Delay40Radio = New System.Windows.Forms.RadioButton
        Me.Delay20Radio = New System.Windows.Forms.RadioButton
        Me.Delay50Radio = New System.Windows.Forms.RadioButton
        Me.DelayReceiptRadio = New System.Windows.Forms.RadioButton
        Me.DontShowTodayCheckBox = New System.Windows.Forms.CheckBox
        Me.Delay5Radio = New System.Windows.Forms.RadioButton
        Me.KeypadPanel.SuspendLayout()
        Me.DelayOptionsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackspaceButton
        '
        Me.BackspaceButton.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.BackspaceButton.Location = New System.Drawing.Point(173, 212)
        Me.BackspaceButton.Name = "btnBk"
        Me.BackspaceButton.Size = New System.Drawing.Size(84, 69)
        Me.BackspaceButton.TabIndex = 308
        Me.BackspaceButton.Text = "←"
        Me.BackspaceButton.UseVisualStyleBackColor = True
        '
        'Digit3Button
        '
        Me.Digit3Button.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Digit3Button.ForeColor = System.Drawing.Color.Navy
        Me.Digit3Button.Location = New System.Drawing.Point(173, 143)
        Me.Digit3Button.Name = "BTN3"
        Me.Digit3Button.Size = New System.Drawing.Size(84, 69)
        Me.Digit3Button.TabIndex = 307
        Me.Digit3Button.Text = "3"
        Me.Digit3Button.UseVisualStyleBackColor = True
        '
        'Digit6Button
        '
        Me.Digit6Button.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Digit6Button.ForeColor = System.Drawing.Color.Navy
        Me.Digit6Button.Location = New System.Drawing.Point(173, 74)
        Me.Digit6Button.Name = "BTN6"
        Me.Digit6Button.Size = New System.Drawing.Size(84, 69)
        Me.Digit6Button.TabIndex = 306
        Me.Digit6Button.Text = "6"
        Me.Digit6Button.UseVisualStyleBackColor = True
        '
        'Digit9Button
        '
        Me.Digit9Button.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Digit9Button.ForeColor = System.Drawing.Color.Navy
        Me.Digit9Button.Location = New System.Drawing.Point(173, 5)
        Me.Digit9Button.Name = "BTN9"
        Me.Digit9Button.Size = New System.Drawing.Size(84, 69)
        Me.Digit9Button.TabIndex = 314
        Me.Digit9Button.Text = "9"
        Me.Digit9Button.UseVisualStyleBackColor = True
        '
        'Digit0Button
        '
        Me.Digit0Button.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Digit0Button.ForeColor = System.Drawing.Color.Navy
        Me.Digit0Button.Location = New System.Drawing.Point(89, 212)
        Me.Digit0Button.Name = "BTN0"
        Me.Digit0Button.Size = New System.Drawing.Size(84, 69)
        Me.Digit0Button.TabIndex = 312
        Me.Digit0Button.Text = "0"
        Me.Digit0Button.UseVisualStyleBackColor = True
        '
        'Digit000Button
        '
        Me.Digit000Button.Font = New System.Drawing.Font("맑은 고딕", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Digit000Button.Location = New System.Drawing.Point(5, 212)
        Me.Digit000Button.Name = "btn000"
        Me.Digit000Button.Size = New System.Drawing.Size(84, 69)
        Me.Digit000Button.TabIndex = 310
        Me.Digit000Button.Text = "000"
        Me.Digit000Button.UseVisualStyleBackColor = True
        '
        'Digit2Button
        '
        Me.Digit2Button.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Digit2Button.ForeColor = System.Drawing.Color.Navy
        Me.Digit2Button.Location = New System.Drawing.Point(89, 143)
        Me.Digit2Button.Name = "BTN2"
        Me.Digit2Button.Size = New System.Drawing.Size(84, 69)
        Me.Digit2Button.TabIndex = 311
        Me.Digit2Button.Text = "2"
        Me.Digit2Button.UseVisualStyleBackColor = True
        '
        'Digit1Button
        '
        Me.Digit1Button.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Digit1Button.ForeColor = System.Drawing.Color.Navy
        Me.Digit1Button.Location = New System.Drawing.Point(5, 143)
        Me.Digit1Button.Name = "BTN1"
        Me.Digit1Button.Size = New System.Drawing.Size(84, 69)
        Me.Digit1Button.TabIndex = 304
        Me.Digit1Button.Text = "1"
        Me.Digit1Button.UseVisualStyleBackColor = True
        '
        'Digit5Button
        '
        Me.Digit5Button.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Digit5Button.ForeColor = System.Drawing.Color.Navy
        Me.Digit5Button.Location = New System.Drawing.Point(89, 74)
        Me.Digit5Button.Name = "BTN5"
        Me.Digit5Button.Size = New System.Drawing.Size(84, 69)
        Me.Digit5Button.TabIndex = 300
        Me.Digit5Button.Text = "5"
        Me.Digit5Button.UseVisualStyleBackColor = True
        '
        'Digit4Button
        '
        Me.Digit4Button.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Digit4Button.ForeColor = System.Drawing.Color.Navy
        Me.Digit4Button.Location = New System.Drawing.Point(5, 74)
        Me.Digit4Button.Name = "BTN4"
        Me.Digit4Button.Size = New System.Drawing.Size(84, 69)
        Me.Digit4Button.TabIndex = 299
        Me.Digit4Button.Text = "4"
        Me.Digit4Button.UseVisualStyleBackColor = True
        '
        'Digit8Button
        '
        Me.Digit8Button.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Digit8Button.ForeColor = System.Drawing.Color.Navy
        Me.Digit8Button.Location = New System.Drawing.Point(89, 5)
        Me.Digit8Button.Name = "BTN8"
        Me.Digit8Button.Size = New System.Drawing.Size(84, 69)
        Me.Digit8Button.TabIndex = 301
        Me.Digit8Button.Text = "8"
        Me.Digit8Button.UseVisualStyleBackColor = True
        '
        'Digit7Button
        '
        Me.Digit7Button.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Digit7Button.ForeColor = System.Drawing.Color.Navy
        Me.Digit7Button.Location = New System.Drawing.Point(5, 5)
        Me.Digit7Button.Name = "BTN7"
        Me.Digit7Button.Size = New System.Drawing.Size(84, 69)
        Me.Digit7Button.TabIndex = 303
        Me.Digit7Button.Text = "7"
        Me.Digit7Button.UseVisualStyleBackColor = True
        '
        'AmountInput
        '
        Me.AmountInput.AcceptsReturn = True
        Me.AmountInput.AcceptsTab = True
        Me.AmountInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AmountInput.Font = New System.Drawing.Font("맑은 고딕", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AmountInput.Location = New System.Drawing.Point(91, 4)
        Me.AmountInput.MaxLength = 12
        Me.AmountInput.Name = "txt결제금액"
        Me.AmountInput.Size = New System.Drawing.Size(168, 32)
        Me.AmountInput.TabIndex = 0
        Me.AmountInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.AmountInput.TextNoComma = ""
        Me.AmountInput.Use1000Comma = True
        Me.AmountInput.UseEnterKey = False
        Me.AmountInput.UseFloatBelowZeroSize = 2
        Me.AmountInput.UseFloatInput = False
        Me.AmountInput.UseMinusInput = True
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(7, 2)
        Me.ClearButton.Name = "Button2"
        Me.ClearButton.Size = New System.Drawing.Size(84, 35)
        Me.ClearButton.TabIndex = 2
        Me.ClearButton.Text = "초기화"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ConfirmButton.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ConfirmButton.Location = New System.Drawing.Point(5, 372)
        Me.ConfirmButton.Name = "btn숫자호출하기"
        Me.ConfirmButton.Size = New System.Drawing.Size(117, 41)
        Me.ConfirmButton.TabIndex = 295
        Me.ConfirmButton.Text = "결제금액 입력"
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CancelButton.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.CancelButton.Location = New System.Drawing.Point(140, 372)
        Me.CancelButton.Name = "btn숫자호출취소"
        Me.CancelButton.Size = New System.Drawing.Size(117, 41)
        Me.CancelButton.TabIndex = 296
        Me.CancelButton.Text = "입력 취소"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'KeypadPanel
        '
        Me.KeypadPanel.Controls.Add(Me.CancelButton)
        Me.KeypadPanel.Controls.Add(Me.ConfirmButton)
        Me.KeypadPanel.Controls.Add(Me.DelayOptionsPanel)
        Me.KeypadPanel.Controls.Add(Me.DontShowTodayCheckBox)
        Me.KeypadPanel.Controls.Add(Me.Digit5Button)
        Me.KeypadPanel.Controls.Add(Me.BackspaceButton)
        Me.KeypadPanel.Controls.Add(Me.Digit3Button)
        Me.KeypadPanel.Controls.Add(Me.Digit6Button)
        Me.KeypadPanel.Controls.Add(Me.Digit7Button)
        Me.KeypadPanel.Controls.Add(Me.Digit9Button)
        Me.KeypadPanel.Controls.Add(Me.Digit8Button)
        Me.KeypadPanel.Controls.Add(Me.Digit0Button)
        Me.KeypadPanel.Controls.Add(Me.Digit4Button)
        Me.KeypadPanel.Controls.Add(Me.Digit000Button)
        Me.KeypadPanel.Controls.Add(Me.Digit1Button)
        Me.KeypadPanel.Controls.Add(Me.Digit2Button)
        Me.KeypadPanel.Location = New System.Drawing.Point(2, 41)
        Me.KeypadPanel.Name = "p숫자버턴"
        Me.KeypadPanel.Size = New System.Drawing.Size(264, 426)
        Me.KeypadPanel.TabIndex = 315
        Me.KeypadPanel.Visible = False
        '
        'DelayOptionsPanel
        '
        Me.DelayOptionsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.DelayOptionsPanel.Controls.Add(Me.Delay5Radio)
        Me.DelayOptionsPanel.Controls.Add(Me.ImmediateRadio)
        Me.DelayOptionsPanel.Controls.Add(Me.Delay10Radio)
        Me.DelayOptionsPanel.Controls.Add(Me.Delay25Radio)
        Me.DelayOptionsPanel.Controls.Add(Me.Delay15Radio)
        Me.DelayOptionsPanel.Controls.Add(Me.Delay30Radio)
        Me.DelayOptionsPanel.Controls.Add(Me.Delay40Radio)
        Me.DelayOptionsPanel.Controls.Add(Me.Delay20Radio)
        Me.DelayOptionsPanel.Controls.Add(Me.DelayReceiptRadio)
        Me.DelayOptionsPanel.Controls.Add(Me.Delay50Radio)
        Me.DelayOptionsPanel.Location = New System.Drawing.Point(5, 290)
        Me.DelayOptionsPanel.Name = "Panel1"
        Me.DelayOptionsPanel.Size = New System.Drawing.Size(252, 76)
        Me.DelayOptionsPanel.TabIndex = 316
        '
        'ImmediateRadio
        '
        Me.ImmediateRadio.AutoSize = True
        Me.ImmediateRadio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ImmediateRadio.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ImmediateRadio.ForeColor = System.Drawing.Color.Navy
        Me.ImmediateRadio.Location = New System.Drawing.Point(3, 6)
        Me.ImmediateRadio.Name = "R지연즉시"
        Me.ImmediateRadio.Size = New System.Drawing.Size(57, 19)
        Me.ImmediateRadio.TabIndex = 69
        Me.ImmediateRadio.Text = "즉시"
        Me.ImmediateRadio.UseVisualStyleBackColor = False
        '
        'Delay10Radio
        '
        Me.Delay10Radio.AutoSize = True
        Me.Delay10Radio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Delay10Radio.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Delay10Radio.ForeColor = System.Drawing.Color.Navy
        Me.Delay10Radio.Location = New System.Drawing.Point(66, 6)
        Me.Delay10Radio.Name = "R지연10"
        Me.Delay10Radio.Size = New System.Drawing.Size(59, 19)
        Me.Delay10Radio.TabIndex = 68
        Me.Delay10Radio.Text = "10분"
        Me.Delay10Radio.UseVisualStyleBackColor = False
        '
        'Delay25Radio
        '
        Me.Delay25Radio.AutoSize = True
        Me.Delay25Radio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Delay25Radio.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Delay25Radio.ForeColor = System.Drawing.Color.Navy
        Me.Delay25Radio.Location = New System.Drawing.Point(3, 29)
        Me.Delay25Radio.Name = "R지연25"
        Me.Delay25Radio.Size = New System.Drawing.Size(59, 19)
        Me.Delay25Radio.TabIndex = 71
        Me.Delay25Radio.Text = "25분"
        Me.Delay25Radio.UseVisualStyleBackColor = False
        '
        'Delay15Radio
        '
        Me.Delay15Radio.AutoSize = True
        Me.Delay15Radio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Delay15Radio.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Delay15Radio.ForeColor = System.Drawing.Color.Navy
        Me.Delay15Radio.Location = New System.Drawing.Point(130, 6)
        Me.Delay15Radio.Name = "R지연15"
        Me.Delay15Radio.Size = New System.Drawing.Size(59, 19)
        Me.Delay15Radio.TabIndex = 70
        Me.Delay15Radio.Text = "15분"
        Me.Delay15Radio.UseVisualStyleBackColor = False
        '
        'Delay30Radio
        '
        Me.Delay30Radio.AutoSize = True
        Me.Delay30Radio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Delay30Radio.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Delay30Radio.ForeColor = System.Drawing.Color.Navy
        Me.Delay30Radio.Location = New System.Drawing.Point(66, 29)
        Me.Delay30Radio.Name = "R지연30"
        Me.Delay30Radio.Size = New System.Drawing.Size(59, 19)
        Me.Delay30Radio.TabIndex = 65
        Me.Delay30Radio.Text = "30분"
        Me.Delay30Radio.UseVisualStyleBackColor = False
        '
        'Delay40Radio
        '
        Me.Delay40Radio.AutoSize = True
        Me.Delay40Radio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Delay40Radio.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Delay40Radio.ForeColor = System.Drawing.Color.Navy
        Me.Delay40Radio.Location = New System.Drawing.Point(130, 29)
        Me.Delay40Radio.Name = "R지연40"
        Me.Delay40Radio.Size = New System.Drawing.Size(59, 19)
        Me.Delay40Radio.TabIndex = 64
        Me.Delay40Radio.Text = "40분"
        Me.Delay40Radio.UseVisualStyleBackColor = False
        '
        'Delay20Radio
        '
        Me.Delay20Radio.AutoSize = True
        Me.Delay20Radio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Delay20Radio.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Delay20Radio.ForeColor = System.Drawing.Color.Navy
        Me.Delay20Radio.Location = New System.Drawing.Point(193, 6)
        Me.Delay20Radio.Name = "R지연20"
        Me.Delay20Radio.Size = New System.Drawing.Size(59, 19)
        Me.Delay20Radio.TabIndex = 67
        Me.Delay20Radio.Text = "20분"
        Me.Delay20Radio.UseVisualStyleBackColor = False
        '
        'DelayReceiptRadio
        '
        Me.DelayReceiptRadio.AutoSize = True
        Me.DelayReceiptRadio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.DelayReceiptRadio.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.DelayReceiptRadio.ForeColor = System.Drawing.Color.Navy
        Me.DelayReceiptRadio.Location = New System.Drawing.Point(3, 54)
        Me.DelayReceiptRadio.Name = "R지연접수"
        Me.DelayReceiptRadio.Size = New System.Drawing.Size(57, 19)
        Me.DelayReceiptRadio.TabIndex = 66
        Me.DelayReceiptRadio.Text = "접수"
        Me.DelayReceiptRadio.UseVisualStyleBackColor = False
        '
        'Delay50Radio
        '
        Me.Delay50Radio.AutoSize = True
        Me.Delay50Radio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Delay50Radio.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Delay50Radio.ForeColor = System.Drawing.Color.Navy
        Me.Delay50Radio.Location = New System.Drawing.Point(193, 29)
        Me.Delay50Radio.Name = "R지연50"
        Me.Delay50Radio.Size = New System.Drawing.Size(59, 19)
        Me.Delay50Radio.TabIndex = 66
        Me.Delay50Radio.Text = "50분"
        Me.Delay50Radio.UseVisualStyleBackColor = False
        '
        'DontShowTodayCheckBox
        '
        Me.DontShowTodayCheckBox.AutoSize = True
        Me.DontShowTodayCheckBox.Location = New System.Drawing.Point(5, 410)
        Me.DontShowTodayCheckBox.Name = "chk_하루동안사용안하기"
        Me.DontShowTodayCheckBox.Size = New System.Drawing.Size(214, 16)
        Me.DontShowTodayCheckBox.TabIndex = 315
        Me.DontShowTodayCheckBox.Text = "하루 동안 사용 안 하기(다음 접속은 정상)"
        Me.DontShowTodayCheckBox.UseVisualStyleBackColor = True
        Me.DontShowTodayCheckBox.Visible = False
        '
        'Delay5Radio
        '
        Me.Delay5Radio.AutoSize = True
        Me.Delay5Radio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Delay5Radio.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Delay5Radio.ForeColor = System.Drawing.Color.Maroon
        Me.Delay5Radio.Location = New System.Drawing.Point(66, 54)
        Me.Delay5Radio.Name = "R지연5"
        Me.Delay5Radio.Size = New System.Drawing.Size(50, 19)
        Me.Delay5Radio.TabIndex = 72
        Me.Delay5Radio.Text = "5분"
        Me.Delay5Radio.UseVisualStyleBackColor = False
        '
        'frm_카드결제금액입력
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(264, 458)
        Me.ControlBox = False
        Me.Controls.Add(Me.KeypadPanel)
        Me.Controls.Add(Me.AmountInput)
        Me.Controls.Add(Me.ClearButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(390, 1)
        Me.Name = "frm_카드결제금액입력"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "카드 결제 방식"
        Me.KeypadPanel.ResumeLayout(False)
        Me.KeypadPanel.PerformLayout()
        Me.DelayOptionsPanel.ResumeLayout(False)
        Me.DelayOptionsPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackspaceButton As System.Windows.Forms.Button
    Friend WithEvents Digit3Button As System.Windows.Forms.Button
    Friend WithEvents Digit6Button As System.Windows.Forms.Button
    Friend WithEvents Digit9Button As System.Windows.Forms.Button
    Friend WithEvents Digit0Button As System.Windows.Forms.Button
    Friend WithEvents Digit000Button As System.Windows.Forms.Button
    Friend WithEvents Digit2Button As System.Windows.Forms.Button
    Friend WithEvents Digit1Button As System.Windows.Forms.Button
    Friend WithEvents Digit5Button As System.Windows.Forms.Button
    Friend WithEvents Digit4Button As System.Windows.Forms.Button
    Friend WithEvents Digit8Button As System.Windows.Forms.Button
    Friend WithEvents Digit7Button As System.Windows.Forms.Button
    Friend WithEvents AmountInput As NumberInputControl.NumberInput
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents ConfirmButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents KeypadPanel As System.Windows.Forms.Panel
    Friend WithEvents DontShowTodayCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DelayOptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents ImmediateRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Delay10Radio As System.Windows.Forms.RadioButton
    Friend WithEvents Delay25Radio As System.Windows.Forms.RadioButton
    Friend WithEvents Delay15Radio As System.Windows.Forms.RadioButton
    Friend WithEvents Delay30Radio As System.Windows.Forms.RadioButton
    Friend WithEvents Delay40Radio As System.Windows.Forms.RadioButton
    Friend WithEvents Delay20Radio As System.Windows.Forms.RadioButton
    Friend WithEvents Delay50Radio As System.Windows.Forms.RadioButton
    Friend WithEvents DelayReceiptRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Delay5Radio As System.Windows.Forms.RadioButton

End Class
End Namespace

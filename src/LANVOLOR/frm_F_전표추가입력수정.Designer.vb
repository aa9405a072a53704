Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_F_전표추가입력수정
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
        Me.NoteBox = New System.Windows.Forms.TextBox()
        Me.CustomerNoLabel = New System.Windows.Forms.Label()
        Me.AddInputLabel = New System.Windows.Forms.Label()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.Caption3Label = New System.Windows.Forms.Label()
        Me.Caption4Label = New System.Windows.Forms.Label()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.Caption1Label = New System.Windows.Forms.Label()
        Me.OriginalDestinationLabel = New System.Windows.Forms.Label()
        Me.OriginalNoteBox = New System.Windows.Forms.TextBox()
        Me.OriginalPhoneBox = New System.Windows.Forms.TextBox()
        Me.TelInput = New LANVOLOR.InputTel()
        Me.SuspendLayout()
        '
        'NoteBox
        '
        Me.NoteBox.Font = New System.Drawing.Font("굴림", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.NoteBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.NoteBox.Location = New System.Drawing.Point(99, 152)
        Me.NoteBox.Name = "txt_호출전표_추가입력_내용"
        Me.NoteBox.Size = New System.Drawing.Size(477, 25)
        Me.NoteBox.TabIndex = 9
        '
        'CustomerNoLabel
        '
        Me.CustomerNoLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CustomerNoLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CustomerNoLabel.Location = New System.Drawing.Point(5, 181)
        Me.CustomerNoLabel.Name = "lab_추가입력_고객번호"
        Me.CustomerNoLabel.Size = New System.Drawing.Size(91, 25)
        Me.CustomerNoLabel.TabIndex = 4
        Me.CustomerNoLabel.Text = "고객전화번호"
        Me.CustomerNoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AddInputLabel
        '
        Me.AddInputLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AddInputLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AddInputLabel.Location = New System.Drawing.Point(5, 152)
        Me.AddInputLabel.Name = "lab_추가입력A"
        Me.AddInputLabel.Size = New System.Drawing.Size(91, 25)
        Me.AddInputLabel.TabIndex = 3
        Me.AddInputLabel.Text = "추가입력사항"
        Me.AddInputLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Font = New System.Drawing.Font("굴림", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.HeaderLabel.Location = New System.Drawing.Point(266, 115)
        Me.HeaderLabel.Name = "Label2"
        Me.HeaderLabel.Size = New System.Drawing.Size(61, 31)
        Me.HeaderLabel.TabIndex = 8
        Me.HeaderLabel.Text = "→"
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Caption3Label
        '
        Me.Caption3Label.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Caption3Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Caption3Label.Location = New System.Drawing.Point(5, 61)
        Me.Caption3Label.Name = "Label3"
        Me.Caption3Label.Size = New System.Drawing.Size(91, 25)
        Me.Caption3Label.TabIndex = 1
        Me.Caption3Label.Text = "원본주소"
        Me.Caption3Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Caption4Label
        '
        Me.Caption4Label.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Caption4Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Caption4Label.Location = New System.Drawing.Point(5, 90)
        Me.Caption4Label.Name = "Label4"
        Me.Caption4Label.Size = New System.Drawing.Size(91, 25)
        Me.Caption4Label.TabIndex = 2
        Me.Caption4Label.Text = "선택지역"
        Me.Caption4Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CancelButton.Location = New System.Drawing.Point(4, 213)
        Me.CancelButton.Name = "Btn_변경취소"
        Me.CancelButton.Size = New System.Drawing.Size(92, 32)
        Me.CancelButton.TabIndex = 11
        Me.CancelButton.Text = "변경취소"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ConfirmButton.Location = New System.Drawing.Point(458, 213)
        Me.ConfirmButton.Name = "Btn_변경하기"
        Me.ConfirmButton.Size = New System.Drawing.Size(117, 32)
        Me.ConfirmButton.TabIndex = 12
        Me.ConfirmButton.Text = "변경사항적용"
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'Caption1Label
        '
        Me.Caption1Label.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Caption1Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Caption1Label.Location = New System.Drawing.Point(5, 9)
        Me.Caption1Label.Name = "Label1"
        Me.Caption1Label.Size = New System.Drawing.Size(91, 25)
        Me.Caption1Label.TabIndex = 0
        Me.Caption1Label.Text = "지역전체주소"
        Me.Caption1Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OriginalDestinationLabel
        '
        Me.OriginalDestinationLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OriginalDestinationLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OriginalDestinationLabel.Location = New System.Drawing.Point(99, 9)
        Me.OriginalDestinationLabel.Name = "LAB_목적지원본"
        Me.OriginalDestinationLabel.Size = New System.Drawing.Size(477, 49)
        Me.OriginalDestinationLabel.TabIndex = 5
        '
        'OriginalNoteBox
        '
        Me.OriginalNoteBox.Font = New System.Drawing.Font("굴림", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.OriginalNoteBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.OriginalNoteBox.Location = New System.Drawing.Point(97, 61)
        Me.OriginalNoteBox.Name = "LAB_추가입력원본"
        Me.OriginalNoteBox.Size = New System.Drawing.Size(477, 25)
        Me.OriginalNoteBox.TabIndex = 6
        '
        'OriginalPhoneBox
        '
        Me.OriginalPhoneBox.Font = New System.Drawing.Font("굴림", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.OriginalPhoneBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.OriginalPhoneBox.Location = New System.Drawing.Point(97, 90)
        Me.OriginalPhoneBox.Name = "LAB_전화번호원본"
        Me.OriginalPhoneBox.Size = New System.Drawing.Size(477, 25)
        Me.OriginalPhoneBox.TabIndex = 7
        '
        'TelInput
        '
        Me.TelInput.Font = New System.Drawing.Font("굴림", 11.25!)
        Me.TelInput.Location = New System.Drawing.Point(99, 181)
        Me.TelInput.Name = "txt_호출전효_전화번호입력"
        Me.TelInput.Size = New System.Drawing.Size(477, 25)
        Me.TelInput.TabIndex = 10
        '
        'frm_F_전표추가입력수정
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(582, 250)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OriginalDestinationLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.TelInput)
        Me.Controls.Add(Me.OriginalNoteBox)
        Me.Controls.Add(Me.OriginalPhoneBox)
        Me.Controls.Add(Me.NoteBox)
        Me.Controls.Add(Me.Caption4Label)
        Me.Controls.Add(Me.CustomerNoLabel)
        Me.Controls.Add(Me.Caption1Label)
        Me.Controls.Add(Me.Caption3Label)
        Me.Controls.Add(Me.AddInputLabel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_F_전표추가입력수정"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "추가입력사항 수정"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TelInput As LANVOLOR.InputTel
    Friend WithEvents NoteBox As System.Windows.Forms.TextBox
    Friend WithEvents CustomerNoLabel As System.Windows.Forms.Label
    Friend WithEvents AddInputLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents Caption3Label As System.Windows.Forms.Label
    Friend WithEvents Caption4Label As System.Windows.Forms.Label
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ConfirmButton As System.Windows.Forms.Button
    Friend WithEvents Caption1Label As System.Windows.Forms.Label
    Friend WithEvents OriginalDestinationLabel As System.Windows.Forms.Label
    Friend WithEvents OriginalNoteBox As System.Windows.Forms.TextBox
    Friend WithEvents OriginalPhoneBox As System.Windows.Forms.TextBox
End Class
End Namespace

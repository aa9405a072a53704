Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPOS연동저장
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
        Me.btnCapture = New System.Windows.Forms.Button()
        Me.RawDataTextBox = New System.Windows.Forms.TextBox()
        Me.grdItems = New System.Windows.Forms.DataGridView()
        Me.TelButton = New System.Windows.Forms.Button()
        Me.TelItemLabel = New System.Windows.Forms.Label()
        Me.AddressItemLabel = New System.Windows.Forms.Label()
        Me.AddressButton = New System.Windows.Forms.Button()
        Me.RowCaptionLabel = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ProcessNameLabel = New System.Windows.Forms.Label()
        Me.NickNameTextBox = New System.Windows.Forms.TextBox()
        Me.AutoDetector = New System.ComponentModel.BackgroundWorker()
        Me.TelTextBox = New System.Windows.Forms.TextBox()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.SearchTelButton = New System.Windows.Forms.Button()
        Me.SearchAddressButton = New System.Windows.Forms.Button()
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCapture
        '
        Me.btnCapture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCapture.Location = New System.Drawing.Point(679, 12)
        Me.btnCapture.Name = "btnCapture"
        Me.btnCapture.Size = New System.Drawing.Size(93, 102)
        Me.btnCapture.TabIndex = 0
        Me.btnCapture.Text = "실시간 자료 가져오기"
        Me.btnCapture.UseVisualStyleBackColor = True
        '
        'RawDataTextBox
        '
        Me.RawDataTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RawDataTextBox.Location = New System.Drawing.Point(12, 12)
        Me.RawDataTextBox.Multiline = True
        Me.RawDataTextBox.Name = "txtRawData"
        Me.RawDataTextBox.ReadOnly = True
        Me.RawDataTextBox.Size = New System.Drawing.Size(661, 102)
        Me.RawDataTextBox.TabIndex = 1
        '
        'grdItems
        '
        Me.grdItems.AllowUserToAddRows = False
        Me.grdItems.AllowUserToDeleteRows = False
        Me.grdItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdItems.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdItems.Location = New System.Drawing.Point(13, 120)
        Me.grdItems.Name = "grdItems"
        Me.grdItems.RowTemplate.Height = 23
        Me.grdItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdItems.Size = New System.Drawing.Size(760, 279)
        Me.grdItems.TabIndex = 2
        '
        'TelButton
        '
        Me.TelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TelButton.Location = New System.Drawing.Point(14, 405)
        Me.TelButton.Name = "btnTel"
        Me.TelButton.Size = New System.Drawing.Size(96, 34)
        Me.TelButton.TabIndex = 3
        Me.TelButton.Text = "전화번호"
        Me.TelButton.UseVisualStyleBackColor = True
        '
        'TelItemLabel
        '
        Me.TelItemLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TelItemLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TelItemLabel.Location = New System.Drawing.Point(115, 408)
        Me.TelItemLabel.Name = "lblTelItem"
        Me.TelItemLabel.Size = New System.Drawing.Size(149, 28)
        Me.TelItemLabel.TabIndex = 5
        Me.TelItemLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AddressItemLabel
        '
        Me.AddressItemLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AddressItemLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AddressItemLabel.Location = New System.Drawing.Point(115, 448)
        Me.AddressItemLabel.Name = "lblAddressItem"
        Me.AddressItemLabel.Size = New System.Drawing.Size(149, 28)
        Me.AddressItemLabel.TabIndex = 7
        Me.AddressItemLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AddressButton
        '
        Me.AddressButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AddressButton.Location = New System.Drawing.Point(14, 445)
        Me.AddressButton.Name = "btnAddress"
        Me.AddressButton.Size = New System.Drawing.Size(96, 34)
        Me.AddressButton.TabIndex = 6
        Me.AddressButton.Text = "주      소"
        Me.AddressButton.UseVisualStyleBackColor = True
        '
        'RowCaptionLabel
        '
        Me.RowCaptionLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RowCaptionLabel.BackColor = System.Drawing.SystemColors.Control
        Me.RowCaptionLabel.Location = New System.Drawing.Point(14, 488)
        Me.RowCaptionLabel.Name = "Label6"
        Me.RowCaptionLabel.Size = New System.Drawing.Size(96, 28)
        Me.RowCaptionLabel.TabIndex = 9
        Me.RowCaptionLabel.Text = "✔(포스 인식 명)"
        Me.RowCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(270, 520)
        Me.SaveButton.Name = "btnSave"
        Me.SaveButton.Size = New System.Drawing.Size(284, 32)
        Me.SaveButton.TabIndex = 11
        Me.SaveButton.Text = "포스 연동 정보 저장"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(560, 520)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(215, 32)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "변경 취소 및 창 닫기 "
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ProcessNameLabel
        '
        Me.ProcessNameLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ProcessNameLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ProcessNameLabel.Location = New System.Drawing.Point(115, 488)
        Me.ProcessNameLabel.Name = "lblPosProcessName"
        Me.ProcessNameLabel.Size = New System.Drawing.Size(149, 28)
        Me.ProcessNameLabel.TabIndex = 12
        Me.ProcessNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NickNameTextBox
        '
        Me.NickNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NickNameTextBox.Location = New System.Drawing.Point(270, 491)
        Me.NickNameTextBox.Name = "txtPosNickName"
        Me.NickNameTextBox.Size = New System.Drawing.Size(504, 21)
        Me.NickNameTextBox.TabIndex = 13
        '
        'AutoDetector
        '
        '
        'TelTextBox
        '
        Me.TelTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TelTextBox.Font = New System.Drawing.Font("굴림", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TelTextBox.Location = New System.Drawing.Point(270, 408)
        Me.TelTextBox.Name = "lblTelText"
        Me.TelTextBox.Size = New System.Drawing.Size(447, 25)
        Me.TelTextBox.TabIndex = 14
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddressTextBox.Font = New System.Drawing.Font("굴림", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AddressTextBox.Location = New System.Drawing.Point(270, 450)
        Me.AddressTextBox.Name = "lblAddressText"
        Me.AddressTextBox.Size = New System.Drawing.Size(447, 25)
        Me.AddressTextBox.TabIndex = 15
        '
        'SearchTelButton
        '
        Me.SearchTelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchTelButton.Location = New System.Drawing.Point(718, 406)
        Me.SearchTelButton.Name = "Button1"
        Me.SearchTelButton.Size = New System.Drawing.Size(57, 29)
        Me.SearchTelButton.TabIndex = 16
        Me.SearchTelButton.Text = "자동 검색"
        Me.SearchTelButton.UseVisualStyleBackColor = True
        '
        'SearchAddressButton
        '
        Me.SearchAddressButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchAddressButton.Location = New System.Drawing.Point(718, 450)
        Me.SearchAddressButton.Name = "Button2"
        Me.SearchAddressButton.Size = New System.Drawing.Size(57, 29)
        Me.SearchAddressButton.TabIndex = 17
        Me.SearchAddressButton.Text = "자동 검색"
        Me.SearchAddressButton.UseVisualStyleBackColor = True
        '
        'frmPOS연동저장
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.SearchAddressButton)
        Me.Controls.Add(Me.SearchTelButton)
        Me.Controls.Add(Me.AddressTextBox)
        Me.Controls.Add(Me.TelTextBox)
        Me.Controls.Add(Me.NickNameTextBox)
        Me.Controls.Add(Me.ProcessNameLabel)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.RowCaptionLabel)
        Me.Controls.Add(Me.AddressItemLabel)
        Me.Controls.Add(Me.AddressButton)
        Me.Controls.Add(Me.TelItemLabel)
        Me.Controls.Add(Me.TelButton)
        Me.Controls.Add(Me.grdItems)
        Me.Controls.Add(Me.RawDataTextBox)
        Me.Controls.Add(Me.btnCapture)
        Me.Name = "frmPOS연동저장"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "포스 연동 정보 입력 및 수정"
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCapture As System.Windows.Forms.Button
    Friend WithEvents RawDataTextBox As System.Windows.Forms.TextBox
    Friend WithEvents grdItems As System.Windows.Forms.DataGridView
    Friend WithEvents TelButton As System.Windows.Forms.Button
    Friend WithEvents TelItemLabel As System.Windows.Forms.Label
    Friend WithEvents AddressItemLabel As System.Windows.Forms.Label
    Friend WithEvents AddressButton As System.Windows.Forms.Button
    Friend WithEvents RowCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ProcessNameLabel As System.Windows.Forms.Label
    Friend WithEvents NickNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AutoDetector As System.ComponentModel.BackgroundWorker
    Friend WithEvents TelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchTelButton As System.Windows.Forms.Button
    Friend WithEvents SearchAddressButton As System.Windows.Forms.Button
End Class
End Namespace

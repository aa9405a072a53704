Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_공지작성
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.StoreGrid = New System.Windows.Forms.DataGridView
        Me.DealerBox = New System.Windows.Forms.ComboBox
        Me.NoticeGrid = New System.Windows.Forms.DataGridView
        Me.NoticeText = New System.Windows.Forms.RichTextBox
        Me.ResetButton = New System.Windows.Forms.Button
        Me.SendButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.TimeButton = New System.Windows.Forms.Button
        Me.StartDateBox = New System.Windows.Forms.MaskedTextBox
        Me.EndDateBox = New System.Windows.Forms.MaskedTextBox
        Me.DateLabel = New System.Windows.Forms.Label
        Me.CheckButton = New System.Windows.Forms.Button
        Me.ServerBox = New System.Windows.Forms.ComboBox
        Me.UpgradeButton = New System.Windows.Forms.Button
        CType(Me.StoreGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoticeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StoreGrid
        '
        Me.StoreGrid.AllowUserToAddRows = False
        Me.StoreGrid.AllowUserToResizeRows = False
        Me.StoreGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StoreGrid.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.StoreGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.StoreGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.StoreGrid.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.StoreGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.StoreGrid.Location = New System.Drawing.Point(2, 55)
        Me.StoreGrid.Name = "dbg상점명"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.StoreGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.StoreGrid.RowHeadersVisible = False
        Me.StoreGrid.RowTemplate.Height = 23
        Me.StoreGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.StoreGrid.Size = New System.Drawing.Size(319, 607)
        Me.StoreGrid.TabIndex = 0
        '
        'DealerBox
        '
        Me.DealerBox.FormattingEnabled = True
        Me.DealerBox.Location = New System.Drawing.Point(2, 29)
        Me.DealerBox.Name = "cmb대리점명X"
        Me.DealerBox.Size = New System.Drawing.Size(312, 20)
        Me.DealerBox.TabIndex = 1
        Me.DealerBox.Visible = False
        '
        'NoticeGrid
        '
        Me.NoticeGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoticeGrid.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.NoticeGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.NoticeGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.NoticeGrid.DefaultCellStyle = DataGridViewCellStyle5
        Me.NoticeGrid.Location = New System.Drawing.Point(327, 179)
        Me.NoticeGrid.Name = "dbg공지"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.NoticeGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.NoticeGrid.RowTemplate.Height = 23
        Me.NoticeGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.NoticeGrid.Size = New System.Drawing.Size(677, 482)
        Me.NoticeGrid.TabIndex = 2
        '
        'NoticeText
        '
        Me.NoticeText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoticeText.Location = New System.Drawing.Point(363, 6)
        Me.NoticeText.Name = "rtxt공지사항"
        Me.NoticeText.Size = New System.Drawing.Size(569, 130)
        Me.NoticeText.TabIndex = 3
        Me.NoticeText.Text = ""
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ResetButton.Location = New System.Drawing.Point(327, 12)
        Me.ResetButton.Name = "btn다시작성"
        Me.ResetButton.Size = New System.Drawing.Size(30, 124)
        Me.ResetButton.TabIndex = 4
        Me.ResetButton.Text = "다시작성"
        Me.ResetButton.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'SendButton
        '
        Me.SendButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SendButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SendButton.Location = New System.Drawing.Point(938, 35)
        Me.SendButton.Name = "btn전송하기"
        Me.SendButton.Size = New System.Drawing.Size(66, 101)
        Me.SendButton.TabIndex = 4
        Me.SendButton.Text = "공지전송"
        Me.SendButton.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CloseButton.Location = New System.Drawing.Point(934, 2)
        Me.CloseButton.Name = "Button2"
        Me.CloseButton.Size = New System.Drawing.Size(70, 27)
        Me.CloseButton.TabIndex = 4
        Me.CloseButton.Text = "닫기"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'TimeButton
        '
        Me.TimeButton.Location = New System.Drawing.Point(327, 152)
        Me.TimeButton.Name = "btn접수시간"
        Me.TimeButton.Size = New System.Drawing.Size(70, 21)
        Me.TimeButton.TabIndex = 22
        Me.TimeButton.Text = "조회기간"
        Me.TimeButton.UseVisualStyleBackColor = True
        '
        'StartDateBox
        '
        Me.StartDateBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StartDateBox.Location = New System.Drawing.Point(397, 152)
        Me.StartDateBox.Mask = "0000-00-00"
        Me.StartDateBox.Name = "msk시작일자"
        Me.StartDateBox.Size = New System.Drawing.Size(70, 21)
        Me.StartDateBox.TabIndex = 24
        '
        'EndDateBox
        '
        Me.EndDateBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.EndDateBox.Location = New System.Drawing.Point(508, 151)
        Me.EndDateBox.Mask = "0000-00-00"
        Me.EndDateBox.Name = "msk종료일자"
        Me.EndDateBox.Size = New System.Drawing.Size(73, 21)
        Me.EndDateBox.TabIndex = 23
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(473, 156)
        Me.DateLabel.Name = "Label1"
        Me.DateLabel.Size = New System.Drawing.Size(29, 12)
        Me.DateLabel.TabIndex = 25
        Me.DateLabel.Text = "부터"
        '
        'CheckButton
        '
        Me.CheckButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CheckButton.Location = New System.Drawing.Point(627, 148)
        Me.CheckButton.Name = "cmd내용확인"
        Me.CheckButton.Size = New System.Drawing.Size(100, 25)
        Me.CheckButton.TabIndex = 26
        Me.CheckButton.Text = "조회하기"
        Me.CheckButton.UseVisualStyleBackColor = False
        '
        'ServerBox
        '
        Me.ServerBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ServerBox.FormattingEnabled = True
        Me.ServerBox.Items.AddRange(New Object() {"대리점", "코드관리", "본사"})
        Me.ServerBox.Location = New System.Drawing.Point(2, 3)
        Me.ServerBox.Name = "cmb서버선택"
        Me.ServerBox.Size = New System.Drawing.Size(312, 20)
        Me.ServerBox.TabIndex = 268
        Me.ServerBox.Visible = False
        '
        'UpgradeButton
        '
        Me.UpgradeButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.UpgradeButton.Location = New System.Drawing.Point(835, 148)
        Me.UpgradeButton.Name = "btn업그레이드"
        Me.UpgradeButton.Size = New System.Drawing.Size(168, 24)
        Me.UpgradeButton.TabIndex = 269
        Me.UpgradeButton.Text = "폴더확인 및 선택  업그레이드"
        Me.UpgradeButton.UseVisualStyleBackColor = False
        '
        'frm_공지작성
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1008, 664)
        Me.Controls.Add(Me.UpgradeButton)
        Me.Controls.Add(Me.ServerBox)
        Me.Controls.Add(Me.CheckButton)
        Me.Controls.Add(Me.TimeButton)
        Me.Controls.Add(Me.StartDateBox)
        Me.Controls.Add(Me.EndDateBox)
        Me.Controls.Add(Me.DateLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.SendButton)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.NoticeText)
        Me.Controls.Add(Me.NoticeGrid)
        Me.Controls.Add(Me.DealerBox)
        Me.Controls.Add(Me.StoreGrid)
        Me.Name = "frm_공지작성"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "공지작성"
        CType(Me.StoreGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoticeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StoreGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DealerBox As System.Windows.Forms.ComboBox
    Friend WithEvents NoticeGrid As System.Windows.Forms.DataGridView
    Friend WithEvents NoticeText As System.Windows.Forms.RichTextBox
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents SendButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents TimeButton As System.Windows.Forms.Button
    Friend WithEvents StartDateBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents EndDateBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents CheckButton As System.Windows.Forms.Button
    Friend WithEvents ServerBox As System.Windows.Forms.ComboBox
    Friend WithEvents UpgradeButton As System.Windows.Forms.Button
End Class
End Namespace

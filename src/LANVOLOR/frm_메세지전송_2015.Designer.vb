Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_메세지전송_2015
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_메세지전송_2015))
        Me.MessageTypeLabel = New System.Windows.Forms.Label
        Me.MainGroupBox = New System.Windows.Forms.GroupBox
        Me.MarkAllReadButton = New System.Windows.Forms.Button
        Me.SendButton = New System.Windows.Forms.Button
        Me.NoticeInputBox = New System.Windows.Forms.RichTextBox
        Me.LengthLabel = New System.Windows.Forms.Label
        Me.ViewContentButton = New System.Windows.Forms.Button
        Me.StartDateBox = New System.Windows.Forms.MaskedTextBox
        Me.EndDateBox = New System.Windows.Forms.MaskedTextBox
        Me.RangeLabel = New System.Windows.Forms.Label
        Me.NoticeTextBox = New System.Windows.Forms.RichTextBox
        Me.DealerNoticeGrid = New System.Windows.Forms.DataGridView
        Me.SendTargetGrid = New System.Windows.Forms.DataGridView
        Me.RefreshButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.ShopNameLabel = New System.Windows.Forms.Label
        Me.DeliveryOnlyCheckBox = New System.Windows.Forms.CheckBox
        Me.ErrandIncludedCheckBox = New System.Windows.Forms.CheckBox
        Me.MessageRefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MainGroupBox.SuspendLayout()
        CType(Me.DealerNoticeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SendTargetGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MessageTypeLabel
        '
        Me.MessageTypeLabel.Font = New System.Drawing.Font("맑은 고딕", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MessageTypeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MessageTypeLabel.Location = New System.Drawing.Point(177, 1)
        Me.MessageTypeLabel.Name = "lab메세지종류"
        Me.MessageTypeLabel.Size = New System.Drawing.Size(630, 47)
        Me.MessageTypeLabel.TabIndex = 0
        Me.MessageTypeLabel.Text = "증서만 조회 메뉴"
        Me.MessageTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MainGroupBox
        '
        Me.MainGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainGroupBox.BackColor = System.Drawing.Color.White
        Me.MainGroupBox.Controls.Add(Me.MarkAllReadButton)
        Me.MainGroupBox.Controls.Add(Me.SendButton)
        Me.MainGroupBox.Controls.Add(Me.NoticeInputBox)
        Me.MainGroupBox.Controls.Add(Me.LengthLabel)
        Me.MainGroupBox.Controls.Add(Me.ViewContentButton)
        Me.MainGroupBox.Controls.Add(Me.StartDateBox)
        Me.MainGroupBox.Controls.Add(Me.EndDateBox)
        Me.MainGroupBox.Controls.Add(Me.RangeLabel)
        Me.MainGroupBox.Controls.Add(Me.NoticeTextBox)
        Me.MainGroupBox.Controls.Add(Me.DealerNoticeGrid)
        Me.MainGroupBox.Controls.Add(Me.SendTargetGrid)
        Me.MainGroupBox.Location = New System.Drawing.Point(-1, 51)
        Me.MainGroupBox.Name = "GroupBox1"
        Me.MainGroupBox.Size = New System.Drawing.Size(1086, 529)
        Me.MainGroupBox.TabIndex = 1
        Me.MainGroupBox.TabStop = False
        '
        'MarkAllReadButton
        '
        Me.MarkAllReadButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MarkAllReadButton.Location = New System.Drawing.Point(674, 153)
        Me.MarkAllReadButton.Name = "btn전체확인처리"
        Me.MarkAllReadButton.Size = New System.Drawing.Size(100, 25)
        Me.MarkAllReadButton.TabIndex = 38
        Me.MarkAllReadButton.Text = "HIDE"
        Me.MarkAllReadButton.UseVisualStyleBackColor = False
        '
        'SendButton
        '
        Me.SendButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SendButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SendButton.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.SendButton.Location = New System.Drawing.Point(1035, 15)
        Me.SendButton.Name = "btn전송하기"
        Me.SendButton.Size = New System.Drawing.Size(43, 131)
        Me.SendButton.TabIndex = 29
        Me.SendButton.Text = "리스트 새로고침"
        Me.SendButton.UseVisualStyleBackColor = False
        '
        'NoticeInputBox
        '
        Me.NoticeInputBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoticeInputBox.BackColor = System.Drawing.Color.White
        Me.NoticeInputBox.Location = New System.Drawing.Point(722, 17)
        Me.NoticeInputBox.Name = "rtx공지전송"
        Me.NoticeInputBox.Size = New System.Drawing.Size(311, 129)
        Me.NoticeInputBox.TabIndex = 28
        Me.NoticeInputBox.Text = ""
        '
        'LengthLabel
        '
        Me.LengthLabel.AutoSize = True
        Me.LengthLabel.Location = New System.Drawing.Point(988, 159)
        Me.LengthLabel.Name = "lab길이"
        Me.LengthLabel.Size = New System.Drawing.Size(45, 12)
        Me.LengthLabel.TabIndex = 37
        Me.LengthLabel.Text = "공지내용"
        Me.LengthLabel.Visible = False
        '
        'ViewContentButton
        '
        Me.ViewContentButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ViewContentButton.Location = New System.Drawing.Point(556, 153)
        Me.ViewContentButton.Name = "cmd내용확인"
        Me.ViewContentButton.Size = New System.Drawing.Size(100, 25)
        Me.ViewContentButton.TabIndex = 36
        Me.ViewContentButton.Text = ""
        Me.ViewContentButton.UseVisualStyleBackColor = False
        '
        'StartDateBox
        '
        Me.StartDateBox.BackColor = System.Drawing.Color.White
        Me.StartDateBox.Location = New System.Drawing.Point(348, 156)
        Me.StartDateBox.Mask = "00\/00"
        Me.StartDateBox.Name = "msk시작일자"
        Me.StartDateBox.Size = New System.Drawing.Size(70, 21)
        Me.StartDateBox.TabIndex = 34
        '
        'EndDateBox
        '
        Me.EndDateBox.BackColor = System.Drawing.Color.White
        Me.EndDateBox.Location = New System.Drawing.Point(459, 156)
        Me.EndDateBox.Mask = "00\/00"
        Me.EndDateBox.Name = "msk종료일자"
        Me.EndDateBox.Size = New System.Drawing.Size(73, 21)
        Me.EndDateBox.TabIndex = 33
        '
        'RangeLabel
        '
        Me.RangeLabel.AutoSize = True
        Me.RangeLabel.Location = New System.Drawing.Point(424, 159)
        Me.RangeLabel.Name = "Label2"
        Me.RangeLabel.Size = New System.Drawing.Size(29, 12)
        Me.RangeLabel.TabIndex = 35
        Me.RangeLabel.Text = "조회"
        '
        'NoticeTextBox
        '
        Me.NoticeTextBox.BackColor = System.Drawing.SystemColors.MenuBar
        Me.NoticeTextBox.Location = New System.Drawing.Point(347, 17)
        Me.NoticeTextBox.Name = "rtxt공지사항"
        Me.NoticeTextBox.ReadOnly = True
        Me.NoticeTextBox.Size = New System.Drawing.Size(352, 129)
        Me.NoticeTextBox.TabIndex = 28
        Me.NoticeTextBox.Text = ""
        '
        'DealerNoticeGrid
        '
        Me.DealerNoticeGrid.AllowUserToAddRows = False
        Me.DealerNoticeGrid.AllowUserToResizeRows = False
        Me.DealerNoticeGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DealerNoticeGrid.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DealerNoticeGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DealerNoticeGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DealerNoticeGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.DealerNoticeGrid.Location = New System.Drawing.Point(347, 188)
        Me.DealerNoticeGrid.Name = "dbg대리점공지"
        Me.DealerNoticeGrid.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DealerNoticeGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DealerNoticeGrid.RowHeadersVisible = False
        Me.DealerNoticeGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DealerNoticeGrid.RowTemplate.Height = 23
        Me.DealerNoticeGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DealerNoticeGrid.Size = New System.Drawing.Size(731, 331)
        Me.DealerNoticeGrid.TabIndex = 27
        '
        'SendTargetGrid
        '
        Me.SendTargetGrid.AllowUserToAddRows = False
        Me.SendTargetGrid.AllowUserToDeleteRows = False
        Me.SendTargetGrid.AllowUserToResizeRows = False
        Me.SendTargetGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SendTargetGrid.BackgroundColor = System.Drawing.Color.White
        Me.SendTargetGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.SendTargetGrid.Location = New System.Drawing.Point(7, 17)
        Me.SendTargetGrid.Name = "dbg전송처"
        Me.SendTargetGrid.RowHeadersVisible = False
        Me.SendTargetGrid.RowTemplate.Height = 23
        Me.SendTargetGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SendTargetGrid.Size = New System.Drawing.Size(333, 502)
        Me.SendTargetGrid.TabIndex = 0
        '
        'RefreshButton
        '
        Me.RefreshButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RefreshButton.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.RefreshButton.Location = New System.Drawing.Point(745, 587)
        Me.RefreshButton.Name = "Button1"
        Me.RefreshButton.Size = New System.Drawing.Size(156, 35)
        Me.RefreshButton.TabIndex = 2
        Me.RefreshButton.Text = "전송하기"
        Me.RefreshButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(921, 587)
        Me.CloseButton.Name = "Button2"
        Me.CloseButton.Size = New System.Drawing.Size(156, 35)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "닫기"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'ShopNameLabel
        '
        Me.ShopNameLabel.Location = New System.Drawing.Point(8, 23)
        Me.ShopNameLabel.Name = "Label1"
        Me.ShopNameLabel.Size = New System.Drawing.Size(330, 24)
        Me.ShopNameLabel.TabIndex = 3
        Me.ShopNameLabel.Text = "방문처"
        Me.ShopNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DeliveryOnlyCheckBox
        '
        Me.DeliveryOnlyCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DeliveryOnlyCheckBox.AutoSize = True
        Me.DeliveryOnlyCheckBox.Checked = True
        Me.DeliveryOnlyCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DeliveryOnlyCheckBox.Location = New System.Drawing.Point(12, 592)
        Me.DeliveryOnlyCheckBox.Name = "chk배달대행만"
        Me.DeliveryOnlyCheckBox.Size = New System.Drawing.Size(72, 16)
        Me.DeliveryOnlyCheckBox.TabIndex = 4
        Me.DeliveryOnlyCheckBox.Text = "콜발주정지"
        Me.DeliveryOnlyCheckBox.UseVisualStyleBackColor = True
        Me.DeliveryOnlyCheckBox.Visible = False
        '
        'ErrandIncludedCheckBox
        '
        Me.ErrandIncludedCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ErrandIncludedCheckBox.AutoSize = True
        Me.ErrandIncludedCheckBox.Location = New System.Drawing.Point(135, 592)
        Me.ErrandIncludedCheckBox.Name = "chk심부름포함"
        Me.ErrandIncludedCheckBox.Size = New System.Drawing.Size(106, 16)
        Me.ErrandIncludedCheckBox.TabIndex = 4
        Me.ErrandIncludedCheckBox.Text = "대행사만 조회"
        Me.ErrandIncludedCheckBox.UseVisualStyleBackColor = True
        Me.ErrandIncludedCheckBox.Visible = False
        '
        'MessageRefreshTimer
        '
        Me.MessageRefreshTimer.Interval = 5
        '
        'frm_메세지전송_2015
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1087, 634)
        Me.Controls.Add(Me.ErrandIncludedCheckBox)
        Me.Controls.Add(Me.DeliveryOnlyCheckBox)
        Me.Controls.Add(Me.ShopNameLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.RefreshButton)
        Me.Controls.Add(Me.MainGroupBox)
        Me.Controls.Add(Me.MessageTypeLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_메세지전송_2015"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MainGroupBox.ResumeLayout(False)
        Me.MainGroupBox.PerformLayout()
        CType(Me.DealerNoticeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SendTargetGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MessageTypeLabel As System.Windows.Forms.Label
    Friend WithEvents MainGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SendTargetGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ViewContentButton As System.Windows.Forms.Button
    Friend WithEvents StartDateBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents EndDateBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents RangeLabel As System.Windows.Forms.Label
    Friend WithEvents NoticeTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents DealerNoticeGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents ShopNameLabel As System.Windows.Forms.Label
    Friend WithEvents LengthLabel As System.Windows.Forms.Label
    Friend WithEvents DeliveryOnlyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ErrandIncludedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SendButton As System.Windows.Forms.Button
    Friend WithEvents NoticeInputBox As System.Windows.Forms.RichTextBox
    Friend WithEvents MessageRefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents MarkAllReadButton As System.Windows.Forms.Button
End Class
End Namespace

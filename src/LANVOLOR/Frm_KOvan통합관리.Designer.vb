Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_KOvan통합관리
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.QueryButton = New System.Windows.Forms.Button
        Me.StatementGrid = New System.Windows.Forms.DataGridView
        Me.PeriodColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CardCountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CardAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DirectCountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DirectAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Quarter4Check = New System.Windows.Forms.CheckBox
        Me.Quarter3Check = New System.Windows.Forms.CheckBox
        Me.Quarter2Check = New System.Windows.Forms.CheckBox
        Me.Quarter1Check = New System.Windows.Forms.CheckBox
        Me.YearComboBox = New System.Windows.Forms.ComboBox
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.NoticeLabel = New System.Windows.Forms.Label
        Me.GuidanceLabel1 = New System.Windows.Forms.Label
        Me.WarningCheck = New System.Windows.Forms.CheckBox
        Me.GuidanceLabel2 = New System.Windows.Forms.Label
        Me.GuidanceLabel3 = New System.Windows.Forms.Label
        Me.GuidanceLabel4 = New System.Windows.Forms.Label
        Me.WarningLabel1 = New System.Windows.Forms.Label
        Me.WarningPanel = New System.Windows.Forms.Panel
        Me.WarningLabel3 = New System.Windows.Forms.Label
        Me.WarningLabel2 = New System.Windows.Forms.Label
        Me.MainPanel = New System.Windows.Forms.Panel
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.NoteLabel = New System.Windows.Forms.Label
        CType(Me.StatementGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WarningPanel.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'QueryButton
        '
        Me.QueryButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QueryButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.QueryButton.Enabled = False
        Me.QueryButton.Location = New System.Drawing.Point(581, 60)
        Me.QueryButton.Name = "btn분기별검색"
        Me.QueryButton.Size = New System.Drawing.Size(90, 24)
        Me.QueryButton.TabIndex = 12
        Me.QueryButton.Text = "분기별 검색"
        Me.QueryButton.UseVisualStyleBackColor = False
        '
        'StatementGrid
        '
        Me.StatementGrid.AllowUserToAddRows = False
        Me.StatementGrid.AllowUserToDeleteRows = False
        Me.StatementGrid.AllowUserToResizeColumns = False
        Me.StatementGrid.AllowUserToResizeRows = False
        Me.StatementGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatementGrid.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.StatementGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.StatementGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.StatementGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PeriodColumn, Me.CardCountColumn, Me.CardAmountColumn, Me.DirectCountColumn, Me.DirectAmountColumn, Me.TotalColumn})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.StatementGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.StatementGrid.Location = New System.Drawing.Point(6, 92)
        Me.StatementGrid.Name = "DBG카드내역"
        Me.StatementGrid.ReadOnly = True
        Me.StatementGrid.RowHeadersVisible = False
        Me.StatementGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.StatementGrid.RowTemplate.Height = 23
        Me.StatementGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.StatementGrid.Size = New System.Drawing.Size(665, 217)
        Me.StatementGrid.TabIndex = 11
        '
        'PeriodColumn
        '
        Me.PeriodColumn.HeaderText = "기 간"
        Me.PeriodColumn.Name = "PeriodColumn"
        Me.PeriodColumn.ReadOnly = True
        Me.PeriodColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PeriodColumn.Width = 150
        '
        'CardCountColumn
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.CardCountColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.CardCountColumn.HeaderText = "카드건수"
        Me.CardCountColumn.Name = "CardCountColumn"
        Me.CardCountColumn.ReadOnly = True
        Me.CardCountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CardCountColumn.Width = 70
        '
        'CardAmountColumn
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.CardAmountColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.CardAmountColumn.HeaderText = "카드금액"
        Me.CardAmountColumn.Name = "CardAmountColumn"
        Me.CardAmountColumn.ReadOnly = True
        Me.CardAmountColumn.Width = 120
        '
        'DirectCountColumn
        '
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = "0"
        Me.DirectCountColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.DirectCountColumn.HeaderText = "직접건수"
        Me.DirectCountColumn.Name = "DirectCountColumn"
        Me.DirectCountColumn.ReadOnly = True
        Me.DirectCountColumn.Width = 70
        '
        'DirectAmountColumn
        '
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = "0"
        Me.DirectAmountColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.DirectAmountColumn.HeaderText = "직접금액"
        Me.DirectAmountColumn.Name = "DirectAmountColumn"
        Me.DirectAmountColumn.ReadOnly = True
        Me.DirectAmountColumn.Width = 120
        '
        'TotalColumn
        '
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = "0"
        Me.TotalColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.TotalColumn.HeaderText = "합계금액"
        Me.TotalColumn.Name = "TotalColumn"
        Me.TotalColumn.ReadOnly = True
        Me.TotalColumn.Width = 120
        '
        'Quarter4Check
        '
        Me.Quarter4Check.AutoSize = True
        Me.Quarter4Check.Location = New System.Drawing.Point(308, 65)
        Me.Quarter4Check.Name = "Quarter4Check"
        Me.Quarter4Check.Size = New System.Drawing.Size(54, 16)
        Me.Quarter4Check.TabIndex = 9
        Me.Quarter4Check.Text = "4분기"
        Me.Quarter4Check.UseVisualStyleBackColor = True
        '
        'Quarter3Check
        '
        Me.Quarter3Check.AutoSize = True
        Me.Quarter3Check.Location = New System.Drawing.Point(248, 65)
        Me.Quarter3Check.Name = "Quarter3Check"
        Me.Quarter3Check.Size = New System.Drawing.Size(54, 16)
        Me.Quarter3Check.TabIndex = 10
        Me.Quarter3Check.Text = "3분기"
        Me.Quarter3Check.UseVisualStyleBackColor = True
        '
        'Quarter2Check
        '
        Me.Quarter2Check.AutoSize = True
        Me.Quarter2Check.Location = New System.Drawing.Point(187, 65)
        Me.Quarter2Check.Name = "Quarter2Check"
        Me.Quarter2Check.Size = New System.Drawing.Size(54, 16)
        Me.Quarter2Check.TabIndex = 7
        Me.Quarter2Check.Text = "2분기"
        Me.Quarter2Check.UseVisualStyleBackColor = True
        '
        'Quarter1Check
        '
        Me.Quarter1Check.AutoSize = True
        Me.Quarter1Check.Location = New System.Drawing.Point(126, 65)
        Me.Quarter1Check.Name = "Quarter1Check"
        Me.Quarter1Check.Size = New System.Drawing.Size(54, 16)
        Me.Quarter1Check.TabIndex = 8
        Me.Quarter1Check.Text = "1분기"
        Me.Quarter1Check.UseVisualStyleBackColor = True
        '
        'YearComboBox
        '
        Me.YearComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.YearComboBox.FormattingEnabled = True
        Me.YearComboBox.Location = New System.Drawing.Point(7, 63)
        Me.YearComboBox.Name = "YearComboBox"
        Me.YearComboBox.Size = New System.Drawing.Size(98, 20)
        Me.YearComboBox.TabIndex = 6
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackgroundImage = Global.My.Resources.Resources.KOVAN1
        Me.LogoPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.LogoPictureBox.Location = New System.Drawing.Point(174, 514)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(342, 47)
        Me.LogoPictureBox.TabIndex = 5
        Me.LogoPictureBox.TabStop = False
        Me.LogoPictureBox.Visible = False
        Me.LogoPictureBox.WaitOnLoad = True
        '
        'NoticeLabel
        '
        Me.NoticeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NoticeLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NoticeLabel.Location = New System.Drawing.Point(7, 319)
        Me.NoticeLabel.Name = "NoticeLabel"
        Me.NoticeLabel.Size = New System.Drawing.Size(139, 24)
        Me.NoticeLabel.TabIndex = 13
        Me.NoticeLabel.Text = "★KOVAN 사용 주의★"
        Me.NoticeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GuidanceLabel1
        '
        Me.GuidanceLabel1.Location = New System.Drawing.Point(9, 352)
        Me.GuidanceLabel1.Name = "GuidanceLabel1"
        Me.GuidanceLabel1.Size = New System.Drawing.Size(551, 16)
        Me.GuidanceLabel1.TabIndex = 14
        Me.GuidanceLabel1.Text = "1. 반드시 4대보험에서 제시된 해당년도 국세청전송 파일을 먼저 업로드 해야합니다" & _
            "."
        '
        'WarningCheck
        '
        Me.WarningCheck.AutoSize = True
        Me.WarningCheck.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.WarningCheck.ForeColor = System.Drawing.Color.Red
        Me.WarningCheck.Location = New System.Drawing.Point(399, 64)
        Me.WarningCheck.Name = "WarningCheck"
        Me.WarningCheck.Size = New System.Drawing.Size(143, 16)
        Me.WarningCheck.TabIndex = 16
        Me.WarningCheck.Text = "주의내용 확인하였습니다."
        Me.WarningCheck.UseVisualStyleBackColor = True
        '
        'GuidanceLabel2
        '
        Me.GuidanceLabel2.Location = New System.Drawing.Point(9, 368)
        Me.GuidanceLabel2.Name = "GuidanceLabel2"
        Me.GuidanceLabel2.Size = New System.Drawing.Size(551, 16)
        Me.GuidanceLabel2.TabIndex = 14
        Me.GuidanceLabel2.Text = "2. KOVAN 에서 제시된 지출 카드 현황과 카드사에서 제시된 카드사용 현황이 다를 수 있음" & _
            "(비교분석 후 추정 선택)"
        '
        'GuidanceLabel3
        '
        Me.GuidanceLabel3.Location = New System.Drawing.Point(9, 384)
        Me.GuidanceLabel3.Name = "GuidanceLabel3"
        Me.GuidanceLabel3.Size = New System.Drawing.Size(551, 16)
        Me.GuidanceLabel3.TabIndex = 14
        Me.GuidanceLabel3.Text = "3. 카드 결제 금액 중에 지출과 상관 없는 금액이 포함된 경우 직접 수정여부를 선택 해주면 됩니다."
        '
        'GuidanceLabel4
        '
        Me.GuidanceLabel4.Location = New System.Drawing.Point(9, 400)
        Me.GuidanceLabel4.Name = "GuidanceLabel4"
        Me.GuidanceLabel4.Size = New System.Drawing.Size(551, 16)
        Me.GuidanceLabel4.TabIndex = 14
        Me.GuidanceLabel4.Text = "4. 반드시(최종)신고 전 모든처리가 마무리 된 경우 업무가 완료 되었습니다."
        '
        'WarningLabel1
        '
        Me.WarningLabel1.Location = New System.Drawing.Point(3, 7)
        Me.WarningLabel1.Name = "WarningLabel1"
        Me.WarningLabel1.Size = New System.Drawing.Size(551, 16)
        Me.WarningLabel1.TabIndex = 14
        Me.WarningLabel1.Text = "Label1"
        '
        'WarningPanel
        '
        Me.WarningPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WarningPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WarningPanel.Controls.Add(Me.WarningLabel3)
        Me.WarningPanel.Controls.Add(Me.WarningLabel2)
        Me.WarningPanel.Controls.Add(Me.WarningLabel1)
        Me.WarningPanel.Location = New System.Drawing.Point(6, 419)
        Me.WarningPanel.Name = "WarningPanel"
        Me.WarningPanel.Size = New System.Drawing.Size(667, 67)
        Me.WarningPanel.TabIndex = 17
        '
        'WarningLabel3
        '
        Me.WarningLabel3.Location = New System.Drawing.Point(3, 39)
        Me.WarningLabel3.Name = "WarningLabel3"
        Me.WarningLabel3.Size = New System.Drawing.Size(551, 16)
        Me.WarningLabel3.TabIndex = 14
        Me.WarningLabel3.Text = "Label3"
        '
        'WarningLabel2
        '
        Me.WarningLabel2.Location = New System.Drawing.Point(3, 23)
        Me.WarningLabel2.Name = "WarningLabel2"
        Me.WarningLabel2.Size = New System.Drawing.Size(551, 16)
        Me.WarningLabel2.TabIndex = 14
        Me.WarningLabel2.Text = "Label2"
        '
        'MainPanel
        '
        Me.MainPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainPanel.Controls.Add(Me.TitleLabel)
        Me.MainPanel.Controls.Add(Me.NoteLabel)
        Me.MainPanel.Controls.Add(Me.WarningPanel)
        Me.MainPanel.Controls.Add(Me.WarningCheck)
        Me.MainPanel.Controls.Add(Me.GuidanceLabel4)
        Me.MainPanel.Controls.Add(Me.GuidanceLabel3)
        Me.MainPanel.Controls.Add(Me.GuidanceLabel2)
        Me.MainPanel.Controls.Add(Me.GuidanceLabel1)
        Me.MainPanel.Controls.Add(Me.NoticeLabel)
        Me.MainPanel.Controls.Add(Me.QueryButton)
        Me.MainPanel.Controls.Add(Me.StatementGrid)
        Me.MainPanel.Controls.Add(Me.Quarter4Check)
        Me.MainPanel.Controls.Add(Me.Quarter3Check)
        Me.MainPanel.Controls.Add(Me.Quarter2Check)
        Me.MainPanel.Controls.Add(Me.Quarter1Check)
        Me.MainPanel.Controls.Add(Me.YearComboBox)
        Me.MainPanel.Location = New System.Drawing.Point(1, 9)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(684, 499)
        Me.MainPanel.TabIndex = 18
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("굴림", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(8, 10)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(224, 21)
        Me.TitleLabel.TabIndex = 20
        Me.TitleLabel.Text = "< KOVAN 분기별 카드 지출>"
        '
        'NoteLabel
        '
        Me.NoteLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NoteLabel.Location = New System.Drawing.Point(160, 320)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.Size = New System.Drawing.Size(510, 22)
        Me.NoteLabel.TabIndex = 18
        Me.NoteLabel.Text = "업무 진행 상황 확인(ON-OFF)"
        Me.NoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frm_KOvan통합관리
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(690, 535)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Name = "Frm_KOvan통합관리"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "KOVAN 통합관리"
        CType(Me.StatementGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WarningPanel.ResumeLayout(False)
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents QueryButton As System.Windows.Forms.Button
    Friend WithEvents StatementGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Quarter4Check As System.Windows.Forms.CheckBox
    Friend WithEvents Quarter3Check As System.Windows.Forms.CheckBox
    Friend WithEvents Quarter2Check As System.Windows.Forms.CheckBox
    Friend WithEvents Quarter1Check As System.Windows.Forms.CheckBox
    Friend WithEvents YearComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents NoticeLabel As System.Windows.Forms.Label
    Friend WithEvents GuidanceLabel1 As System.Windows.Forms.Label
    Friend WithEvents WarningCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GuidanceLabel2 As System.Windows.Forms.Label
    Friend WithEvents GuidanceLabel3 As System.Windows.Forms.Label
    Friend WithEvents GuidanceLabel4 As System.Windows.Forms.Label
    Friend WithEvents WarningLabel1 As System.Windows.Forms.Label
    Friend WithEvents WarningPanel As System.Windows.Forms.Panel
    Friend WithEvents WarningLabel3 As System.Windows.Forms.Label
    Friend WithEvents WarningLabel2 As System.Windows.Forms.Label
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents PeriodColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CardCountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CardAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DirectCountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DirectAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
End Class
End Namespace

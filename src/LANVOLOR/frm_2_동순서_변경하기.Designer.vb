Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_2_동순서_변경하기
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DBG_동순서변 = New System.Windows.Forms.DataGridView()
        Me.btn_변경저장 = New System.Windows.Forms.Button()
        Me.btn_취소 = New System.Windows.Forms.Button()
        Me.btn_정렬 = New System.Windows.Forms.Button()
        Me.D_동이름 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.D_순서 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DBG_동순서변, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DBG_동순서변
        '
        Me.DBG_동순서변.AllowUserToAddRows = False
        Me.DBG_동순서변.AllowUserToResizeRows = False
        Me.DBG_동순서변.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DBG_동순서변.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DBG_동순서변.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DBG_동순서변.ColumnHeadersHeight = 28
        Me.DBG_동순서변.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.D_동이름, Me.D_순서})
        Me.DBG_동순서변.Location = New System.Drawing.Point(7, 2)
        Me.DBG_동순서변.Name = "DBG_동순서변경"
        Me.DBG_동순서변.RowHeadersVisible = False
        Me.DBG_동순서변.RowTemplate.Height = 23
        Me.DBG_동순서변.Size = New System.Drawing.Size(374, 645)
        Me.DBG_동순서변.TabIndex = 0
        '
        'btn_변경저장
        '
        Me.btn_변경저장.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_변경저장.Location = New System.Drawing.Point(7, 651)
        Me.btn_변경저장.Name = "btn_변경저장"
        Me.btn_변경저장.Size = New System.Drawing.Size(126, 32)
        Me.btn_변경저장.TabIndex = 1
        Me.btn_변경저장.Text = "순서 변경 저장"
        Me.btn_변경저장.UseVisualStyleBackColor = False
        '
        'btn_취소
        '
        Me.btn_취소.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_취소.Location = New System.Drawing.Point(258, 651)
        Me.btn_취소.Name = "btn_취소"
        Me.btn_취소.Size = New System.Drawing.Size(123, 32)
        Me.btn_취소.TabIndex = 1
        Me.btn_취소.Text = "창닫기"
        Me.btn_취소.UseVisualStyleBackColor = False
        '
        'btn_정렬
        '
        Me.btn_정렬.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_정렬.Location = New System.Drawing.Point(139, 651)
        Me.btn_정렬.Name = "btn_정렬"
        Me.btn_정렬.Size = New System.Drawing.Size(113, 32)
        Me.btn_정렬.TabIndex = 2
        Me.btn_정렬.Text = "동순서로 정렬"
        Me.btn_정렬.UseVisualStyleBackColor = False
        '
        'D_동이름
        '
        Me.D_동이름.HeaderText = "동위치"
        Me.D_동이름.Name = "D_동이름"
        Me.D_동이름.ReadOnly = True
        Me.D_동이름.Width = 250
        '
        'D_순서
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.NullValue = "N/A"
        Me.D_순서.DefaultCellStyle = DataGridViewCellStyle2
        Me.D_순서.HeaderText = "순서"
        Me.D_순서.Name = "D_순서"
        '
        'frm_2_동순서_변경하기
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 687)
        Me.Controls.Add(Me.btn_정렬)
        Me.Controls.Add(Me.btn_취소)
        Me.Controls.Add(Me.btn_변경저장)
        Me.Controls.Add(Me.DBG_동순서변)
        Me.Name = "frm_2_동순서_변경하기"
        Me.Text = "동순서를 변경하시려면 변경할 순서숫자를 넣어 주세요."
        CType(Me.DBG_동순서변, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DBG_동순서변 As System.Windows.Forms.DataGridView
    Friend WithEvents btn_변경저장 As System.Windows.Forms.Button
    Friend WithEvents btn_취소 As System.Windows.Forms.Button
    Friend WithEvents btn_정렬 As System.Windows.Forms.Button
    Friend WithEvents D_동이름 As DataGridViewTextBoxColumn
    Friend WithEvents D_순서 As DataGridViewTextBoxColumn
End Class
End Namespace

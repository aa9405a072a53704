Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_POS예외등록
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
    '  Windows Form 디자이너를 사용하여 수정할 수 있습니다.  
    '  코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DBG_POS예외등록 = New System.Windows.Forms.DataGridView()
        Me.POS예외등록 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Btn_저장하기 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.DBG_POS예외등록, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DBG_POS예외등록
        '
        Me.DBG_POS예외등록.AllowUserToDeleteRows = False
        Me.DBG_POS예외등록.AllowUserToResizeColumns = False
        Me.DBG_POS예외등록.AllowUserToResizeRows = False
        Me.DBG_POS예외등록.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DBG_POS예외등록.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DBG_POS예외등록.ColumnHeadersHeight = 28
        Me.DBG_POS예외등록.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DBG_POS예외등록.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.POS예외등록})
        Me.DBG_POS예외등록.Location = New System.Drawing.Point(8, 8)
        Me.DBG_POS예외등록.Name = "DBG_POS예외등록"
        Me.DBG_POS예외등록.RowHeadersVisible = False
        Me.DBG_POS예외등록.RowTemplate.Height = 23
        Me.DBG_POS예외등록.Size = New System.Drawing.Size(266, 390)
        Me.DBG_POS예외등록.TabIndex = 0
        '
        'POS예외등록
        '
        Me.POS예외등록.HeaderText = "POS등록"
        Me.POS예외등록.Name = "POS예외등록"
        Me.POS예외등록.Width = 250
        '
        'Btn_저장하기
        '
        Me.Btn_저장하기.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_저장하기.Location = New System.Drawing.Point(8, 404)
        Me.Btn_저장하기.Name = "Btn_저장하기"
        Me.Btn_저장하기.Size = New System.Drawing.Size(84, 29)
        Me.Btn_저장하기.TabIndex = 1
        Me.Btn_저장하기.Text = "저장"
        Me.Btn_저장하기.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(190, 404)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(84, 29)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "닫기"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'frm_POS예외등록
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(283, 444)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Btn_저장하기)
        Me.Controls.Add(Me.DBG_POS예외등록)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_POS예외등록"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm_POS예외등록"
        CType(Me.DBG_POS예외등록, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DBG_POS예외등록 As System.Windows.Forms.DataGridView
    Friend WithEvents POS예외등록 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Btn_저장하기 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
End Namespace

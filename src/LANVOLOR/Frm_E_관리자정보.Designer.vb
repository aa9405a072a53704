Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_E_관리자정보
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
        Me.dgv관리자정보 = New System.Windows.Forms.DataGridView()
        Me.btn닫기 = New System.Windows.Forms.Button()
        CType(Me.dgv관리자정보, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv관리자정보
        '
        Me.dgv관리자정보.AllowUserToAddRows = False
        Me.dgv관리자정보.AllowUserToDeleteRows = False
        Me.dgv관리자정보.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv관리자정보.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv관리자정보.Location = New System.Drawing.Point(12, 12)
        Me.dgv관리자정보.Name = "dgv관리자정보"
        Me.dgv관리자정보.Size = New System.Drawing.Size(460, 200)
        Me.dgv관리자정보.TabIndex = 0
        Me.dgv관리자정보.ReadOnly = True
        Me.dgv관리자정보.RowHeadersVisible = False
        Me.dgv관리자정보.RowTemplate.Height = 23
        '
        'btn닫기
        '
        Me.btn닫기.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn닫기.Location = New System.Drawing.Point(372, 220)
        Me.btn닫기.Name = "btn닫기"
        Me.btn닫기.Size = New System.Drawing.Size(100, 34)
        Me.btn닫기.TabIndex = 1
        Me.btn닫기.Text = "닫기"
        Me.btn닫기.UseVisualStyleBackColor = True
        '
        'Frm_E_관리자정보
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 266)
        Me.Controls.Add(Me.dgv관리자정보)
        Me.Controls.Add(Me.btn닫기)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_E_관리자정보"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "관리자 정보"
        CType(Me.dgv관리자정보, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgv관리자정보 As System.Windows.Forms.DataGridView
    Friend WithEvents btn닫기 As System.Windows.Forms.Button
End Class
End Namespace

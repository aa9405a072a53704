Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_상점메세지작성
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
        Me.rtxt메세지 = New System.Windows.Forms.RichTextBox
        Me.btn전송 = New System.Windows.Forms.Button
        Me.LAB_담당기사 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'rtxt메세지
        '
        Me.rtxt메세지.Location = New System.Drawing.Point(10, 54)
        Me.rtxt메세지.Name = "rtxt메세지"
        Me.rtxt메세지.Size = New System.Drawing.Size(526, 164)
        Me.rtxt메세지.TabIndex = 30
        Me.rtxt메세지.Text = ""
        '
        'btn전송
        '
        Me.btn전송.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn전송.Font = New System.Drawing.Font("돋움", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn전송.Location = New System.Drawing.Point(164, 224)
        Me.btn전송.Name = "btn전송"
        Me.btn전송.Size = New System.Drawing.Size(227, 52)
        Me.btn전송.TabIndex = 31
        Me.btn전송.Text = "전송하기"
        Me.btn전송.UseVisualStyleBackColor = False
        '
        'LAB_담당기사
        '
        Me.LAB_담당기사.Font = New System.Drawing.Font("돋움", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LAB_담당기사.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LAB_담당기사.Location = New System.Drawing.Point(2, 8)
        Me.LAB_담당기사.Name = "LAB_담당기사"
        Me.LAB_담당기사.Size = New System.Drawing.Size(537, 33)
        Me.LAB_담당기사.TabIndex = 32
        Me.LAB_담당기사.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_상점메세지작성
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(549, 282)
        Me.Controls.Add(Me.LAB_담당기사)
        Me.Controls.Add(Me.btn전송)
        Me.Controls.Add(Me.rtxt메세지)
        Me.Name = "frm_상점메세지작성"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "상점에 메세지 전달"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtxt메세지 As System.Windows.Forms.RichTextBox
    Friend WithEvents btn전송 As System.Windows.Forms.Button
    Friend WithEvents LAB_담당기사 As System.Windows.Forms.Label
End Class
End Namespace

Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_0_Url공지전달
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
        Me.lbl공지내용 = New System.Windows.Forms.Label()
        Me.web공지 = New System.Windows.Forms.WebBrowser()
        Me.btn닫기 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl공지내용
        '
        Me.lbl공지내용.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl공지내용.Location = New System.Drawing.Point(12, 12)
        Me.lbl공지내용.Name = "lbl공지내용"
        Me.lbl공지내용.Size = New System.Drawing.Size(560, 60)
        Me.lbl공지내용.TabIndex = 0
        '
        'web공지
        '
        Me.web공지.MinimumSize = New System.Drawing.Size(20, 20)
        Me.web공지.Location = New System.Drawing.Point(12, 80)
        Me.web공지.Name = "web공지"
        Me.web공지.Size = New System.Drawing.Size(560, 300)
        Me.web공지.TabIndex = 1
        '
        'btn닫기
        '
        Me.btn닫기.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn닫기.Location = New System.Drawing.Point(472, 388)
        Me.btn닫기.Name = "btn닫기"
        Me.btn닫기.Size = New System.Drawing.Size(100, 34)
        Me.btn닫기.TabIndex = 2
        Me.btn닫기.Text = "닫기"
        Me.btn닫기.UseVisualStyleBackColor = True
        '
        'FRM_0_Url공지전달
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 432)
        Me.Controls.Add(Me.lbl공지내용)
        Me.Controls.Add(Me.web공지)
        Me.Controls.Add(Me.btn닫기)
        Me.Name = "FRM_0_Url공지전달"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "공지"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl공지내용 As System.Windows.Forms.Label
    Friend WithEvents web공지 As System.Windows.Forms.WebBrowser
    Friend WithEvents btn닫기 As System.Windows.Forms.Button
End Class
End Namespace

Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrayBoxForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lab보낸이 = New System.Windows.Forms.Label()
        Me.lab내용 = New System.Windows.Forms.Label()
        Me.lab닫기 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lab보낸이
        '
        Me.lab보낸이.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lab보낸이.Font = New System.Drawing.Font("나눔고딕", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lab보낸이.ForeColor = System.Drawing.Color.White
        Me.lab보낸이.Location = New System.Drawing.Point(0, 0)
        Me.lab보낸이.Name = "lab보낸이"
        Me.lab보낸이.Size = New System.Drawing.Size(276, 26)
        Me.lab보낸이.TabIndex = 0
        Me.lab보낸이.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lab내용
        '
        Me.lab내용.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.lab내용.Font = New System.Drawing.Font("나눔고딕", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lab내용.Location = New System.Drawing.Point(0, 26)
        Me.lab내용.Name = "lab내용"
        Me.lab내용.Padding = New System.Windows.Forms.Padding(6)
        Me.lab내용.Size = New System.Drawing.Size(300, 94)
        Me.lab내용.TabIndex = 1
        '
        'lab닫기
        '
        Me.lab닫기.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lab닫기.ForeColor = System.Drawing.Color.White
        Me.lab닫기.Location = New System.Drawing.Point(276, 0)
        Me.lab닫기.Name = "lab닫기"
        Me.lab닫기.Size = New System.Drawing.Size(24, 26)
        Me.lab닫기.TabIndex = 2
        Me.lab닫기.Text = "X"
        Me.lab닫기.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrayBoxForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 120)
        Me.Controls.Add(Me.lab닫기)
        Me.Controls.Add(Me.lab내용)
        Me.Controls.Add(Me.lab보낸이)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "TrayBoxForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lab보낸이 As System.Windows.Forms.Label
    Friend WithEvents lab내용 As System.Windows.Forms.Label
    Friend WithEvents lab닫기 As System.Windows.Forms.Label
End Class
End Namespace

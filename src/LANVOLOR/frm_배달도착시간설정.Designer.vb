Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_배달도착시간설정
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUM_도착시간 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn확인 = New System.Windows.Forms.Button()
        Me.btn취소 = New System.Windows.Forms.Button()
        CType(Me.NUM_도착시간, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "배달 도착시간 (주문후)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUM_도착시간
        '
        Me.NUM_도착시간.Location = New System.Drawing.Point(142, 20)
        Me.NUM_도착시간.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NUM_도착시간.Name = "NUM_도착시간"
        Me.NUM_도착시간.Size = New System.Drawing.Size(80, 21)
        Me.NUM_도착시간.TabIndex = 1
        Me.NUM_도착시간.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(228, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 21)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "분 후"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn확인
        '
        Me.btn확인.Location = New System.Drawing.Point(46, 60)
        Me.btn확인.Name = "btn확인"
        Me.btn확인.Size = New System.Drawing.Size(110, 27)
        Me.btn확인.TabIndex = 3
        Me.btn확인.Text = "확인(Enter)"
        Me.btn확인.UseVisualStyleBackColor = True
        '
        'btn취소
        '
        Me.btn취소.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn취소.Location = New System.Drawing.Point(170, 60)
        Me.btn취소.Name = "btn취소"
        Me.btn취소.Size = New System.Drawing.Size(110, 27)
        Me.btn취소.TabIndex = 4
        Me.btn취소.Text = "닫기(Esc)"
        Me.btn취소.UseVisualStyleBackColor = True
        '
        'frm_배달도착시간설정
        '
        Me.AcceptButton = Me.btn확인
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn취소
        Me.ClientSize = New System.Drawing.Size(300, 104)
        Me.Controls.Add(Me.btn취소)
        Me.Controls.Add(Me.btn확인)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NUM_도착시간)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_배달도착시간설정"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "배달도착시간설정"
        CType(Me.NUM_도착시간, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NUM_도착시간 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn확인 As System.Windows.Forms.Button
    Friend WithEvents btn취소 As System.Windows.Forms.Button
End Class
End Namespace

Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_사용권한설정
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
        Me.cmb접속등급 = New System.Windows.Forms.ComboBox()
        Me.btn확인 = New System.Windows.Forms.Button()
        Me.btn취소 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "사용자 권한"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb접속등급
        '
        Me.cmb접속등급.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb접속등급.FormattingEnabled = True
        Me.cmb접속등급.Items.AddRange(New Object() {"관리자", "지사", "대리점", "기사", "소포일반"})
        Me.cmb접속등급.Location = New System.Drawing.Point(112, 20)
        Me.cmb접속등급.Name = "cmb접속등급"
        Me.cmb접속등급.Size = New System.Drawing.Size(168, 20)
        Me.cmb접속등급.TabIndex = 1
        '
        'btn확인
        '
        Me.btn확인.Location = New System.Drawing.Point(46, 60)
        Me.btn확인.Name = "btn확인"
        Me.btn확인.Size = New System.Drawing.Size(110, 27)
        Me.btn확인.TabIndex = 2
        Me.btn확인.Text = "확인(Enter)"
        Me.btn확인.UseVisualStyleBackColor = True
        '
        'btn취소
        '
        Me.btn취소.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn취소.Location = New System.Drawing.Point(170, 60)
        Me.btn취소.Name = "btn취소"
        Me.btn취소.Size = New System.Drawing.Size(110, 27)
        Me.btn취소.TabIndex = 3
        Me.btn취소.Text = "닫기(Esc)"
        Me.btn취소.UseVisualStyleBackColor = True
        '
        'frm_사용권한설정
        '
        Me.AcceptButton = Me.btn확인
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn취소
        Me.ClientSize = New System.Drawing.Size(300, 104)
        Me.Controls.Add(Me.btn취소)
        Me.Controls.Add(Me.btn확인)
        Me.Controls.Add(Me.cmb접속등급)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_사용권한설정"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "사용자권한설정"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb접속등급 As System.Windows.Forms.ComboBox
    Friend WithEvents btn확인 As System.Windows.Forms.Button
    Friend WithEvents btn취소 As System.Windows.Forms.Button
End Class
End Namespace

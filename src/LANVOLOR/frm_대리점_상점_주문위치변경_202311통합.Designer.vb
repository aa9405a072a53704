Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_대리점_상점_주문위치변경_202311통합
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
        Me.grp기존 = New System.Windows.Forms.GroupBox()
        Me.lbl기존상호 = New System.Windows.Forms.Label()
        Me.lbl기존주소 = New System.Windows.Forms.Label()
        Me.lbl기존전화 = New System.Windows.Forms.Label()
        Me.lbl기존금액 = New System.Windows.Forms.Label()
        Me.grp변경 = New System.Windows.Forms.GroupBox()
        Me.lbl장소명 = New System.Windows.Forms.Label()
        Me.txt장소명 = New System.Windows.Forms.TextBox()
        Me.lbl지점명 = New System.Windows.Forms.Label()
        Me.txt지점명 = New System.Windows.Forms.TextBox()
        Me.lbl주소1 = New System.Windows.Forms.Label()
        Me.txt주소1 = New System.Windows.Forms.TextBox()
        Me.lbl주소2 = New System.Windows.Forms.Label()
        Me.txt주소2 = New System.Windows.Forms.TextBox()
        Me.lbl전화 = New System.Windows.Forms.Label()
        Me.txt전화1 = New System.Windows.Forms.TextBox()
        Me.txt전화2 = New System.Windows.Forms.TextBox()
        Me.lbl금액 = New System.Windows.Forms.Label()
        Me.txt금액 = New System.Windows.Forms.TextBox()
        Me.lbl할증 = New System.Windows.Forms.Label()
        Me.txt할증 = New System.Windows.Forms.TextBox()
        Me.lbl메모 = New System.Windows.Forms.Label()
        Me.txt메모 = New System.Windows.Forms.TextBox()
        Me.btn변경 = New System.Windows.Forms.Button()
        Me.btn취소 = New System.Windows.Forms.Button()
        Me.grp기존.SuspendLayout()
        Me.grp변경.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp기존
        '
        Me.grp기존.Controls.Add(Me.lbl기존상호)
        Me.grp기존.Controls.Add(Me.lbl기존주소)
        Me.grp기존.Controls.Add(Me.lbl기존전화)
        Me.grp기존.Controls.Add(Me.lbl기존금액)
        Me.grp기존.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.grp기존.Location = New System.Drawing.Point(12, 12)
        Me.grp기존.Name = "grp기존"
        Me.grp기존.Size = New System.Drawing.Size(460, 150)
        Me.grp기존.TabIndex = 0
        Me.grp기존.Text = "기존 주문지"
        '
        'lbl기존상호
        '
        Me.lbl기존상호.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl기존상호.Location = New System.Drawing.Point(10, 22)
        Me.lbl기존상호.Name = "lbl기존상호"
        Me.lbl기존상호.Size = New System.Drawing.Size(440, 24)
        Me.lbl기존상호.TabIndex = 1
        '
        'lbl기존주소
        '
        Me.lbl기존주소.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl기존주소.Location = New System.Drawing.Point(10, 50)
        Me.lbl기존주소.Name = "lbl기존주소"
        Me.lbl기존주소.Size = New System.Drawing.Size(440, 40)
        Me.lbl기존주소.TabIndex = 2
        '
        'lbl기존전화
        '
        Me.lbl기존전화.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl기존전화.Location = New System.Drawing.Point(10, 95)
        Me.lbl기존전화.Name = "lbl기존전화"
        Me.lbl기존전화.Size = New System.Drawing.Size(440, 24)
        Me.lbl기존전화.TabIndex = 3
        '
        'lbl기존금액
        '
        Me.lbl기존금액.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl기존금액.Location = New System.Drawing.Point(10, 120)
        Me.lbl기존금액.Name = "lbl기존금액"
        Me.lbl기존금액.Size = New System.Drawing.Size(440, 24)
        Me.lbl기존금액.TabIndex = 4
        '
        'grp변경
        '
        Me.grp변경.Controls.Add(Me.lbl장소명)
        Me.grp변경.Controls.Add(Me.txt장소명)
        Me.grp변경.Controls.Add(Me.lbl지점명)
        Me.grp변경.Controls.Add(Me.txt지점명)
        Me.grp변경.Controls.Add(Me.lbl주소1)
        Me.grp변경.Controls.Add(Me.txt주소1)
        Me.grp변경.Controls.Add(Me.lbl주소2)
        Me.grp변경.Controls.Add(Me.txt주소2)
        Me.grp변경.Controls.Add(Me.lbl전화)
        Me.grp변경.Controls.Add(Me.txt전화1)
        Me.grp변경.Controls.Add(Me.txt전화2)
        Me.grp변경.Controls.Add(Me.lbl금액)
        Me.grp변경.Controls.Add(Me.txt금액)
        Me.grp변경.Controls.Add(Me.lbl할증)
        Me.grp변경.Controls.Add(Me.txt할증)
        Me.grp변경.Controls.Add(Me.lbl메모)
        Me.grp변경.Controls.Add(Me.txt메모)
        Me.grp변경.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.grp변경.Location = New System.Drawing.Point(12, 170)
        Me.grp변경.Name = "grp변경"
        Me.grp변경.Size = New System.Drawing.Size(460, 232)
        Me.grp변경.TabIndex = 5
        Me.grp변경.Text = "변경 주문지"
        '
        'lbl장소명
        '
        Me.lbl장소명.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl장소명.Location = New System.Drawing.Point(10, 25)
        Me.lbl장소명.Name = "lbl장소명"
        Me.lbl장소명.Size = New System.Drawing.Size(90, 24)
        Me.lbl장소명.TabIndex = 6
        Me.lbl장소명.Text = "장소명"
        '
        'txt장소명
        '
        Me.txt장소명.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt장소명.Location = New System.Drawing.Point(105, 22)
        Me.txt장소명.Name = "txt장소명"
        Me.txt장소명.Size = New System.Drawing.Size(160, 24)
        Me.txt장소명.TabIndex = 7
        '
        'lbl지점명
        '
        Me.lbl지점명.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl지점명.Location = New System.Drawing.Point(275, 25)
        Me.lbl지점명.Name = "lbl지점명"
        Me.lbl지점명.Size = New System.Drawing.Size(55, 24)
        Me.lbl지점명.TabIndex = 8
        Me.lbl지점명.Text = "지점"
        '
        'txt지점명
        '
        Me.txt지점명.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt지점명.Location = New System.Drawing.Point(335, 22)
        Me.txt지점명.Name = "txt지점명"
        Me.txt지점명.Size = New System.Drawing.Size(110, 24)
        Me.txt지점명.TabIndex = 9
        '
        'lbl주소1
        '
        Me.lbl주소1.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl주소1.Location = New System.Drawing.Point(10, 55)
        Me.lbl주소1.Name = "lbl주소1"
        Me.lbl주소1.Size = New System.Drawing.Size(90, 24)
        Me.lbl주소1.TabIndex = 10
        Me.lbl주소1.Text = "주소"
        '
        'txt주소1
        '
        Me.txt주소1.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt주소1.Location = New System.Drawing.Point(105, 52)
        Me.txt주소1.Name = "txt주소1"
        Me.txt주소1.Size = New System.Drawing.Size(340, 24)
        Me.txt주소1.TabIndex = 11
        '
        'lbl주소2
        '
        Me.lbl주소2.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl주소2.Location = New System.Drawing.Point(10, 85)
        Me.lbl주소2.Name = "lbl주소2"
        Me.lbl주소2.Size = New System.Drawing.Size(90, 24)
        Me.lbl주소2.TabIndex = 12
        Me.lbl주소2.Text = "상세주소"
        '
        'txt주소2
        '
        Me.txt주소2.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt주소2.Location = New System.Drawing.Point(105, 82)
        Me.txt주소2.Name = "txt주소2"
        Me.txt주소2.Size = New System.Drawing.Size(340, 24)
        Me.txt주소2.TabIndex = 13
        '
        'lbl전화
        '
        Me.lbl전화.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl전화.Location = New System.Drawing.Point(10, 115)
        Me.lbl전화.Name = "lbl전화"
        Me.lbl전화.Size = New System.Drawing.Size(90, 24)
        Me.lbl전화.TabIndex = 14
        Me.lbl전화.Text = "전화번호"
        '
        'txt전화1
        '
        Me.txt전화1.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt전화1.Location = New System.Drawing.Point(105, 112)
        Me.txt전화1.Name = "txt전화1"
        Me.txt전화1.Size = New System.Drawing.Size(160, 24)
        Me.txt전화1.TabIndex = 15
        '
        'txt전화2
        '
        Me.txt전화2.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt전화2.Location = New System.Drawing.Point(275, 112)
        Me.txt전화2.Name = "txt전화2"
        Me.txt전화2.Size = New System.Drawing.Size(170, 24)
        Me.txt전화2.TabIndex = 16
        '
        'lbl금액
        '
        Me.lbl금액.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl금액.Location = New System.Drawing.Point(10, 145)
        Me.lbl금액.Name = "lbl금액"
        Me.lbl금액.Size = New System.Drawing.Size(90, 24)
        Me.lbl금액.TabIndex = 17
        Me.lbl금액.Text = "금액"
        '
        'txt금액
        '
        Me.txt금액.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt금액.Location = New System.Drawing.Point(105, 142)
        Me.txt금액.Name = "txt금액"
        Me.txt금액.Size = New System.Drawing.Size(160, 24)
        Me.txt금액.TabIndex = 18
        Me.txt금액.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl할증
        '
        Me.lbl할증.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl할증.Location = New System.Drawing.Point(275, 145)
        Me.lbl할증.Name = "lbl할증"
        Me.lbl할증.Size = New System.Drawing.Size(55, 24)
        Me.lbl할증.TabIndex = 19
        Me.lbl할증.Text = "할증"
        '
        'txt할증
        '
        Me.txt할증.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt할증.Location = New System.Drawing.Point(335, 142)
        Me.txt할증.Name = "txt할증"
        Me.txt할증.Size = New System.Drawing.Size(110, 24)
        Me.txt할증.TabIndex = 20
        Me.txt할증.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl메모
        '
        Me.lbl메모.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl메모.Location = New System.Drawing.Point(10, 175)
        Me.lbl메모.Name = "lbl메모"
        Me.lbl메모.Size = New System.Drawing.Size(90, 24)
        Me.lbl메모.TabIndex = 21
        Me.lbl메모.Text = "메모"
        '
        'txt메모
        '
        Me.txt메모.Multiline = True
        Me.txt메모.Font = New System.Drawing.Font("맑은 고딕", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt메모.Location = New System.Drawing.Point(105, 172)
        Me.txt메모.Name = "txt메모"
        Me.txt메모.Size = New System.Drawing.Size(340, 48)
        Me.txt메모.TabIndex = 22
        '
        'btn변경
        '
        Me.btn변경.Font = New System.Drawing.Font("맑은 고딕", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn변경.Location = New System.Drawing.Point(250, 410)
        Me.btn변경.Name = "btn변경"
        Me.btn변경.Size = New System.Drawing.Size(110, 40)
        Me.btn변경.TabIndex = 23
        Me.btn변경.Text = "변경"
        Me.btn변경.UseVisualStyleBackColor = True
        '
        'btn취소
        '
        Me.btn취소.Font = New System.Drawing.Font("맑은 고딕", 11!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn취소.Location = New System.Drawing.Point(362, 410)
        Me.btn취소.Name = "btn취소"
        Me.btn취소.Size = New System.Drawing.Size(110, 40)
        Me.btn취소.TabIndex = 24
        Me.btn취소.Text = "취소"
        Me.btn취소.UseVisualStyleBackColor = True
        '
        'frm_대리점_상점_주문위치변경_202311통합
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 462)
        Me.Controls.Add(Me.grp기존)
        Me.Controls.Add(Me.grp변경)
        Me.Controls.Add(Me.btn변경)
        Me.Controls.Add(Me.btn취소)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_대리점_상점_주문위치변경_202311통합"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "주문지(도착지) 변경"
        Me.grp기존.ResumeLayout(False)
        Me.grp기존.PerformLayout()
        Me.grp변경.ResumeLayout(False)
        Me.grp변경.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp기존 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl기존상호 As System.Windows.Forms.Label
    Friend WithEvents lbl기존주소 As System.Windows.Forms.Label
    Friend WithEvents lbl기존전화 As System.Windows.Forms.Label
    Friend WithEvents lbl기존금액 As System.Windows.Forms.Label
    Friend WithEvents grp변경 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl장소명 As System.Windows.Forms.Label
    Friend WithEvents txt장소명 As System.Windows.Forms.TextBox
    Friend WithEvents lbl지점명 As System.Windows.Forms.Label
    Friend WithEvents txt지점명 As System.Windows.Forms.TextBox
    Friend WithEvents lbl주소1 As System.Windows.Forms.Label
    Friend WithEvents txt주소1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl주소2 As System.Windows.Forms.Label
    Friend WithEvents txt주소2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl전화 As System.Windows.Forms.Label
    Friend WithEvents txt전화1 As System.Windows.Forms.TextBox
    Friend WithEvents txt전화2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl금액 As System.Windows.Forms.Label
    Friend WithEvents txt금액 As System.Windows.Forms.TextBox
    Friend WithEvents lbl할증 As System.Windows.Forms.Label
    Friend WithEvents txt할증 As System.Windows.Forms.TextBox
    Friend WithEvents lbl메모 As System.Windows.Forms.Label
    Friend WithEvents txt메모 As System.Windows.Forms.TextBox
    Friend WithEvents btn변경 As System.Windows.Forms.Button
    Friend WithEvents btn취소 As System.Windows.Forms.Button
End Class
End Namespace

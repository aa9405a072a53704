Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_배달예약시간_설정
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
        Me.P_예약시간설정 = New System.Windows.Forms.Panel()
        Me.btn5뷴감소 = New System.Windows.Forms.Button()
        Me.btn1분감소 = New System.Windows.Forms.Button()
        Me.btn초기화 = New System.Windows.Forms.Button()
        Me.btn5분연장 = New System.Windows.Forms.Button()
        Me.btn1분연장 = New System.Windows.Forms.Button()
        Me.lab도착시간변경취소 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lab_현재시간 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lab도착시간 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btn_도착시간변경설정 = New System.Windows.Forms.Button()
        Me.Lab_주문후 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.P_예약시간설정.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'P_예약시간설정
        '
        Me.P_예약시간설정.Controls.Add(Me.btn5뷴감소)
        Me.P_예약시간설정.Controls.Add(Me.btn1분감소)
        Me.P_예약시간설정.Controls.Add(Me.btn초기화)
        Me.P_예약시간설정.Controls.Add(Me.btn5분연장)
        Me.P_예약시간설정.Controls.Add(Me.btn1분연장)
        Me.P_예약시간설정.Controls.Add(Me.lab도착시간변경취소)
        Me.P_예약시간설정.Controls.Add(Me.Panel2)
        Me.P_예약시간설정.Controls.Add(Me.Label4)
        Me.P_예약시간설정.Controls.Add(Me.btn_도착시간변경설정)
        Me.P_예약시간설정.Location = New System.Drawing.Point(5, 8)
        Me.P_예약시간설정.Name = "P_예약시간설정"
        Me.P_예약시간설정.Size = New System.Drawing.Size(418, 446)
        Me.P_예약시간설정.TabIndex = 0
        '
        'btn5뷴감소
        '
        Me.btn5뷴감소.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn5뷴감소.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn5뷴감소.Location = New System.Drawing.Point(260, 318)
        Me.btn5뷴감소.Name = "btn5뷴감소"
        Me.btn5뷴감소.Size = New System.Drawing.Size(152, 55)
        Me.btn5뷴감소.TabIndex = 361
        Me.btn5뷴감소.Text = "5분 감소"
        Me.btn5뷴감소.UseVisualStyleBackColor = False
        '
        'btn1분감소
        '
        Me.btn1분감소.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btn1분감소.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn1분감소.Location = New System.Drawing.Point(260, 253)
        Me.btn1분감소.Name = "btn1분감소"
        Me.btn1분감소.Size = New System.Drawing.Size(152, 55)
        Me.btn1분감소.TabIndex = 364
        Me.btn1분감소.Text = "1분 감소"
        Me.btn1분감소.UseVisualStyleBackColor = False
        '
        'btn초기화
        '
        Me.btn초기화.BackColor = System.Drawing.Color.Azure
        Me.btn초기화.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn초기화.Location = New System.Drawing.Point(260, 188)
        Me.btn초기화.Name = "btn초기화"
        Me.btn초기화.Size = New System.Drawing.Size(152, 55)
        Me.btn초기화.TabIndex = 363
        Me.btn초기화.Text = "초기화"
        Me.btn초기화.UseVisualStyleBackColor = False
        '
        'btn5분연장
        '
        Me.btn5분연장.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn5분연장.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn5분연장.Location = New System.Drawing.Point(260, 123)
        Me.btn5분연장.Name = "btn5분연장"
        Me.btn5분연장.Size = New System.Drawing.Size(152, 55)
        Me.btn5분연장.TabIndex = 365
        Me.btn5분연장.Text = "5분 연장"
        Me.btn5분연장.UseVisualStyleBackColor = False
        '
        'btn1분연장
        '
        Me.btn1분연장.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn1분연장.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn1분연장.Location = New System.Drawing.Point(259, 58)
        Me.btn1분연장.Name = "btn1분연장"
        Me.btn1분연장.Size = New System.Drawing.Size(153, 55)
        Me.btn1분연장.TabIndex = 362
        Me.btn1분연장.Text = "1분 연장"
        Me.btn1분연장.UseVisualStyleBackColor = False
        '
        'lab도착시간변경취소
        '
        Me.lab도착시간변경취소.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lab도착시간변경취소.Font = New System.Drawing.Font("맑은 고딕", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lab도착시간변경취소.Location = New System.Drawing.Point(3, 390)
        Me.lab도착시간변경취소.Name = "lab도착시간변경취소"
        Me.lab도착시간변경취소.Size = New System.Drawing.Size(186, 48)
        Me.lab도착시간변경취소.TabIndex = 366
        Me.lab도착시간변경취소.Text = "도착시간 변경 취소"
        Me.lab도착시간변경취소.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.lab_현재시간)
        Me.Panel2.Controls.Add(Me.Lab_주문후)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lab도착시간)
        Me.Panel2.Location = New System.Drawing.Point(3, 58)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(246, 313)
        Me.Panel2.TabIndex = 360
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("맑은 고딕", 18.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(5, 239)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 44)
        Me.Label3.TabIndex = 343
        Me.Label3.Text = "10:00"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("맑은 고딕", 18.0!)
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(5, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 44)
        Me.Label1.TabIndex = 343
        Me.Label1.Text = "주문시각"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_현재시간
        '
        Me.lab_현재시간.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lab_현재시간.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_현재시간.Font = New System.Drawing.Font("맑은 고딕", 18.0!)
        Me.lab_현재시간.ForeColor = System.Drawing.Color.Gray
        Me.lab_현재시간.Location = New System.Drawing.Point(98, 51)
        Me.lab_현재시간.Name = "lab_현재시간"
        Me.lab_현재시간.Size = New System.Drawing.Size(139, 44)
        Me.lab_현재시간.TabIndex = 343
        Me.lab_현재시간.Text = "10:00"
        Me.lab_현재시간.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("맑은 고딕", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.Location = New System.Drawing.Point(91, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 31)
        Me.Label2.TabIndex = 342
        Me.Label2.Text = "▼"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab도착시간
        '
        Me.lab도착시간.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lab도착시간.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab도착시간.Font = New System.Drawing.Font("맑은 고딕", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab도착시간.Location = New System.Drawing.Point(98, 239)
        Me.lab도착시간.Name = "lab도착시간"
        Me.lab도착시간.Size = New System.Drawing.Size(145, 44)
        Me.lab도착시간.TabIndex = 340
        Me.lab도착시간.Text = "설정"
        Me.lab도착시간.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.LightGray
        Me.Label4.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(410, 49)
        Me.Label4.TabIndex = 359
        Me.Label4.Text = "배달 주문 도착시간 변경"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_도착시간변경설정
        '
        Me.btn_도착시간변경설정.BackColor = System.Drawing.Color.Azure
        Me.btn_도착시간변경설정.Font = New System.Drawing.Font("맑은 고딕", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_도착시간변경설정.Location = New System.Drawing.Point(226, 390)
        Me.btn_도착시간변경설정.Name = "btn_도착시간변경설정"
        Me.btn_도착시간변경설정.Size = New System.Drawing.Size(186, 48)
        Me.btn_도착시간변경설정.TabIndex = 358
        Me.btn_도착시간변경설정.Text = "도착시간 변경"
        Me.btn_도착시간변경설정.UseVisualStyleBackColor = False
        '
        'Lab_주문후
        '
        Me.Lab_주문후.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lab_주문후.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lab_주문후.Font = New System.Drawing.Font("맑은 고딕", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_주문후.Location = New System.Drawing.Point(98, 170)
        Me.Lab_주문후.Name = "Lab_주문후"
        Me.Lab_주문후.Size = New System.Drawing.Size(145, 44)
        Me.Lab_주문후.TabIndex = 340
        Me.Lab_주문후.Text = "설정"
        Me.Lab_주문후.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("맑은 고딕", 18.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(5, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 44)
        Me.Label6.TabIndex = 343
        Me.Label6.Text = "변경시각"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frm_배달예약시간_설정
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 463)
        Me.ControlBox = False
        Me.Controls.Add(Me.P_예약시간설정)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_배달예약시간_설정"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "배달예약시간_설정"
        Me.P_예약시간설정.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents P_예약시간설정 As System.Windows.Forms.Panel
    Friend WithEvents btn5뷴감소 As System.Windows.Forms.Button
    Friend WithEvents btn1분감소 As System.Windows.Forms.Button
    Friend WithEvents btn초기화 As System.Windows.Forms.Button
    Friend WithEvents btn5분연장 As System.Windows.Forms.Button
    Friend WithEvents btn1분연장 As System.Windows.Forms.Button
    Friend WithEvents lab도착시간변경취소 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lab_현재시간 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lab도착시간 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btn_도착시간변경설정 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Lab_주문후 As System.Windows.Forms.Label
End Class
End Namespace

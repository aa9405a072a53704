Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIMenu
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
        Me.lab서버주소 = New System.Windows.Forms.Label()
        Me.상점관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.거래처상점관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.거리요금제설정하기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.배달지역설정하기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ARS지역설정하기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.배달도착시간설정하기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.배달원ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.배달원기사관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.페널티일괄적용ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.종료ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.환경설정ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.암호변경하기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.로그온다시하기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.사용자권한설정ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.종료XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.주문관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.지사관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.두바퀴CALL충전하기ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.리드콜지사CALL충전하기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CALL통계보기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.사용자권한설정ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.요금정리관리자용ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.대리점충전내역보기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.대리점관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.대리점충전하기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.콜통계보기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.대리점공지사항발송ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.충전및잔액보기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.상점기사충전하기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.기사충전하기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmb접속등급 = New System.Windows.Forms.ComboBox()
        Me.GRP관리자설정용 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btn취소 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btn확인 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmb업체명 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmb대리점명 = New System.Windows.Forms.ComboBox()
        Me.MenuStrip1.SuspendLayout()
        Me.GRP관리자설정용.SuspendLayout()
        Me.SuspendLayout()
        '
        'lab서버주소
        '
        Me.lab서버주소.Location = New System.Drawing.Point(12, 1020)
        Me.lab서버주소.Name = "lab서버주소"
        Me.lab서버주소.Size = New System.Drawing.Size(137, 25)
        Me.lab서버주소.TabIndex = 11
        Me.lab서버주소.Visible = False
        '
        '상점관리ToolStripMenuItem
        '
        Me.상점관리ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.거래처상점관리ToolStripMenuItem, Me.거리요금제설정하기ToolStripMenuItem, Me.배달지역설정하기ToolStripMenuItem, Me.ARS지역설정하기ToolStripMenuItem, Me.배달도착시간설정하기ToolStripMenuItem})
        Me.상점관리ToolStripMenuItem.Name = "상점관리ToolStripMenuItem"
        Me.상점관리ToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.상점관리ToolStripMenuItem.Text = "상점관리"
        Me.상점관리ToolStripMenuItem.Visible = False
        '
        '거래처상점관리ToolStripMenuItem
        '
        Me.거래처상점관리ToolStripMenuItem.Name = "거래처상점관리ToolStripMenuItem"
        Me.거래처상점관리ToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.거래처상점관리ToolStripMenuItem.Text = "거래처상점관리&C"
        '
        '거리요금제설정하기ToolStripMenuItem
        '
        Me.거리요금제설정하기ToolStripMenuItem.Name = "거리요금제설정하기ToolStripMenuItem"
        Me.거리요금제설정하기ToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.거리요금제설정하기ToolStripMenuItem.Text = "거리요금제설정하기"
        '
        '배달지역설정하기ToolStripMenuItem
        '
        Me.배달지역설정하기ToolStripMenuItem.Name = "배달지역설정하기ToolStripMenuItem"
        Me.배달지역설정하기ToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.배달지역설정하기ToolStripMenuItem.Text = "배달지역설정하기&S"
        '
        'ARS지역설정하기ToolStripMenuItem
        '
        Me.ARS지역설정하기ToolStripMenuItem.Name = "ARS지역설정하기ToolStripMenuItem"
        Me.ARS지역설정하기ToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ARS지역설정하기ToolStripMenuItem.Text = "ARS지역설정하기&A"
        '
        '배달도착시간설정하기ToolStripMenuItem
        '
        Me.배달도착시간설정하기ToolStripMenuItem.Name = "배달도착시간설정하기ToolStripMenuItem"
        Me.배달도착시간설정하기ToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.배달도착시간설정하기ToolStripMenuItem.Text = "배달도착시간설정하기"
        '
        '배달원ToolStripMenuItem
        '
        Me.배달원ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.배달원기사관리ToolStripMenuItem, Me.페널티일괄적용ToolStripMenuItem})
        Me.배달원ToolStripMenuItem.Name = "배달원ToolStripMenuItem"
        Me.배달원ToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.배달원ToolStripMenuItem.Text = "배달원"
        Me.배달원ToolStripMenuItem.Visible = False
        '
        '배달원기사관리ToolStripMenuItem
        '
        Me.배달원기사관리ToolStripMenuItem.Name = "배달원기사관리ToolStripMenuItem"
        Me.배달원기사관리ToolStripMenuItem.Size = New System.Drawing.Size(290, 22)
        Me.배달원기사관리ToolStripMenuItem.Text = "배달원기사관리"
        '
        '페널티일괄적용ToolStripMenuItem
        '
        Me.페널티일괄적용ToolStripMenuItem.Name = "페널티일괄적용ToolStripMenuItem"
        Me.페널티일괄적용ToolStripMenuItem.Size = New System.Drawing.Size(290, 22)
        Me.페널티일괄적용ToolStripMenuItem.Text = "페널티일괄적용"
        '
        '종료ToolStripMenuItem
        '
        Me.종료ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.환경설정ToolStripMenuItem, Me.암호변경하기ToolStripMenuItem, Me.로그온다시하기ToolStripMenuItem, Me.사용자권한설정ToolStripMenuItem})
        Me.종료ToolStripMenuItem.Name = "종료ToolStripMenuItem"
        Me.종료ToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.종료ToolStripMenuItem.Text = "메뉴(&X)"
        Me.종료ToolStripMenuItem.Visible = False
        '
        '환경설정ToolStripMenuItem
        '
        Me.환경설정ToolStripMenuItem.Name = "환경설정ToolStripMenuItem"
        Me.환경설정ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.환경설정ToolStripMenuItem.Text = "환경설정&E"
        '
        '암호변경하기ToolStripMenuItem
        '
        Me.암호변경하기ToolStripMenuItem.Name = "암호변경하기ToolStripMenuItem"
        Me.암호변경하기ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.암호변경하기ToolStripMenuItem.Text = "암호변경하기"
        '
        '로그온다시하기ToolStripMenuItem
        '
        Me.로그온다시하기ToolStripMenuItem.Name = "로그온다시하기ToolStripMenuItem"
        Me.로그온다시하기ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.로그온다시하기ToolStripMenuItem.Text = "로그온다시하기&R"
        '
        '사용자권한설정ToolStripMenuItem
        '
        Me.사용자권한설정ToolStripMenuItem.Name = "사용자권한설정ToolStripMenuItem"
        Me.사용자권한설정ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.사용자권한설정ToolStripMenuItem.Text = "사용자권한설정"
        '
        '종료XToolStripMenuItem
        '
        Me.종료XToolStripMenuItem.Name = "종료XToolStripMenuItem"
        Me.종료XToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.종료XToolStripMenuItem.Text = "종료(&X)"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.주문관리ToolStripMenuItem, Me.지사관리ToolStripMenuItem, Me.ToolStripMenuItem1, Me.상점관리ToolStripMenuItem, Me.배달원ToolStripMenuItem, Me.충전및잔액보기ToolStripMenuItem, Me.종료ToolStripMenuItem, Me.종료XToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1884, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '주문관리ToolStripMenuItem
        '
        Me.주문관리ToolStripMenuItem.Checked = True
        Me.주문관리ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.주문관리ToolStripMenuItem.Name = "주문관리ToolStripMenuItem"
        Me.주문관리ToolStripMenuItem.Size = New System.Drawing.Size(99, 20)
        Me.주문관리ToolStripMenuItem.Text = "주문관리"
        Me.주문관리ToolStripMenuItem.Visible = False
        '
        '지사관리ToolStripMenuItem
        '
        Me.지사관리ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.두바퀴CALL충전하기ToolStripMenuItem1, Me.리드콜지사CALL충전하기ToolStripMenuItem, Me.CALL통계보기ToolStripMenuItem, Me.사용자권한설정ToolStripMenuItem1, Me.요금정리관리자용ToolStripMenuItem, Me.대리점충전내역보기ToolStripMenuItem})
        Me.지사관리ToolStripMenuItem.Name = "지사관리ToolStripMenuItem"
        Me.지사관리ToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.지사관리ToolStripMenuItem.Text = "지사관리"
        Me.지사관리ToolStripMenuItem.Visible = False
        '
        '두바퀴CALL충전하기ToolStripMenuItem1
        '
        Me.두바퀴CALL충전하기ToolStripMenuItem1.Name = "두바퀴CALL충전하기ToolStripMenuItem1"
        Me.두바퀴CALL충전하기ToolStripMenuItem1.Size = New System.Drawing.Size(222, 22)
        Me.두바퀴CALL충전하기ToolStripMenuItem1.Text = "두바퀴CALL충전하기"
        '
        '리드콜지사CALL충전하기ToolStripMenuItem
        '
        Me.리드콜지사CALL충전하기ToolStripMenuItem.Name = "리드콜지사CALL충전하기ToolStripMenuItem"
        Me.리드콜지사CALL충전하기ToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.리드콜지사CALL충전하기ToolStripMenuItem.Text = "콜정산내역및콜계정 충전하기"
        '
        'CALL통계보기ToolStripMenuItem
        '
        Me.CALL통계보기ToolStripMenuItem.Name = "CALL통계보기ToolStripMenuItem"
        Me.CALL통계보기ToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.CALL통계보기ToolStripMenuItem.Text = "CALL통계보기"
        '
        '사용자권한설정ToolStripMenuItem1
        '
        Me.사용자권한설정ToolStripMenuItem1.Name = "사용자권한설정ToolStripMenuItem1"
        Me.사용자권한설정ToolStripMenuItem1.Size = New System.Drawing.Size(222, 22)
        Me.사용자권한설정ToolStripMenuItem1.Text = "사용자권한설정"
        '
        '요금정리관리자용ToolStripMenuItem
        '
        Me.요금정리관리자용ToolStripMenuItem.Name = "요금정리관리자용ToolStripMenuItem"
        Me.요금정리관리자용ToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.요금정리관리자용ToolStripMenuItem.Text = "요금정리관리"
        '
        '대리점충전내역보기ToolStripMenuItem
        '
        Me.대리점충전내역보기ToolStripMenuItem.Name = "대리점충전내역보기ToolStripMenuItem"
        Me.대리점충전내역보기ToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.대리점충전내역보기ToolStripMenuItem.Text = "대리점충전내역보기"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.대리점관리ToolStripMenuItem, Me.대리점충전하기ToolStripMenuItem, Me.콜통계보기ToolStripMenuItem, Me.대리점공지사항발송ToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(83, 20)
        Me.ToolStripMenuItem1.Text = "상점긴급접수"
        Me.ToolStripMenuItem1.Visible = False
        '
        '대리점관리ToolStripMenuItem
        '
        Me.대리점관리ToolStripMenuItem.Name = "대리점관리ToolStripMenuItem"
        Me.대리점관리ToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.대리점관리ToolStripMenuItem.Text = "대리점관리"
        '
        '대리점충전하기ToolStripMenuItem
        '
        Me.대리점충전하기ToolStripMenuItem.Name = "대리점충전하기ToolStripMenuItem"
        Me.대리점충전하기ToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.대리점충전하기ToolStripMenuItem.Text = "대리점충전하기"
        '
        '콜통계보기ToolStripMenuItem
        '
        Me.콜통계보기ToolStripMenuItem.Name = "콜통계보기ToolStripMenuItem"
        Me.콜통계보기ToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.콜통계보기ToolStripMenuItem.Text = "콜통계보기"
        '
        '대리점공지사항발송ToolStripMenuItem
        '
        Me.대리점공지사항발송ToolStripMenuItem.Name = "대리점공지사항발송ToolStripMenuItem"
        Me.대리점공지사항발송ToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.대리점공지사항발송ToolStripMenuItem.Text = "대리점공지사항발송"
        '
        '충전및잔액보기ToolStripMenuItem
        '
        Me.충전및잔액보기ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.상점기사충전하기ToolStripMenuItem, Me.기사충전하기ToolStripMenuItem})
        Me.충전및잔액보기ToolStripMenuItem.Name = "충전및잔액보기ToolStripMenuItem"
        Me.충전및잔액보기ToolStripMenuItem.Size = New System.Drawing.Size(111, 20)
        Me.충전및잔액보기ToolStripMenuItem.Text = "경고메세지&M"
        Me.충전및잔액보기ToolStripMenuItem.Visible = False
        '
        '상점기사충전하기ToolStripMenuItem
        '
        Me.상점기사충전하기ToolStripMenuItem.Name = "상점기사충전하기ToolStripMenuItem"
        Me.상점기사충전하기ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.상점기사충전하기ToolStripMenuItem.Text = "기사포인트충전하기"
        '
        '기사충전하기ToolStripMenuItem
        '
        Me.기사충전하기ToolStripMenuItem.Name = "기사충전하기ToolStripMenuItem"
        Me.기사충전하기ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.기사충전하기ToolStripMenuItem.Text = "기사충전하기&P"
        '
        'cmb접속등급
        '
        Me.cmb접속등급.FormattingEnabled = True
        Me.cmb접속등급.Items.AddRange(New Object() {"관리자", "지사", "대리점", "기사/일반상점", "소포물건상점"})
        Me.cmb접속등급.Location = New System.Drawing.Point(26, 37)
        Me.cmb접속등급.Name = "cmb접속등급"
        Me.cmb접속등급.Size = New System.Drawing.Size(168, 20)
        Me.cmb접속등급.TabIndex = 13
        Me.cmb접속등급.Text = "관리자"
        '
        'GRP관리자설정용
        '
        Me.GRP관리자설정용.Controls.Add(Me.Button4)
        Me.GRP관리자설정용.Controls.Add(Me.btn취소)
        Me.GRP관리자설정용.Controls.Add(Me.Button3)
        Me.GRP관리자설정용.Controls.Add(Me.btn확인)
        Me.GRP관리자설정용.Controls.Add(Me.Button2)
        Me.GRP관리자설정용.Controls.Add(Me.cmb업체명)
        Me.GRP관리자설정용.Controls.Add(Me.Button1)
        Me.GRP관리자설정용.Controls.Add(Me.cmb대리점명)
        Me.GRP관리자설정용.Controls.Add(Me.cmb접속등급)
        Me.GRP관리자설정용.Location = New System.Drawing.Point(23, 121)
        Me.GRP관리자설정용.Name = "GRP관리자설정용"
        Me.GRP관리자설정용.Size = New System.Drawing.Size(749, 417)
        Me.GRP관리자설정용.TabIndex = 14
        Me.GRP관리자설정용.TabStop = False
        Me.GRP관리자설정용.Text = "관리자 조건 설정"
        Me.GRP관리자설정용.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(601, 93)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(122, 27)
        Me.Button4.TabIndex = 19
        Me.Button4.Text = "적용하기"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btn취소
        '
        Me.btn취소.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn취소.Location = New System.Drawing.Point(161, 371)
        Me.btn취소.Name = "btn취소"
        Me.btn취소.Size = New System.Drawing.Size(117, 27)
        Me.btn취소.TabIndex = 14
        Me.btn취소.Text = "닫기(Esc)"
        Me.btn취소.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(425, 90)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(136, 29)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "화면 초기화"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btn확인
        '
        Me.btn확인.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn확인.Location = New System.Drawing.Point(26, 371)
        Me.btn확인.Name = "btn확인"
        Me.btn확인.Size = New System.Drawing.Size(117, 27)
        Me.btn확인.TabIndex = 14
        Me.btn확인.Text = "확인(Enter)"
        Me.btn확인.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(230, 90)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(133, 29)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "일괄 캘린더 관리"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmb업체명
        '
        Me.cmb업체명.FormattingEnabled = True
        Me.cmb업체명.Location = New System.Drawing.Point(479, 37)
        Me.cmb업체명.Name = "cmb업체명"
        Me.cmb업체명.Size = New System.Drawing.Size(207, 20)
        Me.cmb업체명.TabIndex = 13
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(26, 90)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(123, 33)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "환경설정 화면"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmb대리점명
        '
        Me.cmb대리점명.FormattingEnabled = True
        Me.cmb대리점명.Location = New System.Drawing.Point(230, 37)
        Me.cmb대리점명.Name = "cmb대리점명"
        Me.cmb대리점명.Size = New System.Drawing.Size(214, 20)
        Me.cmb대리점명.TabIndex = 13
        '
        'MDIMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1884, 1054)
        Me.Controls.Add(Me.GRP관리자설정용)
        Me.Controls.Add(Me.lab서버주소)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.Name = "MDIMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GRP관리자설정용.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lab서버주소 As System.Windows.Forms.Label
    Friend WithEvents 상점관리ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 배달원ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 종료ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 환경설정ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 종료XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 충전및잔액보기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 거래처상점관리ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 배달지역설정하기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmb접속등급 As System.Windows.Forms.ComboBox
    Friend WithEvents GRP관리자설정용 As System.Windows.Forms.GroupBox
    Friend WithEvents 로그온다시하기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmb업체명 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb대리점명 As System.Windows.Forms.ComboBox
    Friend WithEvents btn취소 As System.Windows.Forms.Button
    Friend WithEvents btn확인 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents 상점기사충전하기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 기사충전하기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ARS지역설정하기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 주문관리ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 대리점관리ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 대리점충전하기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 콜통계보기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 배달도착시간설정하기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 암호변경하기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 대리점공지사항발송ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 배달원기사관리ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 페널티일괄적용ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 거리요금제설정하기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 사용자권한설정ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 지사관리ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 두바퀴CALL충전하기ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 리드콜지사CALL충전하기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CALL통계보기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 사용자권한설정ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 요금정리관리자용ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 대리점충전내역보기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace

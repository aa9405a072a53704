Namespace LANVOLOR
Public Class MDIMenu
    Private 공지작성SEND As New frm_공지작성
    ''' <summary>
    ''' Counts windows made by ShowNewForm and only feeds their titles; it is never decremented, so
    ''' closing a child does not free its number.
    ''' </summary>
    Private childFormnumber As Integer
    ''' <summary>
    ''' Declared Object but holds a Boolean, so MDIMenu_Resize compares it with True by late
    ''' binding; once set to False the default size is never applied again.
    ''' </summary>
    Private FirstResize As Object = True

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Builds a blank Form, makes it a child of this MDI parent, numbers it and shows it without
    ''' blocking.
    ''' </summary>
    Private Sub ShowNewForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Create a new instance of the form to be created.
        Dim ChildForm As New System.Windows.Forms.Form
        ' Set the Parent Form of the Child window.
        ChildForm.MdiParent = Me
        ' Display the new form.
        childFormnumber += 1
        ' The counter is raised before the title is built, so the first window is "Window 1" and
        ' the third call gives "Window 3".
        ChildForm.Text = "Window " & childFormnumber
        ChildForm.Show()
    End Sub

    Private Sub OpenFile(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim OpenFileDialog As New System.Windows.Forms.OpenFileDialog
        OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' Each filter entry is a label and a pattern separated by "|", giving two choices: .txt
        ' files first, then all files.
        OpenFileDialog.Filter = "텍스트파일(*.txt)|*.txt|모든파일(*.*)|*.*"
        If (OpenFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Dim FILENAME As String = OpenFileDialog.FileName
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SaveFileDialog As New System.Windows.Forms.SaveFileDialog
        SaveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDialog.Filter = "텍스트파일(*.txt)|*.txt|모든파일(*.*)|*.*"
        If (SaveFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Dim FILENAME As String = SaveFileDialog.FileName
        End If
    End Sub
    ''' <summary>
    ''' Close raises FormClosing, so MDIMenu_FormClosing still runs its hang-up and process end.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' LayoutMdi arranges only the open MDI children of this form; these four handlers differ only
    ''' in the MdiLayout value.
    ''' </summary>
    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ' Each child gets its own Close call, so each child's closing events run one after
            ' another.
            ChildForm.Close()
        Next
    End Sub

    Private Sub MDIMenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The hang-up comes first because End on the next line stops the whole process at once,
        ' closing every form and skipping any later shutdown code.
        ApplicationExit.ValueConverter.DmsHangUp()

        End
    End Sub

    Private Sub MDIMenu_KeyPress_1(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' SendKeys.SendWait waits until the sent keys are processed, so the sent Ctrl+A can raise
        ' this KeyPress again; the Static flag keeps its value between calls and stops that second
        ' pass from sending again.
        Static sendingCtrlA As Boolean
        If e.KeyChar = Chr(1) AndAlso Not sendingCtrlA Then
            sendingCtrlA = True
            SendKeys.SendWait("^a")
            sendingCtrlA = False
        End If
    End Sub

    Private Sub 환경설정ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 환경설정ToolStripMenuItem.Click
        ' SettingsPermission is written before the modal dialog opens, so the dialog sees the
        ' value once it starts.
        Monitoring.SessionState.SettingsPermission = 1
        frm_환경설정.ShowDialog()
    End Sub

    Private Sub btn공지_Click_1(sender As Object, e As EventArgs) Handles 사용자권한설정ToolStripMenuItem1.Click
        ' Access here depends on SessionState.ErrorCode being 1, not on AccessLevel; the item name
        ' is stored and SaveRecord runs before the modal permission dialog opens.
        If Monitoring.SessionState.ErrorCode = 1 Then
            Monitoring.SessionState.PermissionItem = "사용자권한설정"
            DataAccess.SettingsLoader.SaveRecord()

            frm_사용권한설정.ShowDialog()
        Else
            MsgBox("관리자만 설정 가능합니다.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub btn종료_Click_1(sender As Object, e As EventArgs) Handles 종료XToolStripMenuItem.Click
        ' Unlike the window's close box, this item calls DmsHangUp without closing the form or
        ' ending the process.
        ApplicationExit.ValueConverter.DmsHangUp()
    End Sub

    Private Sub btn전체등록_Click(sender As Object, e As EventArgs)
        If Monitoring.SessionState.AccessLevel = "허용" Then

        Else
            MsgBox("관리자만 사용 가능합니다.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub btn삭제_Click(sender As Object, e As EventArgs) Handles 주문관리ToolStripMenuItem.Click
        If Monitoring.SessionState.AccessLevel = "허용" Then
            ' Each click makes a new POS form instance, maximized inside this MDI parent, so
            ' repeated clicks open several copies.
            Dim 긴급팝업 As New frm_E상점주문지도포함_POS
            긴급팝업.MdiParent = Me
            긴급팝업.WindowState = FormWindowState.Maximized
            긴급팝업.Show()
        Else
            MsgBox("관리자만 사용 가능합니다.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub btn전체삭제_Click(sender As Object, e As EventArgs)
        If Monitoring.SessionState.AccessLevel = "허용" Then

        End If
    End Sub

    Private Sub 로그온다시하기ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 로그온다시하기ToolStripMenuItem.Click
        Frm_0_암호입력_상점.Show()
        Me.Close()
    End Sub

    Private Sub cmb접속등급_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb접속등급.SelectedIndexChanged

    End Sub

    Private Sub cmb접속등급_TextChanged(sender As Object, e As EventArgs) Handles cmb접속등급.TextChanged
        ' Only the texts "대리점" and "지사" refill cmb대리점명; other texts leave its current items in
        ' place.
        If cmb접속등급.Text = "대리점" Or cmb접속등급.Text = "지사" Then
            DataAccess.SettingsLoader.FillComboBoxFromDatabase(cmb대리점명)
        End If
    End Sub

    Private Sub cmb대리점명_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb대리점명.SelectedIndexChanged

    End Sub

    Private Sub cmb대리점명_TextChanged(sender As Object, e As EventArgs) Handles cmb대리점명.TextChanged
        ' Runs on every text change, refilling cmb업체명 from a query keyed on the current cmb대리점명
        ' text, so typing refills it once for each change.
        DataAccess.SettingsLoader.FillComboBoxFromQuery(cmb업체명, cmb대리점명.Text)
    End Sub

    Private Sub btn취소_Click(sender As Object, e As EventArgs) Handles btn취소.Click
        ' Hides the group without writing anything to SessionState, so the earlier access level
        ' stays in force.
        GRP관리자설정용.Visible = False
    End Sub

    Private Sub btn확인_Click(sender As Object, e As EventArgs) Handles btn확인.Click
        ' These writes change the outcome of every later AccessLevel check in this form, but the
        ' caption built in MDIMenu_Load from Title is not rebuilt here.
        Monitoring.SessionState.AccessLevel = cmb접속등급.Text
        Monitoring.SessionState.Title = cmb대리점명.Text
        Monitoring.SessionState.CompanyNumber = cmb업체명.Text
        GRP관리자설정용.Visible = False
    End Sub

    Private Sub 충전및잔액보기ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 충전및잔액보기ToolStripMenuItem.Click

    End Sub

    Private Sub btn공지작성_Click(sender As Object, e As EventArgs)
        On Error Resume Next
        ' "지사" and "대리점" open the notice form modeless through its default instance; the handler
        ' below opens the same form modally for "지사" only.
        If Monitoring.SessionState.AccessLevel = "지사" Or Monitoring.SessionState.AccessLevel = "대리점" Then
            frm_공지작성.Show()
        Else
            MsgBox("접근 권한이 없습니다.", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub 거리요금제설정하기ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 거리요금제설정하기ToolStripMenuItem.Click
        On Error Resume Next
        ' Like the handlers below that share this message, only "지사" passes the check here.
        If Monitoring.SessionState.AccessLevel = "지사" Then

        Else
            MsgBox("관리자만 사용 가능합니다.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click

    End Sub

    Private Sub 상점관리ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 상점관리ToolStripMenuItem.Click

    End Sub

    Private Sub 대리점공지사항발송ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 대리점공지사항발송ToolStripMenuItem.Click
        If Monitoring.SessionState.AccessLevel = "지사" Then
            frm_공지작성.ShowDialog()
        Else
            MsgBox("접근 권한이 없습니다.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub 두바퀴CALL충전하기ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 두바퀴CALL충전하기ToolStripMenuItem1.Click
        On Error Resume Next
        If Monitoring.SessionState.AccessLevel = "지사" Then

        Else
            MsgBox("관리자만 사용 가능합니다.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub CALL통계보기ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CALL통계보기ToolStripMenuItem.Click
        On Error Resume Next
        If Monitoring.SessionState.AccessLevel = "지사" Then

        Else
            MsgBox("관리자만 사용 가능합니다.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub 사용자권한설정ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 사용자권한설정ToolStripMenuItem.Click
        On Error Resume Next
        If Monitoring.SessionState.AccessLevel = "지사" Then

        Else
            MsgBox("관리자만 사용 가능합니다.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub MDIMenu_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Load maximizes the window, so the first Resize seen in Normal state, for example the
        ' first restore, sets 1024 by 740 once; later restores keep whatever size the window had.
        If Me.WindowState = FormWindowState.Normal Then
            If FirstResize = True Then
                FirstResize = False
                Me.Width = 1024
                Me.Height = 740
            End If
        End If
    End Sub

    Private Sub 배달원ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 배달원ToolStripMenuItem.Click

    End Sub

    Private Sub 요금정리관리자용ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 요금정리관리자용ToolStripMenuItem.Click
        On Error Resume Next
        If Monitoring.SessionState.AccessLevel = "지사" Then

        Else
            MsgBox("관리자만 사용 가능합니다.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub 거래처상점관리ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 거래처상점관리ToolStripMenuItem.Click
        ' Shows the message whatever the access level.
        MsgBox("관리자만 사용 가능합니다.", MsgBoxStyle.Critical)
    End Sub

    Private Sub 배달도착시간설정하기ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 배달도착시간설정하기ToolStripMenuItem.Click
        ' Accepts "지사" or "관리자"; every other level gets the message.
        If Monitoring.SessionState.AccessLevel = "지사" Or Monitoring.SessionState.AccessLevel = "관리자" Then
            frm_배달도착시간설정.ShowDialog()
        Else
            MsgBox("이 기능은 지사권자와 관리자의 권한입니다.", MsgBoxStyle.Critical)

        End If
    End Sub

    Private Sub MDIMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        ' The caption is Title and AppVersion joined by a fixed run of spaces.
        Me.Text = Monitoring.SessionState.Title & "             " & Monitoring.SessionState.AppVersion
        ' Both counters are reset each time this window loads, for example after logging in again.
        Monitoring.SessionState.DistanceCounter = 0
        Monitoring.SessionState.NoticeWindow = 0
        lab서버주소.Text = Monitoring.SessionState.ServerAddress
        If Monitoring.SessionState.ConnectionMode = "긴급" Then
            ' The server address label is made visible here only when ConnectionMode is "긴급".
            lab서버주소.Visible = True
        End If
        로그온다시하기ToolStripMenuItem.Visible = False
        ' LastMessage is set to "X" on every load.
        Monitoring.SessionState.LastMessage = "X"
        ' Each known level sets menu visibility differently: "관리자" shows ToolStripMenuItem1 and
        ' 지사관리ToolStripMenuItem; "대리점" hides the permission menu; "기사" leaves at once; "소포일반"
        ' hides two menus and opens the POS child.
        Select Case Monitoring.SessionState.AccessLevel
            Case "관리자"
                Me.Show()
                ToolStripMenuItem1.Visible = True
                지사관리ToolStripMenuItem.Visible = True
            Case "대리점"
                사용자권한설정ToolStripMenuItem.Visible = False
                ToolStripMenuItem1.Visible = True
            Case "기사"
                Exit Sub
            Case "소포일반"
                ToolStripMenuItem1.Visible = False
                사용자권한설정ToolStripMenuItem.Visible = False
                Dim 긴급팝업 As New frm_E상점주문지도포함_POS
                긴급팝업.MdiParent = Me
                긴급팝업.WindowState = FormWindowState.Maximized
                긴급팝업.Show()
            ' Any level not listed, "지사" and "허용" included, shows the failure message and ends the
            ' process through End.
            Case Else
                MsgBox("로그인 실패 작업을 종료합니다.", MsgBoxStyle.Critical)
                End
        End Select
    End Sub

End Class
End Namespace

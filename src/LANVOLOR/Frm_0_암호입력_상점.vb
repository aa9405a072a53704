' Login window for the POS program. On load it moves staged files into local data folders, reads
' the settings and may log in at once. On confirm it checks the typed id and password over one or
' more server connections, then opens the next window. 환경설정자료읽기 and 서버기본읽기 fill the form and
' SessionState from the settings, and 암호저장 writes the typed values back. 암호검사 runs the check and,
' on success, reports the login to the database and opens MDIMenu or the order window. BlnLoginChk
' lets only one check run at a time, and ErrCnt counts failed tries across attempts.
Imports System.Net
Imports System.IO
Imports System.Data.SqlClient
Imports Monitoring
Imports DataAccess
Imports DataAccess.Connections

Namespace LANVOLOR
Public Class Frm_0_암호입력_상점

    Dim DTB_regi As DataTable
    Dim AD_regi As SqlDataAdapter
    ''' <summary>
    ''' Load sets this to 0. While it is 1, 서버기본읽기 and 환경설정자료읽기 leave the remember box and the
    ''' password field untouched.
    ''' </summary>
    Dim nCnt2 As Integer

    ''' <summary>
    ''' BlnMove and OldPos let the form be dragged by its body. OldPos is the mouse position,
    ''' relative to the form, at the moment the button went down.
    ''' </summary>
    Dim BlnMove As Boolean = False
    Dim OldPos As Point
    Dim Msec As Integer = 0
    ''' <summary>
    ''' Set as a check starts and cleared only on the failure path, so a second Enter or click
    ''' during a check does nothing.
    ''' </summary>
    Dim BlnLoginChk As Boolean = False
    ''' <summary>
    ''' Counts failed checks. It is reset only when a login succeeds.
    ''' </summary>
    Dim ErrCnt As Integer = 0

    ''' <summary>
    ''' True once a login has succeeded and the next window is open. The end of 암호검사 tests it before
    ''' offering an upgrade.
    ''' </summary>
    Dim blnbackground As Boolean = False
    ''' <summary>
    ''' Filled with the response text from IP구하기. 암호검사 uses it when the CTPOS설정 query returns an
    ''' empty value.
    ''' </summary>
    Dim strver As String = ""

    ' 방식 for a settings file that holds none of the five run modes 환경설정자료읽기 knows; of
    ' those five it is the one 암호검사 loads the password for.
    Const 실행방식 As String = "대리점실행_개별"
    ' The text frm_환경설정 writes in place of a password that is not to be kept.
    Const gstr_초기화 As String = "풀어공백즈"

    ''' <summary>
    ''' Reloads the settings through 환경설정자료읽기, then sets up the connection, so the connection always
    ''' sees the 방식 just read.
    ''' </summary>
    Public Sub 서버기본읽기()
        환경설정자료읽기()
        If SessionState.방식 = "" Then
            SessionState.방식 = 실행방식
        End If
        If nCnt2 = 1 Then
        Else
            ' 저장암호 1 ticks the remember box. Any other value unticks it and empties the password
            ' field.
            If SessionState.저장암호 = 1 Then
                Me.RememberCheckBox.Checked = True
            Else
                Me.RememberCheckBox.Checked = False
                Me.PasswordTextBox.Text = ""
            End If
            SessionState.readMode = 0
        End If

        ConnectionSetup.ConfigureConnection()

        Me.PasswordTextBox.Focus()

        Exit Sub
    End Sub
    Public Sub 서버접속하기()
        ConnectionSetup.ConfigureConnection()
        Me.PasswordTextBox.Focus()
    End Sub
    ''' <summary>
    ''' Uses the WScript.Shell COM object late-bound to put a shortcut to this executable in the
    ''' Start menu's Programs folder. An existing shortcut is left as it is.
    ''' </summary>
    Public Sub ShortCutMakeA()

        Dim UpdPath As String
        Dim objShell As Object
        Dim shellLink As Object
        Dim strShortCut As String

        objShell = CreateObject("WScript.Shell")
        UpdPath = objShell.SpecialFolders("Programs")

        strShortCut = System.IO.Path.Combine(UpdPath, "LANVOLOR_POS프로그램.lnk")

        If System.IO.File.Exists(strShortCut) = True Then Exit Sub '있으면 아무것도 하지 않는다.

        shellLink = objShell.CreateShortcut(strShortCut)
        shellLink.TargetPath = objShell.ExpandEnvironmentStrings(Application.ExecutablePath)
        shellLink.WorkingDirectory = objShell.ExpandEnvironmentStrings(System.IO.Path.GetDirectoryName(Application.ExecutablePath))
        shellLink.WindowStyle = 4
        shellLink.Save()
    End Sub

    Private Sub Frm_0_암호입력_상점_FormClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosed


    End Sub
    Public Sub 내용다시저장()
        SettingsLoader.WriteSettingsFiles()
    End Sub

    ''' <summary>
    ''' Copies the typed id and password into SessionState and writes the settings files. When the
    ''' remember box is off, the file gets an empty password, but the in-memory one is restored
    ''' afterwards. Example: box unticked, password "abc": the file holds 저장암호 0 and no password,
    ''' and 전국지사암호 is "abc" again on return.
    ''' </summary>
    Public Sub 암호저장()

        On Error Resume Next

        SessionState.전국지사구분 = IdTextBox.Text
        SessionState.전국지사암호 = PasswordTextBox.Text
        ' 각사명 is forced to "상점" before the copy is taken, so on return it is "상점" no matter what
        ' it was before.
        SessionState.각사명 = "상점"
        Dim tmp상점구분 As String = SessionState.각사명

        Select Case SessionState.각사명
            Case "대리점", "수도권"
                SessionState.각사명 = "대리점"
            Case Else
        End Select

        Dim tmp암호 = SessionState.전국지사암호

        If RememberCheckBox.Checked = True Then
            SessionState.저장암호 = 1
        Else
            SessionState.저장암호 = 0
            SessionState.전국지사암호 = ""
        End If
        SettingsLoader.WriteSettingsFiles()
        SessionState.각사명 = tmp상점구분
        SessionState.전국지사암호 = tmp암호
    End Sub

    Private Sub label_size_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SizeLabel.Click

    End Sub

    ''' <summary>
    ''' Loads the configuration into SessionState and shows the branch name, falling back to Title
    ''' and then to a fixed text. It also corrects 방식 and the stored password before filling the id
    ''' and password boxes.
    ''' </summary>
    Public Sub 환경설정자료읽기()
        SettingsLoader.LoadConfiguration()

        If SessionState.전국지사명 = "" Then
            LogoPanel.BackgroundImage = Nothing
            If SessionState.Title = "" Then
                Me.SizeLabel.Text = "본사에 진상 접수 및 배송요청"
            Else
                Me.SizeLabel.Text = SessionState.Title
            End If
            ' 전국지사명 takes Title even when Title is empty, so on the next call it can still be "".
            SessionState.전국지사명 = SessionState.Title
        Else
            LogoPanel.BackgroundImage = Nothing
            Me.SizeLabel.Text = SessionState.전국지사명
        End If

        ' From here on, an error skips to the next statement, so a failed rewrite of the settings
        ' does not stop the boxes being filled.
        On Error Resume Next


        Select Case SessionState.방식
            Case "대리점실행_각사", "대리점실행_개별", "대리점실행_전국", "대리점실행_상하", "대리점실행_각사공용"
            Case Else

                ' An unknown 방식, including an empty one, is replaced and written straight back to
                ' the settings files.
                SessionState.방식 = 실행방식
                내용다시저장()

        End Select
        If SessionState.전국지사암호 = gstr_초기화 Then

            SessionState.전국지사암호 = ""
        End If
        If SessionState.방식 = "상점올인원서버" Or SessionState.방식 = "상점사용자서버" Then
        Else

            If SessionState.방식 = "대리점실행_각사" Or SessionState.방식 = "대리점실행_전국" Then
            Else
                If SessionState.방식 = "상점서버" Then
                Else
                End If

            End If
        End If

        Me.IdTextBox.Text = SessionState.전국지사구분
        If SessionState.저장암호 = 1 Then
        Else
            If nCnt2 = 1 Then
            Else
                ' Without 저장암호 1 the password is dropped from SessionState as well as from the
                ' box.
                SessionState.전국지사암호 = ""

            End If
        End If
        Me.PasswordTextBox.Text = SessionState.전국지사암호

        Me.PasswordTextBox.Focus()

        Exit Sub
    End Sub
    ''' <summary>
    ''' Example: the button goes down at (10,5) and the mouse moves to (30,12); the form shifts by
    ''' (20,7). The location is form-relative, so the offset stays valid as the form follows the
    ''' mouse.
    ''' </summary>
    Private Sub Frm_0_암호입력_상점_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        BlnMove = True
        OldPos = e.Location
    End Sub

    Private Sub Frm_0_암호입력_상점_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If BlnMove = True Then
            Me.Location = Me.Location + (e.Location - OldPos)
        End If
    End Sub

    Private Sub Frm_0_암호입력_상점_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        BlnMove = False
    End Sub

    Private Sub P_닫기_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CloseLabel.MouseUp
        Me.Close()
    End Sub

    Private Sub P_닫기_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseLabel.Click

    End Sub

    ''' <summary>
    ''' Shows the settings dialog modally. Afterwards it reloads everything, because the dialog may
    ''' have changed 방식 or the saved password.
    ''' </summary>
    Private Sub 환경설정_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SettingsButton.Click
        SessionState.addname = 0
        frm_환경설정.ShowDialog()
        서버기본읽기()
        Me.IdTextBox.Text = SessionState.전국지사구분

        Me.PasswordTextBox.Text = SessionState.전국지사암호
        Me.ConfirmButton.Focus()
        ' Focus ends on the password box; only the last of the two calls counts.
        Me.PasswordTextBox.Focus()

    End Sub

    Private Sub Frm_0_암호입력_Sangjum_KeyPress_1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If BlnLoginChk = True Then
            Exit Sub
        End If
        ' Enter runs the same steps as 로그인_시작. DoEvents lets the disabled button repaint before
        ' the check blocks the form.
        If e.KeyChar = ChrW(Keys.Enter) Then
            BlnLoginChk = True
            Me.ConfirmButton.Enabled = False
            Application.DoEvents()
            암호검사()
            SessionState.formloadOK = True

        End If

    End Sub

    Private Sub 원격선택_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RemoteSelectLabel.MouseClick
        System.Diagnostics.Process.Start("https://remote.vendor.example/")
    End Sub

    Private Sub 원격선택_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles RemoteSelectLabel.Paint

    End Sub

    Private Sub T_new_ver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewVersionLabel.Click

    End Sub

    ''' <summary>
    ''' Runs once before the form shows: network setup, file moves, registry check, upgrade,
    ''' settings, and optionally an immediate login.
    ''' </summary>
    Private Sub Frm_0_암호입력_기본_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Makes later HttpWebRequest calls, such as the one in IP구하기, use TLS 1.2. A failure
            ' here is ignored.
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
        Catch ex As Exception
        End Try

        Dim Buff As String = ""

        Dim bufftime As String = ""
        Me.NewVersionLabel.Text = "<b><font size=""-1"">로그인 바탕화면1</font></b>"
        ' Backup files are removed from both data folders before the staged files are moved in.
        Dim files As String() = IO.Directory.GetFiles("c:\POS_DB_Temp\", "*.bak")
        For Each file As String In files
            IO.File.Delete(file)
        Next
        Dim files1 As String() = IO.Directory.GetFiles("c:\SPS_Server\", "*.bak")
        For Each file As String In files1
            IO.File.Delete(file)
        Next
        IO.Directory.CreateDirectory("c:\SPS_Server_Temp\")

        Try
            ' File.Move throws when the target name exists. That file is skipped and the rest of
            ' the folder is still moved.
            Dim files2 As String() = IO.Directory.GetFiles("c:\SPS_Server_Temp\", "*.*")
            For Each file As String In files2
                Try
                    IO.File.Move(file, "c:\SPS_Server\" & IO.Path.GetFileName(file))
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
        ' Unlike the first move, one failing file ends this loop, and the files after it stay in
        ' the temp folder.
        Try
            Dim files2 As String() = IO.Directory.GetFiles("c:\POS_DB_Temp\", "*.*")
            For Each file As String In files2
                IO.File.Move(file, "c:\POS_DB\" & IO.Path.GetFileName(file))
            Next
        Catch ex As Exception
        End Try
        Try
            Dim files2 As String() = IO.Directory.GetFiles("c:\SPS_Server_TEMP\", "*.*")
            For Each file As String In files2
                IO.File.Move(file, "c:\SPS_Server\" & IO.Path.GetFileName(file))
            Next
        Catch ex As Exception
        End Try

        Dim str대리점아이디 As String = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\KOSCOM\POS_Process\0", "아이디", Nothing)


        Dim str대리점암호 As String = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\KOSCOM\POS_Process\0", "패스워드", Nothing)
        ' Only the first entry of the multi-string Servers value is used below.
        Dim str대리점DB As String() = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\KOSCOM\POS_Process\0\DB", "Servers", Nothing)
        Dim str대리점DB본점 As String = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\KOSCOM\POS_Process\0\DB", "본점", Nothing)

        Try

            ' A first server name containing "sms-da" in any letter case turns on 상점방식. A missing
            ' value leaves the array Nothing, so the index throws and the catch sets False. A name
            ' without the text leaves the flag as it was.
            If str대리점DB(0).ToLower.IndexOf("sms-da") >= 0 Then
                SessionState.상점방식 = True
            End If
        Catch ex As Exception
            SessionState.상점방식 = False
        End Try


        ' The working directory is set to the executable's folder, so relative paths used later
        ' resolve there.
        ChDir(System.IO.Path.GetDirectoryName(Application.ExecutablePath))


        SessionState.addname = 0

        nCnt2 = 0

        Dim g As Graphics = Me.CreateGraphics()
        Dim dpiX As Single
        Dim dpiY As Single
        Try
            dpiX = g.DpiX
            dpiY = g.DpiY

        Finally
            g.Dispose()
        End Try
        SessionState.시작년도 = Now.Year

        SettingsLoader.RunAutoUpgrade("YOUR_UPGRADE_KEY")


        서버기본읽기()
        ' With 내선번호기억 1, the check runs straight away from the loaded id and password, without
        ' waiting for input.
        If SessionState.내선번호기억 = 1 Then
            BlnLoginChk = True
            Me.ConfirmButton.Enabled = False
            암호검사()
            SessionState.formloadOK = True

        Else


        End If

    End Sub

    Private Sub Frm_0_암호입력_기본_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated


    End Sub
    ''' <summary>
    ''' Shared entry for the confirm button. It ignores calls while a check is already in progress.
    ''' </summary>
    Public Sub 로그인_시작()
        If BlnLoginChk = True Then
            Exit Sub
        End If


        BlnLoginChk = True
        Me.ConfirmButton.Enabled = False
        Application.DoEvents()
        암호검사()
        SessionState.formloadOK = True

    End Sub
    Private Sub but_확인_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfirmButton.Click

        로그인_시작()

    End Sub
    ''' <summary>
    ''' Saves the typed values, finds a server connection that accepts them, and on success sets the
    ''' clock and reports the login before opening the next window. On failure it counts the try and
    ''' resets the form. Errors anywhere skip to the next statement.
    ''' </summary>
    Public Sub 암호검사()
        Dim cnSql As New SqlConnection
        Dim i As Integer
        Dim str아이디 As String
        Dim 암호 As String = ""
        Dim 아이디 As String = ""

        Dim blnok As Boolean = False
        Dim Blninsert As Boolean = False

        On Error Resume Next

        ShortCutMakeA()
        암호저장()

        Dim strdate As Object

        str아이디 = "" : 암호 = ""

        SessionState.내아이디 = Me.IdTextBox.Text
        ' Table of 방식 values tried in turn by the search loops below. Index 0 and 15 are left
        ' unset.
        Dim cursor(15) As String
        cursor(1) = "0000"
        cursor(2) = "0001"
        cursor(3) = "0010"
        cursor(4) = "0011"
        cursor(5) = "0100"
        cursor(6) = "0101"
        cursor(7) = "0110"
        cursor(8) = "0111"
        cursor(9) = "1000"
        cursor(10) = "1001"
        cursor(11) = "1010"
        cursor(12) = "1011"
        cursor(13) = "1100"
        cursor(14) = "1101"

        i = i + 1

        Select Case SessionState.각사명
            Case "대리점_각사", "대리점_전국"
                Call MsgBox("업그레이드 후 사용 가능합니다", vbCritical)
                Me.Close()
                Exit Sub
            Case "대리점실행", "상점"
                아이디 = Me.IdTextBox.Text
                암호 = Me.PasswordTextBox.Text
                ' Single quotes in the id and password are replaced with backticks before they are
                ' stored in the MASTER values and passed on. Empty or blank input is kept
                ' unchanged.
                If 아이디.Trim <> "" Then
                    아이디 = 아이디.Replace("'", "`")
                End If
                If 암호.Trim <> "" Then
                    암호 = 암호.Replace("'", "`")
                End If
                SessionState.MASTER아이디 = 아이디
                SessionState.MASTER지점번호 = 암호
                SessionState.m아이디 = 0


                아이디 = Me.IdTextBox.Text
                암호 = Me.PasswordTextBox.Text
                If 아이디.Trim <> "" Then
                    아이디 = 아이디.Replace("'", "`")
                End If
                If 암호.Trim <> "" Then
                    암호 = 암호.Replace("'", "`")
                End If


                Select Case SessionState.방식
                    Case "대리점실행_개별"


                        ' Tries entries 1 to 7 as 방식. Each pass rebuilds the connection and stops
                        ' at the first one where str아이디 comes back equal to the password. With no
                        ' match, 방식 is left at the last entry tried.
                        For i = 1 To 7
                            SessionState.방식 = cursor(i)
                            ConnectionSetup.ConfigureConnection()
                            SettingsLoader.LoadSettings(str아이디, 아이디, 암호)
                            If str아이디 = 암호 Then

                                Exit For

                            End If

                        Next
                    Case "대리점실행"


                        ' Same search over entries 2 to 8. Any other 방식 value runs no search, so
                        ' str아이디 stays "" and the test below fails.
                        For i = 2 To 8
                            SessionState.방식 = cursor(i)
                            ConnectionSetup.ConfigureConnection()
                            SettingsLoader.LoadSettings(str아이디, 아이디, 암호)
                            If str아이디 = 암호 Then

                                Exit For

                            End If

                        Next

                End Select

            Case "대리점실행_단일", "대리점실행_지분"

        End Select
        ' An empty password never passes, even though an empty str아이디 would equal it. Example: 방식
        ' "대리점실행_전국" runs no search, so a password of "x" is compared with "" and fails.
        If str아이디 = 암호 And (암호 <> "") Then
            SessionState.마스터암호 = str아이디

            strdate = SqlConnections.DbConnection1.GetSqlDateTime
            ' Assigning Today and TimeOfDay sets the system date and time to the database server's
            ' time. A failure is skipped.
            Today = strdate
            TimeOfDay = strdate

            SessionState.addname = 1
            암호저장()
            SettingsLoader.LoadSettings()

            Dim strtmp회사구분 As String = ""

            strtmp회사구분 = "SELECT * FROM CTPOS설정"
            Dim tmp회사구분 As String
            tmp회사구분 = SqlConnections.DbConnection1.GetOneValue(strtmp회사구분)

            ' If the request fails, the error is skipped here and strver keeps its earlier value,
            ' "" at first.
            IP구하기()

            If tmp회사구분 = "" Then
                tmp회사구분 = strver
            End If
            SessionState.방식내용 = tmp회사구분 & "_" & 아이디
            strtmp회사구분 = ""
            ' Builds the call text with five quoted arguments: an empty one, 각사명_아이디, the company
            ' value, 각사명 and 아이디, with each quote doubled. Example: 각사명 "상점", id "ab" gives
            ' '','상점_ab','<value>','상점','ab'.
            strtmp회사구분 = "exec up_leesCheckServer_insert "
            strtmp회사구분 += "''"
            strtmp회사구분 += ","
            Dim str구분아이디 As String = SessionState.각사명 & "_" & 아이디
            strtmp회사구분 = strtmp회사구분 & "'" & Replace(str구분아이디, "'", "''") & "',"
            strtmp회사구분 = strtmp회사구분 & "'" & Replace(tmp회사구분, "'", "''") & "',"
            strtmp회사구분 = strtmp회사구분 & "'" & Replace(SessionState.각사명, "'", "''") & "',"
            strtmp회사구분 = strtmp회사구분 & "'" & Replace(아이디, "'", "''") & "'"

            ' A result of -1 only shows a message. The login still continues.
            If SqlConnections.DbConnection1.ExecuteSQL(strtmp회사구분) = -1 Then
                MsgBox("쿼리에러", vbCritical)
            End If
            If SessionState.각사명 = "대리점실행_단일" Or SessionState.각사명 = "대리점실행_지분" Then
                If SessionState.방식 = "대리점실행_단일" Then
                Else
                    ' For 지분, a 방식 other than Link ends the whole program with End.
                    If SessionState.방식 <> SessionState.Link And SessionState.각사명 = "대리점실행_지분" Then


                        Call MsgBox("지정하고자 하는 Server가 아닙니다", vbCritical)

                        End


                    End If
                End If

                If SessionState.각사명 = "상점실행" Then
                    SessionState.내취급번호 = 1
                Else
                    SessionState.내취급번호 = 0

                End If

                ErrCnt = 0
                blnbackground = True
                MDIMenu.Show()
                Me.Close()
            Else
                str아이디 = ""


                SettingsLoader.LoadDetailRecord(SessionState.Title, str아이디)

                If SessionState.방식 = "대리점실행_지분_지사" Or SessionState.방식 = "대리점실행_상하" Then
                Else
                End If

                ' A detail record that is not fresh, or one flagged by T대리점확인 1, ends the program.
                ' Otherwise the order window is sized and opened.
                If SessionState.IsFresh = False Or SessionState.T대리점확인 = 1 Then
                    Call MsgBox("Server에서 확인되지 않거나 총괄대리점입니다", vbCritical)

                    End

                Else
                    SessionState.내취급번호 = 2
                    ' The first run with no grid setting stores the default size, so later runs
                    ' skip this.
                    If SessionState.그리드설정 > 0 Then
                    Else
                        SessionState.그리드크기 = SessionState.기본그리드크기
                        SessionState.그리드설정 = 1
                        SettingsLoader.SaveGridSizes(SessionState.Title, SessionState.지사코드, SessionState.그리드크기, SessionState.그리드설정)
                    End If
                    Dim 화면폭 As Integer = Screen.PrimaryScreen.Bounds.Width
                    Dim 화면높이 As Integer = Screen.PrimaryScreen.Bounds.Height
                    frm_E상점주문지도포함_POS.Hide()
                    frm_E상점주문지도포함_POS.TabControl1.Controls.Remove(frm_E상점주문지도포함_POS.TabControl1.TabPages("TabPage1"))
                    ' Wide screens get a fixed width. Example: 1920x1080 gives 1330x910, and
                    ' 1440x900 gives 1330x850. Narrower screens get 1032x746 at (-4,-4) in 상점방식,
                    ' or otherwise full width with 40 pixels less height.
                    If 화면폭 > 1399 Then
                        frm_E상점주문지도포함_POS.Width = 1330
                        If 화면높이 > 930 Then
                            frm_E상점주문지도포함_POS.Height = 910
                        Else
                            frm_E상점주문지도포함_POS.Height = 화면높이 - 50
                        End If
                    Else
                        If SessionState.상점방식 = True Then
                            frm_E상점주문지도포함_POS.Width = 1032
                            frm_E상점주문지도포함_POS.Height = 746
                            frm_E상점주문지도포함_POS.Top = -4
                            frm_E상점주문지도포함_POS.Left = -4
                        Else
                            frm_E상점주문지도포함_POS.Width = 화면폭
                            frm_E상점주문지도포함_POS.Height = 화면높이 - 40
                        End If
                    End If
                    SettingsLoader.ReadSettingsFile()
                    SettingsLoader.SaveEntry(SessionState.Title, SessionState.지사코드, 0)
                    SettingsLoader.LoadCounters()
                    SettingsLoader.LoadRecordInfo()
                    If SessionState.기록사용 = 0 Then
                        SessionState.기록정보 = ""
                    End If
                    frm_E상점주문지도포함_POS.Show()
                    ErrCnt = 0
                    blnbackground = True
                End If

                Me.Close()
            End If
        Else
            ErrCnt = ErrCnt + 1
            ' The fourth and every later failure shows the warning and calls IE종료.
            If ErrCnt > 3 Then
                MsgBox("현재 Server DB에 잘못된 접근이 시도되었습니다.", vbCritical)

                ValueConverter.IE종료()
            End If
            ' The search above left 방식 at its last entry; the settings give it back for the next try.
            환경설정자료읽기()
            Me.PasswordTextBox.Text = ""
            MsgBox("접속 코드 혹은 암호가 맞지않습니다", vbCritical)

            ' Re-enabling the button and clearing BlnLoginChk is what allows another try. The
            ' success path leaves both set while the form closes.
            Me.ConfirmButton.Enabled = True
            BlnLoginChk = False

        End If

        If blnbackground = True Then

            ' Runs only after a successful login, and only when the last stored login differs from
            ' this one.
            If frmAutoUpgrade.SaveLastLoginWhenDiffernt("POS", SessionState.Title, SessionState.지사코드) = True Then
                SettingsLoader.RunAutoUpgrade("YOUR_UPGRADE_KEY")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends a GET request and keeps the whole response body in strver. It has no error handling of
    ''' its own, so any failure goes to the caller.
    ''' </summary>
    Public Sub IP구하기()
        Dim httpRequest As HttpWebRequest = WebRequest.Create("http://wtfismyip.com/text")
        Dim httpResponse As HttpWebResponse
        Dim str변환 As String
        httpResponse = httpRequest.GetResponse()
        Using sr As New StreamReader(httpResponse.GetResponseStream)
            str변환 = sr.ReadToEnd
            strver = str변환
        End Using

    End Sub
    Private Sub Frm_0_로긴_Shown1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub


End Class
End Namespace

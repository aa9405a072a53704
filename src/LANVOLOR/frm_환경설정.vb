' A settings form that loads program settings into its controls, writes them back on save, and
' keeps a per-title delivery-hours row in O2O_Mobil_Call_Config. Loading calls
' SettingsLoader.LoadConfiguration, copies SessionState into the controls and, when
' ConnectionState is 1, reads the delivery-hours row into the Km fields. Saving copies the
' controls back into SessionState, writes the settings files, runs the ProgramType-specific SQL,
' then publishes an MQTT message and closes. The Km fields are state shared by these steps: the
' update-or-insert choice depends on Km_AN2, which only 배달시간불러오기 sets from the database.
Imports Monitoring
Imports DataAccess.Connections
Imports MqttClientService

Namespace LANVOLOR
Public Class frm_환경설정
    ''' <summary>
    ''' The Km fields mirror the delivery-hours columns of O2O_Mobil_Call_Config; they are filled
    ''' either from the database row or from the four numeric boxes just before saving.
    ''' </summary>
    Dim Km1 As Integer = 0  '배달 시간 설정관리 1= 사용 0= 미사용
    Dim KmHH As Integer = 0  '배달시간 HH 시작
    Dim KmWW As Integer = 0  '배달시간 MM 시작
    Dim Km_TO_HH As Integer = 0  '배달시간 HH 종료
    Dim Km_To_WW As Integer = 0  '배달시간 MM 종료
    ''' <summary>
    ''' Stays 0 until a row has been read; while it is 0 a save inserts a new row instead of
    ''' updating one.
    ''' </summary>
    Dim Km_AN2 As Long = 0  '고유번호

    ''' <summary>
    ''' 접속상태점검 and 배달시간설정 run before 환경설정불러오기, so they see the SessionState values present before
    ''' LoadConfiguration refreshes them.
    ''' </summary>
    Private Sub frm_환경설정_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This placeholder text is replaced by SessionState.ProgramType in 환경설정불러오기.
        ServerTypeBox.Text = "JumConfig.DataBaseType"
        ' The three extra controls are only revealed when the user name equals this literal;
        ' otherwise they keep their designer visibility.
        If SessionState.UserName = "사용자명" Then
            UserPathLabel.Visible = True
            DatabaseNameBox.Visible = True
            cmbIP주소.Visible = True
        End If

        접속상태점검()
        배달시간설정()
        환경설정불러오기()
    End Sub


    ''' <summary>
    ''' On Error Resume Next means a failing step is skipped silently and every later step still
    ''' runs, including the database writes.
    ''' </summary>
    Public Sub 환경설정저장()
        On Error Resume Next
        SessionState.UserName = UserNameBox.Text
        SessionState.ProgramType = ServerTypeBox.Text
        SessionState.ConfigPassword = PasswordBox.Text
        SessionState.RefreshInterval = RefreshIntervalBox.Value
        ' The remember state is read from a checkbox on another form; when it is unchecked, the
        ' stored ConfigPassword becomes a fixed literal instead of the typed text.
        If My.Forms.Frm_0_암호입력_상점.RememberCheckBox.Checked Then
            SessionState.UsePassword = 1
        Else
            SessionState.UsePassword = 0
            SessionState.ConfigPassword = "풀어공백즈"
        End If

        If SoundNotifyCheckBox.CheckState = CheckState.Checked Then
            SessionState.SoundNotify = 1
        Else
            SessionState.SoundNotify = 0
        End If

        ' Priority follows the Enabled state of chk배달지역공유, not its Checked state; 환경설정불러오기
        ' restores it the same way.
        If chk배달지역공유.Enabled Then
            SessionState.Priority = 1
        Else
            SessionState.Priority = 0
        End If


        SessionState.ServerType = ServerComboBox.Text
        ' Level is also written to the DBversion column in the account update below.
        If CallTimeSyncCheckBox.Checked Then
            SessionState.Level = 1
        Else
            SessionState.Level = 0
        End If

        ' The settings files are written before any SQL runs, so a failing statement below does
        ' not undo them.
        DataAccess.SettingsLoader.WriteSettingsFiles()
        ' The update targets the row whose HHAN2 equals SessionState.Title, with single quotes
        ' doubled; a title A'B is sent as 'A''B'. When the box is unchecked, only Count2 changes,
        ' and the earlier bank values in SessionState are written again unchanged.
        If SessionState.ProgramType = "ABnUfN424156" Then  ''배달비 계좌정보 셋팅
            If ShowAccountCheckBox.Checked Then
                SessionState.Count2 = 1
                SessionState.BankName = BankNameBox.Text
                SessionState.Email = DepositorBox.Text
                SessionState.Phone = AccountNumberBox.Text
            Else
                SessionState.Count2 = 0
            End If
            SessionState.queryText = ""
            SessionState.queryText = SessionState.queryText & " update O2O_Mobil_Call_Config set"
            SessionState.queryText = SessionState.queryText & " 계좌번호='" & Replace(SessionState.BankName, "'", "''") & "',"
            SessionState.queryText = SessionState.queryText & " 금액='" & Replace(SessionState.Email, "'", "''") & "',"
            SessionState.queryText = SessionState.queryText & " 은행='" & Replace(SessionState.Phone, "'", "''") & "',"
            SessionState.queryText = SessionState.queryText & " 계좌사용='" & SessionState.Count2
            SessionState.queryText = SessionState.queryText & "', DBversion='" & SessionState.Level
            SessionState.queryText = SessionState.queryText & "', 업체명='" & Replace(SessionState.Title, "'", "''") & "' "
            SessionState.queryText = SessionState.queryText & " where HHAN2='" & Replace(SessionState.Title, "'", "''") & "'"
            ' Only a return of -1 counts as failure and shows a critical message; any other return
            ' is ignored.
            If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then
                MsgBox("Ri글", MsgBoxStyle.Critical)
            End If
        End If

        ' Delivery hours are only saved when connected and ProgramType matches this value; the
        ' boxes are copied into the Km fields first, because 배달운영시간설정하기 reads only those fields.
        If SessionState.ConnectionState = 1 And SessionState.ProgramType = "ABnUfN42714A" Then
            If DeliveryTimeCheckBox.Checked Then Km1 = 1 Else Km1 = 0 ''배달시간 체크
            KmHH = OrderStartHourBox.Value
            KmWW = OrderStartMinuteBox.Value
            Km_TO_HH = OrderEndHourBox.Value
            Km_To_WW = OrderEndMinuteBox.Value
            배달운영시간설정하기()
            은행정보표시하기()
        End If
    End Sub

    ''' <summary>
    ''' Both branches end in 배달운영시간변경하기 when a row is loaded, else in 배달운영시간신규입력. The Else branch only normalises Km1 to 0.
    ''' </summary>
    Public Sub 배달운영시간설정하기()
        ' The first statement sets OoReYOd to an empty string for the title's row, because the two
        ' literal halves join into OoReYOd='' .
        On Error Resume Next
        SessionState.queryText = ""
        Dim asdf As String = "Update O2O_Mobil_Call_Config set OoReYOd='"
        SessionState.queryText = asdf & "' where HHAN2='" & Replace(SessionState.Title, "'", "''") & "'"
        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then MsgBox("Ri글", MsgBoxStyle.Critical)
        If Km1 = 1 Then  '배달시간 체크 = 사용
            If Km_AN2 <> 0 Then 배달운영시간변경하기() Else 배달운영시간신규입력()
        Else                      ' 배달시간 체크 = 미사용
            Km1 = 0
            If Km_AN2 <> 0 Then 배달운영시간변경하기() Else 배달운영시간신규입력()
        End If
    End Sub

    ''' <summary>
    ''' When all four times are 0, a default of 7:00 to 5:59 is written into the fields themselves,
    ''' so the form keeps those values afterwards.
    ''' </summary>
    Public Sub 배달운영시간변경하기()
        If KmHH = 0 And KmWW = 0 And Km_TO_HH = 0 And Km_To_WW = 0 Then
            KmHH = 7 '배달운영 시간 기본설정
            KmWW = 0
            Km_TO_HH = 5
            Km_To_WW = 59
        End If
        SessionState.queryText = ""
        SessionState.queryText = ""
        SessionState.queryText = SessionState.queryText & "  update O2O_Mobil_Call_Config"
        SessionState.queryText = SessionState.queryText & " set Km1= " & Km1 & " "
        SessionState.queryText = SessionState.queryText & ",KmHH= '" & KmHH & "'"
        SessionState.queryText = SessionState.queryText & ",KmWW= '" & KmWW & "'"
        SessionState.queryText = SessionState.queryText & ",Km_TO_HH='" & Km_TO_HH & "'"
        SessionState.queryText = SessionState.queryText & ",Km_To_WW='" & Km_To_WW & "'"
        SessionState.queryText = SessionState.queryText & ",Km_AN2=" & Km_AN2
        ' The row is found by Km_AN2 alone, not by HHAN2, so this relies on the value read by
        ' 배달시간불러오기.
        SessionState.queryText = SessionState.queryText & " where Km_AN2=" & Km_AN2
        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then MsgBox("Ri글", MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Writes the title to both 업체명 and HHAN2, so a later 배달시간불러오기 finds the row. Km_AN2 is not set
    ''' here, so until the row is read again, each further save takes this insert path.
    ''' </summary>
    Public Sub 배달운영시간신규입력()
        If KmHH = 0 And KmWW = 0 And Km_TO_HH = 0 And Km_To_WW = 0 Then
            KmHH = 7 '배달운영 시간 기본설정
            KmWW = 0
            Km_TO_HH = 5
            Km_To_WW = 59
        End If

        Dim DBtime As String = SqlConnections.DbConnection1.GetSqlDateTime
        SessionState.queryText = ""
        Dim insertClause = "Insert Into O2O_Mobil_Call_Config (Km1, KmHH, KmWW, Km_TO_HH, Km_To_WW, "
        insertClause = insertClause & "업체명, HHAN2)"

        Dim valuesClause As String = " values ('" & Km1 & "',"
        valuesClause = valuesClause & "'" & KmHH & "',"
        valuesClause = valuesClause & "'" & KmWW & "',"
        valuesClause = valuesClause & "'" & Km_TO_HH & "',"
        valuesClause = valuesClause & "'" & Km_To_WW & "',"
        valuesClause = valuesClause & "'" & Replace(SessionState.Title, "'", "''") & "',"
        valuesClause = valuesClause & "'" & Replace(SessionState.Title, "'", "''") & "')"

        SessionState.queryText = insertClause & valuesClause
        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then MsgBox("Ri글", MsgBoxStyle.Critical)
    End Sub


    ''' <summary>
    ''' After LoadConfiguration, SessionState values are normalised and then pushed into the
    ''' controls; errors such as an out-of-range value are skipped by On Error Resume Next.
    ''' </summary>
    Public Sub 환경설정불러오기()
        On Error Resume Next
        DataAccess.SettingsLoader.LoadConfiguration()
        If SessionState.ConfigPassword = "공백즈" Then SessionState.ConfigPassword = ""
        ' Any ProgramType other than the three listed literals is replaced by 사용안함.
        Select Case SessionState.ProgramType
            Case "랬오고"
            Case "배맛"
            Case "얘자차"
            Case Else
                SessionState.ProgramType = "사용안함"
        End Select

        If SessionState.UsePassword = 1 Then
            My.Forms.Frm_0_암호입력_상점.RememberCheckBox.Checked = True
        Else
            My.Forms.Frm_0_암호입력_상점.RememberCheckBox.Checked = False
        End If

        ' Both sound boxes are set explicitly so that exactly one ends up checked; their
        ' CheckedChanged handlers enforce the same pairing.
        If SessionState.SoundNotify = 1 Then
            SoundNotifyCheckBox.CheckState = CheckState.Checked
            SilentCheckBox.CheckState = CheckState.Unchecked
        Else
            SilentCheckBox.CheckState = CheckState.Checked
            SoundNotifyCheckBox.CheckState = CheckState.Unchecked
        End If
        If SessionState.Priority = 1 Then
            chk배달지역공유.Enabled = True
        Else
            chk배달지역공유.Enabled = False
        End If

        If SessionState.Level = 0 Then
            CallTimeSyncCheckBox.Checked = False
        Else
            CallTimeSyncCheckBox.Checked = True
        End If

        UserNameBox.Text = SessionState.UserName
        DatabaseNameBox.Text = SessionState.DatabaseName
        cmbIP주소.Text = SessionState.IpAddress
        ServerTypeBox.Text = SessionState.ProgramType

        ' A NumericUpDown rejects a Value outside its Minimum–Maximum range with an exception,
        ' which On Error Resume Next skips, leaving the old value.
        RefreshIntervalBox.Value = SessionState.RefreshInterval
        ' A blank or whitespace-only ServerType is shown as 사용안함.
        If Trim(SessionState.ServerType) = "" Then SessionState.ServerType = "사용안함"
        ServerComboBox.Text = SessionState.ServerType
        ' If no row was found, the first call can insert one through 배달운영시간설정하기; the second call
        ' then reads again so that Km_AN2 can be filled from that row.
        If SessionState.ConnectionState = 1 Then
            배달시간불러오기()
            If Km_AN2 = 0 Then
                배달시간불러오기()
            End If
            은행정보표시하기()

        End If
    End Sub

    ''' <summary>
    ''' Applies only to this ProgramType. If Count2 is 1, the account fields are enabled and filled
    ''' from SessionState. Otherwise they are disabled but keep their text. Setting
    ''' ShowAccountCheckBox.Checked in code does not raise its Click event, so
    ''' ShowAccountCheckBox_Click is not re-entered.
    ''' </summary>
    Public Sub 은행정보표시하기()
        If SessionState.ProgramType = "ABnUfN424156" Then
            BankGroupBox.Visible = True
            If SessionState.Count2 = 1 Then '계좌사용 여부
                BankGroupBox.Visible = True
                BankNameLabel.Enabled = True   '은행
                DepositorLabel.Enabled = True  '예금주
                AccountLabel.Enabled = True    '계좌번호
                AccountNumberBox.Enabled = True             '계좌번호
                DepositorBox.Enabled = True             '예금주
                BankNameBox.Enabled = True   '은행
                BankLabelOne.Enabled = True
                AccountNumberBox.Text = SessionState.Phone    '계좌번호
                BankNameBox.Text = SessionState.BankName
                DepositorBox.Text = SessionState.Email
                ShowAccountCheckBox.Checked = True    '계좌정보 초기설정
            Else
                BankNameLabel.Enabled = False   '은행
                DepositorLabel.Enabled = False  '예금주
                AccountLabel.Enabled = False    '계좌번호
                AccountNumberBox.Enabled = False             '계좌번호
                DepositorBox.Enabled = False             '예금주
                BankNameBox.Enabled = False   '은행
                BankLabelOne.Enabled = False
                ShowAccountCheckBox.Checked = False    '계좌정보  초기설정
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the first row whose HHAN2 equals SessionState.Title. If a row is found, it fills the
    ''' Km fields and boxes and refreshes their enabled state. If none is found, it resets Km1 and
    ''' Km_AN2 and writes through 배달운영시간설정하기, which inserts with the current Km times (or the
    ''' 7:00–5:59 default when all are 0).
    ''' </summary>
    Public Sub 배달시간불러오기()
        ''DB에서 저장된 배달시간 불러오기
        Dim DBtime As String = SqlConnections.DbConnection1.GetSqlDateTime
        Dim mySDR As SqlClient.SqlDataReader = Nothing
        Dim mySCON As New SqlClient.SqlConnection
        Dim MySQL As String = ""
        MySQL = "" & vbCrLf & _
 "Select Km1,KmHH,KmWW,Km_TO_HH,Km_To_WW,Km_AN2 " & vbCrLf & _
 "from O2O_Mobil_Call_Config             "
        MySQL = MySQL & vbCrLf & "Where HHAN2='" & Replace(SessionState.Title, "'", "''") & "'"
        Try
            SqlConnections.DbConnection1.GetReader(mySCON, MySQL, mySDR)
            If mySDR.Read = True Then
                Km1 = Val(mySDR.Item("Km1"))   '배달시간 체크'
                KmHH = Val(mySDR.Item("KmHH"))   '배달시간 H
                KmWW = Val(mySDR.Item("KmWW"))   '배달시간M
                Km_TO_HH = Val(mySDR.Item("Km_TO_HH")) '배달시간 H종료
                Km_To_WW = Val(mySDR.Item("Km_To_WW")) '배달시간M 종료
                Km_AN2 = Val(mySDR.Item("Km_AN2"))   ' 배달시간 고유번호
                If Km1 = 1 Then   '배달시간 체크'
                    DeliveryTimeCheckBox.Checked = True
                Else
                    DeliveryTimeCheckBox.Checked = False
                End If
                ' Values outside a box's range throw, and the Catch below logs the failure; by
                ' then the Km fields have already been set from the row.
                OrderStartHourBox.Value = KmHH   '배달시간 H
                OrderStartMinuteBox.Value = KmWW
                OrderEndHourBox.Value = Km_TO_HH
                OrderEndMinuteBox.Value = Km_To_WW
                배달시간설정()
            Else
                Km1 = 0  '배달시간 체크'
                Km_AN2 = 0
                배달운영시간설정하기()
            End If
            ' The reader is closed on both the success path and the failure path.
            SqlConnections.DbConnection1.CloseReader(mySCON, mySDR)
        Catch ex As Exception
            SqlConnections.DbConnection1.CloseReader(mySCON, mySDR)
            DataAccess.SettingsLoader.WriteErrorLog("Form_고객관리_수정", "배달시간불러오기", SessionState.Title, SessionState.LoginId, 0, "Fail")
        End Try
    End Sub

    ''' <summary>
    ''' The two sound boxes are kept opposite; setting the other box raises its handler, which
    ''' assigns this box the value it already has, so the exchange ends after one round.
    ''' </summary>
    Private Sub SoundNotifyCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SoundNotifyCheckBox.CheckedChanged
        If SoundNotifyCheckBox.Checked Then
            SilentCheckBox.Checked = False
        Else
            SilentCheckBox.Checked = True
        End If
    End Sub

    Private Sub SilentCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SilentCheckBox.CheckedChanged
        If SilentCheckBox.Checked Then
            SoundNotifyCheckBox.Checked = False
        Else
            SoundNotifyCheckBox.Checked = True
        End If
    End Sub

    Private Sub Unused_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Clicking this box only re-evaluates which delivery-time controls are enabled.
    ''' </summary>
    Private Sub RefreshDeliveryTime_Click(sender As Object, e As EventArgs) Handles OrderTimeCheckBox.Click
        배달시간설정()
    End Sub

    ''' <summary>
    ''' The group box is only made visible here, never hidden; hiding is done by 접속상태점검. The time
    ''' boxes depend on DeliveryTimeCheckBox and ProgramType only, not on ConnectionState.
    ''' </summary>
    Public Sub 배달시간설정()
        '선택적용후 활성화
        If SessionState.ProgramType = "ABnUfN42714A" And SessionState.ConnectionState = 1 Then
            DeliveryOperationGroupBox.Visible = True
            DeliveryTimeCheckBox.Enabled = True
        Else
            DeliveryTimeCheckBox.Enabled = False
        End If

        If DeliveryTimeCheckBox.Checked = True And SessionState.ProgramType = "ABnUfN42714A" Then
            OrderStartMinuteBox.Enabled = True
            OrderStartHourBox.Enabled = True
            OrderEndMinuteBox.Enabled = True
            OrderEndHourBox.Enabled = True
            MinuteLabelOne.Enabled = True
            MinuteLabelTwo.Enabled = True
            HourLabelOne.Enabled = True
            HourLabelTwo.Enabled = True
        Else
            OrderStartMinuteBox.Enabled = False
            OrderStartHourBox.Enabled = False
            OrderEndMinuteBox.Enabled = False
            OrderEndHourBox.Enabled = False
            MinuteLabelOne.Enabled = False
            MinuteLabelTwo.Enabled = False
            HourLabelOne.Enabled = False
            HourLabelTwo.Enabled = False
        End If
    End Sub

    Private Sub DeliveryTimeCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles DeliveryTimeCheckBox.CheckedChanged
        배달시간설정()
    End Sub

    ''' <summary>
    ''' One handler serves both combo boxes.
    ''' </summary>
    Private Sub ServerTypeBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ServerTypeBox.SelectedIndexChanged, ServerComboBox.SelectedIndexChanged
        배달시간설정()
    End Sub

    ''' <summary>
    ''' The delivery group is shown only when connected and ProgramType is one of these two values.
    ''' </summary>
    Public Sub 접속상태점검()
        If SessionState.ConnectionState = 1 And ((SessionState.ProgramType = "ABnUfN42714A") Or (SessionState.ProgramType = "ABnUfN424156")) Then
            DeliveryOperationGroupBox.Visible = True
        Else '선택적용후 비활성화
            DeliveryOperationGroupBox.Visible = False
        End If
    End Sub

    Private Sub SoundGroupBox_Enter(sender As Object, e As EventArgs) Handles SoundGroupBox.Enter
    End Sub

    Private Sub ShowAccountCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ShowAccountCheckBox.CheckedChanged
    End Sub

    ''' <summary>
    ''' Count2 is updated on click so the account panel changes at once; 환경설정저장 sets Count2 again
    ''' from Checked when saving.
    ''' </summary>
    Private Sub ShowAccountCheckBox_Click(sender As Object, e As EventArgs) Handles ShowAccountCheckBox.Click
        If ShowAccountCheckBox.Checked Then
            SessionState.Count2 = 1
        Else
            SessionState.Count2 = 0
        End If
        은행정보표시하기()
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A password is required. After saving, errors are ignored, so the form closes even if a step
    ''' failed. Str puts a leading space before a positive number, which Trim removes: AgencyId 42
    ''' gives "42", so the topic is the fixed prefix followed by 42.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        On Error Resume Next
        If PasswordBox.Text = "" Then
            MsgBox("환경설정 암호는 필수 입력입니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        환경설정저장()
        Dim 현재시간 As String = SqlConnections.DbConnection1.GetSqlDateTime
        Dim 고유번호 As String
        고유번호 = Trim(Str(SessionState.AgencyId))
        ' Clients are notified only when AgencyId is above zero. The payload carries the number and
        ' the current database time.
        If SessionState.AgencyId > 0 Then
            Dim 조건 As String = "ow눌러아앞" & 고유번호
            ' The payload has a space after the quote that opens the time value.
            Dim 값 As String = "고유번호 = '" & 고유번호 & "' , 최근변경일 = ' " & 현재시간 & "'"
            MqttSessionManager.PublishMessage(조건, 값)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' The save panel shows the image of a hidden panel for pressed, hover and normal states.
    ''' </summary>
    Private Sub SavePanel_MouseDown(sender As Object, e As MouseEventArgs) Handles SavePanel.MouseDown
        SavePanel.BackgroundImage = SaveMdPanel.BackgroundImage
    End Sub

    Private Sub SavePanel_MouseEnter(sender As Object, e As EventArgs) Handles SavePanel.MouseEnter
        SavePanel.BackgroundImage = SaveMoPanel.BackgroundImage
    End Sub

    Private Sub SavePanel_MouseLeave(sender As Object, e As EventArgs) Handles SavePanel.MouseLeave
        SavePanel.BackgroundImage = SaveDefaultPanel.BackgroundImage
    End Sub

    ''' <summary>
    ''' Restores the normal image, then runs the same validate, save, publish and close sequence as
    ''' SaveButton_Click.
    ''' </summary>
    Private Sub SavePanel_MouseUp(sender As Object, e As MouseEventArgs) Handles SavePanel.MouseUp
        SavePanel.BackgroundImage = SaveDefaultPanel.BackgroundImage
        On Error Resume Next
        If PasswordBox.Text = "" Then
            MsgBox("환경설정 암호는 필수 입력입니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        환경설정저장()
        Dim 현재시간 As String = SqlConnections.DbConnection1.GetSqlDateTime
        Dim 고유번호 As String
        고유번호 = Trim(Str(SessionState.AgencyId))
        If SessionState.AgencyId > 0 Then
            Dim 조건 As String = "ow눌러아앞" & 고유번호
            Dim 값 As String = "고유번호 = '" & 고유번호 & "' , 최근변경일 = ' " & 현재시간 & "'"
            MqttSessionManager.PublishMessage(조건, 값)
        End If
        Me.Close()
    End Sub

    Private Sub SavePanel_Paint(sender As Object, e As PaintEventArgs) Handles SavePanel.Paint

    End Sub

    ''' <summary>
    ''' The cancel panel uses the same three-image scheme as the save panel.
    ''' </summary>
    Private Sub CancelPanel_MouseDown(sender As Object, e As MouseEventArgs) Handles CancelPanel.MouseDown
        CancelPanel.BackgroundImage = CancelMdPanel.BackgroundImage
    End Sub

    Private Sub CancelPanel_MouseEnter(sender As Object, e As EventArgs) Handles CancelPanel.MouseEnter
        CancelPanel.BackgroundImage = CancelMoPanel.BackgroundImage
    End Sub

    Private Sub CancelPanel_MouseLeave(sender As Object, e As EventArgs) Handles CancelPanel.MouseLeave
        CancelPanel.BackgroundImage = CancelDefaultPanel.BackgroundImage
    End Sub

    ''' <summary>
    ''' Closes without saving; any Count2 change already made by ShowAccountCheckBox_Click stays in
    ''' SessionState.
    ''' </summary>
    Private Sub CancelPanel_MouseUp(sender As Object, e As MouseEventArgs) Handles CancelPanel.MouseUp
        CancelPanel.BackgroundImage = CancelDefaultPanel.BackgroundImage
        Me.Close()
    End Sub

    Private Sub CancelPanel_Paint(sender As Object, e As PaintEventArgs) Handles CancelPanel.Paint

    End Sub
End Class
End Namespace

' Shows a chat conversation between the current user (SessionState.vTmpPhone and vTmpNname) and a
' selected counterpart (SessionState.lTmpNno and vTmpBunhal). It reads rooms and messages from SQL
' tables through SqlConnections.DbConnection1 and announces each sent message on an MQTT topic. A
' timer tick drives the polling: while the form is flagged open it reloads the current room and
' then scans for newly arrived messages, raising a sound and a toast for each one. Sending writes
' the detail row and then the master row, publishes a notice and re-reads the room. A room must be
' resolved into lRoom_Index_개인 or lRoom_Index_단체 before any read or send, because every message
' query embeds that index.
Imports DataAccess.Connections
Imports Media
Imports Monitoring
Imports MqttClientService

Namespace LANVOLOR
Public Class frm_채팅창
    Private dt_결과갯수_개인 As System.Data.DataTable
    Private adp_결과갯수_개인 As System.Data.SqlClient.SqlDataAdapter
    Private dt_결과갯수_대리점 As System.Data.DataTable
    Private adp_결과갯수_대리점 As System.Data.SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Server time taken after a read has shown or printed messages; it is also the third field of
    ''' the GROUP payload published by MSG_전송하기_단체.
    ''' </summary>
    Dim sCurr_read_Date_개인 As String
    Dim s_현재_선택된_기사_ID As String
    Dim ISZ_그리드_최초실행_First_Start_Delete As Boolean = False
    ''' <summary>
    ''' Room indexes resolved from the master table; 0 means not resolved, and callers stop with an
    ''' error box in that case.
    ''' </summary>
    Dim lRoom_Index_단체 As Long = 0
    Dim lRoom_Index_개인 As Long = 0
    ''' <summary>
    ''' Counterpart ID that MSG_Room_읽어오기_개인 looks up; copied from SessionState.lTmpNno on load and
    ''' whenever a counterpart is opened.
    ''' </summary>
    Dim s_선택된_기사_ID As String = ""
    ''' <summary>
    ''' Normally holds the counterpart name, which is used as label text and as the tag of the
    ''' toasts to close; the value "전체" switches 현재메시지_갯수확인하기 to the group room.
    ''' </summary>
    Dim sCaller As String = ""

    Dim dt_MSG_결과창_채팅방 As System.Data.DataTable
    Private adp_MSG_결과창_채팅방 As System.Data.SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Backs Dbg_채팅_선택_내용_원본, the bound source grid that MSG_읽어표시하기_개인 copies into the unbound
    ''' DBG_메세지_내용.
    ''' </summary>
    Dim dt_MSG_결과창 As System.Data.DataTable
    Private adp_MSG_결과창 As System.Data.SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Backs DB_Push들어온CHAT내용, the rows newer than SessionState.lLastPushMsgNo that drive the
    ''' toasts.
    ''' </summary>
    Dim dt_MSG_결과창_Push_메세지 As System.Data.DataTable
    Private adp_MSG_결과창_Push_메세지 As System.Data.SqlClient.SqlDataAdapter

    Dim dt_MSG_읽기_개인메세지 As System.Data.DataTable
    Private adp_MSG_읽기_개인메세지 As System.Data.SqlClient.SqlDataAdapter

    Dim dt_MSG_읽기_단체메세지 As System.Data.DataTable
    Private adp_MSG_읽기_단체메세지 As System.Data.SqlClient.SqlDataAdapter

    Dim IL_Max_MSG_No As Long = 0
    Dim 보낸이_최초오픈 As String = ""
    ''' <summary>
    ''' These hold the single COUNT(*) results of the two count queries below.
    ''' </summary>
    Dim IL_PUSH_최근_Read As Long = 0
    Dim IL_PUSH_최초_Read As Long = 0
    ''' <summary>
    ''' Incremented once for each call to MSG_PUSH_처리하기.
    ''' </summary>
    Dim IL_PUSH처리된메시지갯수 As Integer = 0
    Dim Begin_Mdi_Form As Boolean = False
    Dim s_선택기사_이름 As String = ""
    ''' <summary>
    ''' Date of the last date header written into R_MSG_내용보기; a new header is written only when a
    ''' row's date differs, and clearing the value forces a header before the next row.
    ''' </summary>
    Dim S_이전날짜_단체 As String = ""
    Dim S_이전날짜_개인 As String = ""
    ''' <summary>
    ''' Drag state: a true value means a mouse button is down on the form or the name label, and
    ''' MsgS_UserLocation keeps the pointer offset from that press.
    ''' </summary>
    Dim Is_OpenChatDisp2 As Boolean = False
    Dim MsgS_UserLocation As Point

    Private Sub frm_채팅창_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

    End Sub

    ''' <summary>
    ''' When the user closes the form, closing is cancelled and the form is only hidden, so this instance and its grids survive for
    ''' the next open. The two flags are cleared first so the next timer tick takes the "not open"
    ''' branch.
    ''' </summary>
    Private Sub frm_채팅창_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        SessionState.IsChatFormOpen = False
        SessionState.IsChatOpenRequested = False
        ' Closes for other reasons, such as application exit, are not cancelled, so the form does
        ' close then.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Appends the current private room's rows from DBG_읽지않은개인_메세지 to R_MSG_내용보기 as three lines
    ''' each: the sender, the indented content and a gray time stamp. Date headers are added as
    ''' needed, and the room's participant rows are then marked as read. On Error Resume Next makes
    ''' a failing row or statement skip silently.
    ''' </summary>
    Public Sub 개인_MSG_추가하기()
        Dim DBG_CNT As Integer
        Dim S_보낸시간 As String
        Dim SL_TextBox_MSG As String = ""

        On Error Resume Next

        SL_TextBox_MSG = ""

        DBG_CNT = DBG_읽지않은개인_메세지.RowCount
        If DBG_CNT < 1 Then Exit Sub

        S_보낸시간 = ""
        ' Walks the grid from its last row to its first, so the last grid row is printed first.
        ' Rows with another Room_Idx are skipped.
        For i = DBG_CNT - 1 To 0 Step -1

            If DBG_읽지않은개인_메세지.Rows(i).Cells("Room_Idx").Value = Me.lRoom_Index_개인 Then

                ' Example: when the field holds day D, a row from day D gets no header, while a
                ' row from D+1 writes a header and stores D+1.
                If S_이전날짜_개인 = Format(DBG_읽지않은개인_메세지.Rows(i).Cells("보낸시간").Value, "yyyy-MM-dd") Then
                Else
                    S_이전날짜_개인 = Format(DBG_읽지않은개인_메세지.Rows(i).Cells("보낸시간").Value, "yyyy-MM-dd")
                    ' Moving the caret to the end before each SelectedText assignment turns the
                    ' insert into an append. The SelectionBackColor and SelectionColor set just
                    ' before it apply only to that inserted text.
                    R_MSG_내용보기.SelectionStart = R_MSG_내용보기.Text.Length
                    R_MSG_내용보기.ScrollToCaret()

                    R_MSG_내용보기.SelectionLength = 0
                    R_MSG_내용보기.SelectionBackColor = Color.White
                    R_MSG_내용보기.SelectionColor = Color.Black
                    ' The first header in an empty box gets no leading newline, so the box does
                    ' not start with a blank line.
                    If R_MSG_내용보기.Text.Length = 0 Then
                        R_MSG_내용보기.SelectedText = S_이전날짜_개인 & ControlChars.NewLine
                    Else
                        R_MSG_내용보기.SelectedText = ControlChars.NewLine & S_이전날짜_개인 & ControlChars.NewLine
                    End If

                End If

                ' The "tt" part gives a 12-hour clock with an AM/PM designator.
                S_보낸시간 = Format(DBG_읽지않은개인_메세지.Rows(i).Cells("보낸시간").Value, "yyyy-MM-dd hh:mm:ss tt")

                R_MSG_내용보기.SelectionStart = R_MSG_내용보기.Text.Length
                R_MSG_내용보기.ScrollToCaret()

                R_MSG_내용보기.SelectionLength = 0
                ' A message is treated as the user's own when its sender name equals
                ' SessionState.vTmpNname; own messages get a light cyan band and others a light
                ' orange band.
                If DBG_읽지않은개인_메세지.Rows(i).Cells("보낸이").Value.ToString = SessionState.vTmpNname Then
                    R_MSG_내용보기.SelectionBackColor = Color.FromArgb(192, 255, 255)
                    R_MSG_내용보기.SelectionColor = Color.Black
                Else
                    R_MSG_내용보기.SelectionBackColor = Color.FromArgb(255, 224, 192)
                    R_MSG_내용보기.SelectionColor = Color.Black
                End If

                R_MSG_내용보기.SelectedText = DBG_읽지않은개인_메세지.Rows(i).Cells("보낸이").Value.ToString & ControlChars.NewLine

                R_MSG_내용보기.SelectionStart = R_MSG_내용보기.Text.Length
                R_MSG_내용보기.ScrollToCaret()

                R_MSG_내용보기.SelectionLength = 0
                R_MSG_내용보기.SelectionBackColor = Color.White
                R_MSG_내용보기.SelectionColor = Color.Black
                R_MSG_내용보기.SelectedText = "    " & DBG_읽지않은개인_메세지.Rows(i).Cells("내용").Value.ToString & ControlChars.NewLine
                R_MSG_내용보기.SelectionStart = R_MSG_내용보기.Text.Length
                R_MSG_내용보기.SelectionLength = 0
                R_MSG_내용보기.SelectionBackColor = Color.LightGray
                R_MSG_내용보기.SelectedText = "     " & S_보낸시간 & "     " & vbNewLine

            End If
        Next
        R_MSG_내용보기.SelectionStart = R_MSG_내용보기.Text.Length
        R_MSG_내용보기.ScrollToCaret()

        sCurr_read_Date_개인 = SqlConnections.DbConnection1.GetSqlDateTime2

        ' Sets both the last-read and the last-joined times to the server's GETDATE() for
        ' participant rows of this room whose 보낸이 is not the current user and whose 방참가중성 is '1'.
        ' ExecuteSQL returns -1 on failure, but both branches are empty, so a failure has no
        ' effect here.
        SL_TextBox_MSG = "UPDATE 메세지참가자"
        SL_TextBox_MSG = SL_TextBox_MSG & " SET 마지막읽은시간 = GETDATE() "
        SL_TextBox_MSG = SL_TextBox_MSG & " ,마지막방참가시간 = GETDATE() "
        SL_TextBox_MSG = SL_TextBox_MSG & " WHERE 방번호 = " & CStr(lRoom_Index_개인) & " "
        SL_TextBox_MSG = SL_TextBox_MSG & " AND 보낸이 <> '" & SqlQuote(SessionState.vTmpNname) & "' "
        SL_TextBox_MSG = SL_TextBox_MSG & " AND 방참가중성 = '1' "

        If SqlConnections.DbConnection1.ExecuteSQL(SL_TextBox_MSG) = -1 Then

        Else

        End If
    End Sub


    ''' <summary>
    ''' The group counterpart of 개인_MSG_추가하기, working on DBG_읽지않은단체_메세지. It prints every row without
    ''' a room filter, and it decides the highlight by comparing each row's 보낸이 with that row's own
    ''' Tag column instead of the session name.
    ''' </summary>
    Public Sub MSG_단체_MSG_추가부분만표시하기()
        Dim DBG_CNT As Integer
        Dim S_보낸시간 As String
        Dim SL_TextBox_MSG As String = ""

        On Error Resume Next

        DBG_CNT = DBG_읽지않은단체_메세지.RowCount
        If DBG_CNT < 1 Then Exit Sub

        S_보낸시간 = ""
        For i = DBG_CNT - 1 To 0 Step -1

            If S_이전날짜_단체 = Format(DBG_읽지않은단체_메세지.Rows(i).Cells("보낸시간").Value, "yyyy-MM-dd") Then
            Else
                S_이전날짜_단체 = Format(DBG_읽지않은단체_메세지.Rows(i).Cells("보낸시간").Value, "yyyy-MM-dd")
                R_MSG_내용보기.SelectionStart = R_MSG_내용보기.Text.Length
                R_MSG_내용보기.ScrollToCaret()

                R_MSG_내용보기.SelectionLength = 0
                R_MSG_내용보기.SelectionBackColor = Color.White
                R_MSG_내용보기.SelectionColor = Color.Black
                If R_MSG_내용보기.Text.Length = 0 Then
                    R_MSG_내용보기.SelectedText = S_이전날짜_단체 & ControlChars.NewLine
                Else
                    R_MSG_내용보기.SelectedText = ControlChars.NewLine & S_이전날짜_단체 & ControlChars.NewLine
                End If

            End If

            S_보낸시간 = Format(DBG_읽지않은단체_메세지.Rows(i).Cells("보낸시간").Value, "yyyy-MM-dd hh:mm:ss tt")
            보낸이_최초오픈 = Format(DBG_읽지않은단체_메세지.Rows(i).Cells("보낸이").Value, "yyyy-MM-dd hh:mm:ss tt")

            R_MSG_내용보기.SelectionStart = R_MSG_내용보기.Text.Length
            R_MSG_내용보기.ScrollToCaret()

            R_MSG_내용보기.SelectionLength = 0
            If DBG_읽지않은단체_메세지.Rows(i).Cells("보낸이").Value.ToString = DBG_읽지않은단체_메세지.Rows(i).Cells("Tag").Value.ToString Then
                R_MSG_내용보기.SelectionBackColor = Color.FromArgb(192, 255, 255)
                R_MSG_내용보기.SelectionColor = Color.Black
            Else
                R_MSG_내용보기.SelectionBackColor = Color.FromArgb(255, 224, 192)
                R_MSG_내용보기.SelectionColor = Color.Black
            End If

            '- 첫번째 라인에 보낸이.
            R_MSG_내용보기.SelectedText = DBG_읽지않은단체_메세지.Rows(i).Cells("보낸이").Value.ToString & ControlChars.NewLine

            R_MSG_내용보기.SelectionStart = R_MSG_내용보기.Text.Length
            R_MSG_내용보기.ScrollToCaret()

            '- 두번째 라인에 메세지 내용.  띠어쓰기 4칸 다음에 내용보여주기
            R_MSG_내용보기.SelectionLength = 0
            R_MSG_내용보기.SelectionBackColor = Color.White
            R_MSG_내용보기.SelectionColor = Color.Black
            R_MSG_내용보기.SelectedText = "    " & DBG_읽지않은단체_메세지.Rows(i).Cells("내용").Value.ToString & ControlChars.NewLine

            R_MSG_내용보기.SelectionStart = R_MSG_내용보기.Text.Length
            R_MSG_내용보기.SelectionLength = 0
            R_MSG_내용보기.SelectionBackColor = Color.LightGray
            R_MSG_내용보기.SelectedText = "     " & S_보낸시간 & "     " & vbNewLine

        Next
        R_MSG_내용보기.SelectionStart = R_MSG_내용보기.Text.Length
        R_MSG_내용보기.ScrollToCaret()

        ' The group path also overwrites sCurr_read_Date_개인, so the next GROUP payload carries
        ' this time.
        sCurr_read_Date_개인 = SqlConnections.DbConnection1.GetSqlDateTime2
        SL_TextBox_MSG = "UPDATE 메세지참가자"
        SL_TextBox_MSG = SL_TextBox_MSG & " SET 마지막읽은시간 = GETDATE() "
        SL_TextBox_MSG = SL_TextBox_MSG & " ,마지막방참가시간 = GETDATE() "
        SL_TextBox_MSG = SL_TextBox_MSG & " WHERE 방번호 = " & CStr(lRoom_Index_단체) & " "
        SL_TextBox_MSG = SL_TextBox_MSG & " AND 보낸이 <> '" & SqlQuote(SessionState.vTmpNname) & "' "
        SL_TextBox_MSG = SL_TextBox_MSG & " AND 방참가중성 = '1' "

        If SqlConnections.DbConnection1.ExecuteSQL(SL_TextBox_MSG) = -1 Then
        Else
        End If
        ' Clears the grid's rows once they have been printed and the room has been marked as read.
        Me.DBG_읽지않은단체_메세지.RowCount = 0

    End Sub
    ''' <summary>
    ''' Counts master rows in the group room that are addressed to the current user name, whose
    ''' sender differs from the receiver and whose 읽은시간 is earlier than the literal cutoff. The
    ''' one-row result is bound to the unread-group grid, and its 갯수 goes into IL_PUSH_최초_Read.
    ''' </summary>
    Public Sub MSG_읽지않은개인메세지_최종읽은_시간확인읽지단체메세지_최종읽은_시간확인_갯수확인()

        SessionState.queryText = "select COUNT(*) 갯수 From GAMS.dbo.CHTR010_마스터 (nolock)  "
        SessionState.queryText = SessionState.queryText & " WHERE  받는사람 = '" & SqlQuote(SessionState.vTmpNname) & "'"
        SessionState.queryText = SessionState.queryText & " and Room_Idx =  " & CStr(Me.lRoom_Index_단체) & " "
        SessionState.queryText = SessionState.queryText & " AND 보낸이 <> 받는사람 "
        SessionState.queryText = SessionState.queryText & " AND 읽은시간 < '1991-01-01 00:00:00' "

        If SqlConnections.DbConnection1.GetDatatable(SessionState.queryText, adp_MSG_읽기_단체메세지, dt_MSG_읽기_단체메세지) = False Then
            MessageBox.Show("메세지 Master에서 갯수 확인 못 함")
        Else
            DBG_읽지않은단체_메세지.DataSource = dt_MSG_읽기_단체메세지

            ' COUNT(*) without GROUP BY returns exactly one row, so Rows(0) exists whenever the
            ' query succeeds.
            IL_PUSH_최초_Read = CLng(dt_MSG_읽기_단체메세지.Rows(0)("갯수"))
        End If
    End Sub
    ''' <summary>
    ''' Same count as above, but taken from the detail table for the private room; the result goes
    ''' into IL_PUSH_최근_Read.
    ''' </summary>
    Public Sub MSG_읽지않은개인메세지_최종읽은_시간확인()

        SessionState.queryText = "select COUNT(*) 갯수 From GAMS.dbo.CHTR011_MSG_Detail (nolock) "
        SessionState.queryText = SessionState.queryText & " WHERE 받는사람 = '" & SqlQuote(SessionState.vTmpNname) & "'  "
        SessionState.queryText = SessionState.queryText & " and 보낸사람 <> 받는사람 "
        SessionState.queryText = SessionState.queryText & " and Room_Idx =  " & CStr(Me.lRoom_Index_개인) & " "
        SessionState.queryText = SessionState.queryText & " AND 읽은시간 < '1991-01-01 00:00:00' "

        If SqlConnections.DbConnection1.GetDatatable(SessionState.queryText, adp_MSG_읽기_개인메세지, dt_MSG_읽기_개인메세지) = False Then
            MessageBox.Show("메세지 건수 확인 못 함")
        Else
            DBG_읽지않은개인_메세지.DataSource = dt_MSG_읽기_개인메세지

            IL_PUSH_최근_Read = CLng(dt_MSG_읽기_개인메세지.Rows(0)("갯수"))
        End If
    End Sub

    ''' <summary>
    ''' Finds the first master row whose sender is the user's phone and whose receiver is the given
    ''' counterpart. When none exists it inserts that pair and then reads the new row's Room_Idx
    ''' back.
    ''' </summary>
    Public Sub MSG_Room_읽어오기_개인(S_기사ID As String)
        Dim SL_TextBox_MSG As String = ""
        On Error Resume Next

        Me.lRoom_Index_개인 = 0
        SL_TextBox_MSG = "SELECT top 1 Room_Idx"
        SL_TextBox_MSG = SL_TextBox_MSG & " FROM GAMS.dbo.CHTR010_마스터 (nolock)   "
        SL_TextBox_MSG = SL_TextBox_MSG & " WHERE  보낸이 =  '" & SqlQuote(SessionState.vTmpPhone) & "' and 받는사람 = '" & SqlQuote(S_기사ID) & "'"

        ' The "0" prefix lets an empty result parse: "" becomes "0", which gives 0, and "42"
        ' becomes "042", which gives 42. A non-numeric result throws, and On Error Resume Next
        ' then leaves the 0 set two lines above.
        Me.lRoom_Index_개인 = Long.Parse("0" & SqlConnections.DbConnection1.GetOneValue(SL_TextBox_MSG))

        If Me.lRoom_Index_개인 = 0 Then
            SL_TextBox_MSG = "INSERT INTO GAMS.dbo.CHTR010_마스터 ( 보낸이, 받는사람 ) "
            SL_TextBox_MSG = SL_TextBox_MSG & " VALUES( "
            SL_TextBox_MSG = SL_TextBox_MSG & "'" & SqlQuote(SessionState.vTmpPhone) & "', '" & SqlQuote(S_기사ID) & "' ) "

            '방을 새롭게 생성.
            If SqlConnections.DbConnection1.ExecuteSQL(SL_TextBox_MSG) <> -1 Then
                Me.lRoom_Index_개인 = 0
                SL_TextBox_MSG = "SELECT top 1 Room_Idx"
                SL_TextBox_MSG = SL_TextBox_MSG & " FROM GAMS.dbo.CHTR010_마스터 (nolock)   "
                SL_TextBox_MSG = SL_TextBox_MSG & " WHERE  보낸이 =  '" & SqlQuote(SessionState.vTmpPhone) & "' and 받는사람 = '" & SqlQuote(S_기사ID) & "'"
                Me.lRoom_Index_개인 = Long.Parse("0" & SqlConnections.DbConnection1.GetOneValue(SL_TextBox_MSG))
            Else
                MsgBox("채팅방 Master Data (방번호) 생성 실패: 시스템 담당자 1.본사 홍길동 2.지점 김철수 " & SessionState.vTmpPhone & " / " & S_기사ID & "", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes the first master row for the user's phone with no receiver filter; an empty result
    ''' leaves the index at 0.
    ''' </summary>
    Public Sub MSG_Room_읽어오기_단체()
        Dim SL_TextBox_MSG As String = ""
        On Error Resume Next

        Me.lRoom_Index_단체 = 0
        SL_TextBox_MSG = "SELECT top 1 Room_Idx"
        SL_TextBox_MSG = SL_TextBox_MSG & " FROM GAMS.dbo.CHTR010_마스터 (nolock)  "
        SL_TextBox_MSG = SL_TextBox_MSG & " WHERE  보낸이 =  '" & SqlQuote(SessionState.vTmpPhone) & "'"
        Me.lRoom_Index_단체 = Long.Parse("0" & SqlConnections.DbConnection1.GetOneValue(SL_TextBox_MSG))

    End Sub
    ''' <summary>
    ''' Inserts the typed text into the master table under the group room, using the user's phone as
    ''' both sender and receiver. A failed insert shows the error and the SQL text and returns
    ''' before anything is published.
    ''' </summary>
    Public Sub MSG_전송하기_단체()
        Dim conn As System.Data.SqlClient.SqlConnection
        Dim objReader As System.Data.SqlClient.SqlDataReader

        SessionState.queryText = "INSERT INTO GAMS.dbo.CHTR010_마스터 ( "
        SessionState.queryText = SessionState.queryText & " Room_Idx ,보낸사람 ,받는사람 ,보낸이 ,받는사람이름 ,보낸시간 ,내용 "
        SessionState.queryText = SessionState.queryText & " ) VALUES( "
        SessionState.queryText = SessionState.queryText & " " & CStr(Me.lRoom_Index_단체) & " "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.vTmpPhone) & "' "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.vTmpPhone) & "' "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.vTmpNname) & "' "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.vTmpNname) & "' ,GETDATE() "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(Rtxt_MSG_보낼내용.Text) & "' ) "
        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then
            MsgBox("에러발생:메세지보내기:마스터입력부분 실패:" & SqlConnections.DbConnection1.GetLastErrorString & vbNewLine & SessionState.queryText, MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim dataString As String
        Dim strTopic As String = ""
        dataString = ""
        objReader = Nothing
        conn = New System.Data.SqlClient.SqlConnection()
        On Error Resume Next

        ' The topic is "CHAT/" followed by SessionState.AgencyId, so agency 7 gives "CHAT/7". The
        ' payload is "GROUP;", the phone, the last read time and a trailing semicolon.
        strTopic = "CHAT/" & CStr(SessionState.AgencyId)
        dataString = "GROUP;" & SessionState.vTmpPhone & ";" & sCurr_read_Date_개인 & ";"
        MqttSessionManager.PublishMessage(strTopic, dataString)
        SqlConnections.DbConnection1.CloseReader(conn, objReader)
        Rtxt_MSG_보낼내용.Text = ""
    End Sub

    ''' <summary>
    ''' Inserts one detail row in the group room addressed to the given counterpart ID and name; the
    ''' input box is not cleared here.
    ''' </summary>
    Public Sub MSG_단체_메시지_개인별_전송하기(S_선택기사_ID As String, s_선택기사_이름 As String)

        SessionState.queryText = ""

        SessionState.queryText = "INSERT INTO GAMS.dbo.CHTR011_MSG_Detail ( "
        SessionState.queryText = SessionState.queryText & " Room_Idx ,보낸사람 ,받는사람 ,보낸이 ,받는사람이름 ,보낸시간 ,내용 "
        SessionState.queryText = SessionState.queryText & " ) VALUES( "
        SessionState.queryText = SessionState.queryText & " " & CStr(Me.lRoom_Index_단체) & " "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.vTmpPhone) & "' "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(S_선택기사_ID) & "' "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.vTmpNname) & "' "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(s_선택기사_이름) & "' ,GETDATE() "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(Rtxt_MSG_보낼내용.Text) & "' ) "

        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then
            MsgBox("에러발생:메세지보내기 실패:" & SqlConnections.DbConnection1.GetLastErrorString & vbNewLine & SessionState.queryText, MsgBoxStyle.Critical)
        End If

    End Sub


    ''' <summary>
    ''' Sends a private message in two inserts: the detail row addressed to the counterpart first,
    ''' then a master row from the user to the user. If the detail insert fails, nothing else runs.
    ''' If the master insert fails, the detail row stays but nothing is published.
    ''' </summary>
    Public Sub MSG_전송하기_개인()

        SessionState.queryText = ""

        SessionState.queryText = "INSERT INTO GAMS.dbo.CHTR011_MSG_Detail ( "
        SessionState.queryText = SessionState.queryText & " Room_Idx ,보낸사람 ,받는사람 ,보낸이 ,받는사람이름 ,보낸시간 ,내용 "
        SessionState.queryText = SessionState.queryText & " ) VALUES( "
        SessionState.queryText = SessionState.queryText & " " & CStr(Me.lRoom_Index_개인) & " "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.vTmpPhone) & "' "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.lTmpNno) & "' "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.vTmpNname) & "' "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.vTmpBunhal) & "' ,GETDATE() "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(Rtxt_MSG_보낼내용.Text) & "' ) "

        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then
            MsgBox("에러발생:메세지보내기 실패:" & SqlConnections.DbConnection1.GetLastErrorString & vbNewLine & SessionState.queryText, MsgBoxStyle.Critical)
            Exit Sub
        End If

        SessionState.queryText = "INSERT INTO GAMS.dbo.CHTR010_마스터 ( "
        SessionState.queryText = SessionState.queryText & " Room_Idx ,보낸사람 ,받는사람 ,보낸이 ,받는사람이름 ,보낸시간 ,내용 "
        SessionState.queryText = SessionState.queryText & " ) VALUES( "
        SessionState.queryText = SessionState.queryText & " " & CStr(Me.lRoom_Index_개인) & " "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.vTmpPhone) & "' "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.vTmpPhone) & "' "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.vTmpNname) & "' "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(SessionState.vTmpNname) & "' ,GETDATE() "
        SessionState.queryText = SessionState.queryText & ",'" & SqlQuote(Rtxt_MSG_보낼내용.Text) & "' ) "

        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then
            MsgBox("에러발생:메세지보내기:마스터입력부분 실패:" & SqlConnections.DbConnection1.GetLastErrorString & vbNewLine & SessionState.queryText, MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim conn As System.Data.SqlClient.SqlConnection
        Dim objReader As System.Data.SqlClient.SqlDataReader
        Dim dataString As String
        Dim strTopic As String = ""

        dataString = ""
        objReader = Nothing
        conn = New System.Data.SqlClient.SqlConnection()
        On Error Resume Next

        ' A nonzero vPushChannelNo takes priority over AgencyId as the topic suffix.
        If SessionState.vPushChannelNo <> 0 Then
            strTopic = "CHAT/" & CStr(SessionState.vPushChannelNo)
        Else
            strTopic = "CHAT/" & CStr(SessionState.AgencyId)
        End If

        ' The payload is "PRIVATE;", the user's phone, the counterpart number and a trailing
        ' semicolon; the input box is cleared only after publishing.
        dataString = "PRIVATE;" & SessionState.vTmpPhone & ";" & SessionState.lTmpNno & ";"
        MqttSessionManager.PublishMessage(strTopic, dataString)
        SqlConnections.DbConnection1.CloseReader(conn, objReader)
        Rtxt_MSG_보낼내용.Text = ""

    End Sub
    Public Sub MSG_PUSH_처리하기()
        IL_PUSH처리된메시지갯수 = IL_PUSH처리된메시지갯수 + 1
    End Sub

    ''' <summary>
    ''' With sCaller "전체" only the group room is resolved and nothing is read. Otherwise the private
    ''' room is resolved and the conversation grid is rebuilt.
    ''' </summary>
    Public Sub 현재메시지_갯수확인하기()


        If sCaller = "전체" Then
            MSG_Room_읽어오기_단체()

            If Me.lRoom_Index_단체 = 0 Then
                MsgBox("해당 방번호에 오류 : 시스템 담당자 1.본사 홍길동 2.지점 김철수", MsgBoxStyle.Critical)
                Exit Sub
            End If


        Else
            MSG_Room_읽어오기_개인(s_선택된_기사_ID)

            If Me.lRoom_Index_개인 = 0 Then
                MsgBox("해당 방번호에 오류 : 시스템 담당자 1.본사 홍길동 2.지점 김철수", MsgBoxStyle.Critical)
                Exit Sub
            End If

            MSG_읽어표시하기_개인()

        End If


    End Sub

    ''' <summary>
    ''' Polls the detail table, across all rooms, for rows newer than SessionState.lLastPushMsgNo
    ''' that were not sent by the current user name, have a receiver and are not blocked. Rows come
    ''' in ascending 메시지순번 order, and each one can raise a sound and a toast.
    ''' </summary>
    Public Sub MSG_CHT_PUSH들어온_메세지_DB읽기()

        Dim ILcount As Integer
        Dim IL_Read_MSG_순번 As Long
        Dim I_내용 As String
        Dim S_보낸이_기사ID As String
        Dim SL_TextBox_MSG As String = ""

        On Error Resume Next

        ' Clearing the stored date makes the next printed message start with a date header.
        S_이전날짜_개인 = ""

        SL_TextBox_MSG = ""
        SL_TextBox_MSG = "SELECT A.메시지순번, A.Room_Idx, A.보낸이, A.보낸시간, A.내용 FROM GAMS.dbo.CHTR011_MSG_Detail AS A (nolock) "
        SL_TextBox_MSG = SL_TextBox_MSG & " WHERE A.보낸이 <> '" & SqlQuote(SessionState.vTmpNname) & "' "
        SL_TextBox_MSG = SL_TextBox_MSG & " AND A.받는사람 IS NOT NULL "
        SL_TextBox_MSG = SL_TextBox_MSG & " AND ISNULL(A.블럭여부, '0') <> '1' "
        SL_TextBox_MSG = SL_TextBox_MSG & " AND A.메시지순번 > " & CStr(SessionState.lLastPushMsgNo) & " "
        SL_TextBox_MSG = SL_TextBox_MSG & " ORDER BY A.메시지순번 ASC "

        If SqlConnections.DbConnection1.GetDatatable(SL_TextBox_MSG, adp_MSG_결과창_Push_메세지, dt_MSG_결과창_Push_메세지) = False Then
            MessageBox.Show("PUSH들어온내용 확인하기:")
            Exit Sub
        End If

        DB_Push들어온CHAT내용.DataSource = dt_MSG_결과창_Push_메세지

        ILcount = DB_Push들어온CHAT내용.RowCount

        If ILcount < 1 Then Exit Sub

        S_보낸이_기사ID = ""
        I_내용 = ""

        IL_Read_MSG_순번 = 0

        For index = 0 To DB_Push들어온CHAT내용.RowCount - 1 Step 1
            ' The cell indexes follow the SELECT list: 0 is 메시지순번, 2 is 보낸이 and 4 is 내용.
            S_보낸이_기사ID = DB_Push들어온CHAT내용.Rows(index).Cells(2).Value.ToString.Trim
            I_내용 = DB_Push들어온CHAT내용.Rows(index).Cells(4).Value.ToString.Trim
            ' The high-water mark advances for every row, even when the toast is suppressed, so
            ' the next poll starts after the last row handled here.
            SessionState.lLastPushMsgNo = CLng(DB_Push들어온CHAT내용.Rows(index).Cells(0).Value)
            IL_Read_MSG_순번 = SessionState.lLastPushMsgNo

            ' A flag value of 1 mutes the sound, and a balloon flag of 1 skips the toast for that
            ' row.
            If SessionState.IS_Sound_Off_Flags = 1 Then
            Else
                MciPlayer.PlayIfNotBlocked(SessionState.vAppPath & "\Sound\chat.wav", "chat")
            End If

            If SessionState.IS_Pop_Balloon_Flags = 1 Then
                Continue For
            End If

            ' Each row opens its own toast; DoEvents lets the toast paint before the next row is
            ' handled.
            Dim test As New TrayBoxForm(0, S_보낸이_기사ID, I_내용, IL_Read_MSG_순번)
            test.Show()
            Application.DoEvents()

        Next index

    End Sub

    ''' <summary>
    ''' Stops the timer first so that a long tick, including the modal ShowDialog below, cannot run
    ''' again while it is still in progress.
    ''' </summary>
    Private Sub tim_개인_채팅_Tick(sender As Object, e As EventArgs) Handles tim_개인_채팅.Tick
        tim_개인_채팅.Stop()

        If SessionState.IsChatFormOpen Then
            ' Sets sCaller to the counterpart name before the reload, so the later count step
            ' takes the private branch unless that name is "전체".
            sCaller = SessionState.vTmpBunhal
            MSG_선택기사_해당MSG읽어_Grid에저장하기()
            Application.DoEvents()
            MSG_CHT_PUSH들어온_메세지_DB읽기()
            현재메시지_갯수확인하기()
        Else
            ' On a pending open request the tick marks the form open, sets show mode 1 and blocks
            ' in ShowDialog until the form is hidden; polling is skipped for that tick.
            If SessionState.IsChatOpenRequested Then
                SessionState.IsChatFormOpen = True
                SessionState.iChatShowMode = 1
                SessionState.IsChatFormOpen = True
                ShowDialog()
                Exit Sub
            End If
            MSG_CHT_PUSH들어온_메세지_DB읽기()
            현재메시지_갯수확인하기()
        End If
    End Sub

    ''' <summary>
    ''' Shows sCaller in the header label, resolves the private room for the selected counterpart
    ''' and rebuilds the conversation grid.
    ''' </summary>
    Public Sub MSG_선택기사_해당MSG읽어_Grid에저장하기()

        Me.LAB_발송처.Text = sCaller
        Me.LAB_발송처.Text = sCaller

        MSG_Room_읽어오기_개인(s_선택된_기사_ID)

        If lRoom_Index_개인 = 0 Then
            MsgBox("해당 방번호에 오류 : 시스템 담당자 1.본사 홍길동 2.지점 김철수", MsgBoxStyle.Critical)
            Exit Sub
        End If

        MSG_읽어표시하기_개인()

    End Sub

    Private Sub Btn_MSG_개인_전송_Click(sender As Object, e As EventArgs) Handles Btn_MSG_개인_전송.Click
        MSG_enter_작성된메세지_전송하기()

    End Sub

    ''' <summary>
    ''' Whitespace-only input is ignored. Otherwise it sends the text, rebuilds the grid from the
    ''' database and clears the rich-text view.
    ''' </summary>
    Public Sub MSG_enter_작성된메세지_전송하기()
        If Rtxt_MSG_보낼내용.Text.Trim = "" Then Exit Sub

        MSG_전송하기_개인()
        MSG_읽어표시하기_개인()

        R_MSG_내용보기.Text = ""
        DBG_메세지_내용.ClearSelection()

    End Sub

    ''' <summary>
    ''' Enter sends the message; Handled stops the key from adding a new line, and line feeds
    ''' already in the text are removed first.
    ''' </summary>
    Private Sub Rtxt_MSG_보낼내용_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Rtxt_MSG_보낼내용.KeyPress
        '키는 여기서 Enter를 말한다.
        If e.KeyChar = vbCr Then
            Me.Rtxt_MSG_보낼내용.Text = Me.Rtxt_MSG_보낼내용.Text.Replace(vbLf, "")
            e.Handled = True
            MSG_enter_작성된메세지_전송하기()

        End If
    End Sub


    Private Sub Rtxt_MSG_보낼내용_TextChanged(sender As Object, e As EventArgs) Handles Rtxt_MSG_보낼내용.TextChanged

    End Sub

    ''' <summary>
    ''' Shows the form without blocking, empties the grid and loads the current counterpart's
    ''' conversation.
    ''' </summary>
    Public Sub 채팅창_start()
        Me.Show()

        DBG_메세지_내용.RowCount = 0
        Application.DoEvents()

        해당기사_내용읽고_최근내용보기()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Takes the counterpart name and ID from SessionState, reloads the room and then asks
    ''' TrayBoxForm to close toasts matching sCaller. A failure there is reported in a message box.
    ''' </summary>
    Public Sub 해당기사_내용읽고_최근내용보기()
        R_MSG_내용보기.Text = ""
        s_선택기사_이름 = SessionState.vTmpBunhal
        sCaller = s_선택기사_이름   'sCaller은 기사명그대로....
        s_선택된_기사_ID = SessionState.lTmpNno

        MSG_선택기사_해당MSG읽어_Grid에저장하기()

        LAB_기사명.Text = SessionState.vTmpBunhal

        Try
            TrayBoxForm._CloseSameTag(sCaller)
        Catch ex As Exception
            MsgBox("토스트 메세지 없음:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds DBG_메세지_내용 from the private room's non-blocked detail rows inside the time window,
    ''' ordered by send time, and marks the room as read.
    ''' </summary>
    Public Sub MSG_읽어표시하기_개인()
        Dim ILcount As Integer
        Dim SL_TextBox_MSG As String = ""

        On Error Resume Next

        SL_TextBox_MSG = ""

        Dim STRD_TODAY As String = Format(Now(), "yyyy-MM-dd")

        Dim STRD_NOW As String
        ' The query window ends at 11:59:59 on the next day. The start is midnight today, or
        ' 23:59:59 yesterday when the hour is 0 to 7. At 10:00 on day D, for example, the window is D
        ' 00:00:00 through D+1 11:59:59.
        If Hour(Now()) >= 0 And Hour(Now()) <= 7 Then
            STRD_NOW = DateAdd("d", -1, STRD_TODAY) & " 23:59:59"
        Else
            STRD_NOW = STRD_TODAY & " 00:00:00"
        End If

        Dim STRD_Tomarrow As String = DateAdd("d", 1, STRD_TODAY) & " 11:59:59"

        On Error Resume Next
        Me.S_이전날짜_개인 = ""

        SL_TextBox_MSG = ""
        ' Column order matters below, because the loop reads 내용 by index 1 and 보낸이 by name.
        SL_TextBox_MSG = "SELECT 보낸이 as 보낸이, 내용 as 내용, 보낸시간 as 보낸시간, 메시지순번 as 메시지순번, Room_Idx FROM GAMS.dbo.CHTR011_MSG_Detail (nolock)"
        SL_TextBox_MSG = SL_TextBox_MSG & " WHERE Room_Idx = " & CStr(Me.lRoom_Index_개인) & " "
        SL_TextBox_MSG = SL_TextBox_MSG & " AND ISNULL(블럭여부, '0') <> '1' "

        Dim S_내용_OUTPUT As String
        Dim S_보낸이_기사ID As String

        SL_TextBox_MSG = SL_TextBox_MSG & " and 보낸시간 >= '" & STRD_NOW & "' and 보낸시간 <= '" & STRD_Tomarrow & "' "
        SL_TextBox_MSG = SL_TextBox_MSG & " ORDER BY Room_Idx ASC, 보낸시간 ASC "

        If SqlConnections.DbConnection1.GetDatatable(SL_TextBox_MSG, adp_MSG_결과창, dt_MSG_결과창) = False Then
            MessageBox.Show("PUSH들어온내용 확인하기:")
            Exit Sub
        End If

        Me.Dbg_채팅_선택_내용_원본.DataSource = dt_MSG_결과창

        ILcount = Me.Dbg_채팅_선택_내용_원본.RowCount

        ' With no rows in the window, the method returns before the read-mark update and before
        ' the grid rebuild, so DBG_메세지_내용 keeps its earlier rows.
        If ILcount < 1 Then Exit Sub

        '현재 읽는시각
        sCurr_read_Date_개인 = SqlConnections.DbConnection1.GetSqlDateTime2

        SL_TextBox_MSG = "UPDATE 메세지참가자"
        SL_TextBox_MSG = SL_TextBox_MSG & " SET 마지막읽은시간 = GETDATE() "
        SL_TextBox_MSG = SL_TextBox_MSG & " ,마지막방참가시간 = GETDATE() "
        SL_TextBox_MSG = SL_TextBox_MSG & " WHERE 방번호 = " & CStr(Me.lRoom_Index_개인) & " "
        SL_TextBox_MSG = SL_TextBox_MSG & " AND 보낸이 <> '" & SqlQuote(SessionState.vTmpNname) & "' "
        SL_TextBox_MSG = SL_TextBox_MSG & " AND 방참가중성 = '1' "

        If SqlConnections.DbConnection1.ExecuteSQL(SL_TextBox_MSG) = -1 Then
        Else
        End If

        If Me.Dbg_채팅_선택_내용_원본.RowCount > 0 Then
            ' DBG_메세지_내용 is unbound: it gets one column if it has none and one row per source row.
            ' Each cell reads content, four spaces, a dash and the sender, so "hello" from "A"
            ' gives "hello    - A".
            If Me.DBG_메세지_내용.ColumnCount = 0 Then Me.DBG_메세지_내용.ColumnCount = 1
            Me.DBG_메세지_내용.RowCount = Me.Dbg_채팅_선택_내용_원본.RowCount

            For index = 0 To Me.Dbg_채팅_선택_내용_원본.RowCount - 1 Step 1

                S_내용_OUTPUT = Me.Dbg_채팅_선택_내용_원본.Rows(index).Cells(1).Value.ToString.Trim
                S_보낸이_기사ID = Me.Dbg_채팅_선택_내용_원본.Rows(index).Cells("보낸이").Value.ToString.Trim

                Me.DBG_메세지_내용.Rows(index).Cells(0).Value = S_내용_OUTPUT & "    - " & S_보낸이_기사ID

            Next index
            '첫번째 Column을 확장해 주어야 한다.
            DBG_메세지_내용.Columns(0).Width = DBG_메세지_내용.Width - 25

            '가장 아래문장을 화면에 보이주는 부분....
            DBG_메세지_내용.FirstDisplayedScrollingRowIndex = DBG_메세지_내용.Rows.Count - 1
            Application.DoEvents()

        End If
        DBG_메세지_내용.ClearSelection()

    End Sub

    ''' <summary>
    ''' Marks the form open and copies the counterpart from SessionState. The label gets the current
    ''' sCaller, which the load call that follows then replaces with the counterpart name.
    ''' </summary>
    Private Sub frm_채팅창_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Begin_Mdi_Form = False

        SessionState.IsChatFormOpen = True
        s_선택기사_이름 = SessionState.vTmpBunhal
        s_선택된_기사_ID = SessionState.lTmpNno

        LAB_기사명.Text = sCaller
        해당기사_내용읽고_최근내용보기()

    End Sub

    ''' <summary>
    ''' Empties the grid and calls Close, which the FormClosing handler turns into a hide.
    ''' </summary>
    Private Sub PIC_채팅닫기_Click(sender As Object, e As EventArgs) Handles PIC_채팅닫기.Click
        DBG_메세지_내용.RowCount = 0
        Close()

    End Sub

    ''' <summary>
    ''' These image handlers swap the close and send pictures for hover, press and normal states.
    ''' </summary>
    Private Sub PIC_채팅닫기_MouseEnter(sender As Object, e As EventArgs) Handles PIC_채팅닫기.MouseEnter
        PIC_채팅닫기.Image = PIC_채팅닫기_MO.Image
    End Sub

    Private Sub PIC_채팅닫기_MouseLeave(sender As Object, e As EventArgs) Handles PIC_채팅닫기.MouseLeave
        PIC_채팅닫기.Image = PIC_채팅닫기_SD.Image

    End Sub

    Private Sub PIC_채팅전송_Click(sender As Object, e As EventArgs) Handles PIC_채팅전송.Click
        PIC_채팅전송.Image = Me.PIC_채팅전송_MO.Image

        MSG_enter_작성된메세지_전송하기()

    End Sub
    Private Sub PIC_채팅전송_MouseDown(sender As Object, e As MouseEventArgs) Handles PIC_채팅전송.MouseDown
        PIC_채팅전송.Image = Me.PIC_채팅전송_MD.Image
    End Sub

    Private Sub PIC_채팅전송_MouseEnter(sender As Object, e As EventArgs) Handles PIC_채팅전송.MouseEnter
        PIC_채팅전송.Image = Me.PIC_채팅전송_MO.Image
    End Sub

    Private Sub PIC_채팅전송_MouseLeave(sender As Object, e As EventArgs) Handles PIC_채팅전송.MouseLeave
        PIC_채팅전송.Image = Me.PIC_채팅전송_SD.Image
    End Sub
    ''' <summary>
    ''' Records where the press happened, relative to the control that raised the event, and starts
    ''' a drag.
    ''' </summary>
    Private Sub frm_채팅창_MouseDown(sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseDown, LAB_기사명.MouseDown

        '마우스 포인터의 좌표를 알려진 이동을 위해 전역변수에 저장
        Me.Is_OpenChatDisp2 = True
        Me.MsgS_UserLocation = e.Location

    End Sub

    ''' <summary>
    ''' Example: a press at (10,5) followed by a move event at (14,8) shifts the form by (4,3), so
    ''' the pointer keeps the same offset from the form's corner.
    ''' </summary>
    Private Sub frm_채팅창_MouseMove(sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseMove, LAB_기사명.MouseMove

        'Is_OpenChatDisp2가 True이면 해당 객체가 이동중이므로 해당 객체의 x와 y만
        '움직임
        If Is_OpenChatDisp2 = True Then Location += e.Location - MsgS_UserLocation

    End Sub

    Private Sub frm_채팅창_MouseUp(sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseUp, LAB_기사명.MouseUp

        '마우스 버튼을 놓을때 해당 폼의 이동이 완료되었으므로 Is_OpenChatDisp2변수에
        'False를 넣어준다.
        Is_OpenChatDisp2 = False

    End Sub

    ''' <summary>
    ''' Doubles each single quote for use inside a quoted SQL literal, so "it's" becomes "it''s";
    ''' Nothing becomes "".
    ''' </summary>
    Private Shared Function SqlQuote(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function
End Class
End Namespace

' Lets a user write a message to a driver about a shop and save it as a row in TB_MESSAGE. 시작 must
' run first, because it fills the fields that the send handler reads.
Imports DataAccess
Imports DataAccess.Connections

Namespace LANVOLOR
Public Class frm_상점메세지작성

    Private gs_기사명 As String = ""
    Private gs_발송자 As String = ""
    Private gs_상점명 As String = ""
    Private gl_상점REC As Int64 = 0

    ''' <summary>
    ''' Shows the form, sets the label from the stored values, and clears any text left from an
    ''' earlier message.
    ''' </summary>
    Public Sub 시작(ByVal S_발송자 As String, ByVal s_기사명 As String, ByVal s_대리점명 As String, ByVal L_대리점REC As Int64, ByVal i_종류 As Integer)
        gs_기사명 = s_기사명
        gs_상점명 = s_대리점명
        gl_상점REC = L_대리점REC
        gs_발송자 = S_발송자
        Me.Show()
        LAB_담당기사.Text = gs_기사명 & " 기사에 대한 메세지[" & gs_상점명 & "]"

        rtxt메세지.Text = ""
        rtxt메세지.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtxt메세지.Text = ""
    End Sub

    Private Sub btn전송_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn전송.Click

        ' Read from the database before the insert and passed afterwards, with the shop record
        ' number, to WaitAndWriteLog.
        Dim S_현재DT As String = SqlConnections.DbConnection1.GetSqlDateTime
        Dim s_반송 As String

        s_반송 = ""
        s_반송 = s_반송 & "insert into TB_MESSAGE ( "
        s_반송 = s_반송 & "AREA, SJNAME, SJTEL, MTEXT, "
        s_반송 = s_반송 & "SREC, ARTIV, STATE, "
        s_반송 = s_반송 & "SENDER ) values ( "
        ' Each value has its single quotes doubled, so a'b becomes 'a''b'. Only the message text
        ' gets the N prefix that keeps Unicode.
        s_반송 = s_반송 & "'" & Replace(gs_상점명, "'", "''") & "',"
        s_반송 = s_반송 & "'" & Replace(gs_기사명, "'", "''") & "',"
        s_반송 = s_반송 & "'" & Replace(gs_발송자, "'", "''") & "',N'" & Replace(rtxt메세지.Text, "'", "''") & "',"
        s_반송 = s_반송 & "0, "
        s_반송 = s_반송 & "1, "
        s_반송 = s_반송 & "0, "
        s_반송 = s_반송 & "'" & Replace(gs_발송자, "'", "''") & "'"
        s_반송 = s_반송 & " )"

        ' A return of -1 counts as failure. The form then stays open with the text intact, and
        ' nothing is logged.
        If SqlConnections.DbConnection1.ExecuteSQL(s_반송) = -1 Then
            MsgBox("메세지 전송에 실패했습니다.")
            Exit Sub
        End If


        ' Runs only after the insert succeeded.
        Call SettingsLoader.WaitAndWriteLog(S_현재DT, gl_상점REC)

        Me.Close()
    End Sub

End Class
End Namespace

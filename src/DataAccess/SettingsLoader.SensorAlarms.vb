Imports System.Data.SqlClient
Imports DataAccess.Connections
Imports Monitoring
Namespace DataAccess
Partial Module SettingsLoader

    ''' <summary>
    ''' Builds one SQL statement in the shared SessionState.queryText and runs it through
    ''' ExecuteSQL, putting the result in retPG for the caller. The text is reset first, so earlier
    ''' contents are dropped; after the call it holds the statement that was run. String arguments
    ''' go through EscapeSqlText, while ipAddress and time are appended by VB's implicit
    ''' number-to-text conversion.
    ''' </summary>
    Public Sub InsertRecord(ByVal ipAddress As Long, ByVal subAlarms As String, ByVal time As Long, ByVal eventStatus As String, ByVal psvState As String, ByVal ha52state As String, ByVal confirmTime As String, ByVal sensors As String, ByVal cellId As Int64, ByVal payload As Long, ByRef oil5dia As String, ByVal eventCode As Long, ByRef retPG As Int32)
        SessionState.queryText = ""
        SessionState.queryText &= ""
        SessionState.queryText &= ""
        SessionState.queryText &= ""
        SessionState.queryText = SessionState.queryText & "" & EscapeSqlText(subAlarms) & ""
        SessionState.queryText = SessionState.queryText & "" & ipAddress & ""
        SessionState.queryText = SessionState.queryText & "" & EscapeSqlText(eventStatus) & ""
        SessionState.queryText = SessionState.queryText & "" & time & ""
        SessionState.queryText = SessionState.queryText & "" & EscapeSqlText(psvState) & ""
        SessionState.queryText = SessionState.queryText & "" & EscapeSqlText(SessionState.cellCode) & ""
        SessionState.queryText &= ""
        SessionState.queryText = SessionState.queryText & "" & EscapeSqlText(sensors) & ""
        If subAlarms = "" Then
            SessionState.queryText = SessionState.queryText & "" & ipAddress & ""
        Else
            SessionState.queryText = SessionState.queryText & "" & ipAddress & ""
        End If
        SessionState.queryText &= ""
        SessionState.queryText = SessionState.queryText & "" & EscapeSqlText(psvState) & ""
        SessionState.queryText &= ""
        SessionState.queryText &= ""
        SessionState.queryText &= ""
        SessionState.queryText &= ""
        SessionState.queryText &= ""
        SessionState.queryText &= ""
        SessionState.queryText &= ""
        SessionState.queryText = SessionState.queryText & "" & EscapeSqlText(psvState) & ""
        SessionState.queryText = SessionState.queryText & "" & ipAddress & ""
        SessionState.queryText &= ""
        retPG = SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText)
        If retPG = 1 Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Reads the oldest unlogged ALARMES_TO_LOG row with PACOTE '061' into
    ''' SessionState.packetTimestamp and packetCode; TOP 1 together with ORDER BY TIMESTAMP picks
    ''' the earliest row.
    ''' </summary>
    Public Sub LoadRecordInfo()
        Dim cnn As SqlConnection
        Dim dtr As SqlDataReader = Nothing
        cnn = New SqlConnection
        Dim l_sSQL As String
        l_sSQL = "SELECT TOP 1 p.PACOTE, p.TIMESTAMP "
        l_sSQL = l_sSQL & " FROM ALARMES_TO_LOG AS p"
        l_sSQL = l_sSQL & " WHERE (((p.PACOTE)='061')) and p.LOGGED is null "
        l_sSQL = l_sSQL & " ORDER BY p.TIMESTAMP;"
        l_sSQL = l_sSQL & ""
        l_sSQL = l_sSQL & "" & EscapeSqlText(SessionState.Title) & ""

        SqlConnections.DbConnection1.GetReader(cnn, l_sSQL, dtr)
        ' The fields are cleared before the read, so when no row matches the timestamp stays 0 and
        ' the previous packet is not kept.
        SessionState.packetTimestamp = 0
        SessionState.packetCode = ""
        If dtr.Read Then
            ' Val parses only the leading numeric part of the text and gives 0 when there is none.
            SessionState.packetTimestamp = Val(dtr("TIMESTAMP"))
            SessionState.packetCode = dtr("PACOTE")
        End If

        ' The same connection and reader that GetReader filled are handed back here, after the
        ' read.
        SqlConnections.DbConnection1.CloseReader(cnn, dtr)


    End Sub
    ''' <summary>
    ''' Returns in RETORNO_STR the text between the first CORTA_IF and the next CORTA_JUSTO after
    ''' it. For example, "a[xy]b" with "[" and "]" gives NUM_IF = 1+1 = 2, NUM_JUSTO = 4, length 2,
    ''' result "xy".
    ''' </summary>
    Public Function TryExtractBetween(ByVal CAMPO_STR As String, ByVal CORTA_IF As String, ByVal CORTA_JUSTO As String, ByRef RETORNO_STR As String) As Boolean
        ' Corta a String a partir do ponto 'IF' até 'JUST0'
        RETORNO_STR = ""
        Try
            Dim NUM_IF As Integer
            ' If CORTA_IF is absent, IndexOf gives -1, so NUM_IF becomes length-1. That is below
            ' CORTA_IF.Length, which is what the checks below test for.
            NUM_IF = CAMPO_STR.IndexOf(CORTA_IF) + CORTA_IF.Length

            Dim NUM_JUSTO As Integer
            If CORTA_IF.Length <= NUM_IF Then
                NUM_JUSTO = CAMPO_STR.IndexOf(CORTA_JUSTO, NUM_IF)
            Else
                NUM_JUSTO = 0
            End If

            ' This rejects a missing start marker, a missing end marker, or an end found before
            ' the start, and returns False with an empty result.
            If NUM_IF < CORTA_IF.Length Or NUM_JUSTO < 0 Or NUM_JUSTO < NUM_IF Then
                RETORNO_STR = ""
                Return False
            End If


            Dim NUM_RET As Integer
            NUM_RET = NUM_JUSTO - NUM_IF
            RETORNO_STR = CAMPO_STR.Substring(NUM_IF, NUM_RET)
        Catch
            MessageBox.Show("Erro no processamento de Strings", "Erro")
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Runs a count query first and fetches the value only when that count is positive; otherwise
    ''' RESULT_STR is set to empty.
    ''' </summary>
    Public Sub GetValueIfExists(ByVal TABELA_STR As String, ByVal CAMPO_STR As String, ByVal STR1 As String, ByVal STR2 As String, ByRef RESULT_STR As String)
        Dim STR_SQL As String = ""
        Dim dtr As SqlDataReader = Nothing
        Dim cnn As SqlConnection
        cnn = New SqlConnection
        Dim NUM_REGISTROS As Long = 0


        ' Verifica se já existem e conta os Regs
        STR_SQL = ""
        STR_SQL = STR_SQL & "FROM " & EscapeSqlText(TABELA_STR) & ""
        STR_SQL = STR_SQL & ".IPAdress='" & EscapeSqlText(CAMPO_STR) & "' "
        STR_SQL = STR_SQL & ".sensors='" & EscapeSqlText(STR1) & "' "
        STR_SQL = STR_SQL & ".sensors='" & EscapeSqlText(STR2) & "' "

        ' Putting "0" in front lets an empty or Nothing result parse as 0. For example, "3"
        ' becomes "03", which parses as 3.
        NUM_REGISTROS = Long.Parse("0" & SqlConnections.DbConnection1.GetOneValue(STR_SQL))
        If NUM_REGISTROS > 0 Then
            STR_SQL = ""
            STR_SQL = STR_SQL & " FROM " & EscapeSqlText(TABELA_STR) & ""
            STR_SQL = STR_SQL & ".IPAdress='" & EscapeSqlText(CAMPO_STR) & "' "
            STR_SQL = STR_SQL & ".sensors='" & EscapeSqlText(STR1) & "' "
            STR_SQL = STR_SQL & ".sensors='" & EscapeSqlText(STR2) & "' "

            RESULT_STR = SqlConnections.DbConnection1.GetOneValue(STR_SQL)
        Else
            RESULT_STR = ""
        End If


    End Sub
    ''' <summary>
    ''' Executes one statement built from the arguments plus SessionState.Title and operatorName.
    ''' RESULT_STR is only read here, never assigned.
    ''' </summary>
    Public Sub SubmitReport(ByVal TABELA_STR As String, ByVal CAMPO_STR As String, ByVal ID_STR As String, ByVal LIMITE As String, ByRef RESULT_STR As String)
        Dim STR_SQL As String = ""

        STR_SQL = STR_SQL & "" & EscapeSqlText(TABELA_STR) & ""
        STR_SQL = STR_SQL & "" & EscapeSqlText(CAMPO_STR) & ""
        STR_SQL = STR_SQL & "" & EscapeSqlText(ID_STR) & ""
        STR_SQL = STR_SQL & "" & EscapeSqlText(LIMITE) & ""
        STR_SQL = STR_SQL & "" & EscapeSqlText(RESULT_STR) & ""
        STR_SQL = STR_SQL & "" & EscapeSqlText(SessionState.Title) & ""
        STR_SQL = STR_SQL & "" & EscapeSqlText(SessionState.operatorName) & ""
        ' An ExecuteSQL result of -1 is treated as failure and reported in a critical message box.
        If SqlConnections.DbConnection1.ExecuteSQL(STR_SQL) = -1 Then
            MsgBox("Falha na atualização do registro. Falou alguma informação!", MsgBoxStyle.Critical)
        End If
    End Sub
    Public Sub LoadSettingsRow(ByVal sTensaoOleo As String)
        Dim cnn As SqlConnection
        Dim dtr As SqlDataReader = Nothing
        cnn = New SqlConnection
        ' From here on, any error, whether in the query or in reading a column, skips that
        ' statement and execution carries on.
        On Error Resume Next
        Dim l_sSQL As String


        ' Only these three fields are cleared beforehand. ipEventCode and the setting fields keep
        ' their earlier values when no row is read.
        SessionState.ipdp2 = 0
        SessionState.ipGama31 = 0
        SessionState.ipGama30 = 0

        SessionState.ipGama30 = 0

        l_sSQL = "SELECT  TensaoOleo.stampToLog, TensaoOleo.sensors  "
        l_sSQL = l_sSQL & "FROM  TensaoOleo "
        l_sSQL = l_sSQL & ""
        l_sSQL = l_sSQL & ""
        l_sSQL = l_sSQL & "" & EscapeSqlText(SessionState.Title) & " WHERE TensaoOleo.IPAdress='" & EscapeSqlText(sTensaoOleo) & "'"

        SqlConnections.DbConnection1.GetReader(cnn, l_sSQL, dtr)

        If dtr.Read Then
            ' Concatenating with "" turns a DBNull into an empty string, and Val of that gives 0.
            SessionState.ipdp2 = Val("" & dtr("stampToLog"))
            SessionState.ipGama31 = Val("" & dtr("sensors"))
            SessionState.ipGama30 = Val("" & dtr("eventCode"))
            SessionState.ipEventCode = Val("" & dtr("eventCode"))
            SessionState.settingText = "" & dtr("")
            SessionState.settingValue = Val("" & dtr(""))
            SessionState.settingFlag = Val("" & dtr(""))
            SessionState.settingNote = "" & dtr("")
        End If

        SqlConnections.DbConnection1.CloseReader(cnn, dtr)



    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal. For example,
    ''' it's becomes it''s.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
End Module
End Namespace

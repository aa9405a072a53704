' Builds T-SQL text and runs it through SqlConnections.DbConnection1 against menu-to-user rows in
' CMENU_R_UT, grid settings in CMENU_MB and field-change entries in CLOG_UT. Text values become
' literals by doubling single quotes, and column names arrive as data, so QuoteGridColumnName
' quotes them as identifiers. Several methods build their statement in the shared
' SessionState.queryText, which afterwards holds the last statement built. WaitAndWriteLog instead
' passes an INSERT in two pieces to MqttSessionManager. SetGridNonPublicFlag switches a grid's
' protected DoubleBuffered property through reflection.
Imports System.Reflection
Imports System.Threading
Imports Monitoring
Imports DataAccess.Connections
Imports MqttClientService
Namespace DataAccess
Partial Module SettingsLoader

    ''' <summary>
    ''' One batch either updates or inserts. If a row with a non-null ID_Menu has this ID_Ref, rows
    ''' with that ID_Ref and a different ID_Menu are set to ID. If every such row already has ID,
    ''' nothing changes and nothing is inserted. With no match, a row is inserted unless
    ''' RichiestaRitorno is empty.
    ''' </summary>
    Public Sub UpdateRecordAndAlert(ByVal ID As Long, ByVal RichiestaRitorno As String, ByVal ID_Ut As Long, ByVal NomeUt As String)
        ' Doubling quotes turns ab'c into ab''c, so the value stays a single SQL literal.
        RichiestaRitorno = Replace(RichiestaRitorno, "'", "''")
        NomeUt = Replace(NomeUt, "'", "''")
        SessionState.queryText = ""
        SessionState.queryText = "IF EXISTS (SELECT ID_Menu FROM CMENU_R_UT "
        SessionState.queryText = SessionState.queryText + "WHERE ID_Menu IS NOT NULL "
        SessionState.queryText = SessionState.queryText + "AND "
        SessionState.queryText = SessionState.queryText + "ID_Ref = '" & RichiestaRitorno & "') "
        SessionState.queryText = SessionState.queryText + "UPDATE CMENU_R_UT "
        SessionState.queryText = SessionState.queryText + "SET "
        SessionState.queryText = SessionState.queryText + "ID_Menu = " & CStr(ID) & " "
        ' The ELSE IF compares the escaped text with '' inside SQL, so an empty RichiestaRitorno
        ' adds no row.
        SessionState.queryText = SessionState.queryText & "WHERE ID_Menu <> " & CStr(ID) & " AND ID_Ref = '" & RichiestaRitorno & "' ELSE IF '" & RichiestaRitorno & "' <> '' INSERT INTO CMENU_R_UT (ID_Menu,ID_Ut,ID_Ref,Name_UT) "
        SessionState.queryText = SessionState.queryText + "VALUES ( " & CStr(ID) & ", "
        SessionState.queryText = SessionState.queryText + "'" & CStr(ID_Ut) & "',"
        SessionState.queryText = SessionState.queryText + "'" & RichiestaRitorno & "',"
        SessionState.queryText = SessionState.queryText + "'" & NomeUt & "')"
        ' Only a return of -1 shows the alert; any other value is taken as success, hence the
        ' empty Then.
        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> -1 Then
        Else
            MsgBox("Aggiornamento non riuscito", MsgBoxStyle.Critical)
        End If
    End Sub
    ''' <summary>
    ''' The existence test matches both ID_Dip and ID_Ref, but the UPDATE filters by ID_Dip alone.
    ''' Once a match exists, every row of that ID_Dip whose ID_Menu differs from ID is changed,
    ''' whatever its ID_Ref.
    ''' </summary>
    Public Sub UpdateRecordIfChanged(ByVal ID As Long, ByVal RichiestaRitorno As String, ByVal ID_Ut As Long, ByVal NomeUt As String, ByVal ID_Dip As String, ByVal ID_Pda As String)
        RichiestaRitorno = Replace(RichiestaRitorno, "'", "''")
        NomeUt = Replace(NomeUt, "'", "''")
        ID_Dip = Replace(ID_Dip, "'", "''")
        ID_Pda = Replace(ID_Pda, "'", "''")
        SessionState.queryText = ""
        SessionState.queryText = "IF EXISTS (SELECT ID_Menu FROM CMENU_R_UT "
        SessionState.queryText = SessionState.queryText + "WHERE ID_Menu IS NOT NULL "
        SessionState.queryText = SessionState.queryText + "AND "
        SessionState.queryText = SessionState.queryText + "ID_Dip = '" & ID_Dip & "' "
        SessionState.queryText = SessionState.queryText + "AND "
        SessionState.queryText = SessionState.queryText + "ID_Ref = '" & RichiestaRitorno & "') "
        SessionState.queryText = SessionState.queryText + "UPDATE CMENU_R_UT SET ID_Menu = " & CStr(ID) & " "
        ' The two branches differ only in Nome_MenuTable: 'cop_call' for CENTRI_OPERATIVI,
        ' 'menu_call' for any other value.
        If RichiestaRitorno = "CENTRI_OPERATIVI" Then
            SessionState.queryText = SessionState.queryText & "WHERE ID_Menu <> " & CStr(ID) & " AND ID_Dip = '" & ID_Dip & "' ELSE IF '" & ID_Dip & "' <> '' INSERT INTO CMENU_R_UT (ID_Menu,ID_Ref,Nome_MenuTable,Name_UT,ID_Ut,ID_Dip,ID_Pda) VALUES (" & CStr(ID) & ", '" & RichiestaRitorno & "', 'cop_call', "
            SessionState.queryText = SessionState.queryText + "'" & NomeUt & "', "
        Else
            SessionState.queryText = SessionState.queryText & "WHERE ID_Menu <> " & CStr(ID) & " AND ID_Dip = '" & ID_Dip & "' ELSE IF '" & ID_Dip & "' <> '' INSERT INTO CMENU_R_UT (ID_Menu,ID_Ref,Nome_MenuTable,Name_UT,ID_Ut,ID_Dip,ID_Pda) VALUES (" & CStr(ID) & ", '" & RichiestaRitorno & "', 'menu_call', "
            SessionState.queryText = SessionState.queryText + "'" & NomeUt & "', "
        End If
        ' These values follow Name_UT in the column list order: ID_Ut, ID_Dip, ID_Pda.
        SessionState.queryText = SessionState.queryText + "'" & CStr(ID_Ut) & "', "
        SessionState.queryText = SessionState.queryText + "'" & ID_Dip & "', "
        SessionState.queryText = SessionState.queryText + "'" & ID_Pda & "')"
        ' Both outcomes simply return, so the caller gets no signal of failure.
        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then
        Else
            Exit Sub
        End If
    End Sub
    Public Sub WaitAndWriteLog(ByVal tagMenuTable As String, ByVal codice As Long)
        Dim m_xOraSQL As System.Data.SqlClient.SqlDataReader = Nothing
        Dim conX As New System.Data.SqlClient.SqlConnection
        Dim sqlPar1 As String
        Dim sqlPar2 As String
        ' Every error, including one from PublishMessage, is skipped, so this method never throws.
        On Error Resume Next
        ' Str gives " 42" for 42, with a leading space for non-negative numbers; Trim turns it
        ' into "42".
        Dim Id_Menu As String = Trim(Str(codice))
        ' Checks the client up to six times, sleeping one second after each failed check, then
        ' publishes whether or not it connected.
        For i As Integer = 0 To 5
            If MqttSessionManager.IsClientConnected() Then Exit For
            Thread.Sleep(1000) '1 secondo
        Next
        ' For codice 42 and tag ab, the two pieces are "INSERT INTO CMENU_R_MB
        ' (Name_MB,Produttore) VALUES (42" and "(42,'ab')".
        sqlPar1 = "INSERT INTO CMENU_R_MB (Name_MB,Produttore) VALUES (" & Id_Menu
        sqlPar2 = "(" & Id_Menu & ",'" & Replace(tagMenuTable, "'", "''") & "')"
        MqttSessionManager.PublishMessage(sqlPar1, sqlPar2)
        SqlConnections.DbConnection1.CloseReader(conX, m_xOraSQL)
    End Sub
    ''' <summary>
    ''' Copies Ord_Menu and Ord_Menu_Net from the first matching CMENU_MB row into SessionState. If
    ''' no row matches, both keep their old values.
    ''' </summary>
    Public Sub LoadGridSizes(ByVal tagMenuTable As String, ByVal codice As String)
        Dim m_xOraSQL As System.Data.SqlClient.SqlDataReader = Nothing
        Dim conX As New System.Data.SqlClient.SqlConnection
        Dim strSQL As String = ""
        codice = Replace(codice, "'", "''")
        strSQL = "SELECT * "
        strSQL = strSQL & "FROM CMENU_MB "
        strSQL = strSQL & "WHERE Id_Menu IS NOT NULL "
        strSQL = strSQL & "AND " & QuoteGridColumnName(tagMenuTable) & " = '" & codice & "'"
        SqlConnections.DbConnection1.GetReader(conX, strSQL, m_xOraSQL)
        If m_xOraSQL.Read Then
            ' "" & turns DBNull into "", and Val("") is 0. Val keeps the leading number, so "12x"
            ' gives 12. CInt rounds half to even, so "2.5" gives 2.
            SessionState.Ord_Menu = CInt(Val("" & m_xOraSQL.Item("Ord_Menu")))
            SessionState.Ord_Menu_Net = CInt(Val("" & m_xOraSQL.Item("Ord_Menu_Net")))
        End If
        SqlConnections.DbConnection1.CloseReader(conX, m_xOraSQL)
    End Sub
    ''' <summary>
    ''' Updates every row whose NewCampo column equals tagPar. The integers are concatenated
    ''' directly and need no quoting.
    ''' </summary>
    Public Sub SaveGridSizes(ByVal NewCampo As String, ByVal tagPar As String, ByVal nuovoFattore As Integer, ByVal CodiceClasse As Integer)
        tagPar = Replace(tagPar, "'", "''")
        SessionState.queryText = "UPDATE CMENU_MB SET Interrogazione = " & nuovoFattore & ", Scelta = " & CodiceClasse & " "
        SessionState.queryText = SessionState.queryText & "WHERE " & QuoteGridColumnName(NewCampo) & " = '" & tagPar & "'"
        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' QuoteIdentifier brackets the name and doubles any closing bracket: Id_Menu becomes [Id_Menu]
    ''' and a]b becomes [a]]b].
    ''' </summary>
    Private Function QuoteGridColumnName(ByVal columnName As String) As String
        Using builder As New System.Data.SqlClient.SqlCommandBuilder()
            Return builder.QuoteIdentifier(columnName)
        End Using
    End Function
    ''' <summary>
    ''' DoubleBuffered is protected on Control, so it is found with Instance plus NonPublic flags on
    ''' the grid's runtime type.
    ''' </summary>
    Public Sub SetGridNonPublicFlag(dgv As DataGridView, flg As Boolean)
        Dim t As Type = dgv.GetType
        'qui individuo la proprietà che mi interessa
        Dim pi As PropertyInfo = t.GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        'qui effettuo il settaggio protetto
        pi.SetValue(dgv, flg, Nothing)
    End Sub
    Public Sub WriteLogEntry(ByVal tag_tab As String, ByVal key_field As String, ByVal resp_field As String, ByVal new_value As String)
        ' Errors are suppressed, so a failed insert is not reported.
        On Error Resume Next
        Dim sqlDataNow As String = SqlConnections.DbConnection1.GetSqlDateTime2
        ' The two characters \n become a real line feed before quotes are doubled, so a\nb is
        ' stored as a and b on separate lines.
        new_value = Replace(new_value, "\n", vbLf)
        tag_tab = Replace(tag_tab, "'", "''")
        key_field = Replace(key_field, "'", "''")
        resp_field = Replace(resp_field, "'", "''")
        new_value = Replace(new_value, "'", "''")
        SessionState.queryText = ""
        SessionState.queryText = "INSERT INTO CLOG_UT (Tabella,Chiave,Campo,Valore) "
        SessionState.queryText = SessionState.queryText & "VALUES ( '" & tag_tab & "', "
        SessionState.queryText = SessionState.queryText & "'" & key_field & "', "
        SessionState.queryText = SessionState.queryText & "'" & resp_field & "', "
        SessionState.queryText = SessionState.queryText & "'" & new_value & "')"
        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then
        Else
            Exit Sub
        End If
    End Sub
End Module
End Namespace

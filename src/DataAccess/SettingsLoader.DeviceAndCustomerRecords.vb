' Loads device, count and customer detail rows from SQL Server into the shared SessionState, and
' saves one key/value entry. Each reader procedure builds its SQL by joining StringTable
' fragments, doubles single quotes in caller values, and opens a reader through
' SqlConnections.Database.GetReader on a new SqlConnection. It then copies the first row's columns
' into SessionState and passes the connection and reader to CloseReader. GetNotAllocatedCustomer
' reads SessionState.Category, which LoadConfigRow or LoadDetailRecord fills, so one of those must
' run first.
Imports System.Data.SqlClient
Imports Monitoring
Imports DataAccess.Connections

Namespace DataAccess
Partial Module SettingsLoader

    ''' <summary>
    ''' Reads the first row for the old/new device pair into SessionState, derives several flags
    ''' from it, and may run a follow-up statement while the reader is still open.
    ''' </summary>
    Public Sub LoadConfigRow(ByVal PoldDevice As String, ByVal pNewDevice As String)
        '-----------------------------------------------------------------------------
        Dim cn As SqlConnection
        Dim intActiveCount As Integer
        Dim dataReader As SqlDataReader
        Dim strSQL As String
        Dim strReportDate As String = SqlConnections.Database.GetSqlDateTime()

        dataReader = Nothing
        cn = New SqlConnection
        ' These resets run before the query, so when no row matches, RecordFound stays 0,
        ' LastMessage is empty and Revision is 0. Every SessionState field not reset here keeps
        ' whatever an earlier call left in it.
        SessionState.RecordFound = 0
        SessionState.StatusCode = 0
        SessionState.RetryCount = 0
        SessionState.RetryCount = 0
        intActiveCount = 0
        SessionState.ErrorCode = 0
        SessionState.LastMessage = ""
        SessionState.Revision = 0

        strSQL = ""
        ' The statement text is the fragments joined in this exact order, so adding or moving a
        ' fragment changes the query.
        strSQL = StringTable.StringTable.GetString(734180)
        strSQL = strSQL & StringTable.StringTable.GetString(734394)
        strSQL = strSQL & StringTable.StringTable.GetString(734552)
        strSQL = strSQL & StringTable.StringTable.GetString(734670)
        strSQL = strSQL & StringTable.StringTable.GetString(734742)
        strSQL = strSQL & StringTable.StringTable.GetString(734806)
        strSQL = strSQL & StringTable.StringTable.GetString(734844)
        strSQL = strSQL & StringTable.StringTable.GetString(734882)
        strSQL = strSQL & StringTable.StringTable.GetString(734912)
        strSQL = strSQL & StringTable.StringTable.GetString(734946)
        strSQL = strSQL & StringTable.StringTable.GetString(734970)

        Dim intHiddenCount As Integer

        ' Doubling each single quote keeps a quote inside a device value within the SQL string
        ' literal, e.g. O'Neil becomes O''Neil.
        strSQL = strSQL & StringTable.StringTable.GetString(735006) & Replace(PoldDevice, "'", "''") & StringTable.StringTable.GetString(735040) & Replace(pNewDevice, "'", "''") & StringTable.StringTable.GetString(735068)

        ' From here on, a runtime error skips to the next statement. A column whose conversion
        ' fails leaves that SessionState field at its previous value, and CloseReader below still
        ' runs.
        On Error Resume Next
        SqlConnections.Database.GetReader(cn, strSQL, dataReader)
        ' Only the first row is used, and the Nothing test covers GetReader leaving the reader
        ' unset.
        If dataReader IsNot Nothing AndAlso dataReader.Read Then
            SessionState.ErrorCode = 0
            SessionState.RetryCount = 0
            SessionState.RecordFound = 1
            SessionState.LastMessage = StringTable.StringTable.GetString(735076)
            SessionState.Title = CStr(dataReader(StringTable.StringTable.GetString(735086)))
            SessionState.Author = CStr(dataReader(StringTable.StringTable.GetString(735098)))
            SessionState.Category = CStr(dataReader(StringTable.StringTable.GetString(735112)))
            SessionState.Description = CStr(dataReader(StringTable.StringTable.GetString(735120)))
            SessionState.Duration = CLng(Val(dataReader(StringTable.StringTable.GetString(735130))))
            SessionState.Description = CStr(dataReader(StringTable.StringTable.GetString(735142)))
            SessionState.Width = CInt(dataReader(StringTable.StringTable.GetString(735152)))
            SessionState.Height = CInt(dataReader(StringTable.StringTable.GetString(735170)))
            ' Val does not raise on text that is not a number: it converts the leading numeric
            ' part and returns 0 when there is none. CInt therefore always gets a number here.
            SessionState.Rating = CInt(Val(StringTable.StringTable.GetString(735188) & dataReader(StringTable.StringTable.GetString(735194))))
            SessionState.Link = CStr(dataReader(StringTable.StringTable.GetString(735206)))
            SessionState.AgencyId = CLng(Val(dataReader(StringTable.StringTable.GetString(735218))))
            intActiveCount = CInt(Val(StringTable.StringTable.GetString(735228) & dataReader(StringTable.StringTable.GetString(735234))))
            SessionState.Revision = CInt(Val(StringTable.StringTable.GetString(735246) & dataReader(StringTable.StringTable.GetString(735252))))
            SessionState.Priority = CInt(Val(dataReader(StringTable.StringTable.GetString(735270))))
            SessionState.Weight = CInt(Val(StringTable.StringTable.GetString(735294) & dataReader(StringTable.StringTable.GetString(735300))))
            SessionState.Offset = CInt(Val(StringTable.StringTable.GetString(735318) & dataReader(StringTable.StringTable.GetString(735324))))
            SessionState.Quantity = CInt(Val(StringTable.StringTable.GetString(735348) & dataReader(StringTable.StringTable.GetString(735354))))
            SessionState.Sequence = CInt(Val(StringTable.StringTable.GetString(735374) & dataReader(StringTable.StringTable.GetString(735380))))

            ' The row's count becomes a flag, e.g. 3 gives True, while 0 or a negative value gives
            ' False.
            If intActiveCount > 0 Then
                SessionState.IsActive = True
            Else
                SessionState.IsActive = False
            End If

            ' A Rating of 0, which includes a value Val could not parse, triggers a second
            ' statement built around the escaped Title. The result of ExecuteSQL is not checked.
            If SessionState.Rating = 0 Then
                strSQL = StringTable.StringTable.GetString(735396) & Replace(SessionState.Title, "'", "''") & StringTable.StringTable.GetString(735486)
                SqlConnections.Database.ExecuteSQL(strSQL)
            End If

            intHiddenCount = CInt(Val(dataReader(StringTable.StringTable.GetString(735496))))
            ' The test reads the opposite way to IsActive: a count of 2 gives IsHidden False, and
            ' 0 gives True.
            If intHiddenCount > 0 Then
                SessionState.IsHidden = False
            Else
                SessionState.IsHidden = True
            End If

            SessionState.Position2 = CInt(Val(dataReader(StringTable.StringTable.GetString(735508))))
            SessionState.Code = CStr(dataReader(StringTable.StringTable.GetString(735526)))
            SessionState.Label2 = CStr(dataReader(StringTable.StringTable.GetString(735548)))
            Dim strLic As String = ""
            strLic = CStr(dataReader(StringTable.StringTable.GetString(735558)))
            ' The flag is True only when the column equals the StringTable value exactly; any
            ' other text, including empty, gives False.
            If strLic = StringTable.StringTable.GetString(735570) Then
                SessionState.IsEnabled = True
            Else
                SessionState.IsEnabled = False
            End If

            Dim LoggedInCustID As String
            LoggedInCustID = CStr(dataReader(StringTable.StringTable.GetString(735576)))

            If LoggedInCustID = StringTable.StringTable.GetString(735588) Then
                SessionState.IsKindMatch = True
            Else
                SessionState.IsKindMatch = False
            End If

            SessionState.Notes = CStr(dataReader(StringTable.StringTable.GetString(735594)))
            SessionState.Contact = CStr(dataReader(StringTable.StringTable.GetString(735604)))
            SessionState.Email = CStr(dataReader(StringTable.StringTable.GetString(735614)))
            SessionState.Phone = CStr(dataReader(StringTable.StringTable.GetString(735624)))
            ' Unlike the Val-based reads, CInt on the raw column fails on a null or non-numeric
            ' value, and Count2 then keeps its prior value.
            SessionState.Count2 = CInt(dataReader(StringTable.StringTable.GetString(735636)))
        End If

        ' Runs whether or not a row matched, so the connection opened by GetReader is handed back
        ' on both paths.
        SqlConnections.Database.CloseReader(cn, dataReader)

    End Sub

    ''' <summary>
    ''' Takes the first comma-separated item of the trimmed Category as CustomerCode. For example,
    ''' "C01,C02" gives "C01", text with no comma gives the whole text, and an empty Category gives
    ''' "". Trim only strips the outer ends, so " C01 , C02" gives "C01 " with its trailing space.
    ''' </summary>
    Public Sub GetNotAllocatedCustomer()
        '-----------------------------------------
        Dim blnSuccess As Boolean
        Dim intBound As Integer
        Dim slist() As String
        Dim tmpLoginCustomer As String = Trim(SessionState.Category)

        blnSuccess = False
        slist = tmpLoginCustomer.Split(","c)

        intBound = slist.Length()
        SessionState.CustomerCode = slist(0)

    End Sub

    ''' <summary>
    ''' Sets SessionState.Weight from the first row for the device and leaves it unchanged when
    ''' nothing matches. LoadConfigRow and LoadDetailRecord also write Weight, so the last of these
    ''' calls decides its value.
    ''' </summary>
    Public Sub LoadCountFor(ByVal pDeviceID As String)
        '----------------------------------------------------------
        Dim cn As SqlConnection
        Dim dataReader As SqlDataReader
        Dim strSQL As String
        Dim strReportDate As String = SqlConnections.Database.GetSqlDateTime()

        dataReader = Nothing
        cn = New SqlConnection

        strSQL = StringTable.StringTable.GetString(735652)
        strSQL = strSQL & StringTable.StringTable.GetString(735736)
        ' The device ID is escaped by doubling single quotes before it is placed in the literal.
        strSQL = strSQL & StringTable.StringTable.GetString(735772) & Replace(pDeviceID, "'", "''") & StringTable.StringTable.GetString(735806)

        On Error Resume Next
        SqlConnections.Database.GetReader(cn, strSQL, dataReader)
        If dataReader.Read Then
            SessionState.Weight = CInt(Val(dataReader(StringTable.StringTable.GetString(735816))))
        End If

        SqlConnections.Database.CloseReader(cn, dataReader)

    End Sub

    ''' <summary>
    ''' Loads the customer detail row into SessionState and reports success through pResult: it
    ''' holds the Title on a match and "" otherwise.
    ''' </summary>
    Public Sub LoadDetailRecord(ByVal pCustomerID As String, ByRef pResult As String)
        '--------------------------------------------------------------------------------------------------
        Dim cn As SqlConnection
        Dim dataReader As SqlDataReader = Nothing

        cn = New SqlConnection
        SessionState.ErrorCode = 0
        SessionState.LastMessage = ""
        ' Clearing pResult first makes an empty string the caller's signal that no row was read.
        pResult = ""
        Dim wstr As String = ""
        wstr = StringTable.StringTable.GetString(735834)
        wstr = wstr & StringTable.StringTable.GetString(735984)
        wstr = wstr & StringTable.StringTable.GetString(736012)
        wstr = wstr & StringTable.StringTable.GetString(736088)
        wstr = wstr & StringTable.StringTable.GetString(736164)
        wstr = wstr & StringTable.StringTable.GetString(736200)
        wstr = wstr & StringTable.StringTable.GetString(736220)
        ' The customer ID has its single quotes doubled so it stays inside the SQL literal.
        wstr = wstr & StringTable.StringTable.GetString(736284) & Replace(pCustomerID, "'", "''") & StringTable.StringTable.GetString(736316)

        On Error Resume Next
        SqlConnections.Database.GetReader(cn, wstr, dataReader)
        If dataReader IsNot Nothing AndAlso dataReader.Read Then
            SessionState.Title = CStr(dataReader(StringTable.StringTable.GetString(736324)))
            SessionState.Author = CStr(dataReader(StringTable.StringTable.GetString(736336)))
            SessionState.Category = CStr(dataReader(StringTable.StringTable.GetString(736350)))
            SessionState.Description = CStr(dataReader(StringTable.StringTable.GetString(736358)))
            ' The prefix-and-Val pattern yields 0 rather than an error when the column has no
            ' leading number.
            SessionState.Level = CInt(Val(StringTable.StringTable.GetString(736368) & dataReader(StringTable.StringTable.GetString(736374))))
            SessionState.Link = CStr(dataReader(StringTable.StringTable.GetString(736386)))
            SessionState.Label2 = CStr(dataReader(StringTable.StringTable.GetString(736398)))
            SessionState.Weight = CInt(Val(StringTable.StringTable.GetString(736408) & dataReader(StringTable.StringTable.GetString(736414))))
            SessionState.Name = CStr(dataReader(StringTable.StringTable.GetString(736432)))
            SessionState.Path2 = CStr(dataReader(StringTable.StringTable.GetString(736450)))
            SessionState.Offset = CInt(Val(StringTable.StringTable.GetString(736468) & dataReader(StringTable.StringTable.GetString(736474))))
            SessionState.AgencyId = CLng(Val(dataReader(StringTable.StringTable.GetString(736498))))
            ' This is assigned after all fields are read. If the Title conversion failed, it
            ' carries the Title left by an earlier call.
            pResult = SessionState.Title
        End If

        SqlConnections.Database.CloseReader(cn, dataReader)

    End Sub

    ''' <summary>
    ''' Builds the statement in the shared SessionState.queryText, so the last statement text stays
    ''' readable after the call. There is no error handler here, so an exception from ExecuteSQL
    ''' reaches the caller.
    ''' </summary>
    Public Sub SaveEntry(ByVal pKey As String, ByVal pValue As String, ByVal pMode As Integer)
        '--------------------------------------------------------------------------------------------------
        SessionState.queryText = ""
        SessionState.queryText = StringTable.StringTable.GetString(736508)

        ' Any pMode of 1 or more picks the first fragment; 0 and negative values pick the second.
        If pMode > 0 Then
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(736548)
        Else
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(736626)
        End If

        ' Both key and value have single quotes doubled before they are placed between the
        ' fragments.
        SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(736678) & Replace(pKey, "'", "''") & StringTable.StringTable.GetString(736714) & Replace(pValue, "'", "''") & StringTable.StringTable.GetString(736742)

        ' Only a return of -1 counts as failure and shows a blocking critical message with the
        ' last error text; 0 and other values pass silently.
        If SqlConnections.Database.ExecuteSQL(SessionState.queryText) = -1 Then
            MsgBox(StringTable.StringTable.GetString(736750) & SqlConnections.Database.GetLastErrorString() & StringTable.StringTable.GetString(736822), MsgBoxStyle.Critical)
        End If

    End Sub

End Module
End Namespace

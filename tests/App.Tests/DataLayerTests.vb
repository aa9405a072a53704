Imports DataAccess
Imports DataAccess.Connections
Imports Monitoring

''' <summary>
''' The program's database connection (DBClass as SqlConnections holds it after the login's
''' connection setup), its change log and its settings file and token parsing.
''' </summary>
<Collection("program")>
Public Class DataLayerTests

    Private Shared Function Database() As LANVOLOR.DBClass
        ServerSetup.ConnectionSetup.ConfigureConnection()
        Return SqlConnections.Database
    End Function

    <Fact>
    Public Sub RowsWrittenThroughDBClassAreReadBack()
        Dim db = Database()
        Assert.Equal(2L, db.ExecuteSQL("insert into BMSVersion (iValue, iName) values ('7', 'data-layer-1'), ('8', 'data-layer-1')"))
        Assert.Equal("15", db.GetOneValue("select sum(cast(iValue as int)) from BMSVersion where iName = 'data-layer-1'"))

        Dim con As New SqlClient.SqlConnection, reader As SqlClient.SqlDataReader = Nothing, seen As New List(Of String)
        Assert.True(db.GetReader(con, "select iValue from BMSVersion where iName = 'data-layer-1' order by iValue", reader))
        While reader.Read()
            seen.Add(reader("iValue"))
        End While
        db.CloseReader(con, reader)
        Assert.Equal({"7", "8"}, seen)
        Assert.Equal(System.Data.ConnectionState.Closed, con.State)

        Dim adapter As SqlClient.SqlDataAdapter = Nothing, table As DataTable = Nothing
        Assert.True(db.GetDatatable("select iValue from BMSVersion where iName = 'data-layer-1'", adapter, table))
        Assert.Equal(2, table.Rows.Count)
        Assert.InRange(CDate(db.GetSqlDateTime()), Now.AddMinutes(-2), Now.AddMinutes(2))
    End Sub

    <Fact>
    Public Sub BadStatementGivesMinusOneAndTheServerErrorText()
        Dim db = Database()
        Assert.Equal(-1L, db.ExecuteSQL("insert into td_missing_1 (a) values (1)"))
        Assert.Contains("td_missing_1", db.GetLastErrorString())

        ' Reads of a bad statement: no value, no reader (callers' Read then throws into their Catch), no table.
        Assert.Equal("", db.GetOneValue("select a from td_missing_2"))
        Assert.Contains("td_missing_2", db.GetLastErrorString())
        Dim con As New SqlClient.SqlConnection, reader As SqlClient.SqlDataReader = Nothing
        Assert.False(db.GetReader(con, "select a from td_missing_3", reader))
        Assert.Null(reader)
        db.CloseReader(con, reader)
        Dim adapter As SqlClient.SqlDataAdapter = Nothing, table As DataTable = Nothing
        Assert.False(db.GetDatatable("select a from td_missing_4", adapter, table))
        Assert.Contains("td_missing_4", db.GetLastErrorString())
    End Sub

    <Fact>
    Public Sub EmptyResultsAreNoErrors()
        Dim db = Database()
        Assert.Equal(0L, db.ExecuteSQL("update BMSVersion set iValue = '1' where iName = 'td-none'"))
        Assert.Equal("", db.GetOneValue("select iValue from BMSVersion where iName = 'td-none'"))
        Assert.Equal("", db.GetOneValue("select null"))
        Dim con As New SqlClient.SqlConnection, reader As SqlClient.SqlDataReader = Nothing
        Assert.False(db.GetReader(con, "select iValue from BMSVersion where iName = 'td-none'", reader))
        Assert.False(reader.Read())
        db.CloseReader(con, reader)
    End Sub

    <Fact>
    Public Sub ChangeLogEntryLandsInItsTable()
        SettingsLoader.WriteLogEntry("data-layer-2", "key 1", "Campo", "first\nit's")
        Assert.Equal("first" & vbLf & "it's", Database().GetOneValue("select Valore from CLOG_UT where Tabella = 'data-layer-2' and Chiave = 'key 1' and Campo = 'Campo'"))
    End Sub

    ' Empties the 21 slots through the program's own write/read pair (an empty file read back gives "").
    Private Shared Sub ClearSlots()
        Array.Clear(SessionState.StoredValues, 0, SessionState.StoredValues.Length)
        SettingsLoader.ExportStringsToFile()
    End Sub

    <Fact>
    Public Sub SettingsFileIsWrittenAndReadBack()
        ClearSlots()
        Try
            SessionState.StoredValues(0) = "A-1"
            SessionState.StoredValues(1) = "B 2"
            SettingsLoader.ExportStringsToFile()
            SessionState.StoredValues(0) = "changed"
            SettingsLoader.ImportStringsFromFile()
            Assert.Equal({"A-1", "B 2", ""}, SessionState.StoredValues.Take(3))
        Finally
            ClearSlots()
        End Try
    End Sub

    <Fact>
    Public Sub SettingsFileDropsEmptySlots()
        ClearSlots()
        Try
            SessionState.StoredValues(0) = "first"
            SessionState.StoredValues(2) = "third"
            SettingsLoader.ExportStringsToFile()
            Assert.Equal({"first", "third", ""}, SessionState.StoredValues.Take(3))
        Finally
            ClearSlots()
        End Try
    End Sub

    <Fact>
    Public Sub FailedAccountReadLeavesTheCallersValues()
        Database()
        SessionState.DisplayName = "" : SessionState.AccountName = "" : SessionState.CanEdit = False
        Dim token As String = "token-1", store As String = "store-1", first As Integer = 3, second As Integer = 4
        SettingsLoader.LoadConfiguration("no such account", "x", token, store, first, second)
        Assert.Equal({"token-1", "store-1"}, {token, store})
        Assert.False(SessionState.CanEdit)
    End Sub

    <Fact>
    Public Sub TokenFormsAndTheDefault()
        Assert.Equal("MAIN ST", SettingsLoader.ExtractTokenValue("<r><STREET>MAIN ST</STREET><DIR_STRIP>N</DIR_STRIP></r>", "STREET", "-"))
        Assert.Equal("N", SettingsLoader.ExtractTokenValue("<a0:DIR_STRIP>N</a0:DIR_STRIP>", "DIR_STRIP", "-"))
        Assert.Equal("S", SettingsLoader.ExtractTokenValue("<a1:DIR_STRIP>S</a1:DIR_STRIP>", "DIR_STRIP", "-"))
        Assert.Equal("-", SettingsLoader.ExtractTokenValue("<STREET>MAIN</STREET>", "DIR_STRIP", "-"))
        Assert.Equal("-", SettingsLoader.ExtractTokenValue("<STREET kind=""road"">MAIN</STREET>", "STREET", "-"))
    End Sub
End Class

' Persists the current session state to a report file and fetches single values and reading
' records from the SQL database through the shared Database helper. It also publishes a status
' message over MQTT. Each SQL text is assembled from StringTable fragments, with caller keys
' passed through EscapeSqlText before being spliced in. LoadReadingRecord fills the caller's
' PayRecord and copies the same values into the shared PayCalculator and SessionState fields. Its
' results reach callers through those globals as well as through its ByRef arguments.
Imports System.Data.SqlClient

Namespace DataAccess
Partial Module SettingsLoader
    Public Sub WriteReportFile()
        ' With Resume Next, a failure in FileOpen or any Write is skipped silently. Execution
        ' carries on, so WriteSettingsFiles still runs even if the report file was never written.
        On Error Resume Next
        ' File number 1 is hard-coded, so this must not run while another routine holds file
        ' number 1 open. OpenMode.Output replaces any existing file at this path.
        FileOpen(1, My.Application.Info.DirectoryPath & StringTable.StringTable.GetString(743630), OpenMode.Output)
        ' Write emits comma-delimited values, with strings quoted, in exactly this sequence. The
        ' file's layout is therefore this order of fields, and changing or inserting a line shifts
        ' every later value.
        Write(1, Monitoring.SessionState.FileVersion)
        Write(1, Monitoring.SessionState.FileHeader)
        Write(1, Monitoring.SessionState.CurrentName)
        Write(1, Monitoring.SessionState.PreviousName)
        Write(1, Monitoring.SessionState.CurrentTitle)
        Write(1, Monitoring.SessionState.PreviousTitle)
        Write(1, Monitoring.SessionState.CurrentDate)
        Write(1, Monitoring.SessionState.PreviousDate)
        Write(1, Monitoring.SessionState.CurrentCode)
        Write(1, Monitoring.SessionState.PreviousCode)
        Write(1, Monitoring.SessionState.Option1)
        Write(1, Monitoring.SessionState.Option2)
        Write(1, Monitoring.SessionState.Option3)
        Write(1, Monitoring.SessionState.Option4)
        Write(1, Monitoring.SessionState.Option5)
        Write(1, Monitoring.SessionState.Option6)
        Write(1, Monitoring.SessionState.Option7)
        Write(1, Monitoring.SessionState.ViewMode)
        Write(1, Monitoring.SessionState.SortMode)
        Write(1, Monitoring.SessionState.FontSize)
        Write(1, Monitoring.SessionState.ColorMode)
        Write(1, Monitoring.SessionState.SortMode)
        Write(1, Monitoring.SessionState.ShowGrid)
        Write(1, Monitoring.SessionState.AutoRefresh)
        Write(1, Monitoring.SessionState.RefreshCount)
        Write(1, Monitoring.SessionState.RefreshInterval)
        Write(1, Monitoring.SessionState.WindowState)
        Write(1, Monitoring.SessionState.WindowLeft)
        Write(1, Monitoring.SessionState.SelectedDelayMinutes)
        Write(1, Monitoring.SessionState.WindowTop)
        Write(1, Monitoring.SessionState.WindowWidth)
        Write(1, Monitoring.SessionState.WindowHeight)
        Write(1, Monitoring.SessionState.Setting33)
        Write(1, Monitoring.SessionState.Setting34)
        FileClose(1)
        ' The report file is closed before the other settings files are written.
        WriteSettingsFiles()
    End Sub
    ''' <summary>
    ''' Returns the single value produced by the assembled query, using the Database helper's
    ''' GetOneValue.
    ''' </summary>
    Public Function FetchPrimaryValue(ByVal key As String) As String
        Dim sql As String
        sql = StringTable.StringTable.GetString(743664)
        sql = sql & StringTable.StringTable.GetString(743716)
        sql = sql & StringTable.StringTable.GetString(743768)
        sql = sql & StringTable.StringTable.GetString(743798)
        sql = sql & StringTable.StringTable.GetString(743828)
        sql = sql & StringTable.StringTable.GetString(743834)
        sql = sql & StringTable.StringTable.GetString(743862)
        ' The key is inserted in two places, once here and again further down, and each time it
        ' goes through EscapeSqlText rather than being concatenated raw.
        sql = sql & StringTable.StringTable.GetString(743918) & EscapeSqlText(key) & StringTable.StringTable.GetString(743950)
        sql = sql & StringTable.StringTable.GetString(743958)
        sql = sql & StringTable.StringTable.GetString(743974)
        sql = sql & StringTable.StringTable.GetString(744018)
        sql = sql & StringTable.StringTable.GetString(744078)
        sql = sql & StringTable.StringTable.GetString(744144)
        sql = sql & StringTable.StringTable.GetString(744198) & EscapeSqlText(key) & StringTable.StringTable.GetString(744234)
        sql = sql & StringTable.StringTable.GetString(744242)
        sql = sql & StringTable.StringTable.GetString(744280)
        sql = sql & StringTable.StringTable.GetString(744332)
        Return DataAccess.Connections.SqlConnections.Database.GetOneValue(sql)
    End Function
    ''' <summary>
    ''' Built the same way as FetchPrimaryValue, from a different set of fragments, with the key
    ''' again spliced in twice.
    ''' </summary>
    Public Function FetchSecondaryValue(ByVal key As String) As String
        Dim sql As String
        sql = StringTable.StringTable.GetString(744338)
        sql = sql & StringTable.StringTable.GetString(744392)
        sql = sql & StringTable.StringTable.GetString(744444)
        sql = sql & StringTable.StringTable.GetString(744476)
        sql = sql & StringTable.StringTable.GetString(744504)
        sql = sql & StringTable.StringTable.GetString(744532)
        sql = sql & StringTable.StringTable.GetString(744538)
        sql = sql & StringTable.StringTable.GetString(744566)
        sql = sql & StringTable.StringTable.GetString(744622) & EscapeSqlText(key) & StringTable.StringTable.GetString(744654)
        sql = sql & StringTable.StringTable.GetString(744662)
        sql = sql & StringTable.StringTable.GetString(744678)
        sql = sql & StringTable.StringTable.GetString(744722)
        sql = sql & StringTable.StringTable.GetString(744782)
        sql = sql & StringTable.StringTable.GetString(744848)
        sql = sql & StringTable.StringTable.GetString(744902) & EscapeSqlText(key) & StringTable.StringTable.GetString(744938)
        sql = sql & StringTable.StringTable.GetString(744946)
        sql = sql & StringTable.StringTable.GetString(744984)
        sql = sql & StringTable.StringTable.GetString(745036)
        Return DataAccess.Connections.SqlConnections.Database.GetOneValue(sql)
    End Function
    ''' <summary>
    ''' Publishes one status message over MQTT. The topic is built from the agency id, and the
    ''' payload carries the status, Weight and two fixed-width codes.
    ''' </summary>
    Public Sub SendStatusMessage(ByVal status As String, ByVal firstNumber As Int32, ByVal secondNumber As Int32)
        Dim secondCode As String
        Dim firstCode As String
        Dim payload As String
        Dim topic As String
        Dim reader As SqlDataReader = Nothing
        Dim connection As New SqlConnection
        ' Resume Next means a failed publish or formatting step is ignored, and the caller gets no
        ' error.
        On Error Resume Next
        ' Str puts a leading space before non-negative numbers, and Trim removes it, so an
        ' AgencyId of 42 gives "42".
        Dim sizeText As String = Str(Monitoring.SessionState.AgencyId).Trim
        Dim attempt As Integer
        ' Waits up to six seconds in total, leaving early once the client reports it is connected.
        ' The publish below still runs if the client never connects.
        For attempt = 0 To 5
            If MqttClientService.MqttSessionManager.IsClientConnected = True Then Exit For
            Threading.Thread.Sleep(1000)
        Next attempt
        topic = ""
        payload = ""
        ' Zero-pads to four digits, for example 7 becomes 10007, then "0007". A value of 12345
        ' becomes 22345, keeping only "2345".
        firstCode = Mid(Str(10000 + firstNumber).Trim, 2, 4)
        ' The 1000 offset gives only four characters, so Mid yields three digits. For example, 7
        ' becomes 1007, then "007".
        secondCode = Mid(Str(1000 + secondNumber).Trim, 2, 4)
        topic = StringTable.StringTable.GetString(745056) & sizeText
        payload = StringTable.StringTable.GetString(745078) & sizeText & StringTable.StringTable.GetString(745098) & status & StringTable.StringTable.GetString(745110) & Monitoring.SessionState.Weight & firstCode & secondCode & StringTable.StringTable.GetString(745122)
        MqttClientService.MqttSessionManager.PublishMessage(topic, payload)
        DataAccess.Connections.SqlConnections.Database.CloseReader(connection, reader)
    End Sub
    ''' <summary>
    ''' Reads at most one row matching both keys. On a match it fills record, sets found True and
    ''' mirrors the values into PayCalculator; otherwise found is False.
    ''' </summary>
    Public Sub LoadReadingRecord(ByRef record As Accounting.PayCalculator.PayRecord, ByRef found As Boolean, ByVal firstKey As String, ByVal secondKey As String)
        Dim reader As SqlDataReader = Nothing
        Dim connection As New SqlConnection
        ' Any error from here on, including a failed column conversion, jumps to ReadFailed. By
        ' then record may already hold the columns read before the failure.
        On Error GoTo ReadFailed
        Dim sql As String = ""
        sql = StringTable.StringTable.GetString(745134)
        sql = sql & StringTable.StringTable.GetString(745240)
        sql = sql & StringTable.StringTable.GetString(745308)
        sql = sql & StringTable.StringTable.GetString(745380)
        sql = sql & StringTable.StringTable.GetString(745452)
        sql = sql & StringTable.StringTable.GetString(745524)
        sql = sql & StringTable.StringTable.GetString(745596)
        sql = sql & StringTable.StringTable.GetString(745672)
        sql = sql & StringTable.StringTable.GetString(745740)
        sql = sql & StringTable.StringTable.GetString(745816)
        sql = sql & StringTable.StringTable.GetString(745886)
        sql = sql & StringTable.StringTable.GetString(745948)
        sql = sql & StringTable.StringTable.GetString(745986)
        sql = sql & StringTable.StringTable.GetString(746018)
        sql = sql & StringTable.StringTable.GetString(746064)
        sql = sql & StringTable.StringTable.GetString(746110)
        ' If(firstKey, "") turns a Nothing key into an empty string before escaping, so a null key
        ' searches for empty text instead of failing.
        sql = sql & StringTable.StringTable.GetString(746154) & EscapeSqlText(If(firstKey, "")) & StringTable.StringTable.GetString(746190)
        sql = sql & StringTable.StringTable.GetString(746206) & EscapeSqlText(If(secondKey, "")) & StringTable.StringTable.GetString(746224)
        DataAccess.Connections.SqlConnections.Database.GetReader(connection, sql, reader)
        ' With no matching row, the shared state is reset to zero so that stale values from an
        ' earlier record are not reused.
        If reader.Read = False Then
            Accounting.PayCalculator.StateValue1 = 0
            Accounting.PayCalculator.StateValue2 = 0
            Monitoring.SessionState.ActiveCode = 0
            found = False
            DataAccess.Connections.SqlConnections.Database.CloseReader(connection, reader)
            Exit Sub
        End If
        Dim startHour As Int32 = 0
        Dim startMinute As Int32 = 0
        Dim endHour As Int32 = 0
        Dim endMinute As Int32 = 0
        record.RecordId = reader.Item(StringTable.StringTable.GetString(746304))
        record.GroupId = reader.Item(StringTable.StringTable.GetString(746324))
        record.TypeId = reader.Item(StringTable.StringTable.GetString(746344))
        startHour = reader.Item(StringTable.StringTable.GetString(746364))
        startMinute = reader.Item(StringTable.StringTable.GetString(746382))
        endHour = reader.Item(StringTable.StringTable.GetString(746400))
        endMinute = reader.Item(StringTable.StringTable.GetString(746418))
        ' Adding 100 and taking two characters zero-pads the number. For example, hour 9 becomes
        ' "109", then "09", and a separator fragment is placed between hour and minute.
        record.StartTime = Mid(Trim(Str(100 + startHour)), 2, 2) & StringTable.StringTable.GetString(746436) & Mid(Trim(Str(100 + startMinute)), 2, 2)
        record.EndTime = Mid(Trim(Str(100 + endHour)), 2, 2) & StringTable.StringTable.GetString(746442) & Mid(Trim(Str(100 + endMinute)), 2, 2)
        record.Value1 = reader.Item(StringTable.StringTable.GetString(746448))
        record.Value2 = reader.Item(StringTable.StringTable.GetString(746464))
        record.Value3 = reader.Item(StringTable.StringTable.GetString(746480))
        record.Code = reader.Item(StringTable.StringTable.GetString(746496))
        DataAccess.Connections.SqlConnections.Database.CloseReader(connection, reader)
        ' ActiveCode and found are set only after every column has been read. A column that
        ' fails to convert goes to ReadFailed instead, where found is set False.
        Monitoring.SessionState.ActiveCode = record.Code
        found = True
        ' Same padding as StartTime but with no separator, so 9:30 becomes "0930".
        Accounting.PayCalculator.CurrentStartTime = Mid(Trim(Str(100 + startHour)), 2, 2) & Mid(Trim(Str(100 + startMinute)), 2, 2)
        Accounting.PayCalculator.CurrentEndTime = Mid(Trim(Str(100 + endHour)), 2, 2) & Mid(Trim(Str(100 + endMinute)), 2, 2)
        Accounting.PayCalculator.CurrentValue1 = record.Value1
        Accounting.PayCalculator.CurrentValue2 = record.Value2
        Accounting.PayCalculator.CurrentTypeId = record.TypeId
        Accounting.PayCalculator.CurrentValue3 = record.Value3
        Accounting.PayCalculator.CurrentRecordId = record.RecordId
        Accounting.PayCalculator.CurrentGroupId = record.GroupId
        ' This exit keeps the success path from falling into ReadFailed, which would otherwise
        ' reset found to False.
        Exit Sub
ReadFailed:
        ' The reader and connection are closed on the error path too, before found is cleared.
        DataAccess.Connections.SqlConnections.Database.CloseReader(connection, reader)
        found = False
    End Sub
End Module
End Namespace

' Reads and writes shift, alarm, recipe and user state for a host through
' SqlConnections.DbConnection1, and copies query results into shared SessionState fields that
' other routines read back. Each reader routine resets several SessionState fields, builds SQL
' text with single quotes doubled in each value, and opens a reader with GetReader. It then
' releases the reader with CloseReader on both the normal and the error path. BuildDateRange turns
' a date pair into 06:00-to-06:00 shift bounds. BuildStatusLabel and FillComboBox branch on
' SessionState.CurrentMode and Title, which LoadRecord and LoadUserInfo set, so their output
' depends on which loader ran last.
Imports System.Data.SqlClient
Imports DataAccess.Connections
Imports Monitoring
Imports Excel = Microsoft.Office.Interop.Excel

Namespace DataAccess
Partial Module SettingsLoader
    Dim xlApp As Excel.Application
    Dim ExcelSheet As Excel.Worksheet
    Dim ExcelRange As Excel.Range
    Dim ResultTable As DataTable
    Dim DataAdapter As SqlDataAdapter
    Public FirstTotal As Integer = 0
    Public ProcessedCount As Integer = 0
    Dim LastMessage As String = ""
    Public IsEnabled As Boolean = False
    Public BatchName As String = ""
    Public ErrorText As String = ""
    Public SecondaryKey As String = "-"
    Public Label As String = ""
    Public ClientName As String = ""
    Public ClientEmail As String = ""
    Public CustomerCode As String = ""
    Public Region As String = ""
    Public Note As String = ""
    Public ElapsedTicks As Long = 0
    Public ExportFormat As String = "xlsx"

    ''' <summary>
    ''' Both bounds come back through the ByRef parameters as date text followed by a 06:00 time.
    ''' The end is normally the day after EndDate, so 05/10 to 05/12 gives 05/10 06:00 to 05/13
    ''' 06:00. CStr writes the shifted date in the current culture's short date form.
    ''' </summary>
    Public Sub BuildDateRange(ByVal StartDate As String, ByVal EndDate As String, ByRef funcResults As String, ByRef funcResults2 As String)
        ' Today is formatted as MM/dd/yyyy text so it can be compared as a string with StartDate,
        ' which must use the same form for the match to succeed.
        Dim DateNow As String = Format(Now, "MM/dd/yyyy")
        ' Shifts start at 06:00, so hours 0 through 5 (up to 05:59) belong to the previous day's
        ' shift. Hour never returns below 0, so only the upper bound limits this branch.
        If Hour(Now) >= 0 And Hour(Now) <= 5 Then
            If StartDate = EndDate Then
                If DateNow = StartDate Then
                    ' For a single day equal to today before 06:00, the range is the shift that is
                    ' still running. At 03:00 on 05/10 with 05/10 as both dates, it runs from
                    ' 05/09 06:00 to 05/10 06:00.
                    funcResults = CStr(DateAdd("d", -1, StartDate)) + " 06:00:00.000"
                    funcResults2 = StartDate + " 06:00:00.000"
                Else
                    ' Before 06:00, a single day other than today gets that day's full shift, the
                    ' same as in the daytime branch.
                    funcResults = StartDate + " 06:00:00.000"
                    funcResults2 = CStr(DateAdd("d", +1, EndDate)) + " 06:00:00.000"
                End If
            Else
                ' A multi-day range ignores the early-hour rule and always ends at 06:00 on the
                ' day after EndDate.
                funcResults = StartDate + " 06:00:00.000"
                funcResults2 = CStr(DateAdd("d", +1, EndDate)) + " 06:00:00.00"
            End If
        Else
            ' From 06:00 onward the range always starts on StartDate, so at 14:00 on 05/10 with
            ' 05/10 as both dates it runs from 05/10 06:00 to 05/11 06:00.
            funcResults = StartDate + " 06:00:00.000"
            funcResults2 = CStr(DateAdd("d", +1, EndDate)) + " 06:00:00.000"
        End If
    End Sub

    Public Sub ResetState()

    End Sub

    ''' <summary>
    ''' Loads the single highest-priority alarm row for SessionState.HostName, ordered by PriorityID
    ''' and then SortNo, both descending. With TOP 1 the loop body runs at most once.
    ''' </summary>
    Public Sub LoadSettings3()
        Dim currDateTime As String = SqlConnections.DbConnection1.GetSqlDateTime
        Dim cn As New SqlConnection
        Dim rs As SqlDataReader = Nothing

        ' The fields are cleared first, so when no row matches, callers see zeros and an empty
        ' message rather than values from an earlier call.
        SessionState.RecordFound = 0
        SessionState.StatusCode = 0
        SessionState.RetryCount = 0
        SessionState.RetryCount = 0
        SessionState.ErrorCode = 0
        SessionState.LastMessage = ""

        Dim sqlSelect As String = ""

        sqlSelect = "SELECT TOP 1 * FROM tblAlarmSummary"
        sqlSelect = sqlSelect & " WHERE HostName = '" & Replace(SessionState.HostName, "'", "''") & "' ORDER BY PriorityID DESC, SortNo DESC"

        Try
            SqlConnections.DbConnection1.GetReader(cn, sqlSelect, rs)
            While rs.Read
                ' CShort throws on a DBNull value or one outside the Int16 range, which sends
                ' control to the Catch and can leave some fields filled and others cleared.
                SessionState.ErrorCode = CShort(rs("SortNo"))
                SessionState.RetryCount = CShort(rs("SeqNo"))
                SessionState.RetryCount = CShort(rs("PriorityID"))
                SessionState.RetryCount = CShort(rs("Class"))
                SessionState.StatusCode = CShort(rs("Category"))
                SessionState.LastMessage = CStr(rs("ObjText"))
            End While
            SqlConnections.DbConnection1.CloseReader(cn, rs)
        Catch ex As Exception
            ' The reader is closed before logging so the connection is released when reading
            ' fails.
            SqlConnections.DbConnection1.CloseReader(cn, rs)
            WriteErrorLog("GetRecentAlarms", "Fetches recent tags from database.", SessionState.Title, SessionState.Revision, 0, "Error")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Runs the GetModuleState procedure with the host, the server's current time and the module
    ''' number written inline as text. Chr(13) only breaks the statement across lines.
    ''' </summary>
    Public Sub SaveRecord()
        Dim currDateTime As String = SqlConnections.DbConnection1.GetSqlDateTime
        SessionState.queryText = ""

        SessionState.queryText = "EXEC GetModuleState "
        SessionState.queryText &= Chr(13) & "  @HostName ='" & Replace(SessionState.HostName, "'", "''") & "',"
        SessionState.queryText &= Chr(13) & "  @DateTime ='" & currDateTime & "',"
        SessionState.queryText &= Chr(13) & "  @ModuleNo ='" & SessionState.ModuleNo & "'"

        ' A result of -1 from ExecuteSQL is treated as failure and reported in a critical message
        ' box.
        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then
            MsgBox("There is a problem in updating the Module State", MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Finds the step whose text and host match, within the recipe whose monitor row has the latest
    ''' StartDateTime. funcReturn holds the host only when a row is found, so an empty value means
    ''' no match.
    ''' </summary>
    Public Sub LoadRecord(ByRef funcReturn As String, ByRef recipename As String, ByRef hostname As String)
        Dim currDateTime As String = SqlConnections.DbConnection1.GetSqlDateTime
        Dim cn As New SqlConnection
        Dim rs As SqlDataReader = Nothing
        Dim csql As String

        SessionState.RecordFound = 0
        SessionState.StatusCode = 0
        SessionState.RetryCount = 0
        SessionState.RetryCount = 0
        SessionState.ErrorCode = 0
        SessionState.LastMessage = ""
        funcReturn = ""
        csql = ""

        csql = "Select * from tblEBRTemplateStep WHERE RecipeNumber ="
        csql += "(Select Top(1) RecipeNumber from tblEBRMonitorRecipe ORDER BY StartDateTime DESC)"
        csql = csql & " and Steptext = '" & Replace(recipename, "'", "''") & "' and HostName = '" & Replace(hostname, "'", "''") & "'"

        Try
            SqlConnections.DbConnection1.GetReader(cn, csql, rs)
            If rs.Read Then
                SessionState.ErrorCode = CShort(rs("RecipeNumber"))
                SessionState.RetryCount = CShort(rs("StepNumber"))
                SessionState.RetryCount = CShort(rs("ModuleNo"))
                SessionState.RetryCount = CShort(rs("AmsStateID"))
                SessionState.StatusCode = CShort(rs("ProcessStateID"))
                SessionState.LastMessage = CStr(rs("Steptext"))
                ' CurrentMode takes the step text, which is the value BuildStatusLabel and
                ' FillComboBox branch on.
                SessionState.CurrentMode = SessionState.LastMessage
                ' Concatenating with "" turns a DBNull column into an empty string instead of
                ' throwing.
                SessionState.ContainerName = "" & rs("ContainerName")
                funcReturn = hostname
            End If
            SqlConnections.DbConnection1.CloseReader(cn, rs)
        Catch ex As Exception
            SqlConnections.DbConnection1.CloseReader(cn, rs)
            WriteErrorLog("GetCleaningStatus", "Get Cleaning Status", SessionState.Title, SessionState.Revision, 0, "Error")
            Exit Sub
        End Try
    End Sub

    Public Sub LoadFirstValue(ByVal recipeNumber As String)
        Dim cn As New SqlConnection
        Dim rs As SqlDataReader = Nothing
        Dim csql As String = ""

        csql = "Select Steptext from tblEBRTemplateStep"
        csql = csql & " where RecipeNumber ='" & Replace(recipeNumber, "'", "''") & "'"
        ' Errors from here on do not stop the routine, so a failed query leaves SessionState.Link
        ' at its earlier value and nothing is reported.
        On Error Resume Next
        SqlConnections.DbConnection1.GetReader(cn, csql, rs)

        If rs.Read Then
            SessionState.Link = CStr(rs("Steptext"))
        End If
        SqlConnections.DbConnection1.CloseReader(cn, rs)
    End Sub

    ''' <summary>
    ''' On a match for the user and host, sets RecordFound to 1 and LastMessage to "OK", and
    ''' replaces SessionState.Title with the step text.
    ''' </summary>
    Public Sub LoadUserInfo(ByRef funcReturn As String, ByRef userName As String, ByRef hostName As String)
        Dim currDateTime As String = SqlConnections.DbConnection1.GetSqlDateTime
        Dim cn As New SqlConnection
        Dim rs As SqlDataReader = Nothing
        Dim csql As String

        SessionState.RecordFound = 0
        SessionState.StatusCode = 0
        SessionState.RetryCount = 0
        SessionState.RetryCount = 0
        SessionState.ErrorCode = 0
        SessionState.LastMessage = ""
        funcReturn = ""
        csql = ""

        csql = "SELECT HostName,SteptText,StartDateTime from tblEBRMonitorRecipe"
        csql = csql & " where UserName ='" & Replace(userName, "'", "''") & "' and HostName ='" & Replace(hostName, "'", "''") & "'"
        On Error Resume Next
        SqlConnections.DbConnection1.GetReader(cn, csql, rs)

        ' The Nothing check is needed because, under On Error Resume Next, a failed GetReader
        ' still reaches this line.
        If rs IsNot Nothing AndAlso rs.Read Then
            SessionState.ErrorCode = 0
            SessionState.RetryCount = 0
            SessionState.RecordFound = 1
            SessionState.LastMessage = "OK"
            SessionState.Title = CStr(rs("SteptText"))
            funcReturn = hostName
        End If
        SqlConnections.DbConnection1.CloseReader(cn, rs)
    End Sub

    ''' <summary>
    ''' For a mode other than the three listed, strLabel is left unchanged. With mode "RCP" and
    ''' Title "Mix A" the label becomes "Recipe (Mix A)".
    ''' </summary>
    Public Sub BuildStatusLabel(ByRef strLabel As String, ByVal strValue As String)
        Select Case SessionState.CurrentMode
            Case "ALL"
                strLabel = "All Select"
            Case "RCP"
                strLabel = "Recipe (" & SessionState.Title & ")"
            Case "MD"
                strLabel = "Module (" & SessionState.Title & ")"
        End Select
    End Sub

    Public Sub FillComboBox(ByRef ComboBox As ComboBox, ByVal RunType As String)
        Dim cn As New SqlConnection
        Dim rs As SqlDataReader = Nothing
        Dim csql As String = ""

        csql = "SELECT DISTINCT Steptext FROM tblEBRModule"
        ' In "ALL" mode, an empty RunType lists every distinct step text and any other RunType
        ' narrows the list to that value. Other modes narrow it to SessionState.Title.
        If SessionState.CurrentMode = "ALL" Then
            If RunType = "" Then
            Else
                csql = csql & " WHERE Steptext = '" & Replace(RunType, "'", "''") & "'"
            End If
        Else
            csql = csql & " WHERE Steptext = '" & Replace(SessionState.Title, "'", "''") & "'"
        End If
        csql += " ORDER BY Steptext"

        ' The list is cleared before querying, so a failed query leaves the combo box empty rather
        ' than stale.
        ComboBox.Items.Clear()
        Try
            SqlConnections.DbConnection1.GetReader(cn, csql, rs)
            Do While rs.Read
                ComboBox.Items.Add("" & rs("Steptext"))
            Loop

            SqlConnections.DbConnection1.CloseReader(cn, rs)
        Catch ex As Exception
            SqlConnections.DbConnection1.CloseReader(cn, rs)
        End Try
    End Sub
End Module
End Namespace

' Saves and restores serial-port settings and configuration values between text files in the
' application directory and the shared SessionState, reads two counters from the database, and
' fetches text from a web service. Every file routine uses VB file number 1, so none of them can
' run while another still has that file open. FetchRemoteText gets a token through
' BuildConnectionString on first use and caches it in LastMessage. It then cuts delimited segments
' out of the response with TryExtractSegment. TryExtractSegmentQuiet does the same parsing without
' showing any message box.
Imports System.IO


Imports System.Reflection
Imports System.Windows.Forms
Imports System.Drawing
Imports System.runtime.InteropServices
Imports System.Text
Imports System.Net
Imports System.Web
Imports Monitoring

Namespace DataAccess
Partial Module SettingsLoader

    ''' <summary>
    ''' Writes two sets of port name, mode and baud rate in a fixed order; Write emits quoted,
    ''' comma-delimited fields that Input can read back one at a time, so any reader must use this
    ''' same order.
    ''' </summary>
    Sub SaveSettings()
        FileOpen(1, My.Application.Info.DirectoryPath + StringTable.StringTable.GetString(738916), OpenMode.Output)
        Write(1, SessionState.PortName)
        Write(1, SessionState.ConnectionMode)
        Write(1, SessionState.BaudRate)
        Write(1, SessionState.PortName2)
        Write(1, SessionState.ConnectionMode2)
        Write(1, SessionState.BaudRate2)
        FileClose(1)
    End Sub
    Public Sub LoadSettings2()
        ' Reads six fields in the order SaveSettings writes them; the Finally releases file number
        ' 1 even when Input fails on a short file, although the exception still reaches the
        ' caller.
        FileOpen(1, My.Application.Info.DirectoryPath + StringTable.StringTable.GetString(738950), OpenMode.Input)
        Try
            Input(1, SessionState.PortName)
            Input(1, SessionState.ConnectionMode)
            Input(1, SessionState.BaudRate)
            Input(1, SessionState.PortName2)
            Input(1, SessionState.ConnectionMode2)
            Input(1, SessionState.BaudRate2)
        Finally
            FileClose(1)
        End Try


        ' For one particular mode the baud rates are kept as read; otherwise any rate whose
        ' numeric value is under 4800 is replaced, e.g. "2400" gives Val 2400 and is replaced, and
        ' non-numeric text gives Val 0 and is replaced too.
        If SessionState.ConnectionMode = StringTable.StringTable.GetString(738984) Then

        Else
            If Val(SessionState.BaudRate) < 4800 Then
                SessionState.BaudRate = StringTable.StringTable.GetString(738994)
            End If
            If Val(SessionState.BaudRate2) < 4800 Then
                SessionState.BaudRate2 = StringTable.StringTable.GetString(739006)
            End If


        End If
    End Sub



    Sub LoadCounters()
        Dim Sdr As SqlClient.SqlDataReader = Nothing
        Dim sqlCon As New SqlClient.SqlConnection


        ' Zeroed first so that a failed or empty query leaves both counters at 0 rather than at
        ' stale values.
        FirstTotal = 0
        ProcessedCount = 0

        Dim sSQL As String = StringTable.StringTable.GetString(739018)
        sSQL &= StringTable.StringTable.GetString(739108)
        sSQL &= StringTable.StringTable.GetString(739188)
        ' Doubling single quotes lets the title sit inside a quoted SQL literal, e.g. O'Neil
        ' becomes O''Neil.
        sSQL &= StringTable.StringTable.GetString(739286) & Replace(SessionState.Title, "'", "''") & StringTable.StringTable.GetString(739318)

        Try
            DataAccess.Connections.SqlConnections.DbConnection1.GetReader(sqlCon, sSQL, Sdr)

            ' If several rows come back, the last row's values win.
            Do While Sdr.Read
                ' Val parses the leading number of the combined text and gives 0 when there is
                ' none; CInt then rounds it to an Integer.
                FirstTotal = CInt(Val(StringTable.StringTable.GetString(739326) & Sdr(StringTable.StringTable.GetString(739332))))
                ProcessedCount = CInt(Val(StringTable.StringTable.GetString(739350) & Sdr(StringTable.StringTable.GetString(739356))))
            Loop
            DataAccess.Connections.SqlConnections.DbConnection1.CloseReader(sqlCon, Sdr)
        Catch ex As Exception
            ' The reader is closed on both paths; the log entry uses fixed texts and does not
            ' include the exception details.
            DataAccess.Connections.SqlConnections.DbConnection1.CloseReader(sqlCon, Sdr)
            WriteErrorLog(StringTable.StringTable.GetString(739376), StringTable.StringTable.GetString(739390), SessionState.Title, SessionState.Subtitle, 0, StringTable.StringTable.GetString(739430))
        End Try
    End Sub

    Sub LoadConfiguration()

        ' With Resume Next, a missing file or a short line makes the failing Input calls do
        ' nothing, so those fields keep their earlier values and the code below still runs.
        On Error Resume Next

        FileOpen(1, My.Application.Info.DirectoryPath & StringTable.StringTable.GetString(739444), OpenMode.Input)
        Input(1, SessionState.Config1)
        Input(1, SessionState.Config2)
        Input(1, SessionState.Config3)
        Input(1, SessionState.Config4)
        Input(1, SessionState.Config5)
        Input(1, SessionState.Config6)
        Input(1, SessionState.Priority)
        Input(1, SessionState.Config8)
        Input(1, SessionState.Revision)
        Input(1, SessionState.Config10)
        Input(1, SessionState.Config11)
        Input(1, SessionState.Level)
        Input(1, SessionState.Config13)
        Input(1, SessionState.Config14)
        Input(1, SessionState.Config15)
        Input(1, SessionState.Config16)
        Input(1, SessionState.Config17)
        Input(1, SessionState.Config18)
        Input(1, SessionState.Config19)
        Input(1, SessionState.RsPulse)
        Input(1, SessionState.FvaEnabled)

        ' RsPulse has a floor of 9, so a stored 5 becomes 9, and ActiveRsPulse starts from the
        ' clamped value.
        If SessionState.RsPulse < 9 Then SessionState.RsPulse = 9
        SessionState.ActiveRsPulse = SessionState.RsPulse

        FileClose(1)

        ' Reuses file number 1, which only works because the FileClose above ran first.
        FileOpen(1, My.Application.Info.DirectoryPath & StringTable.StringTable.GetString(739476), OpenMode.Input) 'FVA.INI
        Input(1, SessionState.FvaInUse)   '*****是否在使用FVA
        FileClose(1)

    End Sub

    ''' <summary>
    ''' Returns the text between the first sStart and the next sEnd after it. IndexOf gives -1 when
    ''' sStart is absent, so noStart becomes sStart.Length - 1 and fails the check. Example:
    ''' "a&lt;b&gt;x&lt;/b&gt;" with "&lt;b&gt;" and "&lt;/b&gt;" gives noStart 4, noEnd 5 and Str
    ''' "x". If an exception occurs, a message is shown and True is returned with Str empty.
    ''' </summary>
    Private Function TryExtractSegment(ByVal FullString As String, ByVal sStart As String, ByVal sEnd As String, ByRef Str As String) As Boolean
        Dim noStart As Integer
        Dim noEnd As Integer
        Dim noLen As Integer
        Str = ""
        Try
            noStart = FullString.IndexOf(sStart) + sStart.Length
            If sStart.Length <= noStart Then
                noEnd = FullString.IndexOf(sEnd, noStart)
            Else
                noEnd = 0
            End If
            If noStart < sStart.Length Or noEnd < 0 Or noEnd < noStart Then
                Str = ""
                Return False
            End If
            noLen = noEnd - noStart
            Str = FullString.Substring(noStart, noLen)
        Catch
            MessageBox.Show(StringTable.StringTable.GetString(739510), StringTable.StringTable.GetString(739558))
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Assembles a query from three parts and returns the single value that DbConnection1 yields
    ''' for it.
    ''' </summary>
    Private Function BuildConnectionString() As String
        Dim sSql As String = ""
        sSql = StringTable.StringTable.GetString(739566)
        sSql &= StringTable.StringTable.GetString(739640)
        sSql &= StringTable.StringTable.GetString(739706)
        Return DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(sSql)
    End Function
    Function FetchRemoteText(ByVal wiznum As String) As String
        Dim hwAppKey As String = StringTable.StringTable.GetString(739798)
        Dim hwAppToken As String = ""
        Dim testurl As String
        Dim CelTiaoRes As String

        ' The token is fetched only while LastMessage is empty, so later calls reuse the cached
        ' value.
        If LastMessage = "" Then LastMessage = BuildConnectionString()
        hwAppToken = LastMessage

        ' wiznum is URL-encoded so that reserved characters cannot change the query string.
        testurl = StringTable.StringTable.GetString(739822) & HttpUtility.UrlEncode(wiznum)
        CelTiaoRes = ""
        Try
            ' ServicePointManager is process-wide, so this sets TLS 1.2 for every later request in
            ' the application.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(testurl)
            If Not (request Is Nothing) Then
                request.Method = StringTable.StringTable.GetString(739944)
                ' Timeout is in milliseconds, so the request waits at most 12 seconds.
                request.Timeout = 12000
                request.ContentType = StringTable.StringTable.GetString(739954)
                request.Headers.Add(StringTable.StringTable.GetString(739990), hwAppKey)
                request.Headers.Add(StringTable.StringTable.GetString(740038), hwAppToken)
                Using datastream As IO.Stream = request.GetResponse().GetResponseStream()
                    Using reader As New IO.StreamReader(datastream)
                        CelTiaoRes = reader.ReadToEnd()
                    End Using
                End Using
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
            ' After a failure CelTiaoRes is still empty, so neither extraction below finds its
            ' start marker and an empty string is returned.
            MessageBox.Show(ex.Message)
        End Try

        Dim TeaCode As String = ""
        Dim temStr As String = ""

        ' Each extraction first removes a substring from a copy of the response; a segment is
        ' appended to the raw response only when it is non-empty.
        TryExtractSegment(CelTiaoRes.Replace(StringTable.StringTable.GetString(740080), ""), StringTable.StringTable.GetString(740086), StringTable.StringTable.GetString(740100), TeaCode)
        TryExtractSegment(CelTiaoRes.Replace(StringTable.StringTable.GetString(740110), ""), StringTable.StringTable.GetString(740116), StringTable.StringTable.GetString(740130), temStr)
        If Not TeaCode.Equals("") Then
            CelTiaoRes = CelTiaoRes & StringTable.StringTable.GetString(740140) & TeaCode & StringTable.StringTable.GetString(740150)
        End If
        If Not temStr.Equals("") Then
            CelTiaoRes = CelTiaoRes & StringTable.StringTable.GetString(740162) & temStr & StringTable.StringTable.GetString(740172)

            CelTiaoRes = CelTiaoRes & StringTable.StringTable.GetString(740184)
        End If
        Return CelTiaoRes
    End Function

    ''' <summary>
    ''' Clears the outputs first, so the early exit for one title leaves them empty; otherwise the
    ''' lookup fills MaterialNum and StepNum from WorkCode.
    ''' </summary>
    Sub ParseLookupResult(ByRef MaterialNum As String, ByRef StepNum As String, ByRef WorkCode As String, ByVal i As Integer) ' 获取原料散装码  MaterialNum:原料号 StepNum:批次号  WorkCode：自动化码
        Dim Material_do As String
        MaterialNum = ""
        StepNum = ""
        Material_do = ""
        If SessionState.Title = StringTable.StringTable.GetString(740218) Then
            Exit Sub
        End If

        Materials.MaterialCodes.GetMaterialNumAndStepNumFromAutoMaterialcode(WorkCode, MaterialNum, StepNum)

    End Sub

    ''' <summary>
    ''' Uses the same search as TryExtractSegment but ignores exceptions silently, returning True
    ''' with Str empty, so it never shows any UI.
    ''' </summary>
    Function TryExtractSegmentQuiet(ByVal FullString As String, ByVal sStart As String, ByVal sEnd As String, ByRef Str As String) As Boolean
        Dim noStart As Integer
        Dim noEnd As Integer
        Dim noLen As Integer
        Str = ""
        Try
            noStart = FullString.IndexOf(sStart) + sStart.Length
            If sStart.Length <= noStart Then
                noEnd = FullString.IndexOf(sEnd, noStart)
            Else
                noEnd = 0
            End If
            If noStart < sStart.Length Or noEnd < 0 Or noEnd < noStart Then
                Str = ""
                Return False
            End If
            noLen = noEnd - noStart
            Str = FullString.Substring(noStart, noLen)
        Catch
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Sets the host name and the module-level fields back to empty, False or 0.
    ''' </summary>
    Sub ResetState2()
        DeliveryConfig.ConnectionConfig.HostName = ""

        IsEnabled = False
        BatchName = ""
        ErrorText = ""
        SecondaryKey = ""
        Label = ""
        ClientName = ""
        ClientEmail = ""
        CustomerCode = ""
        Region = ""
        Note = ""
        ElapsedTicks = 0
    End Sub

End Module
End Namespace

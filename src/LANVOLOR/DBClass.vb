' Wraps SQL Server access through SqlClient for the rest of the program: each query method builds
' a fresh connection from the stored credentials, opens it through Connect, runs its command under
' a shared lock and closes it again. SetServer, which the constructor calls, fills the fields that
' GetConnectionString reads. Connect may rewrite the port field when it falls back from 1433 to
' 5606, so later connections reuse whichever port last worked. Failures become return values
' (False, -1 or an empty string) and are recorded through ErrorLog, which GetLastErrorString reads
' back.
Namespace LANVOLOR
Public Class DBClass

    Private sUserID As String
    Private sPassword As String
    Private DataBaseName As String
    Private sServerIp As String
    Private iServerPort As Integer
    Private bErrorShowFlag As Boolean
    Private ConLastError As String
    ''' <summary>
    ''' A string literal is interned, so every instance locks the same object and command execution
    ''' is serialized across all DBClass instances, not just within one.
    ''' </summary>
    Dim lockObj = "lock"
    ''' <summary>
    ''' Makes Connect look for ForTestEmul.txt only on its first call per instance.
    ''' </summary>
    Private bCheckedDBFile As Boolean = False
    Sub New(Optional ByVal sServerIP As String = "127.0.0.1", Optional ByVal iServerPort As Integer = 1433)
        ' Defaults to the sa login with an empty password; SetServer can change the server and
        ' port later.
        SetServer("sa", "", ForClassLib_USER.StringLib.ClssStrUtil_1.DBNAME, sServerIP, iServerPort)
    End Sub


    Public Property ErrorShowFlag() As Boolean
        Get
            Return bErrorShowFlag
        End Get
        Set(ByVal Value As Boolean)
            bErrorShowFlag = Value
        End Set
    End Property

    Public Function GetLastErrorString() As String
        Return ConLastError
    End Function

    Private Function GetConnectionString() As String
        Dim sConString2 As String
        ' A non-positive port is reset in the field itself, so the default also holds for later
        ' calls.
        If iServerPort <= 0 Then
            iServerPort = 1433
        End If
        sConString2 = "User Id=" & sUserID & ";"
        sConString2 = sConString2 & "Password=" & sPassword & ";"
        sConString2 = sConString2 & "Initial Catalog=" & DataBaseName & ";"
        ' The port is appended only when it is not 1433, e.g. port 5606 gives Data
        ' Source=host,5606; while 1433 leaves the bare host.
        sConString2 = sConString2 & "Data Source=" & sServerIp
        If (iServerPort <> 1433) Then
            sConString2 = sConString2 & "," & iServerPort.ToString()
        End If
        sConString2 &= ";"
        ' Server is a synonym of Data Source in SqlClient; both carry the same host and port.
        sConString2 = sConString2 & "Server=" & sServerIp
        If (iServerPort <> 1433) Then
            sConString2 = sConString2 & "," & iServerPort.ToString()
        End If
        sConString2 &= ";"
        sConString2 &= "Connect Timeout=15;"
        sConString2 &= "Min Pool Size=1;Max Pool Size=100;"
        sConString2 &= "Packet Size=4096;Enlist=True;"
        sConString2 &= "Integrated Security=False;"

        Return sConString2
    End Function
    Public Function GetServerIP() As String
        Return sServerIp
    End Function

    Public Sub SetServer(ByVal sUserID As String, _
            ByVal sPassword As String, _
            ByVal sDBName As String, _
            ByVal sServerIp As String, _
            Optional ByVal iServerPort As Integer = 1433)
        Me.sUserID = sUserID
        Me.sPassword = sPassword
        Me.DataBaseName = sDBName
        Me.sServerIp = sServerIp
        Me.iServerPort = iServerPort
    End Sub

    Private Sub ErrorLog(ByVal e As Object)
        ' The message is kept even when no box is shown, so GetLastErrorString reports the latest
        ' failure.
        ConLastError = e

        If (bErrorShowFlag = True) Then
            MessageBox.Show(e)
        End If
    End Sub

    ''' <summary>
    ''' DB 연결
    ''' </summary>
    ''' <param name="Conn">기존 DB 연결 객체. 빈 객체도 가능</param>
    ''' <remarks>연결이 여러 번 생겨나므로 연결 후 Bye 해리지 않은 연결이 있으면 안됨.</remarks>
    Public Function Connect(ByRef Conn As SqlClient.SqlConnection) As Boolean
        ' On the first call only, the presence of ForTestEmul.txt in the working directory
        ' switches the port to 5606 before any attempt.
        If (bCheckedDBFile = False) Then
            If (IO.File.Exists("ForTestEmul.txt") = True) Then
                iServerPort = 5606
            End If
            bCheckedDBFile = True
        End If

        Try
            Conn.ConnectionString = GetConnectionString()

            Conn.Open()
        Catch ex As System.Exception
            ' Only a failure on the default port gets a second try on 5606; any other port fails
            ' at once.
            If (iServerPort = 1433) Then
                iServerPort = 5606

                Try
                    Conn.ConnectionString = GetConnectionString()

                    Conn.Open()
                Catch exp As System.Exception
                    ' Restores the default so the next Connect starts again from 1433 and can fall
                    ' back once more.
                    iServerPort = 1433
                    ErrorLog(exp.Message)
                    Return False
                End Try

                ' After a successful fallback the port stays 5606 for this instance, and a marker
                ' file is written once in the working directory.
                If IO.File.Exists("ForceClearSpool.dll") = False Then
                    IO.File.AppendAllText("ForceClearSpool.dll", "BOM")
                End If
            Else
                ErrorLog(ex.Message)
                Return False
            End If
        End Try

        Return True
    End Function

    Public Function Disconnect(ByVal conArg As SqlClient.SqlConnection) As Boolean
        Try
            ' Only an open connection is closed; a closed one returns True unchanged.
            If IsDBNull(conArg) = False Then
                If conArg.State = ConnectionState.Open Then conArg.Close()
            End If
        Catch exp As Exception
            ErrorLog(exp.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Transactions are not offered: each query method opens and closes its own connection, so no
    ''' connection outlives a single command.
    ''' </summary>
    Public Sub BeginTrans()
        MessageBox.Show("[BeginTrans] NO USE!")
    End Sub
    Public Sub CommitTrans()
    End Sub

    Public Sub RollbackTrans()
    End Sub

    Public Function ExecuteSQL(ByVal sSQL As String) As Long
        ' Returns the affected row count, or -1 when the command fails.
        Dim nRowsAffected As Long = 0
        Dim cmd As New SqlClient.SqlCommand
        Dim con As New SqlClient.SqlConnection()

        Try
            Connect(con)

        Catch exp As Exception
            ErrorLog(exp.Message)
            Return -1
        End Try

        Try
            cmd.Connection = con
            cmd.CommandText = sSQL
            SyncLock lockObj
                nRowsAffected = cmd.ExecuteNonQuery()
            End SyncLock

        Catch exp As Exception
            ErrorLog(exp.Message)
            nRowsAffected = -1

        End Try
        Try
            ' Errors on close are ignored so the row count from the command is still returned.
            con.Close()
        Catch ex As Exception

        End Try

        Return nRowsAffected

    End Function

    Public Function ExecuteSQL_AddPic(ByVal sSQL As String, ByRef baImage As Byte()) As Long
        Dim nRowsAffected As Long = 0
        Dim cmd As New SqlClient.SqlCommand
        Dim con As New SqlClient.SqlConnection()

        Try
            Connect(con)

        Catch exp As Exception
            ErrorLog(exp.Message)
            Return -1
        End Try

        Try
            cmd.Connection = con
            ' The SQL text must use the @image parameter name; the byte array is sent as a
            ' SqlDbType.Image value.
            cmd.Parameters.Add("@image", SqlDbType.Image).Value = baImage
            cmd.CommandText = sSQL
            SyncLock lockObj
                nRowsAffected = cmd.ExecuteNonQuery()
            End SyncLock

        Catch exp As Exception
            ErrorLog(exp.Message)
            nRowsAffected = -1

        End Try
        Try
            con.Close()
        Catch ex As Exception

        End Try

        Return nRowsAffected

    End Function

    Public Function CloseReader(ByRef conDB As SqlClient.SqlConnection, _
                                ByRef reader As SqlClient.SqlDataReader) As Boolean
        ' Each close is wrapped separately so a Nothing or already closed reader still lets the
        ' connection be closed; the result is always True.
        Try
            reader.Close()
        Catch exp As System.Exception

        End Try
        Try
            Disconnect(conDB)
        Catch exp As System.Exception

        End Try
        Return True
    End Function


    Public Function GetOneValue(ByVal sSQL As String) As String

        Dim conDB As New SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing

        ' GetReader gives False both for errors and for empty results, so both come back as an
        ' empty string, the same as an empty value.
        If GetReader(conDB, sSQL, reader) = False Then
            CloseReader(conDB, reader)
            Return ""
        End If
        If reader.HasRows = True Then
            reader.Read()
            Dim str As String = reader.Item(0).ToString
            CloseReader(conDB, reader)
            Return str
        Else
            CloseReader(conDB, reader)
            Return ""
        End If
    End Function

    Public Function GetReader(ByRef conDB As SqlClient.SqlConnection, _
                              ByVal sSQL As String, _
                              ByRef reader As SqlClient.SqlDataReader) As Boolean
        Dim cmd As New SqlClient.SqlCommand

        ' The reader and connection passed in are closed first and then replaced by new ones, so
        ' the caller must hand the returned pair to CloseReader when done.
        CloseReader(conDB, reader)
        conDB = New SqlClient.SqlConnection()
        Try
            Connect(conDB)

        Catch exp As Exception
            ErrorLog(exp.Message)
            Return False
        End Try

        cmd.CommandType = CommandType.Text
        cmd.CommandText = sSQL
        cmd.Connection = conDB

        Try
            SyncLock lockObj
                reader = cmd.ExecuteReader()
            End SyncLock

        Catch exp As Exception
            ErrorLog(exp.Message)
            Return False
        End Try

        Try
            ' False here means the query ran but returned no rows; the reader and connection are
            ' still open in that case.
            If reader.HasRows = True Then
                Return True
            Else
                Return False
            End If

        Catch exp As Exception
            Console.Write(exp.Message)
            Console.WriteLine("GetReaderWithErrLog error : " & sSQL & vbNewLine)
            Return False
        End Try

    End Function

    Public Function GetDatatable(ByVal sSQL As String, _
                                 ByRef adapter As SqlClient.SqlDataAdapter, _
                                 ByRef dt As DataTable) As Boolean

        ' A previous adapter is disposed and a previous table cleared before new ones replace them
        ' through the ByRef arguments.
        If adapter Is Nothing Then
        Else
            Try
                adapter.Dispose()
                adapter = Nothing
            Catch exp As System.Exception
            End Try
        End If
        ' The adapter gets the connection string directly, so Fill opens and closes its own
        ' connection and the port fallback in Connect does not apply.
        adapter = New SqlClient.SqlDataAdapter(sSQL, GetConnectionString())

        If dt Is Nothing Then
        Else
            Try
                dt.Clear()
                dt = Nothing
            Catch exp As System.Exception
            End Try
        End If

        dt = New DataTable
        Try
            SyncLock lockObj
                adapter.Fill(dt)
            End SyncLock

        Catch exp As Exception
            ErrorLog(exp.Message)
            Return False
        End Try
        Return True

    End Function

    Public Function GetReaderUsage() As Boolean
        Dim reader As SqlClient.SqlDataReader = Nothing
        Dim conDB As New SqlClient.SqlConnection
        Const sTableName As String = "BMSVersion"

        Dim sSQL As String
        sSQL = "select * from " & sTableName
        Try
            GetReader(conDB, sSQL, reader)
            ' Shows the iValue and iName columns of every BMSVersion row in message boxes; any
            ' exception gives False.
            Do While reader.Read()
                MessageBox.Show("iValue : " & reader("iValue"))
                MessageBox.Show("iName : " & Convert.ToInt32(reader("iName")))
            Loop
            CloseReader(conDB, reader)
            Return True
        Catch exp As Exception
            CloseReader(conDB, reader)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' 지정된 테이블 존재 여부
    ''' </summary>
    Public Function CheckTableExists(ByVal sTableName As String) As Boolean
        Dim bRes As Boolean
        Dim reader As SqlClient.SqlDataReader = Nothing
        Dim conDB As New SqlClient.SqlConnection
        Dim sSQL As String
        ' Existence is probed by querying the table itself; the name is placed straight into the
        ' SQL text.
        sSQL = "select *  from " & sTableName

        Try
            bRes = GetReader(conDB, sSQL, reader)
        Catch ex As Exception
            bRes = False
            CloseReader(conDB, reader)
            Return False
        End Try
        ' A non-null reader means the query executed, so an empty table still gives True even
        ' though GetReader returned False.
        If reader IsNot Nothing Then
            bRes = True
        End If
        CloseReader(conDB, reader)
        Return bRes
    End Function

    Public Function GetSqlDateTime() As String
        ' Returns the server's current time as text formatted by ToString in the client culture,
        ' or an empty string on failure.
        Return GetOneValue("select Current_Timestamp")
    End Function

    Public Function GetSqlDateTime2() As String
        Return GetOneValue("select Current_Timestamp")
    End Function

End Class
End Namespace

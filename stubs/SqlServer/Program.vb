' Stand-in for Microsoft SQL Server (not part of the program): a small TDS server for the program's
' System.Data.SqlClient, keeping its data in SQLite (Microsoft.Data.Sqlite).
'
'   dotnet run --project stubs/SqlServer -- [--port 1433] [--db file.db] [--schema src/Database/Schema.sql]
'                                           [--user sa] [--password ""] [--verbose]
'
' Without --db the data lives in memory until the server stops. --schema runs a T-SQL DDL file (batches
' separated by GO lines) when the database has no tables yet. --user may be given more than once (each
' name logs in with the one --password); without it only "sa" logs in.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Microsoft.Data.Sqlite

Namespace SqlServerStandIn

    Module Program

        Function Main(args As String()) As Integer
            Dim port = 1433
            Dim dbFile As String = Nothing
            Dim schemaFile As String = Nothing
            Dim i = 0
            While i < args.Length
                Dim a = args(i)
                Dim value = Function() As String
                                i += 1
                                If i >= args.Length Then Throw New ArgumentException("missing value after " & a)
                                Return args(i)
                            End Function
                Select Case a
                    Case "--port" : port = Integer.Parse(value())
                    Case "--db" : dbFile = value()
                    Case "--schema" : schemaFile = value()
                    Case "--user" : TdsSession.Users.Add(value())
                    Case "--password" : TdsSession.Password = value()
                    Case "--verbose" : TdsSession.Verbose = True
                    Case "-h", "--help"
                        Console.WriteLine("SqlServer [--port 1433] [--db file.db] [--schema Schema.sql] [--user sa]... [--password """"] [--verbose]")
                        Return 0
                    Case Else
                        Console.Error.WriteLine("unknown option " & a)
                        Return 2
                End Select
                i += 1
            End While

            Text.Encoding.RegisterProvider(Text.CodePagesEncodingProvider.Instance)
            SQLitePCL.Batteries_V2.Init()
            Dim keepAlive As SqliteConnection = Nothing
            ' no pooling: a session's SQLite connection, with its TEMP (#) tables, ends with the session
            If String.IsNullOrEmpty(dbFile) Then
                SqlEngine.ConnectionString = "Data Source=sqlserver-standin;Mode=Memory;Cache=Shared;Pooling=False"
                keepAlive = New SqliteConnection(SqlEngine.ConnectionString)
                keepAlive.Open()
            Else
                SqlEngine.ConnectionString = New SqliteConnectionStringBuilder With {.DataSource = IO.Path.GetFullPath(dbFile), .Pooling = False}.ToString()
                Using c As New SqliteConnection(SqlEngine.ConnectionString)
                    c.Open()
                    Using cmd = c.CreateCommand()
                        cmd.CommandText = "PRAGMA journal_mode = WAL"
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
            End If

            If Not String.IsNullOrEmpty(schemaFile) Then
                If Not LoadSchema(schemaFile) Then Return 1
            End If

            Dim listeners As New List(Of TcpListener)
            For Each addr In {IPAddress.Loopback, IPAddress.IPv6Loopback}
                Try
                    Dim l As New TcpListener(addr, port)
                    l.Start()
                    listeners.Add(l)
                Catch ex As SocketException
                    If addr.Equals(IPAddress.Loopback) Then
                        Console.Error.WriteLine("cannot listen on 127.0.0.1:" & port & ": " & ex.Message)
                        Return 1
                    End If
                End Try
            Next
            Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port & If(dbFile Is Nothing, " (in memory)", " (" & dbFile & ")"))
            Console.Out.Flush()
            Dim threads As New List(Of Thread)
            For Each l In listeners
                Dim lst = l
                Dim t As New Thread(Sub() AcceptLoop(lst)) With {.IsBackground = True}
                t.Start()
                threads.Add(t)
            Next
            For Each t In threads
                t.Join()
            Next
            GC.KeepAlive(keepAlive)
            Return 0
        End Function

        Private Sub AcceptLoop(l As TcpListener)
            Do
                Dim client = l.AcceptTcpClient()
                Dim s As New TdsSession(client)
                Dim t As New Thread(AddressOf s.Run) With {.IsBackground = True}
                t.Start()
            Loop
        End Sub

        ''' <summary>Runs the schema file when the database has no user tables yet.</summary>
        Private Function LoadSchema(path As String) As Boolean
            Using probe As New SqlEngine(0)
                Using c = probe.Db.CreateCommand()
                    c.CommandText = "SELECT count(*) FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite_%' AND name <> '__procedures'"
                    If Convert.ToInt64(c.ExecuteScalar()) > 0 Then
                        Console.WriteLine("database already has tables; schema not loaded again")
                        Return True
                    End If
                End Using
                Dim schemaText = IO.File.ReadAllText(path)
                Dim batches = Text.RegularExpressions.Regex.Split(schemaText, "^\s*GO\s*$", Text.RegularExpressions.RegexOptions.Multiline Or Text.RegularExpressions.RegexOptions.IgnoreCase)
                Dim ok = True
                For Each b In batches
                    If b.Trim().Length = 0 Then Continue For
                    For Each it In probe.ExecuteBatch(b, Nothing)
                        Dim m = TryCast(it, MessageItem)
                        If m IsNot Nothing AndAlso m.IsError Then
                            Console.Error.WriteLine("schema: " & m.Text & " in: " & b.Trim().Split(ControlChars.Lf)(0))
                            ok = False
                        End If
                    Next
                Next
                Return ok
            End Using
        End Function

    End Module

End Namespace

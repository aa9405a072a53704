Imports System.IO
Imports System.Net.Sockets

''' <summary>
''' What the program needs around it while the tests run: its install folders, the SQL Server
''' stand-in (stubs/SqlServer) on 127.0.0.1:1433 with a fresh database from src/Database/Schema.sql,
''' the address search stand-in (stubs/AddressService, its addresses.tsv) on 127.0.0.1:8080, which
''' ADDRESS_SERVICE_URL names, and an MQTT broker (Debian's mosquitto) on 127.0.0.1:1883.
''' </summary>
Public Class StandIns
    Implements IDisposable

    Public Shared ReadOnly RepoRoot As String = Metadata("RepoRoot")
    Private ReadOnly _processes As New List(Of Process)

    Public Sub New()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        For Each folder In {"c:\POS_DB_Temp\", "c:\SPS_Server\", "c:\POS_DB\"}
            Directory.CreateDirectory(folder)
        Next
        ' What an installed machine already holds, so that the main screen's start-up finds it and
        ' downloads nothing from the maker's server (a name lookup that waits where there is no network).
        Process.Start("touch", """C:\DB\dummy.txt"" ""C:\DB\FALearn.exe"" ""C:\DB\fALearn.exe"" ""C:\DB\ScaleX.exe"" ""C:\Windows\syswow64\MSCOMCTL.OCX"" ""C:\Windows\system32\MSCOMCTL.OCX""").WaitForExit()
        Dim server = Metadata("SqlServerStandIn")
        Start("dotnet", """" & server & """ --port 1433 --user sa --user """" --schema """ & Path.Combine(RepoRoot, "src", "Database", "Schema.sql") & """", 1433)
        Start("dotnet", """" & Metadata("AddressServiceStandIn") & """ --port 8080", 8080)
        Environment.SetEnvironmentVariable("ADDRESS_SERVICE_URL", "http://127.0.0.1:8080/address")
        If Not Listening(1883) Then Start("mosquitto", "-p 1883", 1883)
        ' The user-interface thread of all tests starts before any test makes a control, with its
        ' message queue (Mono never ticks a timer started on a thread without one), and the
        ' program's shared values are taken as the run starts, for every test to start from.
        UiThread.Run(Sub()
                         Application.DoEvents()
                         RestoresSharedStateAttribute.Keep()
                     End Sub)
    End Sub

    Private Sub Start(fileName As String, arguments As String, port As Integer)
        Dim info As New ProcessStartInfo(fileName, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Dim p = Process.Start(info)
        _processes.Add(p)
        For i = 1 To 300
            If Listening(port) Then Return
            If p.HasExited Then Throw New InvalidOperationException(fileName & " stopped: " & p.StandardError.ReadToEnd())
            Threading.Thread.Sleep(100)
        Next
        Throw New TimeoutException(fileName & " does not listen on " & port)
    End Sub

    Private Shared Function Listening(port As Integer) As Boolean
        Try
            Using c As New TcpClient()
                c.Connect("127.0.0.1", port)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

    Private Shared Function Metadata(key As String) As String
        Return GetType(StandIns).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyMetadataAttribute), False).Cast(Of Reflection.AssemblyMetadataAttribute)().First(Function(a) a.Key = key).Value
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p In _processes
            If Not p.HasExited Then p.Kill()
        Next
    End Sub
End Class

<CollectionDefinition("program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of StandIns)
End Class

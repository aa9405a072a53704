' Stand-in for the store's card/phone terminal device that Telephony.CardTerminal talks to. It
' listens on a TCP port of this machine, keeps every line it receives (LOGIN|…, STORE|…,
' CALLER|…, DONE|…) and answers each with "OK", as the device does when it takes a message.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace Telephony
Public Class CardTerminalDevice
    Private ReadOnly _listener As TcpListener
    Private _thread As Thread
    Private _running As Boolean
    Private ReadOnly _received As New List(Of String)

    Public Sub New(ByVal port As Integer)
        _listener = New TcpListener(IPAddress.Loopback, port)
    End Sub

    ''' <summary>
    ''' The lines received so far, oldest first.
    ''' </summary>
    Public ReadOnly Property Received As String()
        Get
            SyncLock _received
                Return _received.ToArray
            End SyncLock
        End Get
    End Property

    Public Sub Start()
        _listener.Start()
        _running = True
        _thread = New Thread(AddressOf Serve)
        _thread.IsBackground = True
        _thread.Start()
    End Sub

    Public Sub [Stop]()
        _running = False
        _listener.Stop()
    End Sub

    Private Sub Serve()
        Do While _running
            Dim client As TcpClient
            Try
                client = _listener.AcceptTcpClient()
            Catch ex As SocketException
                Exit Do
            End Try
            Dim worker As New Thread(Sub() Talk(client))
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub

    Private Sub Talk(ByVal client As TcpClient)
        Using client
            Try
                Dim stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.UTF8)
                Dim writer As New StreamWriter(stream, New UTF8Encoding(False))
                writer.NewLine = vbCrLf
                Do
                    Dim line As String = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    SyncLock _received
                        _received.Add(line)
                    End SyncLock
                    writer.WriteLine("OK")
                    writer.Flush()
                Loop
            Catch ex As IOException
            End Try
        End Using
    End Sub
End Class
End Namespace

Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace MqttClientService
''' <summary>
''' The program's MQTT session: one connection to the message broker, opened on first use and kept
''' open (keep-alive, reconnect) by a background thread until RequestStop. The broker is
''' ApplicationHelpers.AppConfig.ServerSetting ("host" or "host:port"); empty means 127.0.0.1:1883.
''' MQTT 3.1.1, QoS 0. The served MQTTnet package targets net8.0 and later only, so it cannot be
''' used from this net48 program; the few packets the program needs are written here.
''' </summary>
Module MqttSessionManager

    Private Const 기본포트 As Integer = 1883
    Private Const 유지시간초 As Integer = 60
    Private Const 재접속대기ms As Integer = 3000

    Private ReadOnly _lock As New Object
    Private _worker As Thread
    Private _stopRequested As Boolean
    Private _client As TcpClient
    Private _stream As NetworkStream
    Private _connected As Boolean
    ''' <summary>
    ''' Messages published while the session is down; sent in order once it is up.
    ''' </summary>
    Private ReadOnly _pending As New Queue(Of KeyValuePair(Of String, String))
    Private ReadOnly _clientId As String = "POS-" & Environment.MachineName & "-" & Process.GetCurrentProcess().Id

    ''' <summary>
    ''' True while the session with the broker is open. The first call starts the session.
    ''' </summary>
    Public Function IsClientConnected() As Boolean
        StartIfStopped()
        Return _connected
    End Function

    ''' <summary>
    ''' Publishes the payload (UTF-8) on the topic. While the session is down the message is kept
    ''' and sent when it comes up.
    ''' </summary>
    Public Sub PublishMessage(ByVal topic As String, ByVal payload As String)
        StartIfStopped()
        SyncLock _lock
            _pending.Enqueue(New KeyValuePair(Of String, String)(topic, payload))
            If _connected Then SendPending()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Closes the session and stops the background thread. The next use opens a new session, with
    ''' the broker setting as it is then.
    ''' </summary>
    Public Sub RequestStop()
        Dim worker As Thread
        SyncLock _lock
            _stopRequested = True
            worker = _worker
            If _connected Then
                Try
                    _stream.Write(New Byte() {&HE0, 0}, 0, 2) ' DISCONNECT
                Catch ex As Exception
                End Try
            End If
            CloseSocket()
        End SyncLock
        If worker IsNot Nothing AndAlso worker IsNot Thread.CurrentThread Then worker.Join(5000)
        SyncLock _lock
            _worker = Nothing
        End SyncLock
    End Sub

    Private Sub StartIfStopped()
        SyncLock _lock
            If _worker IsNot Nothing AndAlso _worker.IsAlive Then Exit Sub
            _stopRequested = False
            _worker = New Thread(AddressOf SessionLoop)
            _worker.IsBackground = True
            _worker.Name = "MqttSession"
            _worker.Start()
        End SyncLock
    End Sub

    Private Sub BrokerAddress(ByRef host As String, ByRef port As Integer)
        Dim setting As String = "" & ApplicationHelpers.AppConfig.ServerSetting
        setting = setting.Trim
        host = "127.0.0.1"
        port = 기본포트
        If setting = "" Then Exit Sub
        Dim i As Integer = setting.LastIndexOf(":"c)
        If i > 0 AndAlso IsNumeric(setting.Substring(i + 1)) Then
            host = setting.Substring(0, i)
            port = CInt(setting.Substring(i + 1))
        Else
            host = setting
        End If
    End Sub

    Private Sub SessionLoop()
        Dim lastSent As Date = Now
        Do Until _stopRequested
            If Not _connected Then
                If Not OpenSession() Then
                    Thread.Sleep(재접속대기ms)
                    Continue Do
                End If
                lastSent = Now
            End If
            Try
                ' Incoming packets (PINGRESP) are read and dropped so the socket buffer stays empty.
                Dim stream As NetworkStream = _stream
                If stream IsNot Nothing Then
                    Do While stream.DataAvailable
                        ReadPacket(stream)
                    Loop
                End If
                If (Now - lastSent).TotalSeconds >= 유지시간초 / 2 Then
                    SyncLock _lock
                        If _connected Then _stream.Write(New Byte() {&HC0, 0}, 0, 2) ' PINGREQ
                    End SyncLock
                    lastSent = Now
                End If
            Catch ex As Exception
                SyncLock _lock
                    CloseSocket()
                End SyncLock
            End Try
            Thread.Sleep(200)
        Loop
    End Sub

    Private Function OpenSession() As Boolean
        Dim host As String = ""
        Dim port As Integer
        BrokerAddress(host, port)
        Dim client As New TcpClient
        Try
            Dim ar As IAsyncResult = client.BeginConnect(host, port, Nothing, Nothing)
            If Not ar.AsyncWaitHandle.WaitOne(5000) Then
                client.Close()
                Return False
            End If
            client.EndConnect(ar)
            Dim stream As NetworkStream = client.GetStream()
            stream.ReadTimeout = 5000

            ' CONNECT: protocol "MQTT" level 4, clean session, keep-alive, client id.
            Dim body As New MemoryStream
            WriteText(body, "MQTT")
            body.WriteByte(4)
            body.WriteByte(&H2)
            body.WriteByte(CByte(유지시간초 \ 256))
            body.WriteByte(CByte(유지시간초 Mod 256))
            WriteText(body, _clientId)
            WritePacket(stream, &H10, body.ToArray)

            ' CONNACK: 0x20 0x02 flags code; code 0 means accepted.
            Dim ack(3) As Byte
            ReadExactly(stream, ack, 4)
            If ack(0) <> &H20 Or ack(3) <> 0 Then
                client.Close()
                Return False
            End If

            SyncLock _lock
                If _stopRequested Then
                    client.Close()
                    Return False
                End If
                _client = client
                _stream = stream
                _connected = True
                SendPending()
            End SyncLock
            Return True
        Catch ex As Exception
            client.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the kept messages; must be called holding _lock. A failed write closes the session
    ''' and keeps the message for the next one.
    ''' </summary>
    Private Sub SendPending()
        Do While _pending.Count > 0 And _connected
            Dim item As KeyValuePair(Of String, String) = _pending.Peek()
            Try
                Dim body As New MemoryStream
                WriteText(body, "" & item.Key)
                Dim payload As Byte() = Encoding.UTF8.GetBytes("" & item.Value)
                body.Write(payload, 0, payload.Length)
                WritePacket(_stream, &H30, body.ToArray) ' PUBLISH, QoS 0
                _pending.Dequeue()
            Catch ex As Exception
                CloseSocket()
            End Try
        Loop
    End Sub

    Private Sub CloseSocket()
        _connected = False
        If _client IsNot Nothing Then
            Try
                _client.Close()
            Catch ex As Exception
            End Try
        End If
        _client = Nothing
        _stream = Nothing
    End Sub

    Private Sub WriteText(ByVal target As Stream, ByVal text As String)
        Dim b As Byte() = Encoding.UTF8.GetBytes(text)
        target.WriteByte(CByte(b.Length \ 256))
        target.WriteByte(CByte(b.Length Mod 256))
        target.Write(b, 0, b.Length)
    End Sub

    Private Sub WritePacket(ByVal target As Stream, ByVal header As Byte, ByVal body As Byte())
        Dim packet As New MemoryStream
        packet.WriteByte(header)
        Dim remaining As Integer = body.Length
        Do
            Dim digit As Integer = remaining Mod 128
            remaining = remaining \ 128
            If remaining > 0 Then digit = digit Or 128
            packet.WriteByte(CByte(digit))
        Loop While remaining > 0
        packet.Write(body, 0, body.Length)
        Dim bytes As Byte() = packet.ToArray
        target.Write(bytes, 0, bytes.Length)
        target.Flush()
    End Sub

    Private Sub ReadPacket(ByVal source As NetworkStream)
        Dim one(0) As Byte
        ReadExactly(source, one, 1)
        Dim length As Integer = 0
        Dim multiplier As Integer = 1
        Do
            ReadExactly(source, one, 1)
            length = length + (one(0) And 127) * multiplier
            multiplier = multiplier * 128
        Loop While (one(0) And 128) <> 0
        If length > 0 Then
            Dim rest(length - 1) As Byte
            ReadExactly(source, rest, length)
        End If
    End Sub

    Private Sub ReadExactly(ByVal source As Stream, ByVal buffer As Byte(), ByVal count As Integer)
        Dim got As Integer = 0
        Do While got < count
            Dim n As Integer = source.Read(buffer, got, count - got)
            If n <= 0 Then Throw New IOException("MQTT connection closed")
            got = got + n
        Loop
    End Sub

End Module
End Namespace

Imports System.IO.Ports
Imports System.Threading

Namespace LANVOLOR
    ''' <summary>
    ''' Capture channel of mode 2 (used below Windows 7 where the sniffer control can't be made):
    ''' the program reads the port itself, so the printer's data must come in on it (e.g. the
    ''' ordering program prints to one end of a port pair and this is the other end). The port is
    ''' read at 9600 baud, 8 data bits, no parity, one stop bit, as the program's printer test
    ''' does. Bytes are cut into chunks as SerialMonitorSupportSubEltima cuts them: a quiet gap
    ''' of 0.7 s closes a chunk, a chunk shorter than 105 bytes is dropped, at most 10240 bytes
    ''' are held pending and the oldest chunk goes when more than 100 are kept.
    ''' </summary>
    Public Class SerialMonitorSupportSubHhd2

        Private Const MaxBufferCount As Integer = 100
        Private Const MaxPendingLength As Integer = 10240
        Private Const MinChunkLength As Integer = 105
        Private Const QuietTicks As Long = 7000000

        Private ReadOnly _lock As New Object
        Private _port As SerialPort
        Private _portName As String = ""
        Private _pending(MaxPendingLength) As Byte
        Private _pendingLength As Integer = 0
        Private _lastTicks As Long = 0
        Private _chunks As New List(Of Byte())

        Public Function Init(ByVal portName As String) As Boolean
            Close()

            Dim port As New SerialPort(portName, 9600, Parity.None, 8, StopBits.One)
            port.ReadTimeout = 500
            Try
                port.Open()
            Catch ex As Exception
                port.Dispose()
                Return False
            End Try

            _port = port
            _portName = portName

            Dim reader As New Thread(Sub() ReadPort(port))
            reader.IsBackground = True
            reader.Name = "capture " & portName
            reader.Start()
            Return True
        End Function

        Public Sub Close()
            Dim port As SerialPort = _port
            _port = Nothing
            _portName = ""
            If port Is Nothing Then Return
            Try
                port.Close()
            Catch ex As Exception
            End Try
        End Sub

        Private Sub ReadPort(ByVal port As SerialPort)
            Dim buf(4095) As Byte
            While _port Is port
                Dim n As Integer
                Try
                    n = port.Read(buf, 0, buf.Length)
                Catch ex As TimeoutException
                    Continue While
                Catch ex As Exception
                    ' The port was closed or went away.
                    Exit While
                End Try
                AddBytes(buf, n)
            End While
        End Sub

        Private Sub AddBytes(ByVal buf As Byte(), ByVal n As Integer)
            SyncLock _lock
                FlushPending()
                _lastTicks = Now.Ticks
                For i As Integer = 0 To n - 1
                    ' At the cap the pending chunk and the rest of this read are dropped.
                    If _pendingLength >= MaxPendingLength Then
                        _pendingLength = 0
                        Return
                    End If
                    _pending(_pendingLength) = buf(i)
                    _pendingLength += 1
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Closes the pending bytes into a chunk when the quiet gap since the last read has
        ''' passed. Called under _lock.
        ''' </summary>
        Private Sub FlushPending()
            Dim nowTicks As Long = Now.Ticks

            If nowTicks - _lastTicks >= QuietTicks Then
                If _chunks.Count > MaxBufferCount Then
                    _chunks.RemoveAt(0)
                End If

                If _pendingLength < MinChunkLength Then
                    _pendingLength = 0
                Else
                    Dim chunk(_pendingLength - 1) As Byte
                    Array.Copy(_pending, chunk, _pendingLength)
                    _pendingLength = 0
                    _chunks.Add(chunk)
                End If
            End If
        End Sub

        Public Function GetListOfBytesBufAndClear() As List(Of Byte())
            SyncLock _lock
                FlushPending()
                Dim ret As List(Of Byte()) = _chunks
                _chunks = New List(Of Byte())
                Return ret
            End SyncLock
        End Function

        Public Function CheckDataCount() As Integer
            SyncLock _lock
                FlushPending()
                Return _chunks.Count
            End SyncLock
        End Function

        Public Function GetStatusXml() As String
            Dim port As SerialPort = _port
            Dim ret As String = "<port>" & _portName & "</port>"

            If port IsNot Nothing AndAlso port.IsOpen Then
                ret &= "<open>1</open>"
            Else
                ret &= "<open>0</open>"
            End If

            Return ret
        End Function

    End Class
End Namespace

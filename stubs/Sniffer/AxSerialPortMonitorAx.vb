' Stand-in for the serial port sniffer ActiveX control (AxspsnifferLib.AxSerialPortMonitorAx), a
' Windows COM control that can't be had here. It is a plain control, not an ActiveX host: the
' OcxState that the designer sets from the form's .resx is kept and not used.
'
' How it watches a port on this machine: Start(port) watches the path
'     <folder>/<port>
' where <folder> is the environment variable SNIFFER_DIR (default: the "sniffer" folder in the
' system's temp folder, e.g. /tmp/sniffer) and <port> is the port's own name without its folder
' ("COM1" stays "COM1", "/dev/ttyS0" becomes "ttyS0"). That path is either
'   - a plain file: the bytes appended to it after Start are what the printer on that port is
'     sent (e.g. printf '...' >> /tmp/sniffer/ttyS0), or
'   - a pty, a FIFO or a link to one: the bytes written to its other end are read as they come
'     (e.g. the link end of a pty pair made by socat, opened raw).
' Start answers False when the path does not exist, as for a port the machine does not have.
' OnOpenClose is raised with bOpen = True when watching begins and False when it ends; OnWrite is
' raised with e.data (Byte()) for every block read. Events are raised on the UI thread when Start
' is called there (an STA thread with the Windows Forms context), else on the watching thread.
' The other events (line states, baud rate, reads) are never raised: a file or pty has none.
Imports System.IO
Imports System.Threading

Namespace AxspsnifferLib
Public Class _ISerialPortMonitorAxEvents_OnDTREvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnDSREvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnDCDEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnCTSEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnRTSEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnBaudRateEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnHandflowEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnLineControlEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnTimeoutsEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnOpenCloseEvent
    Public bOpen As Boolean
    Public Sub New(ByVal bOpen As Boolean)
        Me.bOpen = bOpen
    End Sub
End Class
Public Class _ISerialPortMonitorAxEvents_OnReadEvent
    Public data As Object
End Class
Public Class _ISerialPortMonitorAxEvents_OnWriteEvent
    Public data As Object
    Public Sub New(ByVal data As Byte())
        Me.data = data
    End Sub
End Class

Public Class AxSerialPortMonitorAx
    Inherits System.Windows.Forms.Control
    Implements System.ComponentModel.ISupportInitialize

    Public Event OnDTR(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnDTREvent)
    Public Event OnDSR(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnDSREvent)
    Public Event OnDCD(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnDCDEvent)
    Public Event OnCTS(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnCTSEvent)
    Public Event OnRTS(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnRTSEvent)
    Public Event OnBaudRate(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnBaudRateEvent)
    Public Event OnHandflow(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnHandflowEvent)
    Public Event OnLineControl(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnLineControlEvent)
    Public Event OnTimeouts(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnTimeoutsEvent)
    Public Event OnOpenClose(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnOpenCloseEvent)
    Public Event OnRead(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnReadEvent)
    Public Event OnWrite(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnWriteEvent)
    Public Event OnRing(ByVal sender As Object, ByVal e As System.EventArgs)

    Private _ocxState As System.Windows.Forms.AxHost.State
    Private _watchThread As Thread
    Private _stream As Stream
    Private _context As SynchronizationContext
    Private _sniffing As Boolean
    Private _startLength As Long

    ''' <summary>Kept for the designer; the stand-in has no ActiveX state to restore.</summary>
    Public Property OcxState As System.Windows.Forms.AxHost.State
        Get
            Return _ocxState
        End Get
        Set(ByVal value As System.Windows.Forms.AxHost.State)
            _ocxState = value
        End Set
    End Property

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub

    ''' <summary>The file or pty that stands for the port (see the top of this file).</summary>
    Public Shared Function GetWatchPath(ByVal port As String) As String
        Dim folder As String = Environment.GetEnvironmentVariable("SNIFFER_DIR")
        If String.IsNullOrEmpty(folder) Then
            folder = Path.Combine(Path.GetTempPath(), "sniffer")
        End If
        Return Path.Combine(folder, Path.GetFileName(port.Replace("\", "/")))
    End Function

    Public Function Start(ByVal port As String) As Boolean
        If _sniffing Then Return False
        If String.IsNullOrEmpty(port) Then Return False

        Dim watchPath As String = GetWatchPath(port)
        If Not File.Exists(watchPath) Then Return False

        ' The UI thread: a single-threaded apartment with the Windows Forms context.
        If Thread.CurrentThread.GetApartmentState() = ApartmentState.STA AndAlso
           TypeOf SynchronizationContext.Current Is System.Windows.Forms.WindowsFormsSynchronizationContext Then
            _context = SynchronizationContext.Current
        Else
            _context = Nothing
        End If

        _startLength = New FileInfo(watchPath).Length
        _sniffing = True
        _watchThread = New Thread(Sub() Watch(watchPath))
        _watchThread.IsBackground = True
        _watchThread.Name = "sniffer " & port
        _watchThread.Start()
        Return True
    End Function

    Public Function [Stop]() As Boolean
        If Not _sniffing Then Return True
        _sniffing = False
        Try
            ' Closing the stream ends a read that waits on a pty or FIFO.
            If _stream IsNot Nothing Then _stream.Close()
        Catch
        End Try
        Raise(Sub() RaiseEvent OnOpenClose(Me, New _ISerialPortMonitorAxEvents_OnOpenCloseEvent(False)))
        Return True
    End Function

    Public Function IsSniffed() As Boolean
        Return _sniffing
    End Function

    Private Sub Watch(ByVal watchPath As String)
        Try
            ' A FIFO's open waits here for its writer, so the open is done on this thread.
            _stream = New FileStream(watchPath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete, 1)
            If Not _sniffing Then
                _stream.Close()
                Return
            End If
            Raise(Sub() RaiseEvent OnOpenClose(Me, New _ISerialPortMonitorAxEvents_OnOpenCloseEvent(True)))

            Dim buf(4095) As Byte
            If _stream.CanSeek Then
                ' A plain file: only what is appended after Start is sent to the printer.
                Dim position As Long = _startLength
                While _sniffing
                    Dim length As Long = _stream.Length
                    If length < position Then position = 0
                    If length > position Then
                        _stream.Seek(position, SeekOrigin.Begin)
                        Dim n As Integer = _stream.Read(buf, 0, CInt(Math.Min(buf.Length, length - position)))
                        If n > 0 Then
                            position += n
                            Send(buf, n)
                            Continue While
                        End If
                    End If
                    Thread.Sleep(50)
                End While
            Else
                ' A pty or FIFO: each read returns what has been written so far.
                While _sniffing
                    Dim n As Integer = _stream.Read(buf, 0, buf.Length)
                    If n > 0 Then
                        Send(buf, n)
                    ElseIf n = 0 Then
                        ' The writer has gone; wait for the next one.
                        Thread.Sleep(50)
                    End If
                End While
            End If
        Catch ex As Exception
            ' A read ended by Stop, or a path that went away: watching ends.
        Finally
            If _stream IsNot Nothing Then
                Try
                    _stream.Close()
                Catch
                End Try
            End If
            ' Ended without Stop (the port went away): the port counts as closed.
            If _sniffing Then
                _sniffing = False
                Raise(Sub() RaiseEvent OnOpenClose(Me, New _ISerialPortMonitorAxEvents_OnOpenCloseEvent(False)))
            End If
        End Try
    End Sub

    Private Sub Send(ByVal buf As Byte(), ByVal n As Integer)
        Dim data(n - 1) As Byte
        Array.Copy(buf, data, n)
        Raise(Sub() RaiseEvent OnWrite(Me, New _ISerialPortMonitorAxEvents_OnWriteEvent(data)))
    End Sub

    Private Sub Raise(ByVal raiseIt As Action)
        If _context IsNot Nothing Then
            _context.Post(Sub(state) raiseIt(), Nothing)
        Else
            raiseIt()
        End If
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then [Stop]()
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace

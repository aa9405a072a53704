' Wraps a serial-port monitoring control in a form that sniffs one port and collects the bytes
' seen in its write events into chunks. Init or Button1 starts monitoring through StartMonitor.
' Each OnWrite appends bytes to a fixed receive buffer, and FlushBuffer turns that pending run
' into a list entry once 0.7 s has passed since the last write. Callers poll CheckDataCount and
' drain chunks with GetListOfBytesBufAndClear, and both share the buffer list and the pending-byte
' counter with OnWrite. Closing or disposing the form stops monitoring.
Namespace LANVOLOR
    Public Class SerialMonitorSupportSubEltima

        Private m_sPortName As String = ""
        Private AHPRecvEvtCnt As Integer = 0
        Private PortRecvEvtCnt As Integer = 0
        Private m_bOpened As Boolean = False

        ''' <summary>
        ''' Pending bytes from write events. Indices 0 to 10240 exist, but OnWrite stops filling at
        ''' 10240 bytes.
        ''' </summary>
        Private m_RecvBuffer(10240) As Byte
        Private m_iBufferLength As Integer = 0
        ''' <summary>
        ''' Ticks of the latest write. Because it starts at 0, the first FlushBuffer always treats
        ''' the quiet gap as elapsed.
        ''' </summary>
        Private m_lLastTicks As Long = 0
        ''' <summary>
        ''' Completed chunks awaiting a caller. FlushBuffer holds it to at most 101 entries by
        ''' dropping the oldest.
        ''' </summary>
        Private m_BufferList As New List(Of Byte())

        Private Const MaxBufferCount As Integer = 100

        Public Sub New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

        End Sub

        Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
            Me.Dispose()
        End Sub

        ''' <summary>
        ''' Disposed and FormClosing both stop monitoring. Once the control no longer reports
        ''' sniffing, a second call returns early.
        ''' </summary>
        Private Sub SerialMonitorSupportSubEltima_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
            StopMonitor()

        End Sub

        Private Sub SerialMonitorSupportSubEltima_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            StopMonitor()
        End Sub



        Private Sub SerialMonitorSupportSubEltima_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        End Sub

        Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        End Sub

        ''' <summary>
        ''' Returns True when nothing is being sniffed or when Stop succeeds. Only a False from Stop
        ''' gives False, and any exception is swallowed and reported as True.
        ''' </summary>
        Private Function StopMonitor() As Boolean

            Try
                If Not AxSerialPortMonitorAx1.IsSniffed Then Return True

                If Not AxSerialPortMonitorAx1.Stop() Then
                    Return False
                End If

            Catch ex As Exception

            End Try

            Return True

        End Function

#Region "old"
        Private Function StartMonitor(ByVal sPortName As String) As Boolean

            ' If the control is already sniffing and the combo box names the same port, that
            ' counts as success without a restart. Otherwise monitoring is stopped first.
            If AxSerialPortMonitorAx1.IsSniffed() Then
                If ComboBoxPort.Text.Equals(sPortName) Then
                    Return True
                End If

                Call StopMonitor()
            End If
            AHPRecvEvtCnt = 0
            PortRecvEvtCnt = 0

            If Not AxSerialPortMonitorAx1.Start(sPortName) Then
                Dim restarted As Boolean = False

                ' After a failed start, up to two more attempts follow. Each one comes after a
                ' stop and a pass of the message loop.
                For n As Integer = 0 To 1
                    Call StopMonitor()
                    Application.DoEvents()

                    If AxSerialPortMonitorAx1.Start(sPortName) Then
                        restarted = True
                        Exit For
                    End If
                Next

                If Not restarted Then
                    Return False
                End If
            End If

            Return True

        End Function


        ''' <summary>
        ''' Flips the sniffing state: a running monitor is stopped, and an idle one is started on
        ''' the given port.
        ''' </summary>
        Private Function ToggleMonitor(ByVal sPortName As String) As Boolean
            If AxSerialPortMonitorAx1.IsSniffed() Then
                Return StopMonitor()

            End If
            Return StartMonitor(sPortName)
        End Function

        Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
            ToggleMonitor(ComboBoxPort.SelectedItem.ToString)
        End Sub
#End Region

#Region "serial"

        Private Sub AxSerialPortMonitorAx1_OnDTR(ByVal sender As Object, ByVal e As AxspsnifferLib._ISerialPortMonitorAxEvents_OnDTREvent) Handles AxSerialPortMonitorAx1.OnDTR

        End Sub

        Private Sub AxSerialPortMonitorAx1_OnDSR(ByVal sender As Object, ByVal e As AxspsnifferLib._ISerialPortMonitorAxEvents_OnDSREvent) Handles AxSerialPortMonitorAx1.OnDSR

        End Sub

        Private Sub AxSerialPortMonitorAx1_OnDCD(ByVal sender As Object, ByVal e As AxspsnifferLib._ISerialPortMonitorAxEvents_OnDCDEvent) Handles AxSerialPortMonitorAx1.OnDCD

        End Sub

        Private Sub AxSerialPortMonitorAx1_OnCTS(ByVal sender As Object, ByVal e As AxspsnifferLib._ISerialPortMonitorAxEvents_OnCTSEvent) Handles AxSerialPortMonitorAx1.OnCTS

        End Sub

        Private Sub AxSerialPortMonitorAx1_OnRTS(ByVal sender As Object, ByVal e As AxspsnifferLib._ISerialPortMonitorAxEvents_OnRTSEvent) Handles AxSerialPortMonitorAx1.OnRTS

        End Sub

        Private Sub AxSerialPortMonitorAx1_OnRing(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxSerialPortMonitorAx1.OnRing

        End Sub

        Private Sub AxSerialPortMonitorAx1_OnBaudRate(ByVal sender As Object, ByVal e As AxspsnifferLib._ISerialPortMonitorAxEvents_OnBaudRateEvent) Handles AxSerialPortMonitorAx1.OnBaudRate

        End Sub

        Private Sub AxSerialPortMonitorAx1_OnHandflow(ByVal sender As Object, ByVal e As AxspsnifferLib._ISerialPortMonitorAxEvents_OnHandflowEvent) Handles AxSerialPortMonitorAx1.OnHandflow

        End Sub

        Private Sub AxSerialPortMonitorAx1_OnLineControl(ByVal sender As Object, ByVal e As AxspsnifferLib._ISerialPortMonitorAxEvents_OnLineControlEvent) Handles AxSerialPortMonitorAx1.OnLineControl

        End Sub

        Private Sub AxSerialPortMonitorAx1_OnTimeouts(ByVal sender As Object, ByVal e As AxspsnifferLib._ISerialPortMonitorAxEvents_OnTimeoutsEvent) Handles AxSerialPortMonitorAx1.OnTimeouts

        End Sub

        Private Sub AxSerialPortMonitorAx1_OnOpenClose(ByVal sender As Object, ByVal e As AxspsnifferLib._ISerialPortMonitorAxEvents_OnOpenCloseEvent) Handles AxSerialPortMonitorAx1.OnOpenClose
            ' m_bOpened follows the open or close state reported for the monitored port.
            If e.bOpen Then
                m_bOpened = True
            Else
                m_bOpened = False


            End If


        End Sub

        Private Sub AxSerialPortMonitorAx1_OnRead(ByVal sender As Object, ByVal e As AxspsnifferLib._ISerialPortMonitorAxEvents_OnReadEvent) Handles AxSerialPortMonitorAx1.OnRead

        End Sub

        Private Sub FlushBuffer()
            Dim nowtick As Long = Now.Ticks

            ' 7000000 ticks of 100 ns is 0.7 s of quiet since the last write. Shorter gaps leave
            ' the pending run growing.
            If nowtick - m_lLastTicks >= 7000000 Then

                ' The oldest entry goes when more than 100 are held, even if no chunk is added
                ' below. For example, at 101 entries one is dropped and a new chunk brings the
                ' count back to 101.
                If m_BufferList.Count > MaxBufferCount Then
                    m_BufferList.RemoveAt(0)
                End If

                ' Runs shorter than 105 bytes are discarded. For example, 104 pending bytes just
                ' reset the length to 0.
                If m_iBufferLength < 105 Then
                    m_iBufferLength = 0
                Else
                    Dim bufk(m_iBufferLength - 1) As Byte
                    Array.Copy(m_RecvBuffer, bufk, m_iBufferLength)
                    m_iBufferLength = 0

                    m_BufferList.Add(bufk)
                End If
            End If

            ' The last-write time is updated in OnWrite only, so the quiet gap counts from the
            ' latest write, not from calls by CheckDataCount or GetListOfBytesBufAndClear.
        End Sub

        Private Sub AxSerialPortMonitorAx1_OnWrite(ByVal sender As Object, ByVal e As AxspsnifferLib._ISerialPortMonitorAxEvents_OnWriteEvent) Handles AxSerialPortMonitorAx1.OnWrite
            Dim bs() As Byte = CType(e.data, Byte())
            ' Flushing before stamping the time lets a write that arrives after a 0.7 s gap close
            ' the previous run as its own chunk. Each chunk therefore holds writes spaced less
            ' than 0.7 s apart.
            Call FlushBuffer()
            m_lLastTicks = Now.Ticks
            For n As Integer = 0 To bs.Length - 1
                ' At 10240 pending bytes, the whole run and both counters are reset and the rest
                ' of this write is dropped.
                If m_iBufferLength >= 1024 + 1024 * 9 Then
                    m_iBufferLength = 0
                    PortRecvEvtCnt = 0
                    AHPRecvEvtCnt = 0
                    Return
                End If
                m_RecvBuffer(m_iBufferLength) = bs(n)
                m_iBufferLength += 1

            Next

            ' Counts bytes delivered by write events. The count is reset only on the buffer limit
            ' above or by StartMonitor.
            PortRecvEvtCnt += e.data.GetLength(0)

        End Sub
#End Region

        Public Function GetListOfBytesBufAndClear() As List(Of Byte())
            Call FlushBuffer()
            ' The list is handed over and replaced rather than emptied, so later writes never
            ' reach the returned list.
            Dim ret As List(Of Byte()) = m_BufferList
            m_BufferList = New List(Of Byte())
            Return ret
        End Function

        Public Function CheckDataCount() As Integer
            ' Flushes first, so a run that has gone quiet is counted without waiting for another
            ' write.
            Call FlushBuffer()
            Return m_BufferList.Count
        End Function

        Public Function GetStatusXml() As String
            Dim ret As String = ""

            'オープンステータス
            ret += "<port>" + ComboBoxPort.Text.Trim + "</port>"
            ' The open flag reflects the control's sniffing state, not m_bOpened.
            If AxSerialPortMonitorAx1.IsSniffed Then
                ret += "<open>1</open>"

            Else
                ret += "<open>0</open>"

            End If

            Return ret
        End Function

        Public Function Init(ByVal sPortName As String) As Boolean

            If Not StartMonitor(sPortName) Then

                ' Clearing the port text makes GetStatusXml report an empty port after a failed
                ' start.
                ComboBoxPort.Text = ""
                Return False

            End If

            ComboBoxPort.Text = sPortName

            Try
                ' Preloads the pending buffer from a fixed file and ignores any read error.
                ' Because m_lLastTicks starts at 0, the next flush turns 105 or more preloaded
                ' bytes into a chunk at once.
                Dim _inbs() As Byte = System.IO.File.ReadAllBytes("C:\tmp\srdata.txt")
                Array.Copy(_inbs, m_RecvBuffer, _inbs.Length)
                m_iBufferLength = _inbs.Length

            Catch ex As Exception

            End Try

            Return True

        End Function

    End Class
End Namespace

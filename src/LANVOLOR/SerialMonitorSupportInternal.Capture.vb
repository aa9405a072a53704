Imports System.IO
Imports System.IO.Ports

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Messages that ShowMessageOnce has shown in this run.
    ''' </summary>
    Private Shared ReadOnly _shownMessages As New List(Of String)

    Public Sub New()
        _buffer = ""
        _bufferedChunks = New List(Of Byte())
        _eltimaChannels = New List(Of SerialMonitorSupportSubEltima)
        _channelsTwo = New List(Of SerialMonitorSupportSubHhd2)
        _channelsThree = New List(Of SerialMonitorSupportSubHhd3)
    End Sub

    ''' <summary>
    ''' Starts the capture: the machine's serial ports are looked up and watched, unless a port is
    ''' watched already. bForceInit, or a forced init of SerialMonitorSupport, looks the ports up
    ''' again; channels that are watching keep running. Returns whether a port is watched.
    ''' </summary>
    Public Function Init(Optional ByVal bForceInit As Boolean = False) As Boolean
        If bForceInit OrElse SerialMonitorSupport.bForceInitFlag Then
            _hasDevices = False
        End If

        Try
            Return CheckAndRepairEnvironment()
        Catch ex As Exception
            ' With no port found, CheckAndRepairEnvironment starts the repair programs; where they
            ' can't be started the capture stays without a port.
            Return _hasDevices
        End Try
    End Function

    ''' <summary>
    ''' Stops every capture channel and releases its port. Text and blocks already taken from the
    ''' channels stay queued for GetDataXml.
    ''' </summary>
    Public Sub CloseAll()
        For Each channel As SerialMonitorSupportSubEltima In _eltimaChannels
            channel.Dispose()
        Next
        _eltimaChannels.Clear()

        For Each channel As SerialMonitorSupportSubHhd2 In _channelsTwo
            channel.Close()
        Next
        _channelsTwo.Clear()

        For Each channel As SerialMonitorSupportSubHhd3 In _channelsThree
            channel.Close()
        Next
        _channelsThree.Clear()

        _hasDevices = False
    End Sub

    Public Shared Function IsOsBelowWindows7() As Boolean
        Dim os As OperatingSystem = Environment.OSVersion

        If os.Platform = PlatformID.Win32Windows Then Return True
        Return os.Platform = PlatformID.Win32NT AndAlso os.Version < New Version(6, 1)
    End Function

    ''' <summary>
    ''' Watches the machine's serial ports with the channels of the capture mode: 1 sniffs what
    ''' other programs write to a port (SerialMonitorSupportSubEltima); where the sniffer control
    ''' can't be made, the program reads the ports itself, mode 2 below Windows 7
    ''' (SerialMonitorSupportSubHhd2) and mode 3 otherwise (SerialMonitorSupportSubHhd3). Ports
    ''' already watched keep their channel. Returns whether a port is watched.
    ''' </summary>
    Private Function LoadDevices() As Boolean
        Dim portNames As String() = SerialPort.GetPortNames()

        If _activeChannel < 1 OrElse _activeChannel > 3 Then
            Try
                Using probe As New SerialMonitorSupportSubEltima()
                End Using
                _activeChannel = 1
            Catch ex As Exception
                If IsOsBelowWindows7() Then
                    _activeChannel = 2
                Else
                    _activeChannel = 3
                End If
            End Try
        End If

        Return RefreshChannels(portNames) > 0
    End Function

    ''' <summary>
    ''' Gets the active mode's channels ready for a poll: a channel whose port has closed is
    ''' started on it again, and dropped when that fails. Returns whether a port is watched.
    ''' </summary>
    Private Function InitByMode() As Boolean
        _hasDevices = RefreshChannels(Nothing) > 0
        Return _hasDevices
    End Function

    ''' <summary>
    ''' Keeps the active mode's channels running (see InitByMode) and adds a channel for each of
    ''' portNames not watched yet. Returns the number of channels.
    ''' </summary>
    Private Function RefreshChannels(ByVal portNames As String()) As Integer
        Select Case _activeChannel
            Case 1
                Dim watched As New List(Of String)
                For i As Integer = _eltimaChannels.Count - 1 To 0 Step -1
                    Dim channel As SerialMonitorSupportSubEltima = _eltimaChannels(i)
                    Dim portName As String = KeepChannelOpen(channel.GetStatusXml(), AddressOf channel.Init)
                    If portName.Equals("") Then
                        channel.Dispose()
                        _eltimaChannels.RemoveAt(i)
                    Else
                        watched.Add(portName)
                    End If
                Next
                If portNames IsNot Nothing Then
                    For Each portName As String In portNames
                        If watched.Contains(portName) Then Continue For
                        Dim channel As New SerialMonitorSupportSubEltima()
                        If channel.Init(portName) Then
                            _eltimaChannels.Add(channel)
                        Else
                            channel.Dispose()
                        End If
                    Next
                End If
                Return _eltimaChannels.Count
            Case 2
                Return RefreshPortChannels(_channelsTwo, portNames)
            Case 3
                Return RefreshPortChannels(_channelsThree, portNames)
        End Select
        Return 0
    End Function

    Private Function RefreshPortChannels(Of T As {SerialMonitorSupportSubHhd2, New})(ByVal channels As List(Of T), ByVal portNames As String()) As Integer
        Dim watched As New List(Of String)
        For i As Integer = channels.Count - 1 To 0 Step -1
            Dim channel As T = channels(i)
            Dim portName As String = KeepChannelOpen(channel.GetStatusXml(), AddressOf channel.Init)
            If portName.Equals("") Then
                channel.Close()
                channels.RemoveAt(i)
            Else
                watched.Add(portName)
            End If
        Next
        If portNames IsNot Nothing Then
            For Each portName As String In portNames
                If watched.Contains(portName) Then Continue For
                Dim channel As New T()
                If channel.Init(portName) Then
                    channels.Add(channel)
                Else
                    channel.Close()
                End If
            Next
        End If
        Return channels.Count
    End Function

    ''' <summary>
    ''' From a channel's status (&lt;port&gt;, &lt;open&gt;): the port it watches, started again
    ''' with startOnPort when it has closed; "" when it watches none.
    ''' </summary>
    Private Function KeepChannelOpen(ByVal statusXml As String, ByVal startOnPort As Func(Of String, Boolean)) As String
        Dim portName As String = ExtractTaggedValue(statusXml, "port")

        If portName.Equals("") Then Return ""
        If ExtractTaggedValue(statusXml, "open").Equals("1") Then Return portName
        If startOnPort(portName) Then Return portName
        Return ""
    End Function

    ''' <summary>
    ''' Shows the wait cursor while the ports are looked up; it goes back by itself once the
    ''' program handles input again.
    ''' </summary>
    Private Sub ShowPleaseWait()
        Cursor.Current = Cursors.WaitCursor
    End Sub

    Private Sub ShowMessageOnce(ByVal message As String)
        SyncLock _shownMessages
            If _shownMessages.Contains(message) Then Return
            _shownMessages.Add(message)
        End SyncLock

        MessageBox.Show(message)
    End Sub

    ''' <summary>
    ''' Puts a newer copy of the program, left beside it as "&lt;program&gt;.new", in the place of
    ''' the running file, which is kept as "&lt;program&gt;.old" (a running program's file can be
    ''' renamed but not overwritten). Nothing happens without a newer copy.
    ''' </summary>
    Private Sub ReplaceOldFile()
        Dim programFile As String = Application.ExecutablePath
        Dim newFile As String = programFile & ".new"
        Dim oldFile As String = programFile & ".old"

        If Not File.Exists(newFile) Then Return

        Try
            If File.Exists(oldFile) Then File.Delete(oldFile)
            File.Move(programFile, oldFile)
            File.Move(newFile, programFile)
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace

' Plays audio files through MCI string commands and optionally downloads them over HTTP first.
' Every public entry point ends in PlayFile. PlayFile either queues the request on a one-second
' timer while another device reports activity, or closes the current device, opens the file with a
' type picked from its extension, applies an optional volume and starts playback. The module-level
' fields carry state between calls: whether a device is open, and which file and volume are
' waiting for the timer to retry.
Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Media
    Friend Module MciPlayer

        ''' <summary>
        ''' Set by OpenDevice and cleared by CloseDevice; PlayDevice does nothing while it is False.
        ''' </summary>
        Private deviceOpen As Boolean
        Public Const CommandId As Integer = 13
        Public Const CommandFlags As Integer = 8388608
        ''' <summary>
        ''' A Windows Forms timer, so Tick is raised through the message loop of the thread that
        ''' owns it rather than on a worker thread.
        ''' </summary>
        Private playTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer
        ''' <summary>
        ''' Holds the file queued while another device is busy. An empty value means nothing is
        ''' queued, so the next busy request configures the timer afresh.
        ''' </summary>
        Private pendingFile As String = ""
        Private pendingVolume As Long = 0

        ' winmm.dll can't be loaded here: the call goes through the stand-in in Winmm.vb.
        Public Function mciSendString(command As String, returnString As StringBuilder, returnLength As Integer, callback As IntPtr) As Long
            Return Winmm.mciSendString(command, returnString, returnLength, callback)
        End Function

        Private Declare Auto Function mciSendCommand Lib "winmm.dll" Alias "mciSendCommandA" (ByVal deviceId As Integer, ByVal message As Integer, ByVal flags As Integer, ByRef params As MciCommandParams) As Integer

        Private Declare Function mciGetDeviceID Lib "winmm.dll" Alias "mciGetDeviceIDA" (ByVal deviceName As String) As Integer

        ''' <summary>
        ''' Streams the response body into fileName and returns False if any step throws. The buffer
        ''' holds 100001 bytes. Each Read starts at index 0 because offset is reset after every
        ''' write, so each pass writes exactly the bytes just read. The loop ends when Read returns
        ''' 0.
        ''' </summary>
        Private Function DownloadFile(url As String, fileName As String) As Boolean
            Try
                Dim request As HttpWebRequest = WebRequest.Create(url)

                request.UserAgent = StringTable.StringTable.GetString(786838)
                ' With Proxy set to Nothing the request goes straight to the host without any
                ' proxy.
                request.Proxy = Nothing
                Dim response As HttpWebResponse = request.GetResponse()
                Dim responseStream As Stream = response.GetResponseStream()

                Dim buffer(100000) As Byte
                Dim bufferLength As Integer
                Dim offset As Integer
                bufferLength = buffer.Length
                offset = 0
                Dim output As New FileStream(fileName, FileMode.OpenOrCreate, FileAccess.Write)
                While bufferLength > 0
                    Dim read As Integer = responseStream.Read(buffer, offset, bufferLength)
                    If read = 0 Then Exit While
                    offset += read
                    output.Write(buffer, 0, offset)
                    offset = 0
                End While
                responseStream.Close()
                output.Close()
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        ''' <summary>
        ''' Errors from the close command are swallowed, so deviceOpen is always reset afterwards.
        ''' </summary>
        Private Sub CloseDevice()
            Try
                mciSendString(StringTable.StringTable.GetString(786884), Nothing, 0, IntPtr.Zero)
            Catch ex As Exception

            End Try
            deviceOpen = False
        End Sub

        Private Sub OpenDevice(fileName As String)
            ' The device type is chosen from the last four characters, upper-cased, so "song.mp3"
            ' is compared as ".MP3". Any extension not listed falls to the final default type.
            Dim extension As String = UCase(Right(fileName, 4))
            Dim deviceType As String

            If extension = StringTable.StringTable.GetString(786918) Then
                deviceType = StringTable.StringTable.GetString(786930)
            ElseIf extension = StringTable.StringTable.GetString(786952) Then
                deviceType = StringTable.StringTable.GetString(786964)
            ElseIf extension = StringTable.StringTable.GetString(786984) Then
                deviceType = StringTable.StringTable.GetString(786996)
            ElseIf extension = StringTable.StringTable.GetString(787018) Then
                deviceType = StringTable.StringTable.GetString(787030)
            ElseIf extension = StringTable.StringTable.GetString(787052) OrElse extension = StringTable.StringTable.GetString(787064) Then
                deviceType = StringTable.StringTable.GetString(787076)
            Else
                deviceType = StringTable.StringTable.GetString(787098)
            End If

            Dim command As String = StringTable.StringTable.GetString(787120) & fileName & StringTable.StringTable.GetString(787136) & deviceType & StringTable.StringTable.GetString(787154)

            ' If the send throws, result stays 0 and the open is treated as successful.
            Dim result As Long
            Try
                result = mciSendString(command, Nothing, 0, IntPtr.Zero)
            Catch ex As Exception
                'play error.
            End Try

            ' Only a result of 266 stops the open. Any other return value still reaches the code
            ' below and marks the device open.
            If result = 266 Then
                MessageBox.Show(StringTable.StringTable.GetString(787190))
                deviceOpen = False
                Return
            End If
            Dim deviceId As Long
            Dim deviceName As String
            Dim params As MciCommandParams

            Try
                deviceName = StringTable.StringTable.GetString(787228)
                deviceId = mciGetDeviceID(deviceName)
                params.Callback = 0
                ' Failures here are ignored, and the device is marked open regardless of the
                ' outcome.
                mciSendCommand(deviceId, CommandId, CommandFlags, params)

            Catch ex As Exception
                ''Continue...
            End Try

            deviceOpen = True
        End Sub

        ''' <summary>
        ''' The wait flag appends an extra suffix to the command; PlayFile always calls this with
        ''' False.
        ''' </summary>
        Private Sub PlayDevice(wait As Boolean)
            If deviceOpen = False Then Return

            Dim command As String = StringTable.StringTable.GetString(787250)
            If wait Then command = command & StringTable.StringTable.GetString(787282)
            Try
                mciSendString(command, Nothing, 0, IntPtr.Zero)
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Queries MCI into a 256-character buffer and reports True when the reply contains either
        ''' of two marker strings. PlayFile uses the result to decide whether to postpone playback.
        ''' </summary>
        Function HasActiveDevice() As Boolean

            Dim bufferSize As Integer = 256
            Dim buffer As System.Text.StringBuilder = New System.Text.StringBuilder(bufferSize)

            mciSendString(StringTable.StringTable.GetString(787300), buffer, bufferSize, IntPtr.Zero)

            Dim info As String = buffer.ToString
            If (info.IndexOf(StringTable.StringTable.GetString(787346)) >= 0) Or (info.IndexOf(StringTable.StringTable.GetString(787364)) >= 0) Then
                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' Stops the timer before retrying. PlayFile restarts it if a device is still busy, so
        ''' retries repeat once a second until playback can proceed.
        ''' </summary>
        Private Sub PlayTimer_Tick(sender As Object, e As System.EventArgs)

            playTimer.Stop()
            PlayFile(pendingFile, pendingVolume, True)

        End Sub

        ''' <summary>
        ''' A missing file with an empty name returns silently, while any other missing name shows a
        ''' message. The delay path applies only when delayIfBusy is True.
        ''' </summary>
        Public Sub PlayFile(fileName As String, volume As Long, delayIfBusy As Boolean)
            If Not System.IO.File.Exists(fileName) Then
                If fileName = "" Then Return
                MessageBox.Show(fileName & StringTable.StringTable.GetString(787374))
                Return
            End If
            If delayIfBusy = True Then
                If HasActiveDevice() Then
                    ' A repeat request for the already queued file just restarts the timer,
                    ' keeping the volume stored the first time.
                    If pendingFile.Equals(fileName) Then
                        playTimer.Start()
                    Else
                        pendingFile = fileName
                        pendingVolume = volume
                        playTimer.Interval = 1000
                        ' Removing the handler before adding it keeps exactly one Tick
                        ' subscription however many times a new file is queued.
                        RemoveHandler playTimer.Tick, AddressOf PlayTimer_Tick
                        AddHandler playTimer.Tick, AddressOf PlayTimer_Tick
                        playTimer.Start()
                    End If
                    Return
                Else
                    ' Once nothing is busy, the queue is cleared so a later busy request goes
                    ' through the full setup branch.
                    pendingFile = ""
                End If
            End If
            Try
                ' The previous device is closed first so the new open does not conflict with a
                ' device that is still open.
                CloseDevice()
                OpenDevice(fileName)

                ' Only volumes from 1 to 100 send a command, scaled by ten, so 50 becomes 500. A
                ' volume of 0 or one out of range keeps the device's own level.
                If volume > 0 And volume <= 100 Then
                    Dim mciVolume As Long = volume * 10
                    Dim deviceAlias As String = StringTable.StringTable.GetString(787406)
                    'Volume is set between 0 to 1000 default 1000
                    mciSendString(StringTable.StringTable.GetString(787428) & deviceAlias & StringTable.StringTable.GetString(787450) & mciVolume, Nothing, 0, IntPtr.Zero)
                End If
                PlayDevice(False)
            Catch ex As Exception
                Err.Description = StringTable.StringTable.GetString(787476)
            End Try
        End Sub

        ''' <summary>
        ''' First tries source as a local path, then a name built by stripping two substrings from
        ''' source. Only when both are missing does it download, and only to a target inside the
        ''' current folder.
        ''' </summary>
        Public Sub PlayOrDownload(source As String, volume As Long, delayIfBusy As Boolean)
            Dim fileName As String = source
            If Not File.Exists(fileName) Then
                fileName = source.Replace(StringTable.StringTable.GetString(787524), "").Replace(StringTable.StringTable.GetString(787530), "")
                If Not File.Exists(fileName) Then
                    If Not IsUnderCurrentFolder(fileName) OrElse Not DownloadFile(source, fileName) Then
                        MessageBox.Show(source & StringTable.StringTable.GetString(787536))
                        Return
                    End If
                End If
            End If
            PlayFile(fileName, volume, delayIfBusy)
        End Sub

        ''' <summary>
        ''' A separator is appended to the base folder so that a base of "C:\app" does not also
        ''' accept "C:\app2\x". The comparison ignores case, and any path error yields False.
        ''' </summary>
        Private Function IsUnderCurrentFolder(fileName As String) As Boolean
            Try
                Dim baseFolder As String = Path.GetFullPath(Directory.GetCurrentDirectory())
                If Not baseFolder.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                    baseFolder &= Path.DirectorySeparatorChar
                End If
                Dim fullPath As String = Path.GetFullPath(fileName)
                Return fullPath.StartsWith(baseFolder, StringComparison.OrdinalIgnoreCase)
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Always delays while another device is busy.
        ''' </summary>
        Public Sub PlayUrlToFile(url As String, fileName As String, volume As Long)
            DownloadAndPlay(url, fileName, volume, True)
        End Sub

        ''' <summary>
        ''' An existing fileName is played as is, with no download.
        ''' </summary>
        Public Sub DownloadAndPlay(url As String, fileName As String, volume As Long, delayIfBusy As Boolean)
            If Not File.Exists(fileName) Then
                If Not DownloadFile(url, fileName) Then
                    MessageBox.Show(fileName & StringTable.StringTable.GetString(787580))
                    Return
                End If
            End If
            PlayFile(fileName, volume, delayIfBusy)
        End Sub

        ''' <summary>
        ''' A volume of 0 skips the volume command in PlayFile.
        ''' </summary>
        Public Sub PlayLocalFile(fileName As String)
            PlayFile(fileName, 0, True)
        End Sub

        Public Sub PlayFileDefault(url As String)
            ' The local name is the last segment of url, so "a/b/c.wav" gives "c.wav".
            PlayIfNotBlocked(url, Path.GetFileName(url))
        End Sub

        Public Sub PlayIfNotBlocked(url As String, fileName As String)
            ' Nothing plays while MuteMode equals 1.
            If Not (Monitoring.SessionState.MuteMode = 1) Then
                PlayUrlToFile(url, fileName, 0)
            End If
        End Sub

        ''' <summary>
        ''' Passed by reference to mciSendCommand; OpenDevice sets only Callback, and the other
        ''' fields keep their zero defaults.
        ''' </summary>
        Public Structure MciCommandParams
            Public Reserved0 As Long
            Public Reserved1 As Long
            Public Reserved2 As Long
            Public Reserved3 As Long
            Public Callback As Long
            Public Width As Integer
            Public Height As Integer
            Public Depth As Integer
            Public Flags As Integer
            Public Reserved4 As Long
            Public Reserved5 As Long
            Public Channels As Integer
            Public SampleRate As Integer
            Public BufferSize As Integer
            Public Status As Integer
        End Structure

    End Module
End Namespace

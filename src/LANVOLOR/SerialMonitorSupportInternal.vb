' Collects captured serial data from one of three kinds of channel lists and turns it into display
' text, and prepares the capture environment when it is first needed. CheckAndRepairEnvironment
' loads devices and, if that fails, runs three external helpers and loads again. GetDataXml is the
' read path: text queued by SetDataWmcopyData comes first, then byte chunks already held in
' _bufferedChunks, then chunks drained from the list chosen by the shared _activeChannel. Each
' call passes at most one chunk to BuildOutput, which formats it and stores the result in
' Monitoring.SessionState. The other helpers search, slice and filter strings and byte arrays for
' these paths.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.IO.Ports
Imports leadcalls2
Imports leadcalls3
Imports System.Management
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports NumberInputControl


Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    ''' <summary>
    ''' Shared by all instances. GetDataXml drains _eltimaChannels for 1, _channelsTwo for 2 and
    ''' _channelsThree for 3; any other value drains nothing.
    ''' </summary>
    Private Shared _activeChannel As Integer
    ''' <summary>
    ''' Once True, CheckAndRepairEnvironment returns it at once without loading again.
    ''' </summary>
    Private _hasDevices As Boolean
    Private _eltimaChannels As List(Of SerialMonitorSupportSubEltima)
    Private _channelsTwo As List(Of SerialMonitorSupportSubHhd2)
    Private _channelsThree As List(Of SerialMonitorSupportSubHhd3)
    ''' <summary>
    ''' Text queued by SetDataWmcopyData. GetDataXml calls Equals on it, so it must hold a string,
    ''' not Nothing, before that call.
    ''' </summary>
    Private _buffer As String
    ''' <summary>
    ''' First-in, first-out backlog of drained chunks; GetDataXml hands out one per call from index
    ''' 0.
    ''' </summary>
    Private _bufferedChunks As List(Of Byte())

    Private Function CheckAndRepairEnvironment() As Boolean
        Dim returnError As Boolean = False

        If Not _hasDevices Then

            ' Set before the wait display and the load, so a call to this method that arrives
            ' before LoadDevices returns sees True and does not start a second check.
            _hasDevices = True

            ShowPleaseWait()

            _hasDevices = LoadDevices()

            If Not _hasDevices Then

                ' The three helpers run one after another. Process.Start can return Nothing when
                ' no new process is started, hence the checks, and each wait is capped at 120000
                ' ms.
                Using ProcSub5 As System.Diagnostics.Process = Process.Start(StringTable.StringTable.GetString(10770), StringTable.StringTable.GetString(10788))
                    If ProcSub5 IsNot Nothing Then ProcSub5.WaitForExit(120000)
                End Using

                Using ProcSub5 As System.Diagnostics.Process = Process.Start(StringTable.StringTable.GetString(10908), StringTable.StringTable.GetString(10926))
                    If ProcSub5 IsNot Nothing Then ProcSub5.WaitForExit(120000)
                End Using

                Using ProcSub10 As System.Diagnostics.Process = Process.Start(StringTable.StringTable.GetString(11014), StringTable.StringTable.GetString(11032))
                    If ProcSub10 IsNot Nothing Then ProcSub10.WaitForExit(120000)
                End Using

                ' Each helper is waited for (at most 120 seconds) before its process handle is
                ' released, so this second load runs after the helpers have finished.
                _hasDevices = LoadDevices()

                If _hasDevices Then
                    Return True
                End If

                Dim regValue As String
                Dim regValuesNotGuilty As String
                Dim NonTrustworthyOrigin As Boolean

                regValue = ""
                regValuesNotGuilty = ""
                NonTrustworthyOrigin = False

                ' A missing key leaves Reg as Nothing, and a missing value makes ToString fail;
                ' either error lands in the Catch, which empties both values.
                Try
                    Using Reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(StringTable.StringTable.GetString(11148), True)

                    regValue = Reg.GetValue(StringTable.StringTable.GetString(11234)).ToString

                    regValuesNotGuilty = Reg.GetValue(StringTable.StringTable.GetString(11256)).ToString
                    End Using

                Catch ex As Exception
                    regValue = ""
                    regValuesNotGuilty = ""
                End Try

                Try

                    Dim PlatfName As String
                    PlatfName = IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)

                    ' Case-insensitive containment test: the stored value must include the
                    ' executable's directory somewhere in it.
                    If regValue.ToLower.IndexOf(PlatfName.ToLower.Trim) >= 0 Then
                    Else
                        NonTrustworthyOrigin = True
                    End If

                    If Not regValuesNotGuilty.Equals(StringTable.StringTable.GetString(11270)) Then
                        NonTrustworthyOrigin = True
                    End If

                    NonTrustworthyOrigin = False

                    If NonTrustworthyOrigin Then

                        ReplaceOldFile()

                        'Call of some other program to make one last job.
                        Try
                            Using jobProc As System.Diagnostics.Process = Process.Start(StringTable.StringTable.GetString(11276), StringTable.StringTable.GetString(11296))
                                jobProc.WaitForInputIdle()
                                'Wait at most 120 seconds for the operation to end.
                                jobProc.WaitForExit(120000)
                            End Using
                        Catch exJobProcess As Exception
                        End Try

                        Try
                            If MessageBox.Show(StringTable.StringTable.GetString(11304), StringTable.StringTable.GetString(11404), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
                                System.Diagnostics.Process.Start(StringTable.StringTable.GetString(11420), StringTable.StringTable.GetString(11440))
                            Else
                                ShowMessageOnce(StringTable.StringTable.GetString(11458))
                            End If
                        Catch exShow As Exception
                        End Try

                        _hasDevices = True

                    End If

                Catch exGT As Exception

                End Try

            End If
        End If

        ' False here means both loads failed and no later branch set the flag.
        Return _hasDevices
    End Function

    ''' <summary>
    ''' Compares full module file paths, upper-cased, by substring, so a name can also match part of
    ''' a directory in a path.
    ''' </summary>
    Private Function IsModuleLoaded(ByVal moduleName As String) As Boolean
        For Each module1 As ProcessModule In Process.GetCurrentProcess().Modules
            Dim strFileName As String
            strFileName = module1.FileName
            If strFileName.ToUpper().Contains(moduleName.ToUpper()) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Each token is removed in a fixed order with a trim after every step, so a removal can leave
    ''' another token at the edge for the next trim to expose.
    ''' </summary>
    Private Function RemoveNoiseTokens(ByVal input As String) As String
        Dim text As String = input

        text = text.Replace(StringTable.StringTable.GetString(11548), "").Trim
        text = text.Replace(StringTable.StringTable.GetString(11612), "").Trim
        text = text.Replace(StringTable.StringTable.GetString(11626), "").Trim
        text = text.Replace(StringTable.StringTable.GetString(11642), "").Trim
        text = text.Replace(StringTable.StringTable.GetString(11662), "").Trim
        text = text.Replace(StringTable.StringTable.GetString(11686), "").Trim

        Return text
    End Function

    ''' <summary>
    ''' First keeps only characters from one allowed set, then peels edges one character at a time:
    ''' the first character is dropped while it fails the leading set; once it passes, the last
    ''' character is dropped while it fails the trailing set. The loop ends when both ends pass or
    ''' the text is empty.
    ''' </summary>
    Private Function TrimUnwantedEdges(ByVal input As String) As String
        Dim text As String = FilterChars(input, StringTable.StringTable.GetString(11698))

        While True
            If Not text.Length > 0 Then Exit While
            Dim edgeChar As String
            edgeChar = text.Substring(0, 1)
            If Not edgeChar.Equals(FilterChars(edgeChar, StringTable.StringTable.GetString(11728))) Then
                text = text.Substring(1)
            Else
                edgeChar = text.Substring(text.Length - 1)
                If Not edgeChar.Equals(FilterChars(edgeChar, StringTable.StringTable.GetString(11752))) Then
                    text = text.Substring(0, text.Length - 1)
                Else
                    Exit While
                End If
            End If
        End While

        Return text
    End Function

    ''' <summary>
    ''' Keeps the characters of input that occur in allowedChars, in their original order and with
    ''' repeats; an empty input gives an empty string.
    ''' </summary>
    Private Function FilterChars(ByVal input As String, ByVal allowedChars As String) As String

        Dim sb As New Text.StringBuilder
        Dim sChar As String
        For i As Integer = 0 To input.Length - 1
            sChar = input.Substring(i, 1)
            If allowedChars.IndexOf(sChar) >= 0 Then
                sb.Append(sChar)
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Returns the bytes between the first lBom and the first eom found from the start of that
    ''' lBom. Example: data {1,2,9,9,3}, lBom {1,2}, eom {3} gives start 0 and end 4, then start
    ''' becomes 2, and two bytes {9,9} are copied. Every failure returns the one-byte array {0},
    ''' never an empty array.
    ''' </summary>
    Private Function ExtractBetweenMarkers(ByVal DataBufL As Byte(), ByVal lBom As Byte(), ByVal eom As Byte()) As Byte()
        Dim returnBytes As Byte()
        Dim myNullArray As Byte() = New Byte() {0}
        Dim iStartIdx As Integer = IndexOfBytes(DataBufL, lBom, 0)
        Dim iE As Integer

        If iStartIdx < 0 Then
            returnBytes = myNullArray
        Else

            iE = IndexOfBytes(DataBufL, eom, iStartIdx)
            If iStartIdx < 0 Then
                returnBytes = myNullArray
            Else

                iStartIdx = iStartIdx + lBom.Length

                ' Covers an eom that was not found (-1), one that overlaps the lBom, and empty
                ' content between the markers.
                If iE <= iStartIdx Then
                    returnBytes = myNullArray
                Else

                    Dim RetArray() As Byte = New Byte(iE - iStartIdx - 1) {}

                    Try
                        Array.Copy(DataBufL, iStartIdx, RetArray, 0, iE - iStartIdx)
                    Catch ex As Exception
                        returnBytes = myNullArray
                        Return returnBytes
                    End Try

                    returnBytes = RetArray
                End If
            End If
        End If

        Return returnBytes
    End Function

    ''' <summary>
    ''' Plain left-to-right search. A negative startIndex counts as 0, and a pattern longer than the
    ''' remaining data skips the loop and gives -1. Example: data {5,6,7,6,7}, pattern {6,7},
    ''' startIndex 2 returns 3.
    ''' </summary>
    Private Function IndexOfBytes(ByVal data As Byte(), ByVal pattern As Byte(), ByVal startIndex As Integer) As Integer
        If data Is Nothing OrElse pattern Is Nothing OrElse pattern.Length = 0 Then Return -1
        For i As Integer = Math.Max(startIndex, 0) To data.Length - pattern.Length
            Dim j As Integer = 0
            While j < pattern.Length AndAlso data(i + j) = pattern(j)
                j = j + 1
            End While
            If j = pattern.Length Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Gives the text between the first startTag and the next endTag after it. Example: source
    ''' "a&lt;b&gt;x&lt;/b&gt;" with tags "&lt;b&gt;" and "&lt;/b&gt;" gives iaS = 4 and iaE = 5, so
    ''' strValOut is "x". An exception leaves strValOut empty and still returns True.
    ''' </summary>
    Private Function TryExtractBetween(ByVal source As String, ByVal startTag As String, ByVal endTag As String, ByRef strValOut As String) As Boolean
        Dim iaS As Integer
        Dim iaE As Integer

        Dim iLenToCopy As Integer

        strValOut = ""

        Try
            iaS = source.IndexOf(startTag) + startTag.Length
            ' A missing startTag makes IndexOf return -1, so iaS becomes startTag.Length - 1,
            ' which fails this test and the check below.
            If startTag.Length <= iaS Then
                iaE = source.IndexOf(endTag, iaS)
            Else
                iaE = 0
            End If

            If iaS < startTag.Length Or iaE < 0 Or iaE < iaS Then
                strValOut = ""
                Return False
            End If

            iLenToCopy = iaE - iaS

            strValOut = source.Substring(iaS, iLenToCopy)

        Catch ex As Exception

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Passing Nothing for lstBytesDataBuf works only with a non-empty copyData, because the other
    ''' branch reads Count.
    ''' </summary>
    Private Function BuildOutput(ByVal lstBytesDataBuf As List(Of Byte()), ByVal copyData As String) As String
        Dim returnStr As String

        Dim iCnt As Integer

        returnStr = ""

        If Not copyData.Equals("") Then
            returnStr = GetStrToLineUpAndCleanup(1, Nothing, copyData)

        Else
            ' With an empty list the loop adds nothing, so this fixed text is the result.
            If lstBytesDataBuf.Count < 1 Then
                returnStr = StringTable.StringTable.GetString(11776)
            End If


            iCnt = 1
            For Each chunk As Byte() In lstBytesDataBuf
                returnStr = returnStr & GetStrToLineUpAndCleanup(iCnt, chunk, "")

                ' Once the first marker appears anywhere in the accumulated text, iCnt stops
                ' advancing for the remaining chunks. Before that, it advances only when the
                ' output holds the marker built from the current iCnt.
                If returnStr.IndexOf(StringTable.StringTable.GetString(11836)) >= 0 Then

                ElseIf returnStr.IndexOf(StringTable.StringTable.GetString(11880) & iCnt & StringTable.StringTable.GetString(11892)) < 0 Then
                    Continue For
                Else
                    iCnt = iCnt + 1
                End If
            Next
        End If

        If returnStr.Equals("") Then
            returnStr = StringTable.StringTable.GetString(11898)
        End If

        ' Both session fields get the same text, including the fallback texts.
        Monitoring.SessionState.LastOutputText = returnStr
        Monitoring.SessionState.DisplayText = returnStr

        Return returnStr
    End Function

    ''' <summary>
    ''' Appends the text and a fixed separator to _buffer; the next GetDataXml call drains all of it
    ''' at once.
    ''' </summary>
    Public Function SetDataWmcopyData(ByVal sWmcopydata As String) As Boolean
        _buffer = _buffer & sWmcopydata & StringTable.StringTable.GetString(11942)

        Return True
    End Function

    Public Function GetDataXml() As String
        Dim sLastDataXml As String

        If Not _buffer.Equals("") Then
            sLastDataXml = _buffer
            _buffer = ""

            Return BuildOutput(Nothing, sLastDataXml)


        Else

            Dim chunks As List(Of Byte())

            chunks = New List(Of Byte())

            ' An existing backlog is served first, so InitByMode and the channels are not touched
            ' until it is empty.
            If _bufferedChunks.Count > 0 Then

                chunks = New List(Of Byte())
                chunks.Add(_bufferedChunks(0))

                _bufferedChunks.RemoveAt(0)

                Return BuildOutput(chunks, "")

            End If

            ' Returns fixed text without changing _buffer or the backlog.
            If Not InitByMode() Then
                Return StringTable.StringTable.GetString(11950)
            End If

            Try

                If _activeChannel = 1 Then

                    ' Every channel of the active kind is drained into the backlog in list order,
                    ' so chunks from earlier channels are handed out first.
                    For Each channel As SerialMonitorSupportSubEltima In _eltimaChannels
                        chunks = channel.GetListOfBytesBufAndClear()
                        _bufferedChunks.AddRange(chunks)
                    Next

                ElseIf _activeChannel = 2 Then

                    For Each channel As SerialMonitorSupportSubHhd2 In _channelsTwo
                        chunks = channel.GetListOfBytesBufAndClear()
                        _bufferedChunks.AddRange(chunks)
                    Next

                ElseIf _activeChannel = 3 Then

                    For Each channel As SerialMonitorSupportSubHhd3 In _channelsThree
                        chunks = channel.GetListOfBytesBufAndClear()
                        _bufferedChunks.AddRange(chunks)
                    Next

                End If

            Catch ex As Exception
                ' Chunks already taken from earlier channels stay in the backlog and are handed
                ' out by later calls.
                Return StringTable.StringTable.GetString(12016) & ex.Message & StringTable.StringTable.GetString(12046)
            End Try

            If _bufferedChunks.Count > 0 Then

                chunks = New List(Of Byte())
                chunks.Add(_bufferedChunks(0))

                _bufferedChunks.RemoveAt(0)

                Return BuildOutput(chunks, "")

            Else
                ' The backlog is empty here, so BuildOutput gets an empty list and yields its
                ' empty-list text.
                Return BuildOutput(_bufferedChunks, "")

            End If

        End If
    End Function

    ''' <summary>
    ''' Repeatedly removes short spans that start with one marker and end with another, then applies
    ''' one replacement. If a required marker is missing afterwards, the unchanged input is
    ''' returned.
    ''' </summary>
    Private Function CleanXmlText(ByVal input As String) As String
        Dim startIndex As Integer
        Dim endIndex As Integer
        Dim text As String
        Dim originalText As String

        text = input
        originalText = text

        While (True)
            startIndex = text.IndexOf(StringTable.StringTable.GetString(12078))
            ' A start marker at index 0 also ends the loop, the same as a missing one.
            If startIndex <= 0 Then
                Exit While
            End If

            ' Only start markers within the first 40000 characters are considered for removal.
            If startIndex > 40000 Then
                Exit While
            End If

            endIndex = text.IndexOf(StringTable.StringTable.GetString(12092), startIndex)
            If endIndex < 0 Then
                Exit While
            End If

            ' Cuts from startIndex through endIndex + 4 when the end marker begins fewer than 30
            ' characters after the start. Example: startIndex = 10 and endIndex = 20 keep characters
            ' 0 to 9 and 25 onward. The first longer span ends the loop.
            If endIndex - startIndex < 30 Then
                text = text.Substring(0, startIndex) & text.Substring(endIndex + 5)
            Else
                Exit While
            End If
        End While

        text = text.Replace(StringTable.StringTable.GetString(12108), StringTable.StringTable.GetString(12120))

        ' This check runs on the cleaned text, so a removal or replacement that drops the required
        ' marker discards all the cleanup.
        If text.IndexOf(StringTable.StringTable.GetString(12136)) < 0 Then
            text = originalText
        End If

        Return text
    End Function

End Class
End Namespace

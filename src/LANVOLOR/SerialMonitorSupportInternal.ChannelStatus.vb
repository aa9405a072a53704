' Reports on the serial channels of whichever channel group `_activeChannel` selects (1, 2 or 3;
' any other value walks no channel). `CheckDataCount` totals the pending data, and `CheckStatus`
' builds a text listing of each channel's port and protocol, re-initialising first when no devices
' are known. Timestamp helpers format the current time, optionally shifted by days. Two file
' helpers keep `_collectedOutput` in step with the file whose path is `_serverAddress`.
Imports System.Web.Mail
Imports System.Net.Mail
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing.Imaging
Imports leadcalls
Imports System.Messaging
Imports System.Math
Imports System.Drawing.Printing

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Path of the status file that `MergeStatusFile` reads and `SaveStatusFile` rewrites.
    ''' </summary>
    Private _serverAddress As String

    Public Function CheckDataCount() As Integer

        ' Lets queued window messages run before counting.
        Application.DoEvents()
        Dim LCount As Integer = 0
        ' A non-empty `_buffer` adds exactly one, however much text it holds.
        If Not _buffer.Equals("") Then LCount += 1

        LCount += _bufferedChunks.Count
        Try
            If _activeChannel = 1 Then

                For Each item In _eltimaChannels
                    LCount += item.CheckDataCount
                Next

            ElseIf _activeChannel = 2 Then

                For Each item In _channelsTwo
                    LCount += item.CheckDataCount
                Next


            ElseIf _activeChannel = 3 Then

                For Each item In _channelsThree
                    LCount += item.CheckDataCount
                Next


            End If

        Catch exception As Exception
            ' An exception while polling channels drops the partial total and reports zero.
            Return 0
        End Try
        Return LCount
    End Function

    Public Function CheckStatusOnly() As Boolean
        Return _hasDevices
    End Function

    Public Function CheckStatus() As String
        Dim CheckStatusOutput As String = ""
        Dim port As String = ""
        Dim protoc As String = ""
        Dim statusSub As String = ""
        Dim countSub As Integer = 0
        ' Without devices, a fixed status line is emitted and `Init(True)` is called, then the
        ' channel walk below still runs in this same call.
        If Not _hasDevices Then
            CheckStatusOutput += "MX.STATUS.SERIALSERV:64537" + vbCrLf
            Init(True)

        End If
        Try

            If _activeChannel = 1 Then

                For Each item In _eltimaChannels
                    statusSub = item.GetStatusXml

                    port = ExtractTaggedValue(statusSub, "Port")
                    protoc = ExtractTaggedValue(statusSub, "Protocol")
                    ' Channels with an empty port are skipped and do not advance `countSub`, so
                    ' numbering stays contiguous: if the second of three channels has no port, the
                    ' others are numbered 1 and 2. The protocol line puts the protocol where the
                    ' port line puts the number.
                    If Not port.Equals("") Then
                        countSub += 1
                        CheckStatusOutput +=
                           "MX.STATUS.SERIALSERV:" &
                           countSub & ":PORT:" &
                           port & vbCrLf +
                           "MX.STATUS.SERIALSERV:" & protoc &
                           ":PROTOCOL:" & countSub & vbCrLf
                    End If

                Next

            ElseIf _activeChannel = 2 Then

                For Each item In _channelsTwo
                    statusSub = item.GetStatusXml

                    port = ExtractTaggedValue(statusSub, "Port")
                    protoc = ExtractTaggedValue(statusSub, "Protocol")
                    If Not port.Equals("") Then
                        countSub += 1
                        CheckStatusOutput +=
                          "MX.STATUS.SERIALSERV:" & countSub &
                          ":PORT:" & port & vbCrLf +
                          "MX.STATUS.SERIALSERV:" & protoc &
                          ":PROTOCOL:" & countSub & vbCrLf
                    End If
                Next

            ElseIf _activeChannel = 3 Then

                For Each item In _channelsThree
                    statusSub = item.GetStatusXml

                    port = ExtractTaggedValue(statusSub, "Port")
                    protoc = ExtractTaggedValue(statusSub, "Protocol")
                    If Not port.Equals("") Then
                        countSub += 1
                        CheckStatusOutput +=
                          "MX.STATUS.SERIALSERV:" & countSub &
                          ":PORT:" & port & vbCrLf +
                          "MX.STATUS.SERIALSERV:" & protoc &
                          ":PROTOCOL:" & countSub & vbCrLf
                    End If
                Next

            End If
        Catch exception As Exception
            ' The message is appended after any lines already built, with no line break.
            CheckStatusOutput += exception.Message
        End Try


        ' Output is empty only when devices were known and no channel reported a port, so an
        ' explicit zero count is returned instead.
        If CheckStatusOutput.Equals("") Then
            CheckStatusOutput = "MX.STATUS.SERIALSERV:0" + vbCrLf
        End If

        Return CheckStatusOutput
    End Function

    Private Function FormatTimestamp(ByVal Nowdate As Date) As String
        ' Fields are not zero-padded, so the string length varies with the values.
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}", Nowdate.Year, Nowdate.Month, Nowdate.Day, Nowdate.Hour, Nowdate.Minute, Nowdate.Second)
    End Function

    Private Function GetTimestamp() As String
        Return FormatTimestamp(Now)
    End Function

    Private Function GetFileSafeTimestamp() As String
        ' Removing the hyphens leaves a digits-only string usable in file names.
        Return GetTimestamp.Replace("-", "").Replace("/", "").Replace(" ", "")
    End Function

    Private Function GetFileSafeTimestampAfterDays(ByVal days As Integer) As String
        ' A negative `days` gives a moment in the past.
        Return FormatTimestamp(DateAdd(DateInterval.Day, days, Now)).Replace("-", "").Replace("/", "").Replace(" ", "")


    End Function

    Private Sub MergeStatusFile()
        Dim str As String = ""
        ' With no file, `_collectedOutput` is left unchanged.
        If File.Exists(_serverAddress) Then

            str = File.ReadAllText(_serverAddress)

            ' Every copy of the file text is removed, then it is appended once at the end. An
            ' empty file adds nothing, so the output is left as it is.
            If str <> "" Then _collectedOutput = _collectedOutput.Replace(str, "") + str
        End If
    End Sub


    Private Sub SaveStatusFile()

        Dim str As String = ""
        If File.Exists(_serverAddress) Then
            str = File.ReadAllText(_serverAddress)
            ' When the file already holds exactly this output, nothing is written.
            If _collectedOutput.Equals(str) Then Return
            Try
                ' A failed delete is ignored, and the write below is still attempted.
                File.Delete(_serverAddress)
            Catch ex As Exception

            End Try
        End If
        Try
            ' Write failures are swallowed, so callers cannot tell whether the file was updated.
            File.WriteAllText(_serverAddress, _collectedOutput)
        Catch ex As Exception


        End Try



    End Sub

End Class
End Namespace

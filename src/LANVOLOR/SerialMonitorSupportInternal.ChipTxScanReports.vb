' Turns a captured serial-log buffer into tab-separated report rows for one channel, using three
' builders that differ in the marker that anchors the search and in which fields they pull. Each
' builder cuts the buffer to start at its anchor marker, so later searches only see text from
' there on. It then pulls fields out by start and end marker pairs through TryExtractBetween and
' cleans them with SanitizeResponse, TrimUnwantedEdges, CollapseRepeats and TrimResponsePrefix.
' Only a run that reaches the end sets Monitoring.SessionState.LastResult to "Completed"; an early
' return gives a message string instead and leaves that state as it was.
Imports Microsoft.Office.Interop
Imports System.Runtime
Imports System.IO.Ports
Imports System.Data.SqlClient

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    'Operational Margins Audit
    Private Function BuildPrimaryReport2(ByVal channelNo As Integer, ByVal serialText As String) As String
        Dim Result As String
        Dim H3 As String : H3 = ""
        Dim Ambient_Temperature As String : Ambient_Temperature = ""
        Dim Supply_Voltage As String : Supply_Voltage = ""
        Dim Supply_Current As String : Supply_Current = ""
        Dim Input_Voltage_at_Band_Edge As String : Input_Voltage_at_Band_Edge = ""
        Dim Testmode As String : Testmode = ""
        Dim channelList As String : channelList = ""
        Dim Duty_Cycle As String : Duty_Cycle = ""
        Dim Extra As String : Extra = ""
        Dim pos As Integer : pos = 0


        ' The buffer is searched for the first "uC Version", and the Substring below drops
        ' everything before it, so each later IndexOf and extraction sees only text from that
        ' point on.
        pos = serialText.IndexOf("uC Version")

        If (pos < 0) Then
            ' This message is returned in place of report rows, and LastResult is not set on this
            ' path.
            Return "No Operational Margins found in buffer"
        End If

        serialText = serialText.Substring(pos)

        ' The text between "uC Version" and "(Build Date:" is cleaned in a fixed order, with
        ' underscores removed after TrimUnwantedEdges and repeats collapsed last, then reported
        ' under Ambient_Temperature.
        TryExtractBetween(serialText, "uC Version", "(Build Date:", Ambient_Temperature)
        Ambient_Temperature = SanitizeResponse(Ambient_Temperature)
        Ambient_Temperature = TrimUnwantedEdges(Ambient_Temperature).Replace("_", "")
        Ambient_Temperature = CollapseRepeats(Ambient_Temperature).Trim()

        ' Either "Chip 1 Start" or "CHIP 1" after the anchor gives "Above1Chip", and the value is
        ' "1Chip" only when neither appears. IndexOf here is case-sensitive, so a lone "Chip 1"
        ' without "Start" does not count.
        If serialText.IndexOf("Chip 1 Start") >= 0 Then
            Supply_Voltage = "Above1Chip"
        Else
            If serialText.IndexOf("CHIP 1") >= 0 Then
                Supply_Voltage = "Above1Chip"
            Else
                Supply_Voltage = "1Chip"
            End If
        End If

        ' The presence of "Start TX Scan" anywhere after the anchor selects "HasTx"; otherwise the
        ' value is "RxOnly".
        If serialText.IndexOf("Start TX Scan") >= 0 Then
            Input_Voltage_at_Band_Edge = "HasTx"
        Else
            Input_Voltage_at_Band_Edge = "RxOnly"
        End If

        TryExtractBetween(serialText, "Start TX", "CHIP", channelList)
        ' The "CHIP 1" end marker is tried only when the first pass leaves channelList empty.
        If (channelList.Equals("")) Then
            TryExtractBetween(serialText, "Start TX", "CHIP 1", channelList)
        End If
        ' For example, a captured "Start TX Scan 11 12" becomes "TX : 11 12" after the two
        ' replacements and Trim, and every "Scan" becomes a colon, not only the first.
        channelList = channelList.Replace("Start", "").Replace("Scan", ":").Trim()
        channelList = SanitizeResponse(channelList)
        channelList = CollapseRepeats(channelList).Trim()
        channelList = TrimResponsePrefix(channelList).Trim()

        ' Supply_Current gets the text between "RSSI Level " (trailing space included) and "Break
        ' Enabled", with no CollapseRepeats or Trim applied.
        TryExtractBetween(serialText, "RSSI Level ", "Break Enabled", Supply_Current)
        Supply_Current = SanitizeResponse(Supply_Current)
        Supply_Current = TrimUnwantedEdges(Supply_Current)

        ' The text between "CHIP 1" and "CHIP 2", and then between "CHIP 2" and "CHIP 3", is
        ' appended to channelList with a space. CollapseRepeats runs again over the joined string
        ' each time.
        TryExtractBetween(serialText, "CHIP 1", "CHIP 2", Extra)
        If Not Extra.Equals("") Then
            Extra = SanitizeResponse(Extra)
            channelList = channelList & " " & Extra
            channelList = CollapseRepeats(channelList)
        End If

        TryExtractBetween(serialText, "CHIP 2", "CHIP 3", Extra)
        If Not Extra.Equals("") Then
            Extra = SanitizeResponse(Extra)
            channelList = channelList & " " & Extra
            channelList = CollapseRepeats(channelList)
        End If

        Result = ""
        ' Each row is a tab, the channel, three tabs, the label, a tab, the value, a tab and "Ch"
        ' plus the channel. For example, channelNo = 2 gives
        ' "<tab>2<tab><tab><tab>Supply_Voltage<tab>Above1Chip<tab>Ch2".
        Result = Result & Chr(9) & channelNo & Chr(9) & Chr(9) & Chr(9) & "Supply_Voltage" & Chr(9) & Supply_Voltage & Chr(9) & "Ch" & channelNo & vbNewLine
        Result = Result & Chr(9) & channelNo & Chr(9) & Chr(9) & Chr(9) & "Supply_Current" & Chr(9) & Supply_Current & Chr(9) & "Ch" & channelNo & vbNewLine
        Result = Result & Chr(9) & channelNo & Chr(9) & Chr(9) & Chr(9) & "f_or_Channel" & Chr(9) & channelList & Chr(9) & "Ch" & channelNo & vbNewLine
        Result = Result & Chr(9) & channelNo & Chr(9) & Chr(9) & Chr(9) & "Ambient_Temperature" & Chr(9) & Ambient_Temperature & Chr(9) & "Ch" & channelNo & vbNewLine
        Result = Result & Chr(9) & channelNo & Chr(9) & Chr(9) & Chr(9) & "Input_Voltage_at_Band_Edge" & Chr(9) & Input_Voltage_at_Band_Edge & Chr(9) & "Ch" & channelNo & vbNewLine
        Result = Result & vbNewLine

        ' This is reached only after all rows are built, so LastResult reads "Completed" just for
        ' runs that got past the anchor check.
        Monitoring.SessionState.LastResult = "Completed"
        Return Result
    End Function


    'Operational Margins Audit
    Private Function BuildSecondaryReport4(ByVal channelNo As Integer, ByVal serialText As String) As String
        Dim Result As String
        Dim H3 As String : H3 = ""
        Dim Ambient_Temperature As String : Ambient_Temperature = ""
        Dim Supply_Voltage As String : Supply_Voltage = ""
        Dim Supply_Current As String : Supply_Current = ""
        Dim Input_Voltage_at_Band_Edge As String : Input_Voltage_at_Band_Edge = ""
        Dim Testmode As String : Testmode = ""
        Dim channelList As String : channelList = ""
        Dim Duty_Cycle As String : Duty_Cycle = ""
        Dim Extra As String : Extra = ""
        Dim pos As Integer : pos = 0


        ' The flow matches BuildPrimaryReport2 but is anchored on "SX: v", uses "(Build Date " (a
        ' space, no colon) as the end marker for Ambient_Temperature, and reads Supply_Current
        ' before channelList.
        pos = serialText.IndexOf("SX: v")

        If (pos < 0) Then
            Return "No Operational Margins found in buffer"
        End If

        serialText = serialText.Substring(pos)

        TryExtractBetween(serialText, "SX: v", "(Build Date ", Ambient_Temperature)
        Ambient_Temperature = SanitizeResponse(Ambient_Temperature)
        Ambient_Temperature = TrimUnwantedEdges(Ambient_Temperature).Replace("_", "")
        Ambient_Temperature = CollapseRepeats(Ambient_Temperature).Trim()

        If serialText.IndexOf("Chip 1 Start") >= 0 Then
            Supply_Voltage = "Above1Chip"
        Else
            If serialText.IndexOf("CHIP 1") >= 0 Then
                Supply_Voltage = "Above1Chip"
            Else
                Supply_Voltage = "1Chip"
            End If
        End If

        If serialText.IndexOf("Start TX Scan") >= 0 Then
            Input_Voltage_at_Band_Edge = "RxOnly"
        Else
            Input_Voltage_at_Band_Edge = "HasTx"
        End If

        TryExtractBetween(serialText, "RSSI Level ", "Break Enabled", Supply_Current)
        Supply_Current = SanitizeResponse(Supply_Current)
        Supply_Current = TrimUnwantedEdges(Supply_Current)

        ' Here channelList is built only from the TX-scan span; no CHIP 1 or CHIP 2 sections are
        ' appended to it afterwards.
        TryExtractBetween(serialText, "Start TX", "CHIP", channelList)
        If (channelList.Equals("")) Then
            TryExtractBetween(serialText, "Start TX", "CHIP 1", channelList)
        End If
        ' As a third try, the mixed-case "Chip 1" end marker is used, still only while channelList
        ' is empty.
        If (channelList.Equals("")) Then
            TryExtractBetween(serialText, "Start TX", "Chip 1", channelList)
        End If
        channelList = channelList.Replace("Start", "").Replace("Scan", ":").Trim()
        channelList = SanitizeResponse(channelList)
        channelList = CollapseRepeats(channelList).Trim()
        channelList = TrimResponsePrefix(channelList).Trim()

        Result = ""
        ' These are the same five rows, in the same order, as in BuildPrimaryReport2, so both
        ' outputs line up column for column.
        Result = Result & Chr(9) & channelNo & Chr(9) & Chr(9) & Chr(9) & "Supply_Voltage" & Chr(9) & Supply_Voltage & Chr(9) & "Ch" & channelNo & vbNewLine
        Result = Result & Chr(9) & channelNo & Chr(9) & Chr(9) & Chr(9) & "Supply_Current" & Chr(9) & Supply_Current & Chr(9) & "Ch" & channelNo & vbNewLine
        Result = Result & Chr(9) & channelNo & Chr(9) & Chr(9) & Chr(9) & "f_or_Channel" & Chr(9) & channelList & Chr(9) & "Ch" & channelNo & vbNewLine
        Result = Result & Chr(9) & channelNo & Chr(9) & Chr(9) & Chr(9) & "Ambient_Temperature" & Chr(9) & Ambient_Temperature & Chr(9) & "Ch" & channelNo & vbNewLine
        Result = Result & Chr(9) & channelNo & Chr(9) & Chr(9) & Chr(9) & "Input_Voltage_at_Band_Edge" & Chr(9) & Input_Voltage_at_Band_Edge & Chr(9) & "Ch" & channelNo & vbNewLine
        Result = Result & vbNewLine

        Monitoring.SessionState.LastResult = "Completed"
        Return Result
    End Function

    'Operational Margins Audit
    Private Function BuildExtendedReport2(ByVal channelNo As Integer, ByVal serialText As String) As String
        Dim Result As String
        Dim H3 As String : H3 = ""
        Dim Ambient_Temperature As String : Ambient_Temperature = ""
        Dim Supply_Voltage As String : Supply_Voltage = ""
        Dim Supply_Current As String : Supply_Current = ""
        Dim Input_Voltage_at_Band_Edge As String : Input_Voltage_at_Band_Edge = ""
        Dim Testmode As String : Testmode = ""
        Dim channelList As String : channelList = ""
        Dim Duty_Cycle As String : Duty_Cycle = ""
        Dim Extra As String : Extra = ""
        Dim pos As Integer : pos = 0


        ' This builder narrows the buffer in three stages: to the first "Chip Purchased :", then
        ' to the first "CTune cal" after it, then to just past the first "Start TX Scan" after
        ' that. Each stage that fails returns its own message, so the caller can tell which marker
        ' was missing.
        pos = serialText.IndexOf("Chip Purchased :")

        If (pos < 0) Then
            Return "No Operational Margins found in buffer"
        End If

        serialText = serialText.Substring(pos)

        TryExtractBetween(serialText, "Ambient Temperature:", "Chip Purchased :", channelList)
        ' Underscores are dropped first, then every uppercase "C" is replaced, so for example
        ' "_4C" becomes "4Chip Purchased".
        channelList = channelList.Replace("_", "").Replace("C", "Chip Purchased").Trim()
        channelList = SanitizeResponse(channelList)
        channelList = CollapseRepeats(channelList).Trim()
        channelList = TrimResponsePrefix(channelList).Trim()

        ' channelList was taken before this cut, so it comes from the text after the first "Chip
        ' Purchased :", not from the narrowed part.
        pos = serialText.IndexOf("CTune cal")

        If (pos < 0) Then
            Return "Narrower width not found in buffer"
        End If

        serialText = serialText.Substring(pos)

        pos = serialText.IndexOf("Start TX Scan")

        If (pos < 0) Then
            Return "Narrower width TX not found in buffer"
        End If

        ' Skipping one character past the match leaves "tart TX Scan" at the front, so this "Start
        ' TX" no longer matches and only later occurrences do. For example, "Start TX Scan A Chip
        ' 1 Start B Start TX C" keeps a single "Start TX", the one before C.
        serialText = serialText.Substring(pos + 1)

        TryExtractBetween(serialText, "Chip 1 Start", "Start TX", Supply_Current)
        Supply_Current = SanitizeResponse(Supply_Current)
        Supply_Current = TrimUnwantedEdges(Supply_Current)

        ' Ambient_Temperature here comes from the TX span ending at "CHIP", and this builder
        ' produces no Supply_Voltage or Input_Voltage_at_Band_Edge rows.
        TryExtractBetween(serialText, "Start TX", "CHIP", Ambient_Temperature)
        Ambient_Temperature = SanitizeResponse(Ambient_Temperature)
        Ambient_Temperature = TrimUnwantedEdges(Ambient_Temperature).Replace("_", "")
        Ambient_Temperature = CollapseRepeats(Ambient_Temperature).Trim()

        Result = ""
        ' Only three rows are written, in the order Supply_Current, f_or_Channel,
        ' Ambient_Temperature, followed by the same trailing blank line as the other builders.
        Result = Result & Chr(9) & channelNo & Chr(9) & Chr(9) & Chr(9) & "Supply_Current" & Chr(9) & Supply_Current & Chr(9) & "Ch" & channelNo & vbNewLine
        Result = Result & Chr(9) & channelNo & Chr(9) & Chr(9) & Chr(9) & "f_or_Channel" & Chr(9) & channelList & Chr(9) & "Ch" & channelNo & vbNewLine
        Result = Result & Chr(9) & channelNo & Chr(9) & Chr(9) & Chr(9) & "Ambient_Temperature" & Chr(9) & Ambient_Temperature & Chr(9) & "Ch" & channelNo & vbNewLine
        Result = Result & vbNewLine

        Monitoring.SessionState.LastResult = "Completed"
        Return Result
    End Function


End Class
End Namespace

' Turns one channel's raw sweep-status text into a report of five CRLF-separated sections: MECH, a
' section built from table strings around the sweep start value, FREQ, POWER and SWEEPSTATUS.
' BuildSweepStatusReport searches the whole response. BuildReportFromMarker searches only from
' "ATTEN:" onward and labels frequency in MHz. Both reduce the text to three values (mechanical
' state, sweep state, frequency and power) through the same extract-and-clean helpers. Both then
' overwrite the shared Monitoring.SessionState.LastResult with a fixed tag.
Imports System.Data.SqlClient

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Decides the status fields first, then extracts the start, stop, marker and attenuation
    ''' values, and finally concatenates the sections in a fixed order.
    ''' </summary>
    Private Function BuildSweepStatusReport(ByVal channel As Integer, ByVal data As String) As String

        Dim dataName As String = ""
        Dim dataVal As String = ""
        Dim dataValMin As String = ""
        Dim dataValMax As String = ""
        Dim dataUnit As String = ""
        Dim logLine As String = ""
        Dim header As String
        Dim strVal As String = ""
        Dim work As String = ""
        Dim markerFreq As String = ""
        Dim iret As Integer = 0

        ' dataValMin feeds the SWEEPSTATUS section and dataValMax feeds MECH. "Single" and "Cont"
        ' both count as On. Later checks may overwrite either field.
        If data.IndexOf("Sweep Status:Single") >= 0 Then
            dataValMin = "On"
        ElseIf data.IndexOf("Sweep Status:Cont") >= 0 Then
            dataValMin = "On"
        Else
            dataValMin = "Off"
        End If

        ' "ON" gives MECH OutOfLimits and also sets sweep status to OutOfLimits at the next check.
        ' "Fail" first gives OutOfLimits, then SweepFailed at the check after that.
        If data.IndexOf("SWP Limit Switch:ON") >= 0 Or data.IndexOf("SWP Limit Switch:Fail") >= 0 Then
            dataValMax = "OutOfLimits"
        Else
            dataValMax = "NotOutOfLimits"
        End If

        If data.IndexOf("SWP Limit Switch:ON") >= 0 Then
            dataValMin = "OutOfLimits"
        End If

        If data.IndexOf("SWP Limit Switch:Fail") >= 0 Then
            dataValMax = "SweepFailed"
        End If

        ' This runs after the Fail check, so a match here takes precedence over SweepFailed in the
        ' MECH field.
        If data.IndexOf(StringTable.HvPHXslaSw0(171422)) >= 0 Then
            dataValMax = StringTable.HvPHXslaSw0(171434)
        End If

        ' Checked last, so an Unknown sweep status replaces On, Off or OutOfLimits.
        If data.IndexOf("Sweep Status:Unknown") >= 0 Then
            dataValMin = "SwpUnknown"
        End If


        ' The start value is the text between "Sweep Start:" and the next comma with "Hz" removed.
        ' For example, "2.0GHz" becomes "2.0G" before cleanup.
        TryExtractBetween(data, "Sweep Start:", ",", work)
        work = work.Replace("Hz", "")
        work = SanitizeResponse(work)
        work = TrimUnwantedEdges(work)

        TryExtractBetween(data, "Sweep Stop:", "Hz", dataVal)
        If dataVal.Equals("") Then TryExtractBetween(data, "Sweep Stop:", "Hz", dataVal)
        If dataVal.Equals("") Then TryExtractBetween(data, "Sweep Stop:", "Hz", dataVal)
        dataVal = dataVal.Replace("Hz", "")
        ' CRLF pairs are removed first, so only lone CRs are then replaced by the table string.
        dataVal = dataVal.Replace(vbCrLf, "").Replace(vbCr, StringTable.HvPHXslaSw0(171586)).Trim()
        dataVal = SanitizeResponse(dataVal)
        dataVal = CollapseRepeats(dataVal).Trim()
        dataVal = TrimResponsePrefix(dataVal).Trim()

        TryExtractBetween(data, "Marker Freq:", "Hz", markerFreq)
        markerFreq = markerFreq.Replace("Hz", "")
        markerFreq = SanitizeResponse(markerFreq)
        markerFreq = CollapseRepeats(markerFreq)

        ' The FREQ value joins the stop and marker values with a comma; for example, "3.5G" and
        ' "1.2G" give "3.5G,1.2G".
        dataVal = dataVal + "," + markerFreq

        dataVal = CollapseRepeats(dataVal)

        ' The match is case-sensitive, so "ATTN:" here does not match the "ATTEN:" used by
        ' BuildReportFromMarker.
        TryExtractBetween(data, "ATTN:", "dbm", strVal)

        If strVal.Equals("") Then TryExtractBetween(data, "ATTN:", "dbm", strVal)

        strVal = SanitizeResponse(strVal)
        strVal = TrimUnwantedEdges(strVal).Replace("dbm", "")
        strVal = CollapseRepeats(strVal).Trim()

        header = ""

        ' Each section follows the same layout: blank line, label, channel, ",,", value, unit or
        ' STATE, channel. For channel 3 this section reads ",," then a line break, then
        ' NotOutOfLimits, STATE, 3. In FREQ and POWER, the value sits on the same line as ",,".
        header = header & vbCrLf & "MECH" & vbCrLf & CStr(channel) & vbCrLf & ",," & vbCrLf & dataValMax & vbCrLf & "STATE" & vbCrLf & CStr(channel) & vbCrLf
        header = header & StringTable.HvPHXslaSw0(171724) & CStr(channel) & StringTable.HvPHXslaSw0(171736) & work & StringTable.HvPHXslaSw0(171742) & CStr(channel) & vbCrLf
        header = header & vbCrLf & "FREQ" & vbCrLf & CStr(channel) & vbCrLf & ",," & dataVal & vbCrLf & "GHz" & vbCrLf & CStr(channel) & vbCrLf
        header = header & vbCrLf & "POWER" & vbCrLf & CStr(channel) & vbCrLf & ",," & strVal & vbCrLf & "dBm_Port1" & vbCrLf & CStr(channel) & vbCrLf
        header = header & vbCrLf & "SWEEPSTATUS" & vbCrLf & CStr(channel) & vbCrLf & ",," & vbCrLf & dataValMin & vbCrLf & "STATE" & vbCrLf & CStr(channel) & vbCrLf
        header &= StringTable.HvPHXslaSw0(171892)

        ' The trailing spaces are part of the tag. BuildReportFromMarker writes a different tag,
        ' so LastResult shows which builder ran last.
        Monitoring.SessionState.LastResult = "HP_16702B   "

        Return (header)

    End Function

    ''' <summary>
    ''' Builds the same five-section report as BuildSweepStatusReport, but only from the text after
    ''' the first "ATTEN:". Returns a fixed table string when "ATTEN:" is absent.
    ''' </summary>
    Private Function BuildReportFromMarker(ByVal channel As Integer, ByVal data As String) As String

        Dim dataName As String = ""
        Dim dataVal As String = ""
        Dim dataValMin As String = ""
        Dim dataValMax As String = ""
        Dim dataUnit As String = ""
        Dim logLine As String = ""
        Dim header As String
        Dim strVal As String = ""
        Dim work As String = ""
        Dim markerFreq As String = ""
        Dim iret As Integer = 0

        ' iret is reused below as a scratch index for several searches.
        iret = data.IndexOf("ATTEN:")

        If iret < 0 Then
            Return (StringTable.HvPHXslaSw0(171986))
        End If

        ' Every later search works on this tail, including the status checks further down. A
        ' status that appears before "ATTEN:" is therefore ignored.
        data = data.Substring(iret)

        TryExtractBetween(data, "Sweep Start:", ",", work)
        work = SanitizeResponse(work)
        work = TrimUnwantedEdges(work)

        TryExtractBetween(data, "Sweep Stop:", "Hz", dataVal)
        ' Alternate labels are tried in order and used only while nothing has been found yet.
        If dataVal.Equals("") Then TryExtractBetween(data, "SWEEP Stop:", "Hz", dataVal)
        If dataVal.Equals("") Then TryExtractBetween(data, "Ze STOP:", "Hz", dataVal)
        dataVal = dataVal.Replace(vbCrLf, "").Replace(vbCr, StringTable.HvPHXslaSw0(172120)).Trim()
        dataVal = SanitizeResponse(dataVal)
        dataVal = CollapseRepeats(dataVal).Trim()
        dataVal = TrimResponsePrefix(dataVal).Trim()

        ' When the cleaned stop value still contains "dBm", only its first word is kept. For
        ' example, "1500 MHz -10 dBm" becomes "1500 MHz -10" and then "1500".
        iret = dataVal.IndexOf("dBm")
        If iret >= 0 Then
            dataVal = dataVal.Substring(0, iret).Trim()
            iret = dataVal.IndexOf(" ")
            If iret > 0 Then
                dataVal = dataVal.Substring(0, iret).Trim()
            End If
        End If

        ' The cut applies only when "19920" appears after the first character. A value that starts
        ' with it is left whole.
        iret = dataVal.IndexOf("19920")
        If iret > 0 Then
            dataVal = dataVal.Substring(0, iret).Trim()
        End If

        ' Here the marker value ends at "dbm" rather than at "Hz".
        TryExtractBetween(data, "MRK:", "dbm", markerFreq)

        markerFreq = SanitizeResponse(markerFreq)
        markerFreq = CollapseRepeats(markerFreq)

        dataVal = dataVal & "," & markerFreq
        dataVal = CollapseRepeats(dataVal)

        ' Because data now begins at "ATTEN:", this always reads the attenuation text that starts
        ' the tail.
        TryExtractBetween(data, "ATTEN:", "dbm", strVal)

        strVal = SanitizeResponse(strVal)
        strVal = TrimUnwantedEdges(strVal).Replace("dbm", "")
        strVal = CollapseRepeats(strVal).Trim()

        header = ""

        If data.IndexOf("Sweep Status:Single") >= 0 Then
            dataValMin = "On"
        ElseIf data.IndexOf("Sweep Status:Cont") >= 0 Then
            dataValMin = "On"
        Else
            dataValMin = "Off"
        End If

        If data.IndexOf("SWP Limit Switch:ON") >= 0 Or data.IndexOf("SWP Limit Switch:Fail") >= 0 Then
            dataValMax = "OutOfLimits"
        Else
            dataValMax = "NotOutOfLimits"
        End If

        If data.IndexOf("SWP Limit Switch:ON") >= 0 Then
            dataValMin = "OutOfLimits"
        End If

        If data.IndexOf("SWP Limit Switch:Fail") >= 0 Then
            dataValMax = "SweepFailed"
        End If

        ' Unlike BuildSweepStatusReport, a match here sets the sweep-status field rather than the
        ' mechanical one.
        If data.IndexOf(StringTable.HvPHXslaSw0(172326)) >= 0 Then
            dataValMin = StringTable.HvPHXslaSw0(172336)
        End If

        If data.IndexOf("Sweep Status:Unknown") >= 0 Then
            ' This variant writes "Unknown", where BuildSweepStatusReport writes "SwpUnknown".
            dataValMin = "Unknown"
        End If


        header = header & vbCrLf & "MECH" & vbCrLf & CStr(channel) & vbCrLf & ",," & vbCrLf & dataValMax & vbCrLf & "STATE" & vbCrLf & CStr(channel) & vbCrLf
        header = header & StringTable.HvPHXslaSw0(172408) & CStr(channel) & StringTable.HvPHXslaSw0(172420) & work & StringTable.HvPHXslaSw0(172426) & CStr(channel) & vbCrLf
        ' This variant labels the frequency in MHz, while BuildSweepStatusReport labels it in GHz.
        header = header & vbCrLf & "FREQ" & vbCrLf & CStr(channel) & vbCrLf & ",," & dataVal & vbCrLf & "MHz" & vbCrLf & CStr(channel) & vbCrLf
        header = header & vbCrLf & "POWER" & vbCrLf & CStr(channel) & vbCrLf & ",," & strVal & vbCrLf & "dBm_Port1" & vbCrLf & CStr(channel) & vbCrLf
        header = header & vbCrLf & "SWEEPSTATUS" & vbCrLf & CStr(channel) & vbCrLf & ",," & vbCrLf & dataValMin & vbCrLf & "STATE" & vbCrLf & CStr(channel) & vbCrLf
        header &= StringTable.HvPHXslaSw0(172576)

        ' Overwrites the shared LastResult with this builder's own fixed tag.
        Monitoring.SessionState.LastResult = "HP_16701B   "


        Return (header)

    End Function


End Class
End Namespace

' Turns a serial-monitor capture of one channel's startup log into a single tagged string. Mode
' and station type come from keyword searches over the whole capture, and the IP line is read from
' it too. The text is then cut down past the ALL DATA and -init- markers and a following "...",
' and the receive line, auto-startup response and APN settings are read from what remains. Each
' field goes through the class's cleanup helpers before the fields are joined in a fixed order. A
' missing marker ends the call early and returns an error message in place of the entry.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    Private Function ExtractSupportEntry(ByVal channelnum As Integer, ByVal data As String) As String
        Dim idx As Integer
        Dim Auth1, Auth2, Mode, SN1 As String
        Dim TALMETRA_Message As String = ""
        Auth1 = ""
        Auth2 = ""
        Mode = ""
        SN1 = ""
        Dim Settings As String = ""
        Dim TempString As String
        idx = 0
        ' UNKNOWN is only provisional: the "NO, NAME" check and the string-table lookup below can
        ' still replace the mode.
        If (data.IndexOf("GPRS, LIP") >= 0) Then
            Mode = "MODE=LIP_GPRS"
        Else
            If (data.IndexOf("GPRS, SMS") >= 0) Then
                Mode = "MODE=SMS_GPRS"
            Else
                Mode = "MODE=UNKNOWN"
            End If
        End If
        If (data.IndexOf("STA  INIT") >= 0) Then
            SN1 = "STATION_TYPE=RTU"
        End If
        ' This if/else sets SN1 on every path, so the station type is settled here and by the
        ' keyword checks below, where the last match wins. For example, a capture containing both
        ' "16 ANALOG" and "fault sum" ends as RTU.
        If ((data.IndexOf("LIP_GPRS") >= 0) Or (data.IndexOf("SMS_GPRS") >= 0)) Then
            SN1 = "STATION_TYPE=LORD CHAIN"
        Else
            SN1 = "STATION_TYPE=RTU"
        End If
        If (data.IndexOf("NO, NAME") >= 0) Then
            Mode = "MODE=LIP_GPRS"
        End If
        If (data.IndexOf("MODEL NUM") >= 0) Then SN1 = "STATION_TYPE=RTU"
        If (data.IndexOf("16 ANALOG") >= 0) Then SN1 = "STATION_TYPE=LORD CHAIN"
        If (data.IndexOf("8 or 16") >= 0) Then SN1 = "STATION_TYPE=LORD CHAIN"
        If (data.IndexOf("fault sum") >= 0) Then SN1 = "STATION_TYPE=RTU"
        If (data.IndexOf("MATERIAL HAZARD") >= 0) Then SN1 = "STATION_TYPE=RTU"
        If (data.IndexOf(Global.StringTable.StringTable.HvPHXslaSw0(160806)) >= 0) Then Mode = Global.StringTable.StringTable.HvPHXslaSw0(160818)
        ' The IP line is read from the full capture, before the cuts below, so it may come from
        ' anywhere in the text.
        TryExtractBetween(data, "Others, IP", vbLf, Auth2)
        If (Auth2.Equals("")) Then
            TryExtractBetween(data, "Sending of the IP", vbLf, Auth2)
        End If

        Auth2 = SanitizeResponse(Auth2)
        Auth2 = TrimUnwantedEdges(Auth2).Replace("=", "")
        Auth2 = CollapseRepeats(Auth2).Trim
        idx = data.IndexOf("ALL DATA")
        If (idx < 0) Then
            Return "Failed to find marker -ALL DATA-"
        End If
        ' Each Substring drops everything before the marker it found. So -init- and "..." are
        ' searched only after ALL DATA, and in that order.
        data = data.Substring(idx)

        idx = data.IndexOf("-init-")
        If (idx < 0) Then
            Return "Failed to find marker -init-"
        End If
        data = data.Substring(idx)
        idx = data.IndexOf(vbLf)
        If (idx < 0) Then
            Return "Failed to find line feed after marker -init-"
        End If
        data = data.Substring(idx + 1)
        TryExtractBetween(data, "Receive  A", vbLf, TALMETRA_Message)
        TALMETRA_Message = SanitizeResponse(TALMETRA_Message)
        TALMETRA_Message = CollapseRepeats(TALMETRA_Message)
        TALMETRA_Message = TrimUnwantedEdges(TALMETRA_Message)
        idx = data.IndexOf("...")
        If (idx < 0) Then
            Return "Failed to find marker ..."
        End If
        ' Cutting at idx + 1 keeps the two dots after the first one. The prepended request text
        ' means "Sending Auto" is always found at the front.
        data = data.Substring(idx + 1)
        data = "Sending AutoStartup Request;" & data
        TryExtractBetween(data, "Sending Auto", "Complete!", Auth1)
        If (Auth1.Equals("")) Then
            TryExtractBetween(data, "Sending Auto", "Completed!", Auth1)
        End If
        Auth1 = Auth1.Replace(vbLf, "").Replace(";", " ").Trim
        Auth1 = SanitizeResponse(Auth1)
        Auth1 = CollapseRepeats(Auth1).Trim
        Auth1 = TrimResponsePrefix(Auth1).Trim
        TryExtractBetween(data, "Others, APN", vbLf, Settings)
        Settings = Settings.Replace("ats=GPRS;GPRS Config:", "")
        ' APN settings are added on their own line only when found, and repeats are then collapsed
        ' again across the joined text.
        If (Not Settings.Equals("")) Then
            Settings = SanitizeResponse(Settings)
            Settings = CollapseRepeats(Settings)
            Auth1 += vbLf & Settings
            Auth1 = CollapseRepeats(Auth1)
        End If
        TempString = ""
        ' Each of the five blocks appends n<channel>=0;rv<field>n<channel>= to the text so far.
        ' For channel 3 and an RTU station, the first block gives "n3=0;rvSTATION_TYPE=RTUn3=".
        Dim parts(7) As String
        parts(0) = TempString
        parts(1) = "n"
        parts(2) = CStr(channelnum)
        parts(3) = "=0;rv"
        parts(4) = SN1
        parts(5) = "n"
        parts(6) = CStr(channelnum)
        parts(7) = "="
        TempString = String.Concat(parts)
        parts(0) = TempString
        parts(1) = "n"
        parts(2) = CStr(channelnum)
        parts(3) = "=0;rv"
        parts(4) = TALMETRA_Message
        parts(5) = "n"
        parts(6) = CStr(channelnum)
        parts(7) = "="
        TempString = String.Concat(parts)
        parts(0) = TempString
        parts(1) = "n"
        parts(2) = CStr(channelnum)
        parts(3) = "=0;rv"
        parts(4) = Auth1
        parts(5) = "n"
        parts(6) = CStr(channelnum)
        parts(7) = "="
        TempString = String.Concat(parts)
        parts(0) = TempString
        parts(1) = "n"
        parts(2) = CStr(channelnum)
        parts(3) = "=0;rv"
        parts(4) = Auth2
        parts(5) = "n"
        parts(6) = CStr(channelnum)
        parts(7) = "="
        TempString = String.Concat(parts)
        parts(0) = TempString
        parts(1) = "n"
        parts(2) = CStr(channelnum)
        parts(3) = "=0;rv"
        parts(4) = Mode
        parts(5) = "n"
        parts(6) = CStr(channelnum)
        parts(7) = "="
        TempString = String.Concat(parts)
        TempString += Global.StringTable.StringTable.HvPHXslaSw0(161470)
        ' This shared session state is set only on the success path; the early failure returns
        ' leave it unchanged.
        Global.Monitoring.SessionState.LastResult = "Integer"
        Return TempString
    End Function

End Class
End Namespace

' Turns a raw text response from a monitored device into tagged result strings. Each function cuts
' the response at marker strings and pulls values out with TryExtractBetween. It then cleans those
' values with SanitizeResponse, CollapseRepeats and related helpers. Each value is wrapped in a
' "<DLn>…</DLn>" pair, with n as the device number, and the line ends in CRLF.
' Monitoring.SessionState.LastResult is set to "OK" only when a function reaches its end. The
' early returns leave that state alone.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


    ''' <summary>
    ''' Returns an empty string when there is no "Firm:" marker. When "DTU-BP" appears, it returns
    ''' the bare name "AT-DTU-BP", with no tags or CRLF.
    ''' </summary>
    Private Function ExtractMonitorInfo(ByVal deviceNo As Integer, ByVal response As String) As String
        Dim lcVersion As String = ""
        Dim rtsVersion As String = ""
        Dim atdVersion As String = ""
        Dim deviceInfo As String = ""
        Dim reserved1 As String = ""
        Dim reserved2 As String = ""
        Dim reserved3 As String = ""
        Dim model As String = ""
        Dim oltModel As String = ""
        Dim pos As Integer = 0
        Dim userStatus As String = ""

        ' User status is read from the whole response, before the cut at "Firm:", so a status
        ' placed ahead of the firmware text is still found.
        TryExtractBetween(response, "UserStatus=", ",", userStatus)
        userStatus = SanitizeResponse(userStatus)
        userStatus = CollapseRepeats(userStatus)
        ' Wrapping only non-empty values keeps the unlabeled status field empty when no status
        ' exists.
        If Not userStatus.Equals("") Then userStatus = "(User Status=" & userStatus & ")"

        ' The marker checks below run after ClassifyMessage and override it when they match. They
        ' run in order, so the DT-30 check wins. For example, a response with both "LCST-07" and
        ' "DT-30" ends with oltModel "AT-DTU-3033".
        ClassifyMessage(response, model, oltModel)
        If response.IndexOf("GPRS") >= 0 Or response.IndexOf("/DS") >= 0 Then
            model = "AT-DTU-3033"
        End If
        If response.IndexOf("LCST-07") >= 0 Or response.IndexOf("LCST-08") >= 0 Then
            oltModel = "AT-OLT-2010"

        End If
        If response.IndexOf("DT-30") >= 0 Then
            model = "AT-DTU-3033"
            oltModel = "AT-DTU-3033"

        End If
        If response.IndexOf("DTU-BP") >= 0 Then
            Return "AT-DTU-BP"
        End If
        pos = response.IndexOf("Firm:")
        If pos < 0 Then Return ""
        ' All later searches see only the text from "Firm:" onward.
        response = response.Substring(pos)
        TryExtractBetween(response, "Firm:", ")", rtsVersion)

        ' The end markers are tried in turn: ")", then "REV", then "DS". A later one is used only
        ' when the earlier ones gave nothing.
        If rtsVersion.Equals("") Then TryExtractBetween(response, "Firm:", "REV", rtsVersion)
        If rtsVersion.Equals("") Then TryExtractBetween(response, "Firm:", "DS", rtsVersion)

        rtsVersion = rtsVersion.Replace("Rev.", "")
        rtsVersion = rtsVersion.Replace("rev.", "")
        ' Every lowercase "v" is removed, not just a leading one.
        rtsVersion = rtsVersion.Replace("v", "").Replace(vbCr, "").Trim()

        rtsVersion = SanitizeResponse(rtsVersion)
        rtsVersion = CollapseRepeats(rtsVersion).Trim()
        rtsVersion = TrimResponsePrefix(rtsVersion).Trim()
        ' The status is appended after a comma. When the status is empty, a trailing comma is left
        ' for CollapseRepeats to handle.
        rtsVersion = rtsVersion & "," & userStatus
        rtsVersion = CollapseRepeats(rtsVersion)

        TryExtractBetween(response, "FL_LC_Ver=", "RLSData", lcVersion)
        pos = lcVersion.IndexOf("ATD Check")
        ' The test is pos > 0, so an "ATD Check" at the very start does not empty the value.
        If pos > 0 Then lcVersion = lcVersion.Substring(0, pos)

        lcVersion = SanitizeResponse(lcVersion)
        lcVersion = TrimUnwantedEdges(lcVersion)

        TryExtractBetween(response, "ATD Ver=", "\", atdVersion)
        atdVersion = SanitizeResponse(atdVersion)
        atdVersion = CollapseRepeats(atdVersion)

        If atdVersion.Equals("") Then
            TryExtractBetween(response, "ATD Ver=", "PT-ATD-E", atdVersion)
            atdVersion = SanitizeResponse(atdVersion)
            atdVersion = CollapseRepeats(atdVersion)

        End If

        ' Device details are looked for only after the "[RS485 Info.]" section marker.
        pos = response.IndexOf("[RS485 Info.]")
        If 0 <= pos Then
            response = response.Substring(pos)
            pos = response.IndexOf("[Total 16 Devices]")
            If 0 <= pos Then
                ' Skipping one character and prepending "D" makes the text start "DTotal 16
                ' Devices]…" before the first device entry, "1 :", is searched.
                response = response.Substring(pos + 1)
                response = "D" & response

                TryExtractBetween(response, "1 :", "Match", deviceInfo)

                If deviceInfo.Equals("") Then
                    TryExtractBetween(response, "1 :", "Slave Idle", deviceInfo)
                End If

                If Not deviceInfo.Equals("") Then
                    deviceInfo = deviceInfo.Replace("Fault Sensor", "")
                    deviceInfo = SanitizeResponse(deviceInfo)
                    deviceInfo = CollapseRepeats(deviceInfo)
                    rtsVersion = rtsVersion & "," & deviceInfo
                    rtsVersion = CollapseRepeats(rtsVersion)
                End If
            End If
        End If

        ' If "Code :" appears anywhere in the built RTS text, everything before it is dropped,
        ' including the firmware version and status. All ")" characters are removed as well.
        pos = rtsVersion.IndexOf("Code :")
        If pos >= 0 Then
            rtsVersion = rtsVersion.Substring(pos)
            rtsVersion = rtsVersion.Replace(")", "")
            rtsVersion = CollapseRepeats(rtsVersion)
        End If

        Dim result As String = ""
        ' For device 3 with oltModel "AT-OLT-2010", this appends "<DL3>OLT:AT-OLT-2010</DL3>". The
        ' last field carries no label.
        result = result & "<DL" & deviceNo & ">OLT:" & oltModel & "</DL" & deviceNo & ">"
        result = result & "<DL" & deviceNo & ">DTU:" & lcVersion & "</DL" & deviceNo & ">"
        result = result & "<DL" & deviceNo & ">RTS:" & rtsVersion & "</DL" & deviceNo & ">"
        result = result & "<DL" & deviceNo & ">ATD:" & atdVersion & "</DL" & deviceNo & ">"
        result = result & "<DL" & deviceNo & ">Model:" & model & "</DL" & deviceNo & ">"
        result = result & "<DL" & deviceNo & ">" & userStatus & "</DL" & deviceNo & ">"
        result &= vbCrLf

        Monitoring.SessionState.LastResult = "OK"
        Return result
    End Function


    ''' <summary>
    ''' Needs, in this order, "Firm:", then "DT-30L", then a line feed, then
    ''' "&lt;&lt;&lt;@@&gt;&gt;&gt;". If any one is missing, the function returns an empty string.
    ''' </summary>
    Private Function ExtractStatusInfo(ByVal deviceNo As Integer, ByVal response As String) As String
        Dim reserved1 As String = ""
        Dim firmVersion As String = ""
        Dim atdLabel As String = ""
        Dim reserved2 As String = ""
        Dim reserved3 As String = ""
        Dim reserved4 As String = ""
        Dim pos As Integer = 0
        Dim lcVersion As String = ""
        Dim statusText As String = ""
        Dim releaseIndex As String = ""
        Dim atdVersion As String = ""


        pos = response.IndexOf("Firm:")
        If pos < 0 Then Return ""
        response = response.Substring(pos)

        pos = response.IndexOf("DT-30L")
        If pos < 0 Then Return ""
        response = response.Substring(pos)

        pos = response.IndexOf(vbLf)
        If pos < 0 Then Return ""
        ' Skips the rest of the "DT-30L" line.
        response = response.Substring(pos + 1)

        ' The LC version is read before the cut at "<<<@@>>>". It is cleared when the captured
        ' text contains "FW_RL_IDX" or "num[00]".
        TryExtractBetween(response, "FL_LC_Ver=", "RLSData", lcVersion)
        lcVersion = SanitizeResponse(lcVersion)
        If lcVersion.IndexOf("FW_RL_IDX") >= 0 Then lcVersion = ""
        If lcVersion.IndexOf("num[00]") >= 0 Then lcVersion = ""

        pos = response.IndexOf("<<<@@>>>")
        If pos < 0 Then Return ""
        response = response.Substring(pos)

        TryExtractBetween(response, "UserStatus=", ",", statusText)
        ' "1===" is removed and "===1" becomes a carriage return before cleaning.
        statusText = statusText.Replace("1===", "").Replace("===1", vbCr).Trim
        statusText = SanitizeResponse(statusText)
        statusText = CollapseRepeats(statusText).Trim()
        statusText = TrimResponsePrefix(statusText).Trim()

        TryExtractBetween(response, "Firm:", "(LC", firmVersion)
        pos = firmVersion.IndexOf("DS") ' no DS version
        ' The pos > 0 test cuts at "DS" only when "DS" is not at the start.
        If pos > 0 Then firmVersion = firmVersion.Substring(0, pos)
        firmVersion = SanitizeResponse(firmVersion)
        firmVersion = TrimUnwantedEdges(firmVersion)

        TryExtractBetween(response, "FW_RL_IDX", "num[", releaseIndex)
        releaseIndex = SanitizeResponse(releaseIndex)
        releaseIndex = TrimUnwantedEdges(releaseIndex).Replace("=", "")
        releaseIndex = CollapseRepeats(releaseIndex).Trim()

        atdVersion = ""
        TryExtractBetween(response, "ATD Ver=", ".", atdVersion)
        atdVersion = SanitizeResponse(atdVersion)
        atdVersion = TrimUnwantedEdges(atdVersion).Replace("=", "")
        atdVersion = CollapseRepeats(atdVersion).Trim()

        ' The label is set whenever both cleaned strings are equal, which includes the case where
        ' both are empty.
        If atdVersion.Equals(releaseIndex) Then atdLabel = "ATD-E Ver."

        If Not lcVersion.Equals("") Then
            lcVersion = SanitizeResponse(lcVersion)
            ' A non-empty LC version is added to the status on a new line.
            statusText = statusText & vbLf & lcVersion
            statusText = CollapseRepeats(statusText)
        End If


        Dim result As String = ""
        ' The RTS field holds only atdLabel, so it is either empty or "ATD-E Ver.".
        result = result & "<DL" & deviceNo & ">RTS:" & atdLabel & "</DL" & deviceNo & ">"
        result = result & "<DL" & deviceNo & ">DTU:" & firmVersion & "</DL" & deviceNo & ">"
        result = result & "<DL" & deviceNo & ">" & statusText & "</DL" & deviceNo & ">"
        result = result & "<DL" & deviceNo & ">" & releaseIndex & "</DL" & deviceNo & ">"
        result &= vbCrLf

        Monitoring.SessionState.LastResult = "OK"
        Return result
    End Function


End Class
End Namespace

' These functions turn a door controller's text reply into a tagged string whose tag names end
' with entryNo and which finishes with "<end/>". Each function finds labelled sections with
' IndexOf and pulls out the text between a label and "(" or a carriage return with
' TryExtractBetween. It then cleans each value through SanitizeResponse, TrimUnwantedEdges,
' CollapseRepeats or TrimResponsePrefix. ParseDetailedReply needs a fixed chain of labels,
' ParseBasicReply needs one label, and ParseCompactReply needs none.
' Monitoring.SessionState.LastResult is set to "OK" only on the success path; the "#" error
' returns leave it as it was.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    ''' <summary>
    ''' Each section is found in order and reply is cut down to start there, so later labels must
    ''' come after earlier ones in the reply. A missing label returns a message starting with "#" in
    ''' place of tags.
    ''' </summary>
    Private Function ParseDetailedReply(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim ps2, ho2, inputs_names2, osdp2, door2_led, led_source2, leds_readers2 As String
        Dim portsGen2 As String = ""
        ps2 = ""
        leds_readers2 = ""
        inputs_names2 = ""
        led_source2 = ""
        osdp2 = ""
        Dim door2_led_alt As String = ""
        ho2 = ""
        door2_led = ""
        Dim start2 As Integer = 0
        ' Cutting reply to start at this label means every later search only sees text from here
        ' on.
        start2 = reply.IndexOf("LED Source for the Lock Relay:")
        If start2 < 0 Then
            Return "#Cant find LED Source for the Lock Relay"
        Else
            reply = reply.Substring(start2)
        End If

        ' The value is first read up to "(". If that leaves ps2 empty, it is read again up to the
        ' end of the line.
        TryExtractBetween(reply, "LED Source for the Lock Relay:", "(", ps2)
        If ps2.Equals("") Then
            TryExtractBetween(reply, "LED Source for the Lock Relay:", vbCr, ps2)
        End If
        ' "OK" is removed and CR becomes LF before the cleanup helpers run, so they see one
        ' line-ending style.
        ps2 = ps2.Replace("OK", "").Replace(vbCr, vbLf).Trim
        ps2 = SanitizeResponse(ps2)
        ps2 = CollapseRepeats(ps2).Trim
        ps2 = TrimResponsePrefix(ps2).Trim

        start2 = reply.IndexOf("Reader LED Control:")
        If start2 < 0 Then
            Return "#Cant find Reader LED Control"
        End If
        reply = reply.Substring(start2)
        start2 = reply.IndexOf("Mode:")
        If start2 < 0 Then
            Return "#Cant find LED Mode:"
        End If
        ' Cutting at start2 + 1 drops only the "M" of "Mode:". The Wiegand and PC labels must
        ' therefore appear after this point.
        reply = reply.Substring(start2 + 1)

        TryExtractBetween(reply, "Wiegand Key Presses:", "(", portsGen2)

        ' Only the first line is kept, e.g. "26 bit" & vbCrLf & "x" gives "26 bit". Because the
        ' test is > 0, a CRLF at index 0 leaves the text as it is.
        start2 = portsGen2.IndexOf(vbCrLf)
        If start2 > 0 Then
            portsGen2 = portsGen2.Substring(0, start2)
        End If

        portsGen2 = SanitizeResponse(portsGen2)
        portsGen2 = TrimUnwantedEdges(portsGen2)

        TryExtractBetween(reply, "LED Control for People Counters(PC):", vbCr, leds_readers2)
        leds_readers2 = SanitizeResponse(leds_readers2)
        leds_readers2 = TrimUnwantedEdges(leds_readers2).Replace("OK", "")

        leds_readers2 = CollapseRepeats(leds_readers2).Trim

        ' From here on, reply begins at the REX label, so the device checks below ignore anything
        ' before it.
        start2 = reply.IndexOf("LED Control for the REX:")
        If start2 < 0 Then
            Return "#Cant find LED Control for the REX:"
        End If
        reply = reply.Substring(start2)

        ' These are the defaults when no device marker is found.
        led_source2 = "select door"
        inputs_names2 = "disabled"
        ' Or does not short-circuit, so all three searches run, and any one match gives
        ' "Installed".
        If reply.IndexOf("-Installed device on monitoring port:") >= 0 Or _
        reply.IndexOf("-OSDP Extender Board 1:") >= 0 Or reply.IndexOf("-PadInterface") >= 0 Then
            led_source2 = "Installed"

        End If

        ' reply starts with the REX label, so this marker cannot sit at index 0, and > 0 acts like
        ' >= 0.
        If reply.IndexOf("-Installed REX devices on RS-485 cable:") > 0 Then
            inputs_names2 = "REX IN Booster"
        End If

        start2 = reply.IndexOf("LED Control for Arm/Disarm Inputs:")
        If start2 < 0 Then
            Return "#Cant find LED Control for Arm/Disarm Inputs:"
        End If
        reply = reply.Substring(start2)

        ' The second-door label is only looked for after the first "OK" that follows the
        ' Arm/Disarm label. The cut keeps one character past the "O".
        start2 = reply.IndexOf("OK")
        If start2 < 0 Then
            Return "#Cant find OK (LED Control for Arm/Disarm Inputs)"
        End If
        reply = reply.Substring(start2 + 1)
        TryExtractBetween(reply, "LED Control for 2nd Door :", vbCr, door2_led)

        ' The second-door text is added to ps2 as " 2" plus the text, e.g. "A" and "B" give "A 2B"
        ' before CollapseRepeats. This part does not go through TrimResponsePrefix.
        If door2_led.Equals("") = False Then


            door2_led = SanitizeResponse(door2_led)
            ps2 = ps2 & " " & "2" & door2_led

            ps2 = CollapseRepeats(ps2)
        End If

        Dim res As String = ""


        ' Tag names carry entryNo as a suffix, so entryNo = 1 gives "<ps1>...</ps1>". The output
        ' always ends with "<end/>".
        res &= "<ledSource" & entryNo & ">" & led_source2 & "</ledSource" & entryNo & ">"
        res &= "<portsGen" & entryNo & ">" & portsGen2 & "</portsGen" & entryNo & ">"
        res &= "<ps" & entryNo & ">" & ps2 & "</ps" & entryNo & ">"
        res &= "<ledsReader" & entryNo & ">" & leds_readers2 & "</ledsReader" & entryNo & ">"
        res &= "<inputsNames" & entryNo & ">" & inputs_names2 & "</inputsNames" & entryNo & ">"
        res &= "<end/>"

        Monitoring.SessionState.LastResult = "OK"
        Return res
    End Function
    ''' <summary>
    ''' ParseBasicReply needs only the Main Relay label. The Wiegand, Main Relay and Reader LED
    ''' searches all run on the reply cut at that label, so their order among themselves does not
    ''' matter. The Wiegand value is not cut to its first line. The result has no ledSource or
    ''' inputsNames tags.
    ''' </summary>
    Private Function ParseBasicReply(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim ps2, ho2, inputs_names2, osdp2, door2_led, led_source2, leds_readers2 As String
        Dim portsGen2 As String = ""
        ps2 = ""
        leds_readers2 = ""
        inputs_names2 = ""
        led_source2 = ""
        osdp2 = ""
        Dim door2_led_alt As String = ""
        ho2 = ""
        door2_led = ""
        Dim start2 As Integer = 0
        start2 = reply.IndexOf("LED Source for Main Relay:")
        If start2 < 0 Then
            Return "#Cant find LED Source for Main Relay"
        Else
            reply = reply.Substring(start2)
        End If

        TryExtractBetween(reply, "Wiegand Key Presses:", "(", portsGen2)
        portsGen2 = SanitizeResponse(portsGen2)
        portsGen2 = TrimUnwantedEdges(portsGen2)

        ' This uses the same "(" then end-of-line fallback as the lock relay value in
        ' ParseDetailedReply.
        TryExtractBetween(reply, "LED Source for Main Relay:", "(", ps2)
        If ps2.Equals("") Then
            TryExtractBetween(reply, "LED Source for Main Relay:", vbCr, ps2)
        End If
        ps2 = ps2.Replace("OK", "").Replace(vbCr, vbLf).Trim
        ps2 = SanitizeResponse(ps2)
        ps2 = CollapseRepeats(ps2).Trim
        ps2 = TrimResponsePrefix(ps2).Trim

        TryExtractBetween(reply, "Reader LED Control:", "(", leds_readers2)
        leds_readers2 = SanitizeResponse(leds_readers2)
        leds_readers2 = TrimUnwantedEdges(leds_readers2).Replace("OK", "")

        leds_readers2 = CollapseRepeats(leds_readers2).Trim


        Dim res As String = ""


        res &= "<portsGen" & entryNo & ">" & portsGen2 & "</portsGen" & entryNo & ">"
        res &= "<ps" & entryNo & ">" & ps2 & "</ps" & entryNo & ">"
        res &= "<ledsReader" & entryNo & ">" & leds_readers2 & "</ledsReader" & entryNo & ">"
        res &= "<end/>"

        Monitoring.SessionState.LastResult = "OK"
        Return res
    End Function
    ''' <summary>
    ''' ParseCompactReply searches the whole reply and never returns a "#" message, so a reply with
    ''' none of the labels still gives tags with empty or default values.
    ''' </summary>
    Private Function ParseCompactReply(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim ps2, ho2, inputs_names2, osdp2, door2_led, led_source2, leds_readers2 As String
        Dim portsGen2 As String = ""
        ps2 = ""
        leds_readers2 = ""
        inputs_names2 = "disabled"
        led_source2 = ""
        osdp2 = ""
        Dim door2_led_alt As String = ""
        ho2 = ""
        door2_led = ""
        Dim start2 As Integer = 0
        ' The reader LED value is fixed at "disabled" and is never taken from the reply.
        leds_readers2 = "disabled"

        ' All three branches assign "select door", so led_source2 is the same whatever the reply
        ' holds.
        If reply.IndexOf("for 1st Door arm LED Relay") >= 0 Then
            led_source2 = "select door"
        ElseIf reply.IndexOf("for Door relay") >= 0 Then
            led_source2 = "select door"
        Else

            led_source2 = "select door"

        End If
        If reply.IndexOf("-Installed REX devices on RS-485 cable:") >= 0 Then
            inputs_names2 = "REX IN Booster"
        End If
        ' This check runs after the REX check, so a reply with both markers gives "DMP".
        If reply.IndexOf("-Installed Door Monitor Points:") >= 0 Then
            inputs_names2 = "DMP"
        End If

        TryExtractBetween(reply, "Wiegand Key Presses:", "(", portsGen2)
        portsGen2 = SanitizeResponse(portsGen2)
        portsGen2 = TrimUnwantedEdges(portsGen2)

        TryExtractBetween(reply, "LED Source for the Lock Relay:", "(", ps2)
        If ps2.Equals("") Then
            TryExtractBetween(reply, "LED Source for the Lock Relay:", vbCr, ps2)
        End If


        ps2 = ps2.Replace("OK", "").Replace(vbCr, vbLf).Trim
        ps2 = SanitizeResponse(ps2)
        ps2 = CollapseRepeats(ps2).Trim
        ps2 = TrimResponsePrefix(ps2).Trim

        ' The second-door label is searched in the whole reply, with no "OK" anchor as in
        ' ParseDetailedReply.
        TryExtractBetween(reply, "LED Control for 2nd Door :", vbCr, door2_led_alt)

        If door2_led_alt.Equals("") = False Then


            door2_led_alt = SanitizeResponse(door2_led_alt)
            ps2 = ps2 & " " & "2" & door2_led_alt

            ps2 = CollapseRepeats(ps2)
        End If

        Dim res As String = ""
        res &= "<ledSource" & entryNo & ">" & led_source2 & "</ledSource" & entryNo & ">"
        res &= "<portsGen" & entryNo & ">" & portsGen2 & "</portsGen" & entryNo & ">"
        res &= "<ps" & entryNo & ">" & ps2 & "</ps" & entryNo & ">"
        res &= "<ledsReader" & entryNo & ">" & leds_readers2 & "</ledsReader" & entryNo & ">"
        res &= "<inputsNames" & entryNo & ">" & inputs_names2 & "</inputsNames" & entryNo & ">"
        res &= "<end/>"

        Monitoring.SessionState.LastResult = "OK"
        Return res
    End Function
End Class
End Namespace

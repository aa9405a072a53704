Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    ''' <summary>
    ''' Each section is found in order and g is cut down to start there, so later labels must come
    ''' after earlier ones in the reply. A missing label returns a message starting with "#" in
    ''' place of tags.
    ''' </summary>
    Private Function ParseDetailedReply(ByVal e As Integer, ByVal g As String) As String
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
        start2 = g.IndexOf("LED Source for the Lock Relay:")
        If start2 < 0 Then
            Return "#Cant find LED Source for the Lock Relay"
        Else
            g = g.Substring(start2)
        End If

        ' If nothing is found before "(", the value is taken up to the end of the line instead.
        TryExtractBetween(g, "LED Source for the Lock Relay:", "(", ps2)
        If ps2.Equals("") Then
            TryExtractBetween(g, "LED Source for the Lock Relay:", vbCr, ps2)
        End If
        ' Carriage returns become line feeds before sanitizing, so the cleanup steps see one kind
        ' of line break.
        ps2 = ps2.Replace("OK", "").Replace(vbCr, vbLf).Trim
        ps2 = SanitizeResponse(ps2)
        ps2 = CollapseRepeats(ps2).Trim
        ps2 = TrimResponsePrefix(ps2).Trim

        start2 = g.IndexOf("Reader LED Control:")
        If start2 < 0 Then
            Return "#Cant find Reader LED Control"
        End If
        g = g.Substring(start2)
        start2 = g.IndexOf("Mode:")
        If start2 < 0 Then
            Return "#Cant find LED Mode:"
        End If
        ' From here on, searches only see text after the "Mode:" marker.
        g = g.Substring(start2 + 1)

        TryExtractBetween(g, "Wiegand Key Presses:", "(", portsGen2)

        ' Only the first line of the key-press value is kept. A break at position 0 leaves it
        ' whole.
        start2 = portsGen2.IndexOf(vbCrLf)
        If start2 > 0 Then
            portsGen2 = portsGen2.Substring(0, start2)
        End If

        portsGen2 = SanitizeResponse(portsGen2)
        portsGen2 = TrimUnwantedEdges(portsGen2)

        TryExtractBetween(g, "LED Control for People Counters(PC):", vbCr, leds_readers2)
        leds_readers2 = SanitizeResponse(leds_readers2)
        leds_readers2 = TrimUnwantedEdges(leds_readers2).Replace("OK", "")

        leds_readers2 = CollapseRepeats(leds_readers2).Trim

        ' The installed-device checks below run on the text from the REX section onward.
        start2 = g.IndexOf("LED Control for the REX:")
        If start2 < 0 Then
            Return "#Cant find LED Control for the REX:"
        End If
        g = g.Substring(start2)

        led_source2 = "select door"
        inputs_names2 = "disabled"
        If g.IndexOf("-Installed device on monitoring port:") >= 0 Or _
        g.IndexOf("-OSDP Extender Board 1:") >= 0 Or g.IndexOf("-PadInterface") >= 0 Then
            led_source2 = "Installed"

        End If

        If g.IndexOf("-Installed REX devices on RS-485 cable:") > 0 Then
            inputs_names2 = "REX IN Booster"
        End If

        start2 = g.IndexOf("LED Control for Arm/Disarm Inputs:")
        If start2 < 0 Then
            Return "#Cant find LED Control for Arm/Disarm Inputs:"
        End If
        g = g.Substring(start2)

        ' The second-door value is searched for only after the first "OK" that follows the
        ' arm/disarm section.
        start2 = g.IndexOf("OK")
        If start2 < 0 Then
            Return "#Cant find OK (LED Control for Arm/Disarm Inputs)"
        End If
        g = g.Substring(start2 + 1)
        TryExtractBetween(g, "LED Control for 2nd Door :", vbCr, door2_led)

        If door2_led.Equals("") = False Then


            door2_led = SanitizeResponse(door2_led)
            ' The second door is appended with a "2" prefix: "A" and "B" give "A 2B".
            ps2 = ps2 & " " & "2" & door2_led

            ps2 = CollapseRepeats(ps2)
        End If

        Dim res As String = ""


        ' Tag names carry e as a suffix, so e = 1 gives "<ps1>...</ps1>". The output always ends
        ' with "<end/>".
        res &= "<ledSource" & e & ">" & led_source2 & "</ledSource" & e & ">"
        res &= "<portsGen" & e & ">" & portsGen2 & "</portsGen" & e & ">"
        res &= "<ps" & e & ">" & ps2 & "</ps" & e & ">"
        res &= "<ledsReader" & e & ">" & leds_readers2 & "</ledsReader" & e & ">"
        res &= "<inputsNames" & e & ">" & inputs_names2 & "</inputsNames" & e & ">"
        res &= "<end/>"

        ' LastResult is set only on success. Error returns leave it unchanged.
        Monitoring.SessionState.LastResult = "OK"
        Return res
    End Function
    ''' <summary>
    ''' This reply has no ledSource or inputsNames tags. Unlike the other two, key presses are read
    ''' before the relay source, from the text starting at the main relay label.
    ''' </summary>
    Private Function ParseBasicReply(ByVal e As Integer, ByVal g As String) As String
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
        start2 = g.IndexOf("LED Source for Main Relay:")
        If start2 < 0 Then
            Return "#Cant find LED Source for Main Relay"
        Else
            g = g.Substring(start2)
        End If

        TryExtractBetween(g, "Wiegand Key Presses:", "(", portsGen2)
        portsGen2 = SanitizeResponse(portsGen2)
        portsGen2 = TrimUnwantedEdges(portsGen2)

        TryExtractBetween(g, "LED Source for Main Relay:", "(", ps2)
        If ps2.Equals("") Then
            TryExtractBetween(g, "LED Source for Main Relay:", vbCr, ps2)
        End If
        ps2 = ps2.Replace("OK", "").Replace(vbCr, vbLf).Trim
        ps2 = SanitizeResponse(ps2)
        ps2 = CollapseRepeats(ps2).Trim
        ps2 = TrimResponsePrefix(ps2).Trim

        TryExtractBetween(g, "Reader LED Control:", "(", leds_readers2)
        leds_readers2 = SanitizeResponse(leds_readers2)
        leds_readers2 = TrimUnwantedEdges(leds_readers2).Replace("OK", "")

        leds_readers2 = CollapseRepeats(leds_readers2).Trim


        Dim res As String = ""


        res &= "<portsGen" & e & ">" & portsGen2 & "</portsGen" & e & ">"
        res &= "<ps" & e & ">" & ps2 & "</ps" & e & ">"
        res &= "<ledsReader" & e & ">" & leds_readers2 & "</ledsReader" & e & ">"
        res &= "<end/>"

        Monitoring.SessionState.LastResult = "OK"
        Return res
    End Function
    ''' <summary>
    ''' No label here is required, so this never returns a "#" message. Missing values come out
    ''' empty, and ledsReader is always "disabled".
    ''' </summary>
    Private Function ParseCompactReply(ByVal e As Integer, ByVal g As String) As String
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
        leds_readers2 = "disabled"

        If g.IndexOf("for 1st Door arm LED Relay") >= 0 Then
            led_source2 = "select door"
        ElseIf g.IndexOf("for Door relay") >= 0 Then
            led_source2 = "select door"
        Else

            led_source2 = "select door"

        End If
        If g.IndexOf("-Installed REX devices on RS-485 cable:") >= 0 Then
            inputs_names2 = "REX IN Booster"
        End If
        ' Checked after the REX booster, so "DMP" wins when both are listed.
        If g.IndexOf("-Installed Door Monitor Points:") >= 0 Then
            inputs_names2 = "DMP"
        End If

        TryExtractBetween(g, "Wiegand Key Presses:", "(", portsGen2)
        portsGen2 = SanitizeResponse(portsGen2)
        portsGen2 = TrimUnwantedEdges(portsGen2)

        TryExtractBetween(g, "LED Source for the Lock Relay:", "(", ps2)
        If ps2.Equals("") Then
            TryExtractBetween(g, "LED Source for the Lock Relay:", vbCr, ps2)
        End If


        ps2 = ps2.Replace("OK", "").Replace(vbCr, vbLf).Trim
        ps2 = SanitizeResponse(ps2)
        ps2 = CollapseRepeats(ps2).Trim
        ps2 = TrimResponsePrefix(ps2).Trim

        TryExtractBetween(g, "LED Control for 2nd Door :", vbCr, door2_led_alt)

        If door2_led_alt.Equals("") = False Then


            door2_led_alt = SanitizeResponse(door2_led_alt)
            ps2 = ps2 & " " & "2" & door2_led_alt

            ps2 = CollapseRepeats(ps2)
        End If

        Dim res As String = ""
        res &= "<ledSource" & e & ">" & led_source2 & "</ledSource" & e & ">"
        res &= "<portsGen" & e & ">" & portsGen2 & "</portsGen" & e & ">"
        res &= "<ps" & e & ">" & ps2 & "</ps" & e & ">"
        res &= "<ledsReader" & e & ">" & leds_readers2 & "</ledsReader" & e & ">"
        res &= "<inputsNames" & e & ">" & inputs_names2 & "</inputsNames" & e & ">"
        res &= "<end/>"

        Monitoring.SessionState.LastResult = "OK"
        Return res
    End Function
End Class
End Namespace

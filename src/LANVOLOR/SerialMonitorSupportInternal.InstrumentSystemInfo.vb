' Turns raw instrument replies into HTML table rows showing status, serial number, model and
' firmware, each tagged with an info index. All three parsers follow the same path. A field is
' pulled from between a label and a terminator with TryExtractBetween, and an alternate label is
' tried when the result is empty. The value is then cleaned with SanitizeResponse, CollapseRepeats
' and TrimUnwantedEdges and joined between StringTable fragments. Because the reply is cut down
' with Substring as parsing goes on, the order of extraction decides which text each field is
' searched in. A successful parse records a marker in Monitoring.SessionState.LastResult. An early
' return on a missing anchor gives back a message string and leaves that marker unchanged.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

#Region "Keysight"

    ''' <summary>
    ''' Parses a reply whose fields look like "Label:value;". The model comes from the whole reply,
    ''' but serial and firmware come only from the text after "System Information". If that anchor
    ''' is missing, the method returns plain error text instead of table markup, so callers receive
    ''' a string either way.
    ''' </summary>
    Private Function ParseStatusLine(ByVal infoIndex As Integer, ByVal reply As String) As String
        Dim pos As Integer
        Dim model As String = ""
        Dim serial As String = ""
        Dim firmware As String = ""
        Dim ip As String = ""
        Dim IPStatic As String = ""
        Dim ipAddress As String = ""
        Dim SNTPText As String = ""
        Dim SNTPService As String = ""
        Dim resp As String
        pos = 0

        TryExtractBetween(reply, "Model:", ";", model)

        ' The fallback depends on model staying empty when the first label is absent.
        If model.Equals("") Then
            TryExtractBetween(reply, "Model Number:", ";", model)
        End If

        ' Removes any label text that extraction left inside the value.
        model = model.Replace("Model:", "").Replace("Model Number:", StringTable.StringTable.GetString(77782)).Trim

        model = SanitizeResponse(model)
        model = CollapseRepeats(model)
        ' Vendor words are removed so that only the model designation remains. Each removal is
        ' followed by Trim because it can leave spaces at the edges.
        model = model.Replace("Keysight", "").Trim
        model = model.Replace("Technologies", "").Trim
        model = model.Replace("Agilent", "").Trim

        pos = reply.IndexOf("System Information")

        If pos < 0 Then
            Return "System Information not found"
        End If

        ' Cutting at pos + 1 drops everything up to and including the first character of the
        ' anchor, so serial or firmware labels that appear earlier in the reply are never matched.
        reply = reply.Substring(pos + 1)

        'Then get serial number

        TryExtractBetween(reply, "Serial Number:", ";", serial)

        If serial.Equals("") Then
            TryExtractBetween(reply, "Serial:", ";", serial)
        End If

        serial = serial.Trim

        ' When the serial runs into the firmware label, the text from "Firmware" onward is cut
        ' off. For example, "MY1234 Firmware Rev. A.01" becomes "MY1234". Because the test is pos
        ' > 0, a value that starts with "Firmware" is kept whole.
        pos = serial.IndexOf("Firmware")

        If pos > 0 Then
            serial = serial.Substring(0, pos).Trim()
        End If

        serial = serial.Replace("Serial Number:", "")
        serial = serial.Replace("Serial:", "")
        serial = SanitizeResponse(serial)
        serial = TrimUnwantedEdges(serial)
        serial = CollapseRepeats(serial)

        'Then get firmware

        TryExtractBetween(reply, "Firmware Rev.", ";", firmware)

        If firmware.Equals("") Then
            TryExtractBetween(reply, "Firmware", ";", firmware)
        End If

        firmware = SanitizeResponse(firmware)
        firmware = CollapseRepeats(firmware).Trim
        firmware = TrimUnwantedEdges(firmware)

        ' IPStatic only fills the status cell: "N/A " when firmware reads "Not Available",
        ' otherwise a StringTable text.
        If firmware.Equals("Not Available") Then
            IPStatic = "N/A "
        Else
            IPStatic = StringTable.StringTable.GetString(78044)
        End If

        resp = ""
        ' Each statement appends one row in the order status, serial, model, firmware. The pattern
        ' is fragment, index, fragment, value, fragment, index, fragment, so infoIndex appears
        ' twice in every row.
        resp = resp & StringTable.StringTable.GetString(78050) & infoIndex & StringTable.StringTable.GetString(78068) & IPStatic & StringTable.StringTable.GetString(78074) & infoIndex & StringTable.StringTable.GetString(78094)
        resp = resp & StringTable.StringTable.GetString(78100) & infoIndex & StringTable.StringTable.GetString(78112) & serial & StringTable.StringTable.GetString(78118) & infoIndex & StringTable.StringTable.GetString(78132)
        resp = resp & StringTable.StringTable.GetString(78138) & infoIndex & StringTable.StringTable.GetString(78152) & model & StringTable.StringTable.GetString(78158) & infoIndex & StringTable.StringTable.GetString(78174)
        resp = resp & StringTable.StringTable.GetString(78180) & infoIndex & StringTable.StringTable.GetString(78196) & firmware & StringTable.StringTable.GetString(78202) & infoIndex & StringTable.StringTable.GetString(78220)
        ' The closing tag is appended here, so the returned markup ends the table.
        resp += "</table>"
        Monitoring.SessionState.LastResult = "KEYSIGHT"
        Return resp
    End Function

    ''' <summary>
    ''' Follows the same flow as ParseStatusLine, but every label, terminator and output fragment
    ''' comes from StringTable, and an extra row carries the IP value. The serial and IP flags are
    ''' read from the full reply before it is cut at the firmware anchor.
    ''' </summary>
    Private Function ParseDataLine(ByVal infoIndex As Integer, ByVal reply As String) As String
        Dim pos As Integer
        Dim model As String = ""
        Dim serial As String = ""
        Dim firmware As String = ""
        Dim ip As String = ""
        Dim IPStatic As String = ""
        Dim ipAddress As String = ""
        Dim modelInfo As String = ""
        Dim SNTPService As String = ""
        Dim resp As String
        Dim prefixPart As String
        Dim suffixPart As String
        Dim headPart As String
        Dim tailPart As String
        pos = 0

        TryExtractBetween(reply, StringTable.StringTable.GetString(78308), StringTable.StringTable.GetString(78318), model)

        ' If the first extraction contains either marker text, model is extracted again with
        ' another label pair, and a third pair is tried if that comes back empty.
        If model.IndexOf(StringTable.StringTable.GetString(78328)) >= 0 Or model.IndexOf(StringTable.StringTable.GetString(78340)) >= 0 Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(78352), StringTable.StringTable.GetString(78366), model)
            If model.Equals("") Then
                TryExtractBetween(reply, StringTable.StringTable.GetString(78376), StringTable.StringTable.GetString(78390), model)
            End If
        End If

        model = model.Replace(StringTable.StringTable.GetString(78400), "").Replace(StringTable.StringTable.GetString(78406), StringTable.StringTable.GetString(78412)).Trim

        model = SanitizeResponse(model)
        model = CollapseRepeats(model)
        model = model.Replace(StringTable.StringTable.GetString(78418), "").Trim
        model = model.Replace(StringTable.StringTable.GetString(78442), "").Trim
        model = model.Replace(StringTable.StringTable.GetString(78464), "").Trim

        ' A separator found after the first character splits the model into a head and a tail. The
        ' head is kept only when the cleaned tail is shorter than 5 characters and the head is
        ' longer than 5. For example, a head of 8 characters and a tail of 3 gives the head. Any
        ' other case keeps the tail, collapsed again.
        pos = model.IndexOf(StringTable.StringTable.GetString(78486))

        If pos > 0 Then
            headPart = model.Substring(0, pos)
            tailPart = model.Substring(pos).Replace(StringTable.StringTable.GetString(78496), "")
            If tailPart.Length < 5 And headPart.Length > 5 Then
                model = headPart
            Else
                model = tailPart
                model = CollapseRepeats(model)
            End If
        End If

        prefixPart = ""
        suffixPart = ""

        ' The search runs on the cleaned model rather than the reply. When the inner text holds
        ' either marker, the model is rebuilt as the text before the first delimiter, a
        ' StringTable joiner, and the text after the next delimiter, or the whole remainder if
        ' there is no next delimiter. pos + 1 skips one character at each delimiter.
        TryExtractBetween(model, StringTable.StringTable.GetString(78506), StringTable.StringTable.GetString(78512), modelInfo)

        If modelInfo.IndexOf(StringTable.StringTable.GetString(78518)) >= 0 Or modelInfo.IndexOf(StringTable.StringTable.GetString(78524)) >= 0 Then
            pos = model.IndexOf(StringTable.StringTable.GetString(78530))
            If pos >= 0 Then
                prefixPart = model.Substring(0, pos)
                model = model.Substring(pos + 1)
                pos = model.IndexOf(StringTable.StringTable.GetString(78536))
                If pos >= 0 Then
                    suffixPart = model.Substring(pos + 1)
                Else
                    suffixPart = model
                End If
                model = prefixPart & StringTable.StringTable.GetString(78542) & suffixPart
                model = CollapseRepeats(model).Trim
            End If
        End If

        'Then get serial number

        TryExtractBetween(reply, StringTable.StringTable.GetString(78548), StringTable.StringTable.GetString(78556), serial)
        serial = SanitizeResponse(serial)
        serial = TrimUnwantedEdges(serial)
        serial = CollapseRepeats(serial)

        ' The first test picks one of two IP texts, and the second test overrides it when its text
        ' is present.
        pos = reply.IndexOf(StringTable.StringTable.GetString(78562))
        If pos >= 0 Then
            ip = StringTable.StringTable.GetString(78570)
        Else
            ip = StringTable.StringTable.GetString(78576)
        End If

        pos = reply.IndexOf(StringTable.StringTable.GetString(78582))
        If pos >= 0 Then
            ip = StringTable.StringTable.GetString(78592)
        End If

        ' IPStatic stays empty unless this text is found or the firmware check below matches.
        pos = reply.IndexOf(StringTable.StringTable.GetString(78598))
        If pos >= 0 Then
            IPStatic = StringTable.StringTable.GetString(78606)
        End If

        ' This anchor is searched only after serial and IP have been read, so those fields still
        ' come from the full reply. A missing anchor returns a StringTable message.
        pos = reply.IndexOf(StringTable.StringTable.GetString(78612))

        If pos < 0 Then
            Return StringTable.StringTable.GetString(78620)
        End If

        reply = reply.Substring(pos)

        'Then get firmware

        TryExtractBetween(reply, StringTable.StringTable.GetString(78664), StringTable.StringTable.GetString(78674), firmware)

        If firmware.Equals("") Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(78680), StringTable.StringTable.GetString(78690), firmware)
        End If

        ' When the marker is present, firmware keeps only the text starting two characters after
        ' the marker's start.
        pos = firmware.IndexOf(StringTable.StringTable.GetString(78696))
        If pos >= 0 Then
            firmware = firmware.Substring(pos + 2)
        End If

        firmware = SanitizeResponse(firmware)
        firmware = CollapseRepeats(firmware).Trim
        firmware = TrimUnwantedEdges(firmware)

        ' A matching firmware value replaces whatever IPStatic was set to earlier.
        If firmware.Equals(StringTable.StringTable.GetString(78704)) Then
            IPStatic = StringTable.StringTable.GetString(78710)
        End If

        resp = ""
        resp = resp & StringTable.StringTable.GetString(78716) & infoIndex & StringTable.StringTable.GetString(78734) & IPStatic & StringTable.StringTable.GetString(78740) & infoIndex & StringTable.StringTable.GetString(78760)
        resp = resp & StringTable.StringTable.GetString(78766) & infoIndex & StringTable.StringTable.GetString(78778) & serial & StringTable.StringTable.GetString(78784) & infoIndex & StringTable.StringTable.GetString(78798)
        resp = resp & StringTable.StringTable.GetString(78804) & infoIndex & StringTable.StringTable.GetString(78818) & model & StringTable.StringTable.GetString(78824) & infoIndex & StringTable.StringTable.GetString(78840)
        resp = resp & StringTable.StringTable.GetString(78846) & infoIndex & StringTable.StringTable.GetString(78862) & firmware & StringTable.StringTable.GetString(78868) & infoIndex & StringTable.StringTable.GetString(78886)
        ' A fifth row, which the other two parsers do not have, carries the ip value.
        resp = resp & StringTable.StringTable.GetString(78892) & infoIndex & StringTable.StringTable.GetString(78906) & ip & StringTable.StringTable.GetString(78912) & infoIndex & StringTable.StringTable.GetString(78928)
        resp += StringTable.StringTable.GetString(78934)
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(78992)
        Return resp
    End Function

    ' Start Eiger Monitor
    Private Function ParseTimestampLine(ByVal infoIndex As Integer, ByVal reply As String) As String
        ' Firmware is read from the full reply before any cuts. The remaining fields come from a
        ' span that starts after "Hostname:" and ends at the next "Model Number:" or "IP Address:"
        ' label.
        Dim pos As Integer
        Dim model As String = ""
        Dim serial As String = ""
        Dim firmware As String = ""
        Dim ip As String = ""
        Dim ipStatic As String = ""
        Dim ipAddress As String = ""
        Dim SNTPText As String = ""
        Dim SNTPService As String = ""
        Dim resp As String
        pos = 0

        TryExtractBetween(reply, "Firmware Revision:", ";", firmware)
        firmware = SanitizeResponse(firmware)
        firmware = CollapseRepeats(firmware).Trim
        firmware = TrimUnwantedEdges(firmware)

        If firmware.Equals("Not Available") Then
            ipStatic = "N/A "
        Else
            ipStatic = StringTable.StringTable.GetString(79030)
        End If

        'Then get model

        pos = reply.IndexOf("Model Number:")

        If pos < 0 Then
            Return "Model Number not found"
        Else

            ' The reply is cut first to start at "Model Number:" and then to start just after the
            ' first character of "Hostname:". As a result, the later searches see only text from
            ' there on.
            reply = reply.Substring(pos)

            pos = reply.IndexOf("Hostname:")

            If pos < 0 Then
                Return "Hostname: not found"
            End If

            reply = reply.Substring(pos + 1)

            pos = reply.IndexOf("Model Number:")
            Dim posEnd As Integer
            posEnd = reply.IndexOf("IP Address:")
            Dim mystring As String
            ' The span ends at the next "Model Number:" when that label exists and comes before
            ' "IP Address:" or when there is no "IP Address:". If neither label is present, an
            ' error text is returned. Otherwise the span ends at "IP Address:".
            If (pos >= 0) And (pos < posEnd Or posEnd < 0) Then
                mystring = reply.Substring(0, pos)
            ElseIf posEnd < 0 Then
                Return "IP Address: not found"
            Else
                mystring = reply.Substring(0, posEnd)
            End If

            ' The first colon in the span divides it, so "AB:CD EF" gives serial "AB" and model
            ' "CD EF". A span with no colon returns an error text.
            pos = mystring.IndexOf(":")

            If pos < 0 Then
                Return ": not found"
            End If

            ' Each Substring is guarded separately so that a failure returns a message naming
            ' which field could not be cut.
            Try
                serial = mystring.Substring(0, pos)
            Catch ex As Exception
                Return "Substring for serial was not successful"
            End Try
            Try
                model = mystring.Substring(pos + 1)
            Catch ex As Exception
                Return "Substring for model was not successful"
            End Try

            'Then get serial

            pos = serial.IndexOf("Firmware Revision:")
            ' When the serial contains "Firmware Revision:", the text from there onward is
            ' dropped, along with any leftover model label.
            If pos < 0 Then
            Else
                serial = serial.Substring(0, pos).Replace("Model Number:", "")
            End If

            serial = SanitizeResponse(serial)
            serial = TrimUnwantedEdges(serial)
            serial = CollapseRepeats(serial)

            ' Model labels are removed before cleaning, and TrimResponsePrefix runs last, after
            ' repeats have been collapsed.
            model = model.Replace("Model Number:", "").Replace("IP Address:", StringTable.StringTable.GetString(79328)).Trim
            model = SanitizeResponse(model)
            model = CollapseRepeats(model)
            model = TrimResponsePrefix(model)

            resp = ""
            resp = resp & StringTable.StringTable.GetString(79334) & infoIndex & StringTable.StringTable.GetString(79352) & ipStatic & StringTable.StringTable.GetString(79358) & infoIndex & StringTable.StringTable.GetString(79378)
            resp = resp & StringTable.StringTable.GetString(79384) & infoIndex & StringTable.StringTable.GetString(79396) & serial & StringTable.StringTable.GetString(79402) & infoIndex & StringTable.StringTable.GetString(79416)
            resp = resp & StringTable.StringTable.GetString(79422) & infoIndex & StringTable.StringTable.GetString(79436) & model & StringTable.StringTable.GetString(79442) & infoIndex & StringTable.StringTable.GetString(79458)
            resp = resp & StringTable.StringTable.GetString(79464) & infoIndex & StringTable.StringTable.GetString(79480) & firmware & StringTable.StringTable.GetString(79486) & infoIndex & StringTable.StringTable.GetString(79504)
            resp += "</table>"
            ' The marker is set only on this success path, after all four rows and the closing tag
            ' have been built.
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(79560)
            Return resp
        End If

    End Function
    ' End Eiger Monitor
#End Region


End Class
End Namespace

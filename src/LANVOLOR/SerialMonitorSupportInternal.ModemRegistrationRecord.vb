' Turns a reply string into one tagged text record for a given sender number, within the partial
' class SerialMonitorSupportInternal. ParseMessageRecord narrows the reply step by step. It cuts
' to a start marker, pulls a header, and joins five delimited segments into one combined text. It
' then cuts to two anchors to read a status and optional extra text. Extracted pieces pass through
' the class's SanitizeResponse and CollapseRepeats helpers, some also through TrimUnwantedEdges,
' while ClassifyMessage seeds two mode values that later markers can replace. The method reads the
' instance field _collectedOutput and writes Monitoring.SessionState.LastResult only when it
' builds a full record.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


    ''' <summary>
    ''' Builds a tagged record from reply, with the sender number placed in every
    ''' tag. reply and _collectedOutput must not be Nothing, since IndexOf on Nothing throws.
    ''' Each required marker that is missing ends the call early with a fixed message instead of a
    ''' record.
    ''' </summary>
    Private Function ParseMessageRecord(ByVal sender As Integer, ByVal reply As String) As String
        Dim pos As Integer
        Dim combinedText As String
        Dim segment1 As String
        Dim segment2 As String
        Dim segment3 As String
        Dim segment4 As String
        Dim segment5 As String
        Dim statusText As String
        Dim Netmode As String
        Dim SensorDop As String
        Dim extraInfo As String
        Dim result As String
        ' Every text variable starts empty, so a missing extraction later leaves "" rather than
        ' Nothing, and the Equals("") checks further down depend on that.
        Dim headerText As String = ""

        combinedText = ""
        statusText = ""
        Netmode = ""
        SensorDop = ""
        Dim rawHeader As String = ""
        extraInfo = ""
        pos = 0

        ' This check reads the collected output, not reply: both must hold their markers, and it
        ' runs before anything else, so the early return skips ClassifyMessage entirely.
        If 0 <= Me._collectedOutput.IndexOf("<loc>202</loc>") Then

            pos = reply.IndexOf("<loc>203</loc>")
            If 0 <= pos Then
                Return "BAD SIM PIN"
            End If

        End If


        '******* узнаем Netmode *****
        Me.ClassifyMessage(reply, Netmode, SensorDop)
        '******* если regist то заменяем всё на регист *****
        If reply.IndexOf("<loc>210</loc>") >= 0 Then
            ' Any of the three literal markers replaces whatever ClassifyMessage left in both
            ' values; finding more than one still gives the same pair, so their order does not
            ' matter.
            SensorDop = "REGIST"
            Netmode = "CREG: 1"
        End If
        If reply.IndexOf("<loc>211</loc>") >= 0 Then
            SensorDop = "REGIST"
            Netmode = "CREG: 1"
        End If
        If reply.IndexOf("<loc>212</loc>") >= 0 Then
            SensorDop = "REGIST"
            Netmode = "CREG: 1"
        End If

        ' Four alternative start markers are tried in order and the first one found wins; for
        ' example, if only the third is present, reply is cut to begin there. If none is found,
        ' the method returns a fixed table message.
        pos = reply.IndexOf(StringTable.GetString(72608))
        If pos < 0 Then
            pos = reply.IndexOf(StringTable.GetString(72626))
            If pos < 0 Then
                pos = reply.IndexOf(StringTable.GetString(72646))
                If pos < 0 Then
                    pos = reply.IndexOf(StringTable.GetString(72658))
                    If pos < 0 Then Return StringTable.GetString(72670)
                End If
            End If
        End If
        ' Substring(pos) keeps the marker itself at the head of reply, and the three removals then
        ' act on everything from that point on.
        reply = reply.Substring(pos)
        reply = reply.Replace(StringTable.GetString(72714), "")
        reply = reply.Replace(StringTable.GetString(72734), "")
        reply = reply.Replace(StringTable.GetString(72754), "")

        ' Unlike the search above, finding none of these markers leaves reply unchanged.
        pos = reply.IndexOf(StringTable.GetString(72772))
        If pos >= 0 Then
            reply = reply.Substring(pos)
        Else
            pos = reply.IndexOf(StringTable.GetString(72780))
            If pos >= 0 Then
                reply = reply.Substring(pos)
            Else
                pos = reply.IndexOf(StringTable.GetString(72790))
                If pos >= 0 Then reply = reply.Substring(pos)
            End If
        End If

        ' The header is taken from the narrowed reply but does not consume it, so the segment
        ' parsing below still sees the header text.
        Me.TryExtractBetween(reply, StringTable.GetString(72796), StringTable.GetString(72802), rawHeader)
        pos = rawHeader.IndexOf(StringTable.GetString(72808))
        If pos >= 0 Then rawHeader = rawHeader.Substring(0, pos)
        headerText = rawHeader
        ' The two table strings searched here differ, so the cut position comes from the second
        ' search, not from the one tested.
        If headerText.IndexOf(StringTable.GetString(72822)) >= 0 Then headerText = headerText.Substring(0, headerText.IndexOf(StringTable.GetString(72830))).Trim()
        headerText = Me.SanitizeResponse(headerText)
        headerText = Me.CollapseRepeats(headerText).Trim()
        headerText = Me.TrimUnwantedEdges(headerText)

        ' Skips one character past the start of this marker, if present, before the segment scans
        ' begin.
        pos = reply.IndexOf(StringTable.GetString(72838))
        If pos >= 0 Then reply = reply.Substring(pos + 1)

        ' Each of the five segments follows one pattern: take the text up to a delimiter, and
        ' advance reply one character past that delimiter's start unless the segment contains a
        ' certain string. If the segment contains another string, the segment is read again from a
        ' second delimiter. Any missing delimiter returns that step's fixed message.
        pos = reply.IndexOf(StringTable.GetString(72844))
        If pos < 0 Then Return StringTable.GetString(72850)
        segment1 = reply.Substring(0, pos)
        If segment1.IndexOf(StringTable.GetString(72894)) < 0 Then reply = reply.Substring(pos + 1)
        If segment1.IndexOf(StringTable.GetString(72908)) >= 0 Then
            pos = reply.IndexOf(StringTable.GetString(72920))
            If pos < 0 Then Return StringTable.GetString(72926)
            segment1 = reply.Substring(0, pos)
            If segment1.IndexOf(StringTable.GetString(72970)) < 0 Then reply = reply.Substring(pos + 1)
        End If

        pos = reply.IndexOf(StringTable.GetString(72984))
        If pos < 0 Then Return StringTable.GetString(72990)
        segment2 = reply.Substring(0, pos)
        If segment2.IndexOf(StringTable.GetString(73034)) < 0 Then reply = reply.Substring(pos + 1)
        If segment2.IndexOf(StringTable.GetString(73048)) >= 0 Then
            pos = reply.IndexOf(StringTable.GetString(73060))
            If pos < 0 Then Return StringTable.GetString(73066)
            segment2 = reply.Substring(0, pos)
            If segment2.IndexOf(StringTable.GetString(73110)) < 0 Then reply = reply.Substring(pos + 1)
        End If

        pos = reply.IndexOf(StringTable.GetString(73124))
        If pos < 0 Then Return StringTable.GetString(73130)
        segment3 = reply.Substring(0, pos)
        If segment3.IndexOf(StringTable.GetString(73174)) < 0 Then reply = reply.Substring(pos + 1)
        If segment3.IndexOf(StringTable.GetString(73188)) >= 0 Then
            pos = reply.IndexOf(StringTable.GetString(73200))
            If pos < 0 Then Return StringTable.GetString(73206)
            segment3 = reply.Substring(0, pos)
            If segment3.IndexOf(StringTable.GetString(73250)) < 0 Then reply = reply.Substring(pos + 1)
        End If

        pos = reply.IndexOf(StringTable.GetString(73264))
        If pos < 0 Then Return StringTable.GetString(73270)
        segment4 = reply.Substring(0, pos)
        If segment4.IndexOf(StringTable.GetString(73314)) < 0 Then reply = reply.Substring(pos + 1)
        If segment4.IndexOf(StringTable.GetString(73328)) >= 0 Then
            pos = reply.IndexOf(StringTable.GetString(73340))
            If pos < 0 Then Return StringTable.GetString(73346)
            segment4 = reply.Substring(0, pos)
            If segment4.IndexOf(StringTable.GetString(73390)) < 0 Then reply = reply.Substring(pos + 1)
        End If

        pos = reply.IndexOf(StringTable.GetString(73404))
        If pos < 0 Then Return StringTable.GetString(73410)
        segment5 = reply.Substring(0, pos)
        If segment5.IndexOf(StringTable.GetString(73454)) < 0 Then reply = reply.Substring(pos + 1)
        If segment5.IndexOf(StringTable.GetString(73468)) >= 0 Then
            pos = reply.IndexOf(StringTable.GetString(73480))
            If pos < 0 Then Return StringTable.GetString(73486)
            segment5 = reply.Substring(0, pos)
            If segment5.IndexOf(StringTable.GetString(73530)) < 0 Then reply = reply.Substring(pos + 1)
        End If

        ' Segments are trimmed and joined with no separator, so " ab " and "cd" become "abcd".
        combinedText = segment1.Trim() & segment2.Trim() & segment3.Trim() & segment4.Trim() & segment5.Trim()
        combinedText = Me.SanitizeResponse(combinedText)
        combinedText = Me.CollapseRepeats(combinedText).Trim()
        combinedText = combinedText.Replace(StringTable.GetString(73544), "")
        combinedText = combinedText.Replace(StringTable.GetString(73554), StringTable.GetString(73568))
        combinedText = combinedText.Replace(StringTable.GetString(73576), StringTable.GetString(73586))
        combinedText = combinedText.Replace(StringTable.GetString(73594), StringTable.GetString(73604))
        pos = combinedText.IndexOf(StringTable.GetString(73610))
        ' This marker is kept by cutting at pos + 1, while the three cuts that follow drop their
        ' marker by cutting at pos.
        If pos >= 0 Then combinedText = combinedText.Substring(0, pos + 1)
        pos = combinedText.IndexOf(StringTable.GetString(73616))
        If pos >= 0 Then combinedText = combinedText.Substring(0, pos)
        pos = combinedText.IndexOf(StringTable.GetString(73622))
        If pos >= 0 Then combinedText = combinedText.Substring(0, pos)
        pos = combinedText.IndexOf(StringTable.GetString(73636))
        If pos >= 0 Then combinedText = combinedText.Substring(0, pos)
        ' The cleanup helpers run a second time because the replacements and cuts above can leave
        ' text they would change.
        combinedText = Me.SanitizeResponse(combinedText)
        combinedText = Me.CollapseRepeats(combinedText).Trim()

        ' This test runs on reply after the segment scans have advanced it, so text consumed by
        ' the segments no longer counts. Later markers can overwrite the value it sets.
        If reply.IndexOf(StringTable.GetString(73648)) >= 0 Then Netmode = StringTable.GetString(73658)

        ' Both anchors are required. Because reply is cut at the first one, the second is only
        ' searched after it.
        pos = reply.IndexOf(StringTable.GetString(73664))
        ' Each missing anchor ends the call with its own fixed message, so no record is built.
        If pos < 0 Then Return StringTable.GetString(73674)
        reply = reply.Substring(pos)
        pos = reply.IndexOf(StringTable.GetString(73718))
        If pos < 0 Then Return StringTable.GetString(73728)
        reply = reply.Substring(pos)

        Me.TryExtractBetween(reply, StringTable.GetString(73772), StringTable.GetString(73784), statusText)
        ' If the first delimiter pair yields nothing, a second pair is tried on the same reply.
        If statusText.Equals("") Then Me.TryExtractBetween(reply, StringTable.GetString(73790), StringTable.GetString(73798), statusText)
        statusText = Me.TrimUnwantedEdges(statusText)
        statusText = Me.SanitizeResponse(statusText)
        statusText = statusText.Replace(StringTable.GetString(73804), "").Replace(StringTable.GetString(73810), "").Trim()
        statusText = Me.CollapseRepeats(statusText).Trim()
        ' A REGIST state set above stays. These markers override the status-based value. If
        ' both are present, the second check wins.
        If Not SensorDop.Equals("REGIST") Then
            ' Unless REGIST was set, SensorDop always receives one of two table values here,
            ' chosen by an exact match of the cleaned status.
            If statusText.Equals(StringTable.GetString(73816)) Then
                SensorDop = StringTable.GetString(73822)
            Else
                SensorDop = StringTable.GetString(73828)
            End If
        End If
        pos = reply.IndexOf(StringTable.GetString(73834))
        If pos >= 0 Then SensorDop = StringTable.GetString(73844)
        pos = reply.IndexOf(StringTable.GetString(73850))
        If pos >= 0 Then SensorDop = StringTable.GetString(73862)

        If reply.IndexOf(StringTable.GetString(73868)) >= 0 Then Netmode = StringTable.GetString(73880)
        If reply.IndexOf(StringTable.GetString(73886)) >= 0 Then Netmode = StringTable.GetString(73898)
        If reply.IndexOf(StringTable.GetString(73904)) >= 0 Then Netmode = StringTable.GetString(73924)
        If reply.IndexOf(StringTable.GetString(73930)) >= 0 Then Netmode = StringTable.GetString(73954)
        If reply.IndexOf(StringTable.GetString(73960)) >= 0 Then Netmode = StringTable.GetString(73968)

        ' extraInfo is still empty on arrival, so the first pair is always tried. Each later pair
        ' is tried only while nothing has been found, and the first non-empty result wins.
        If extraInfo.Equals("") Then Me.TryExtractBetween(reply, StringTable.GetString(73974), StringTable.GetString(73994), extraInfo)
        If extraInfo.Equals("") Then Me.TryExtractBetween(reply, StringTable.GetString(74010), StringTable.GetString(74024), extraInfo)
        If extraInfo.Equals("") Then Me.TryExtractBetween(reply, StringTable.GetString(74040), StringTable.GetString(74056), extraInfo)
        If extraInfo.Equals("") Then Me.TryExtractBetween(reply, StringTable.GetString(74070), StringTable.GetString(74086), extraInfo)
        If extraInfo.Equals("") Then Me.TryExtractBetween(reply, StringTable.GetString(74100), StringTable.GetString(74116), extraInfo)
        If extraInfo.Equals("") Then Me.TryExtractBetween(reply, StringTable.GetString(74136), StringTable.GetString(74152), extraInfo)
        If extraInfo.Equals("") Then Me.TryExtractBetween(reply, StringTable.GetString(74162), StringTable.GetString(74178), extraInfo)
        extraInfo = Me.SanitizeResponse(extraInfo)
        extraInfo = Me.CollapseRepeats(extraInfo)
        pos = extraInfo.IndexOf(StringTable.GetString(74186))
        ' Keeps the text that starts nine characters after the marker's position; Substring throws
        ' if fewer than nine characters remain from pos.
        If 0 <= pos Then extraInfo = extraInfo.Substring(pos + 9)
        ' Extra text is appended to the combined text after a table separator only when found, and
        ' the join is collapsed again.
        If Not extraInfo.Equals("") Then
            combinedText = combinedText & StringTable.GetString(74208) & extraInfo
            combinedText = Me.CollapseRepeats(combinedText)
        End If

        result = ""
        ' Each field embeds CStr(sender) twice around its value; for sender 7 every field carries
        ' "7" in both places.
        result = result & StringTable.GetString(74214) & CStr(sender) & StringTable.GetString(74232) & SensorDop & StringTable.GetString(74238) & CStr(sender) & StringTable.GetString(74258)
        result = result & StringTable.GetString(74264) & CStr(sender) & StringTable.GetString(74276) & headerText & StringTable.GetString(74282) & CStr(sender) & StringTable.GetString(74296)
        result = result & StringTable.GetString(74302) & CStr(sender) & StringTable.GetString(74316) & combinedText & StringTable.GetString(74322) & CStr(sender) & StringTable.GetString(74338)
        result = result & StringTable.GetString(74344) & CStr(sender) & StringTable.GetString(74360) & statusText & StringTable.GetString(74366) & CStr(sender) & StringTable.GetString(74384)
        ' The mode field is left out when no step above gave Netmode a value, so a record has four
        ' or five fields.
        If Netmode <> "" Then
            result = result & StringTable.GetString(74390) & CStr(sender) & StringTable.GetString(74404) & Netmode & StringTable.GetString(74410) & CStr(sender) & StringTable.GetString(74426)
        End If
        result &= StringTable.GetString(74432)

        ' Set only on this path; every early return leaves LastResult unchanged.
        Monitoring.SessionState.LastResult = StringTable.GetString(74482)
        Return result

    End Function

End Class

End Namespace

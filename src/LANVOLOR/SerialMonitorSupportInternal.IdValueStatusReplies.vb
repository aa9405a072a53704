' Turns a raw serial reply into an index-tagged result string by finding a header, cutting id,
' value and status fields out of the text around marker strings, and cleaning each field with
' SanitizeResponse, CollapseRepeats, TrimUnwantedEdges and TrimResponsePrefix. Each of the three
' parsers handles a different reply layout, and the index passed in is written into the opening
' and closing piece of every output field. When a required marker is missing, a parser returns a
' fixed table string at once. Only a full parse writes Monitoring.SessionState.LastResult, just
' before returning. All literal text, both the markers and the output framing, is looked up by
' number from StringTable.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Reads an id, a status and up to three delimited parts, which are joined into one value. The
    ''' id and status searches run on the text from the header onward, before the later cuts, so
    ''' they see the whole remainder.
    ''' </summary>
    Private Function ParseMultiFieldReply(ByVal index As Integer, ByVal msg As String) As String

        Dim idText As String = ""
        Dim combined As String = ""
        Dim statusText As String = ""
        Dim i As Integer = 0
        Dim part1 As String
        Dim part2 As String
        Dim part3 As String
        Dim result As String

        'get position of substring
        i = msg.IndexOf(StringTable.StringTable.GetString(179558))

        ' With no header nothing is parsed, and this early return leaves LastResult untouched.
        If i < 0 Then Return StringTable.StringTable.GetString(179574)

        'chop original string so that the header is at the beginning
        msg = msg.Substring(i)

        ' The id is whatever TryExtractBetween leaves in idText between the two markers. The two
        ' Replace calls then swap one piece of text and delete another before the generic cleanup.
        TryExtractBetween(msg, StringTable.StringTable.GetString(179618), StringTable.StringTable.GetString(179634), idText)
        idText = idText.Replace(StringTable.StringTable.GetString(179640), StringTable.StringTable.GetString(179652))
        idText = idText.Replace(StringTable.StringTable.GetString(179658), "")
        idText = SanitizeResponse(idText)
        idText = TrimUnwantedEdges(idText)

        TryExtractBetween(msg, StringTable.StringTable.GetString(179666), StringTable.StringTable.GetString(179684), statusText)
        statusText = SanitizeResponse(statusText)
        ' The table string is removed after edge trimming and before repeats are collapsed, so
        ' collapsing works on the reduced text.
        statusText = TrimUnwantedEdges(statusText).Replace(StringTable.StringTable.GetString(179690), "")
        statusText = CollapseRepeats(statusText).Trim()

        ' The three parts start at this second marker, and the cut keeps the marker at the front
        ' of msg.
        i = msg.IndexOf(StringTable.StringTable.GetString(179696))
        If i < 0 Then Return StringTable.StringTable.GetString(179712)
        msg = msg.Substring(i)

        ' Each part runs up to the next delimiter. Substring(i + 1) then drops exactly one
        ' character, so the next search starts just past a one-character delimiter. A missing
        ' delimiter at any step returns its own fixed string, even if earlier parts were found.
        i = msg.IndexOf(StringTable.StringTable.GetString(179756))
        If i < 0 Then Return StringTable.StringTable.GetString(179762)
        part1 = msg.Substring(0, i)
        msg = msg.Substring(i + 1)
        part1 = part1.Replace(StringTable.StringTable.GetString(179806), "")

        i = msg.IndexOf(StringTable.StringTable.GetString(179822))
        If i < 0 Then Return StringTable.StringTable.GetString(179828)
        part2 = msg.Substring(0, i)
        msg = msg.Substring(i + 1)

        i = msg.IndexOf(StringTable.StringTable.GetString(179872))
        If i < 0 Then Return StringTable.StringTable.GetString(179878)
        part3 = msg.Substring(0, i)
        msg = msg.Substring(i + 1)

        ' Cleanup waits until all three parts are cut, so every cut works on the raw text.
        part1 = SanitizeResponse(part1)
        part1 = CollapseRepeats(part1).Trim()
        part2 = SanitizeResponse(part2)
        part2 = CollapseRepeats(part2).Trim()
        part3 = SanitizeResponse(part3)
        part3 = CollapseRepeats(part3).Trim()

        ' The join is nested: part3 is added only when part2 is non-empty. For parts "A", "", "C"
        ' the value is just "A". For "A", "B", "C" it is A, first separator, B, second separator,
        ' C.
        combined = part1
        If part2 <> "" Then
            combined = combined & StringTable.StringTable.GetString(179922) & part2
            If part3 <> "" Then combined = combined & StringTable.StringTable.GetString(179928) & part3
        End If
        ' The joined value gets the same cleanup again, and TrimResponsePrefix is applied only to
        ' this combined text, not to the id or status.
        combined = SanitizeResponse(combined)
        combined = CollapseRepeats(combined).Trim()
        combined = TrimResponsePrefix(combined).Trim()

        result = ""
        ' Each field is wrapped in an opening piece and a closing piece that both carry index, so
        ' with index 3 the id sits between two pieces tagged 3. The fields come in the order id,
        ' value, status, followed by one closing string.
        result = result & StringTable.StringTable.GetString(179934) & index & StringTable.StringTable.GetString(179946) & idText & StringTable.StringTable.GetString(179952) & index & StringTable.StringTable.GetString(179966)
        result = result & StringTable.StringTable.GetString(179972) & index & StringTable.StringTable.GetString(179986) & combined & StringTable.StringTable.GetString(179992) & index & StringTable.StringTable.GetString(180008)
        result = result & StringTable.StringTable.GetString(180014) & index & StringTable.StringTable.GetString(180030) & statusText & StringTable.StringTable.GetString(180036) & index & StringTable.StringTable.GetString(180054)
        result &= StringTable.StringTable.GetString(180060)

        ' This line is reached only after every marker and delimiter was found.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(180132)

        Return result

    End Function

    ''' <summary>
    ''' Works like the multi-field parser but reads a single value, tries alternative markers for
    ''' status and value, and adds a flag field chosen by two markers.
    ''' </summary>
    Private Function ParseReplyWithFlags(ByVal index As Integer, ByVal msg As String) As String

        Dim idText As String = ""
        Dim value As String = ""
        Dim statusText As String = ""
        Dim flag As String = ""
        Dim header As String = ""
        Dim i As Integer = 0
        Dim result As String

        'get position of substring
        i = msg.IndexOf(StringTable.StringTable.GetString(180142))

        If i < 0 Then Return StringTable.StringTable.GetString(180156)

        'chop original string so that the header is at the beginning
        msg = msg.Substring(i)

        TryExtractBetween(msg, StringTable.StringTable.GetString(180200), StringTable.StringTable.GetString(180216), header)

        ' The status marker pairs are tried in turn, and a later pair is used only while
        ' statusText is still empty, so the first pair that yields text wins.
        TryExtractBetween(msg, StringTable.StringTable.GetString(180232), StringTable.StringTable.GetString(180244), statusText)
        If statusText.Equals("") Then TryExtractBetween(msg, StringTable.StringTable.GetString(180250), StringTable.StringTable.GetString(180262), statusText)
        If statusText.Equals("") Then TryExtractBetween(msg, StringTable.StringTable.GetString(180268), StringTable.StringTable.GetString(180280), statusText)
        statusText = SanitizeResponse(statusText)
        statusText = TrimUnwantedEdges(statusText).Replace(StringTable.StringTable.GetString(180286), "")
        statusText = CollapseRepeats(statusText).Trim()

        ' The flag comes from presence tests on the whole remainder, and the first marker takes
        ' priority. When neither marker appears, the flag stays empty but is still written as an
        ' empty field.
        If msg.IndexOf(StringTable.StringTable.GetString(180292)) >= 0 Then
            flag = StringTable.StringTable.GetString(180312)
        ElseIf msg.IndexOf(StringTable.StringTable.GetString(180318)) >= 0 Then
            flag = StringTable.StringTable.GetString(180338)
        End If

        TryExtractBetween(msg, StringTable.StringTable.GetString(180344), StringTable.StringTable.GetString(180358), idText)
        idText = SanitizeResponse(idText)
        idText = TrimUnwantedEdges(idText)

        TryExtractBetween(msg, StringTable.StringTable.GetString(180364), StringTable.StringTable.GetString(180378), value)
        If value.Equals("") Then TryExtractBetween(msg, StringTable.StringTable.GetString(180394), StringTable.StringTable.GetString(180408), value)
        ' Without a value the reply is rejected even though the status and flag were already
        ' worked out, and LastResult is not written on this path.
        If value.Equals("") Then Return StringTable.StringTable.GetString(180414)

        value = SanitizeResponse(value)
        value = CollapseRepeats(value).Trim()
        value = TrimResponsePrefix(value).Trim()

        result = ""
        ' Four fields are emitted in the order id, value, status, flag, each framed by
        ' index-tagged pieces.
        result = result & StringTable.StringTable.GetString(180458) & index & StringTable.StringTable.GetString(180470) & idText & StringTable.StringTable.GetString(180476) & index & StringTable.StringTable.GetString(180490)
        result = result & StringTable.StringTable.GetString(180496) & index & StringTable.StringTable.GetString(180510) & value & StringTable.StringTable.GetString(180516) & index & StringTable.StringTable.GetString(180532)
        result = result & StringTable.StringTable.GetString(180538) & index & StringTable.StringTable.GetString(180554) & statusText & StringTable.StringTable.GetString(180560) & index & StringTable.StringTable.GetString(180578)
        result = result & StringTable.StringTable.GetString(180584) & index & StringTable.StringTable.GetString(180598) & flag & StringTable.StringTable.GetString(180604) & index & StringTable.StringTable.GetString(180620)
        result &= StringTable.StringTable.GetString(180626)

        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(180698)

        Return result

    End Function

    ''' <summary>
    ''' Handles a layout where the field name sits between delimiters rather than between markers.
    ''' The first candidate can be replaced by a later segment when it contains certain marker text
    ''' or is too short.
    ''' </summary>
    Private Function ParseShortReply(ByVal index As Integer, ByVal msg As String) As String

        Dim field As String = ""
        Dim value As String = ""
        Dim statusText As String = ""
        Dim i As Integer = 0
        Dim result As String

        'get position of substring
        i = msg.IndexOf(StringTable.StringTable.GetString(180708))

        If i < 0 Then Return StringTable.StringTable.GetString(180720)

        'chop original string so that the header is at the beginning
        msg = msg.Substring(i)

        ' Skips everything through the first delimiter. As elsewhere, i + 1 steps over one
        ' character.
        i = msg.IndexOf(StringTable.StringTable.GetString(180764))
        If i < 0 Then Return StringTable.StringTable.GetString(180770)
        msg = msg.Substring(i + 1)

        i = msg.IndexOf(StringTable.StringTable.GetString(180814))
        If i < 0 Then Return StringTable.StringTable.GetString(180820)
        field = msg.Substring(0, i)
        msg = msg.Substring(i + 1)

        ' If the first segment contains this marker, the next segment is taken as the field
        ' instead.
        If field.IndexOf(StringTable.StringTable.GetString(180864)) >= 0 Then
            i = msg.IndexOf(StringTable.StringTable.GetString(180872))
            If i < 0 Then Return StringTable.StringTable.GetString(180878)
            field = msg.Substring(0, i)
            msg = msg.Substring(i + 1)
        End If

        ' For a field containing this marker, text from the cut marker onward is dropped only when
        ' that marker sits past position 0. A cleaned field of five characters or fewer, such as
        ' "ab", then counts as too short and is replaced by the next raw segment.
        If field.IndexOf(StringTable.StringTable.GetString(180922)) >= 0 Then
            i = field.IndexOf(StringTable.StringTable.GetString(180928))
            If 0 < i Then field = field.Substring(0, i)
            field = SanitizeResponse(field)
            field = TrimUnwantedEdges(field)
            If field.Length <= 5 Then
                i = msg.IndexOf(StringTable.StringTable.GetString(180934))
                If i < 0 Then Return StringTable.StringTable.GetString(180940)
                field = msg.Substring(0, i)
                msg = msg.Substring(i + 1)
            End If
        End If

        ' The final cut and cleanup apply to whichever segment was chosen, so a field replaced
        ' above is still trimmed here.
        i = field.IndexOf(StringTable.StringTable.GetString(180984))
        If 0 < i Then field = field.Substring(0, i)
        field = SanitizeResponse(field)
        field = TrimUnwantedEdges(field)

        ' The prepended text becomes part of what the value and status searches scan, placed ahead
        ' of everything left after the field.
        msg = StringTable.StringTable.GetString(180990) & msg

        TryExtractBetween(msg, StringTable.StringTable.GetString(181002), StringTable.StringTable.GetString(181014), value)
        If value.Equals("") Then TryExtractBetween(msg, StringTable.StringTable.GetString(181030), StringTable.StringTable.GetString(181042), value)
        ' Both value marker pairs failed, so the reply is rejected before status is read, and
        ' LastResult is not written.
        If value.Equals("") Then Return StringTable.StringTable.GetString(181048)

        value = SanitizeResponse(value)
        value = CollapseRepeats(value).Trim()
        value = TrimResponsePrefix(value).Trim()

        ' Status is read from the same prefixed text as the value, and an empty status is still
        ' emitted as a field.
        TryExtractBetween(msg, StringTable.StringTable.GetString(181092), StringTable.StringTable.GetString(181104), statusText)
        statusText = SanitizeResponse(statusText)
        statusText = TrimUnwantedEdges(statusText).Replace(StringTable.StringTable.GetString(181110), "")
        statusText = CollapseRepeats(statusText).Trim()

        result = ""
        result = result & StringTable.StringTable.GetString(181116) & index & StringTable.StringTable.GetString(181128) & field & StringTable.StringTable.GetString(181134) & index & StringTable.StringTable.GetString(181148)
        result = result & StringTable.StringTable.GetString(181154) & index & StringTable.StringTable.GetString(181168) & value & StringTable.StringTable.GetString(181174) & index & StringTable.StringTable.GetString(181190)
        result = result & StringTable.StringTable.GetString(181196) & index & StringTable.StringTable.GetString(181212) & statusText & StringTable.StringTable.GetString(181218) & index & StringTable.StringTable.GetString(181236)
        result &= StringTable.StringTable.GetString(181242)

        ' As in the other parsers, LastResult is written only on a complete parse.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(181314)

        Return result

    End Function

End Class
End Namespace

' Turns a raw response text into one numbered record string, with three parsers for differently
' shaped input. Each parser finds its fields by marker strings from the string table, using
' TryExtractBetween or IndexOf with Substring, then passes every extracted field through
' SanitizeResponse and CollapseRepeats, and for some fields TrimUnwantedEdges or
' TrimResponsePrefix. The cleaned fields are joined so that each one is framed by table strings
' with the record number n on both sides. Only a parser that reaches its end stores a table string
' in Monitoring.SessionState.LastResult; an early return leaves that state as it was.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Marker-based parser with no early exits: any field that is not found stays empty, except
    ''' name, which gets a default, so a record is always built and LastResult always set.
    ''' </summary>
    Private Function BuildPlainRecord(ByVal n As Integer, ByVal sd_cont As String) As String
        Dim record As String = ""
        Dim past As String = ""
        Dim name As String = ""
        Dim str11 As String = ""
        Dim tel2 As String = ""
        Dim sale As String = ""
        Dim strh2 As String = ""
        Dim total As String = ""
        Dim index As Integer = 0
        Dim kk As Integer = 0
        ' The name field falls back to a fixed table string when its markers are absent, so the
        ' record never holds an empty name.
        TryExtractBetween(sd_cont, StringTable.StringTable.GetString(206334), StringTable.StringTable.GetString(206346), name)
        If name.Equals("") Then name = StringTable.StringTable.GetString(206352)
        name = SanitizeResponse(name)
        name = name.Replace(StringTable.StringTable.GetString(206358), "").Replace(StringTable.StringTable.GetString(206364), "").Trim
        name = CollapseRepeats(name).Trim

        ' past is cleaned before the emptiness test below, so a match made only of text that
        ' cleaning strips away still counts as missing and triggers the second marker pair.
        TryExtractBetween(sd_cont, StringTable.StringTable.GetString(206370), StringTable.StringTable.GetString(206386), past)

        past = SanitizeResponse(past)
        past = TrimUnwantedEdges(past)
        past = CollapseRepeats(past).Trim

        If past.Equals("") Then
            TryExtractBetween(sd_cont, StringTable.StringTable.GetString(206392), StringTable.StringTable.GetString(206408), past)
            past = SanitizeResponse(past)
            past = TrimUnwantedEdges(past)
            past = CollapseRepeats(past).Trim
        End If

        ' Up to three marker pairs are tried in order, and a later pair is used only while str11
        ' is still empty; the first pair that yields text wins.
        TryExtractBetween(sd_cont, StringTable.StringTable.GetString(206414), StringTable.StringTable.GetString(206430), str11)
        If str11.Equals("") Then TryExtractBetween(sd_cont, StringTable.StringTable.GetString(206440), StringTable.StringTable.GetString(206456), str11)
        If str11.Equals("") Then TryExtractBetween(sd_cont, StringTable.StringTable.GetString(206466), StringTable.StringTable.GetString(206482), str11)

        ' TrimResponsePrefix is applied last, after sanitizing and collapsing, so it sees the
        ' already cleaned text.
        str11 = str11.Replace(StringTable.StringTable.GetString(206488), "").Replace(StringTable.StringTable.GetString(206494), "").Trim
        str11 = SanitizeResponse(str11)
        str11 = CollapseRepeats(str11)
        str11 = TrimResponsePrefix(str11)

        record = ""

        ' Field order here is past, str11, name; each field sits between an opening and closing
        ' table string, and n appears on both sides of it, so n = 3 gives the pattern open 3 open
        ' field close 3 close.
        record += StringTable.StringTable.GetString(206500) & CStr(n) & StringTable.StringTable.GetString(206512) & past & StringTable.StringTable.GetString(206518) & CStr(n) & StringTable.StringTable.GetString(206532)
        record += StringTable.StringTable.GetString(206538) & CStr(n) & StringTable.StringTable.GetString(206552) & str11 & StringTable.StringTable.GetString(206558) & CStr(n) & StringTable.StringTable.GetString(206574)
        record += StringTable.StringTable.GetString(206580) & CStr(n) & StringTable.StringTable.GetString(206596) & name & StringTable.StringTable.GetString(206602) & CStr(n) & StringTable.StringTable.GetString(206620)

        record += StringTable.StringTable.GetString(206626)
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(206676)

        Return record
    End Function

    ''' <summary>
    ''' Sequential cursor parser: sd_cont is cut forward after each marker, so every later search
    ''' only sees text after the previous one. Any missing marker ends the method with a table
    ''' string instead of a record.
    ''' </summary>
    Private Function ParseTaggedRecord(ByVal n As Integer, ByVal sd_cont As String) As String
        Dim record As String = ""
        Dim past As String = ""
        Dim name As String = ""
        Dim str11 As String = ""
        Dim tel2 As String = ""
        Dim sale As String = ""
        Dim strh2 As String = ""
        Dim total As String = ""
        Dim index As Integer = 0
        Dim kk As Integer = 0
        index = sd_cont.IndexOf(StringTable.StringTable.GetString(206686))
        If index < 0 Then
            Return StringTable.StringTable.GetString(206696)
        End If
        ' Skips three characters from the start of the found marker, so the next search begins
        ' after them.
        sd_cont = sd_cont.Substring(index + 3)
        index = sd_cont.IndexOf(StringTable.StringTable.GetString(206740))
        ' An index of 0 would give an empty field, so it is rejected along with a missing marker.
        If index <= 0 Then
            Return StringTable.StringTable.GetString(206746)
        End If
        str11 = sd_cont.Substring(0, index)
        str11 = SanitizeResponse(str11)
        index = sd_cont.IndexOf(StringTable.StringTable.GetString(206790))

        If index < 0 Then
            Return StringTable.StringTable.GetString(206796)
        End If
        ' Advances past one character at the separator found above, leaving the rest for the next
        ' field.
        sd_cont = sd_cont.Substring(index + 1)
        ' total serves only as a check copy here: str11 with one table string removed.
        total = str11.Replace(StringTable.StringTable.GetString(206840), "")
        ' If that copy holds a rejecting marker or is shorter than five characters, for example
        ' four characters long, the field is read again from the next tagged section using the
        ' same three steps. Or evaluates both tests.
        If total.IndexOf(StringTable.StringTable.GetString(206846)) >= 0 Or total.Length < 5 Then
            index = sd_cont.IndexOf(StringTable.StringTable.GetString(206856))
            If index < 0 Then
                Return StringTable.StringTable.GetString(206866)
            End If
            sd_cont = sd_cont.Substring(index + 3)
            index = sd_cont.IndexOf(StringTable.StringTable.GetString(206910))
            If index <= 0 Then
                Return StringTable.StringTable.GetString(206916)
            End If

            str11 = sd_cont.Substring(0, index)
            str11 = SanitizeResponse(str11)
            index = sd_cont.IndexOf(StringTable.StringTable.GetString(206960))

            If index < 0 Then
                Return StringTable.StringTable.GetString(206966)
            End If
            sd_cont = sd_cont.Substring(index + 1)

        End If
        ' total is the text before the next separator; an index of 0 is treated as failure like a
        ' missing marker.
        index = sd_cont.IndexOf(StringTable.StringTable.GetString(207010))
        If index <= 0 Then
            Return StringTable.StringTable.GetString(207016)
        End If
        total = sd_cont.Substring(0, index)
        ' Either of two markers in total discards it, so only an empty value is appended below.
        If total.IndexOf(StringTable.StringTable.GetString(207060)) >= 0 Then
            total = ""
        End If
        If total.IndexOf(StringTable.StringTable.GetString(207070)) >= 0 Then
            total = ""
        End If

        ' total is appended to str11 with a table string between them before the combined text is
        ' cleaned.
        str11 += StringTable.StringTable.GetString(207086) + total

        str11 = str11.Replace(StringTable.StringTable.GetString(207092), "").Replace(StringTable.StringTable.GetString(207098), StringTable.StringTable.GetString(207104)).Trim
        str11 = SanitizeResponse(str11)
        str11 = CollapseRepeats(str11).Trim
        ' past comes from a second marker pair only when the first yields nothing.
        TryExtractBetween(sd_cont, StringTable.StringTable.GetString(207110), StringTable.StringTable.GetString(207128), past)
        If past.Equals("") Then TryExtractBetween(sd_cont, StringTable.StringTable.GetString(207138), StringTable.StringTable.GetString(207156), past)
        past = SanitizeResponse(past)
        past = past.Replace(StringTable.StringTable.GetString(207166), "").Replace(StringTable.StringTable.GetString(207172), "").Trim
        past = CollapseRepeats(past).Trim
        If past.Equals(StringTable.StringTable.GetString(207178)) Then
            strh2 = StringTable.StringTable.GetString(207184)
        Else
            strh2 = StringTable.StringTable.GetString(207190)
        End If
        ' strh2 ends up set by this presence test for a marker in the remaining text; the value
        ' picked from past just above is replaced here in both branches.
        index = sd_cont.IndexOf(StringTable.StringTable.GetString(207196))
        If index >= 0 Then
            strh2 = StringTable.StringTable.GetString(207206)

        Else
            strh2 = StringTable.StringTable.GetString(207212)

        End If
        ' Without this marker no name can be read, so parsing stops here.
        index = sd_cont.IndexOf(StringTable.StringTable.GetString(207218))
        If index < 0 Then
            Return StringTable.StringTable.GetString(207232)
        End If
        ' Substring(index) keeps the marker itself, so the name markers are searched from the
        ' marker onward.
        sd_cont = sd_cont.Substring(index)
        TryExtractBetween(sd_cont, StringTable.StringTable.GetString(207276), StringTable.StringTable.GetString(207290), name)

        name = SanitizeResponse(name)
        name = TrimUnwantedEdges(name)
        name = CollapseRepeats(name).Trim

        record = ""
        ' Field order is strh2, name, str11, past, each framed by n as in the other builders.
        record += StringTable.StringTable.GetString(207296) & CStr(n) & StringTable.StringTable.GetString(207314) & strh2 & StringTable.StringTable.GetString(207320) & CStr(n) & StringTable.StringTable.GetString(207340)
        record += StringTable.StringTable.GetString(207346) & CStr(n) & StringTable.StringTable.GetString(207358) & name & StringTable.StringTable.GetString(207364) & CStr(n) & StringTable.StringTable.GetString(207378)
        record += StringTable.StringTable.GetString(207384) & CStr(n) & StringTable.StringTable.GetString(207398) & str11 & StringTable.StringTable.GetString(207404) & CStr(n) & StringTable.StringTable.GetString(207420)
        record += StringTable.StringTable.GetString(207426) & CStr(n) & StringTable.StringTable.GetString(207442) & past & StringTable.StringTable.GetString(207448) & CStr(n) & StringTable.StringTable.GetString(207466)
        record += StringTable.StringTable.GetString(207472)

        ' LastResult is set only on this success path.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(207520)
        Return record
    End Function

    ''' <summary>
    ''' Parser for input where one extracted span holds both past and str11, split at an inner
    ''' marker.
    ''' </summary>
    Private Function ParseSimpleRecord(ByVal n As Integer, ByVal sd_cont As String) As String
        Dim record As String = ""
        Dim past As String = ""
        Dim name As String = ""
        Dim str11 As String = ""
        Dim tel2 As String = ""
        Dim sale As String = ""
        Dim strh2 As String = ""
        Dim total As String = ""
        Dim index As Integer = 0
        Dim kk As Integer = 0
        ' Cuts sd_cont to start at the marker, dropping everything before it; a missing marker
        ' returns a table string at once.
        index = sd_cont.IndexOf(StringTable.StringTable.GetString(207530))
        If index < 0 Then
            Return StringTable.StringTable.GetString(207540)
        End If
        sd_cont = sd_cont.Substring(index)
        TryExtractBetween(sd_cont, StringTable.StringTable.GetString(207584), StringTable.StringTable.GetString(207596), name)
        name = SanitizeResponse(name)
        name = CollapseRepeats(name).Trim
        ' strh2 set from name here is overwritten in both branches of the next test, which looks
        ' for a marker in the cut text.
        If name.Equals(StringTable.StringTable.GetString(207602)) Then
            strh2 = StringTable.StringTable.GetString(207608)

        Else
            strh2 = StringTable.StringTable.GetString(207614)

        End If

        index = sd_cont.IndexOf(StringTable.StringTable.GetString(207620))
        If index >= 0 Then
            strh2 = StringTable.StringTable.GetString(207630)

        Else
            strh2 = StringTable.StringTable.GetString(207636)

        End If

        ' The combined span is taken between one marker pair; if it lacks the inner marker the
        ' method returns early.
        TryExtractBetween(sd_cont, StringTable.StringTable.GetString(207642), StringTable.StringTable.GetString(207656), total)
        index = total.IndexOf(StringTable.StringTable.GetString(207664))
        If index < 0 Then
            Return StringTable.StringTable.GetString(207670)
        End If
        ' The inner marker splits the span: past is the text before it and str11 starts with the
        ' marker itself, so a marker at index 6 of a ten-character span gives six characters to
        ' past and four to str11.
        past = total.Substring(0, index)
        str11 = total.Substring(index)

        ' Removing one table string and replacing another cleans the marker out of str11 before
        ' sanitizing.
        str11 = str11.Replace(StringTable.StringTable.GetString(207714), "").Replace(StringTable.StringTable.GetString(207720), StringTable.StringTable.GetString(207726)).Trim
        str11 = SanitizeResponse(str11)
        str11 = CollapseRepeats(str11).Trim

        past = SanitizeResponse(past)
        past = CollapseRepeats(past).Trim
        record = ""
        ' Field order is strh2, past, str11, name, each framed by the record number n.
        record += StringTable.StringTable.GetString(207732) & CStr(n) & StringTable.StringTable.GetString(207750) & strh2 & StringTable.StringTable.GetString(207756) & CStr(n) & StringTable.StringTable.GetString(207776)
        record += StringTable.StringTable.GetString(207782) & CStr(n) & StringTable.StringTable.GetString(207794) & past & StringTable.StringTable.GetString(207800) & CStr(n) & StringTable.StringTable.GetString(207814)
        record += StringTable.StringTable.GetString(207820) & CStr(n) & StringTable.StringTable.GetString(207834) & str11 & StringTable.StringTable.GetString(207840) & CStr(n) & StringTable.StringTable.GetString(207856)
        record += StringTable.StringTable.GetString(207862) & CStr(n) & StringTable.StringTable.GetString(207878) & name & StringTable.StringTable.GetString(207884) & CStr(n) & StringTable.StringTable.GetString(207902)
        record += StringTable.StringTable.GetString(207908)
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(207956)
        Return record
    End Function

End Class
End Namespace

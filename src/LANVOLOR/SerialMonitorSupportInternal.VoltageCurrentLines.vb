' Turns one reply text into a report string for a numbered position. There is one function for
' each of three positions, and all three follow the same path. ClassifyMessage first seeds the
' voltage and current values. Marker pairs passed to TryExtractBetween then pull out a voltage
' sum, a current sum, a main value and a frequency piece, and each piece is cleaned by
' SanitizeResponse, TrimUnwantedEdges, CollapseRepeats and TrimResponsePrefix. The pieces are
' wrapped in five index-tagged segments built from table strings. The only shared state written is
' Monitoring.SessionState.LastResult, which is set just before a built line is returned, so every
' early return leaves it untouched.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Builds the report line for the first position. Voltage and current sums are read from the
    ''' full reply before the text is cut down at the first required marker. If either required
    ''' marker is missing, a fixed string is returned and the session result is left unchanged.
    ''' </summary>
    Private Function BuildFirstLine(index As Integer, text As String) As String
        Dim ln_position As Integer
        Dim out1, pha_diff, vol, power, fre_str, cur, volSum, stra As String
        Dim curSum As String = ""
        out1 = ""
        volSum = ""
        vol = ""
        cur = ""
        power = ""
        Dim phase1str As String = ""
        pha_diff = ""
        fre_str = ""
        ln_position = 0
        ClassifyMessage(text, vol, cur)
        ' When the reply holds this marker, the current value that ClassifyMessage produced is
        ' replaced by a fixed table string.
        If text.IndexOf(StringTable.GetString(168010)) >= 0 Then
            cur = StringTable.GetString(168026)
        End If


        ' Cleaning runs in a fixed order: sanitize, trim edges, remove one substring, collapse
        ' repeats, then trim.
        TryExtractBetween(text, StringTable.GetString(168032), StringTable.GetString(168046), volSum)
        volSum = SanitizeResponse(volSum)
        volSum = TrimUnwantedEdges(volSum).Replace(StringTable.GetString(168052), "")
        volSum = CollapseRepeats(volSum).Trim()

        ' The current sum gets only sanitizing and edge trimming, with no repeat collapsing or
        ' final Trim, so it can keep spacing that the voltage sum would lose.
        TryExtractBetween(text, StringTable.GetString(168058), StringTable.GetString(168070), curSum)
        curSum = SanitizeResponse(curSum)
        curSum = TrimUnwantedEdges(curSum)


        ' Cutting at ln_position + 1 removes only the first character of the match, so the rest of
        ' a longer marker stays at the front of text.
        ln_position = text.IndexOf(StringTable.GetString(168076))
        If ln_position < 0 Then
            Return StringTable.GetString(168088)
        End If
        text = text.Substring(ln_position + 1)

        ' This search runs on the already cut text, so the second marker has to appear after the
        ' first one for the line to be built.
        ln_position = text.IndexOf(StringTable.GetString(168132))
        If ln_position < 0 Then
            Return StringTable.GetString(168138)
        End If
        text = text.Substring(ln_position + 1)
        ' The prefix goes onto the working text itself. It is therefore also present in the
        ' whole-text fallback and in the frequency search below.
        text = StringTable.GetString(168182) + text
        ' Two marker pairs are tried in turn. If both leave out1 empty, the whole prefixed text is
        ' used as the main value.
        TryExtractBetween(text, StringTable.GetString(168190), StringTable.GetString(168198), out1)
        If out1.Equals("") Then
            TryExtractBetween(text, StringTable.GetString(168210), StringTable.GetString(168218), out1)
        End If
        If out1.Equals("") Then
            out1 = text
        End If


        ' After this replace-and-trim step, the value is sanitized, repeats are collapsed and the
        ' response prefix is stripped, each followed by a trim.
        out1 = out1.Replace(StringTable.GetString(168226), "").Replace(StringTable.GetString(168232), StringTable.GetString(168238)).Trim()


        out1 = SanitizeResponse(out1)


        out1 = CollapseRepeats(out1).Trim()
        out1 = TrimResponsePrefix(out1).Trim()


        ' The frequency is only looked for when this marker is present. Otherwise fre_str stays
        ' empty, but the separator below is still appended.
        ln_position = text.IndexOf(StringTable.GetString(168244))
        ' If the frequency marker pair yields nothing, everything from the presence marker to the
        ' end of text is taken instead.
        If 0 <= ln_position Then
            TryExtractBetween(text, StringTable.GetString(168256), StringTable.GetString(168272), fre_str)
            If fre_str.Equals("") Then
                fre_str = text.Substring(ln_position)
            End If
        End If

        fre_str = fre_str.Replace(StringTable.GetString(168280), "")
        fre_str = SanitizeResponse(fre_str)
        fre_str = CollapseRepeats(fre_str)

        ' The separator is added even when fre_str is empty, and the combined string is collapsed
        ' once more.
        out1 = out1 + StringTable.GetString(168288) + fre_str
        out1 = CollapseRepeats(out1)

        ' This early return also skips the LastResult assignment below.
        If out1.Equals("") Then
            Return StringTable.GetString(168294)
        End If

        stra = ""
        ' Each segment has the form opening string, index, string, value, string, index, closing
        ' string. For example, with index 3 the index appears twice as "3", because & turns the
        ' integer into its decimal text.
        stra = stra & StringTable.GetString(168338) & index & StringTable.GetString(168356) & cur & StringTable.GetString(168362) & index & StringTable.GetString(168382)
        stra = stra & StringTable.GetString(168388) & index & StringTable.GetString(168400) & curSum & StringTable.GetString(168406) & index & StringTable.GetString(168420)
        stra = stra & StringTable.GetString(168426) & index & StringTable.GetString(168440) & out1 & StringTable.GetString(168446) & index & StringTable.GetString(168462)
        stra = stra & StringTable.GetString(168468) & index & StringTable.GetString(168484) & volSum & StringTable.GetString(168490) & index & StringTable.GetString(168508)
        stra = stra & StringTable.GetString(168514) & index & StringTable.GetString(168528) & vol & StringTable.GetString(168534) & index & StringTable.GetString(168550)

        ' The closing string follows all five segments, and LastResult is only set on this path.
        stra = stra + StringTable.GetString(168556)
        Monitoring.SessionState.LastResult = StringTable.GetString(168628)
        Return stra
    End Function

    ''' <summary>
    ''' Builds the report line for the second position. It never cuts the reply at a marker, so
    ''' every extraction searches the full text. The method has no early return and sets LastResult
    ''' on every call.
    ''' </summary>
    Private Function BuildSecondLine(index As Integer, text As String) As String
        Dim ln_position As Integer
        Dim out1, pha_diff, vol, power, fre_str, cur, volSum, stra As String
        Dim curSum As String = ""
        out1 = ""
        volSum = ""
        vol = ""
        cur = ""
        power = ""
        Dim phase1str As String = ""
        pha_diff = ""
        fre_str = ""
        ln_position = 0


        ClassifyMessage(text, vol, cur)

        ' The checks below look only inside this extracted slice, not in the whole reply. Without
        ' a match, the values from ClassifyMessage stand.
        TryExtractBetween(text, StringTable.GetString(168638), StringTable.GetString(168654), phase1str)
        ' These checks run in order and later matches win. The fourth check overrides the first
        ' (both set the current), and the third overrides the second (both set the voltage).
        If phase1str.IndexOf(StringTable.GetString(168660)) >= 0 Then
            cur = StringTable.GetString(168668)
        End If
        If phase1str.IndexOf(StringTable.GetString(168674)) >= 0 Then
            vol = StringTable.GetString(168682)
        End If
        If phase1str.IndexOf(StringTable.GetString(168688)) >= 0 Then
            vol = StringTable.GetString(168696)
        End If
        If phase1str.IndexOf(StringTable.GetString(168702)) >= 0 Then
            cur = StringTable.GetString(168710)
        End If

        TryExtractBetween(text, StringTable.GetString(168716), StringTable.GetString(168726), volSum)
        volSum = SanitizeResponse(volSum)
        volSum = TrimUnwantedEdges(volSum).Replace(StringTable.GetString(168732), "")
        volSum = CollapseRepeats(volSum).Trim()

        TryExtractBetween(text, StringTable.GetString(168738), StringTable.GetString(168754), curSum)
        curSum = SanitizeResponse(curSum)
        curSum = TrimUnwantedEdges(curSum)

        ' Unlike the first position, there is no whole-text fallback here, so the main value can
        ' stay empty.
        TryExtractBetween(text, StringTable.GetString(168760), StringTable.GetString(168772), out1)
        If out1.Equals("") Then
            TryExtractBetween(text, StringTable.GetString(168784), StringTable.GetString(168796), out1)
        End If

        out1 = out1.Replace(StringTable.GetString(168802), "").Replace(StringTable.GetString(168808), StringTable.GetString(168814)).Trim()


        out1 = SanitizeResponse(out1)


        out1 = CollapseRepeats(out1).Trim()
        out1 = TrimResponsePrefix(out1).Trim()


        ' The frequency is extracted without first checking for a presence marker.
        TryExtractBetween(text, StringTable.GetString(168820), StringTable.GetString(168836), fre_str)

        ' This marker is searched inside the extracted frequency slice, not in text. When it is
        ' absent, the slice is kept as extracted.
        ln_position = fre_str.IndexOf(StringTable.GetString(168852))

        If ln_position >= 0 Then
            ' This skips exactly four characters from the start of the match. The offset must stay
            ' in step with the length of the marker searched just above.
            fre_str = fre_str.Substring(ln_position + 4)
        End If
        fre_str = fre_str.Replace(StringTable.GetString(168864), "")
        fre_str = SanitizeResponse(fre_str)
        fre_str = CollapseRepeats(fre_str)

        ' The separator is added even when fre_str is empty. No empty check follows, so the built
        ' line is always returned.
        out1 = out1 + StringTable.GetString(168872) + fre_str
        out1 = CollapseRepeats(out1)


        stra = ""
        stra = stra & StringTable.GetString(168878) & index & StringTable.GetString(168896) & cur & StringTable.GetString(168902) & index & StringTable.GetString(168922)
        stra = stra & StringTable.GetString(168928) & index & StringTable.GetString(168940) & curSum & StringTable.GetString(168946) & index & StringTable.GetString(168960)
        stra = stra & StringTable.GetString(168966) & index & StringTable.GetString(168980) & out1 & StringTable.GetString(168986) & index & StringTable.GetString(169002)
        stra = stra & StringTable.GetString(169008) & index & StringTable.GetString(169024) & volSum & StringTable.GetString(169030) & index & StringTable.GetString(169048)
        stra = stra & StringTable.GetString(169054) & index & StringTable.GetString(169068) & vol & StringTable.GetString(169074) & index & StringTable.GetString(169090)

        stra = stra + StringTable.GetString(169096)
        Monitoring.SessionState.LastResult = StringTable.GetString(169168)
        Return stra
    End Function

    ''' <summary>
    ''' Builds the report line for the third position. Like the first position it needs two markers
    ''' in order and returns fixed strings without touching LastResult when either is missing. Here,
    ''' though, the first cut keeps the marker itself.
    ''' </summary>
    Private Function BuildThirdLine(index As Integer, text As String) As String
        Dim ln_position As Integer
        Dim out1, pha_diff, vol, power, fre_str, cur, volSum, stra As String
        Dim curSum As String = ""
        out1 = ""
        volSum = ""
        vol = ""
        cur = ""
        power = ""
        Dim phase1str As String = ""
        pha_diff = ""
        fre_str = ""
        ln_position = 0

        ClassifyMessage(text, vol, cur)


        ' A match in the second check overrides one in the first, because the later assignment
        ' wins.
        TryExtractBetween(text, StringTable.GetString(169178), StringTable.GetString(169194), phase1str)
        If phase1str.IndexOf(StringTable.GetString(169200)) >= 0 Then
            vol = StringTable.GetString(169208)
        End If
        If phase1str.IndexOf(StringTable.GetString(169214)) >= 0 Then
            vol = StringTable.GetString(169222)
        End If
        ' Only this check sets the current, so a match here always replaces the value from
        ' ClassifyMessage.
        If phase1str.IndexOf(StringTable.GetString(169228)) >= 0 Then
            cur = StringTable.GetString(169238)
        End If

        ' Both sums are read from the full reply before it is cut, just as for the first position.
        TryExtractBetween(text, StringTable.GetString(169244), StringTable.GetString(169262), volSum)
        volSum = SanitizeResponse(volSum)
        volSum = TrimUnwantedEdges(volSum).Replace(StringTable.GetString(169268), "")
        volSum = CollapseRepeats(volSum).Trim()

        TryExtractBetween(text, StringTable.GetString(169274), StringTable.GetString(169290), curSum)
        curSum = SanitizeResponse(curSum)
        curSum = TrimUnwantedEdges(curSum)
        ' If this marker is absent, the function returns at once, after the sums have already been
        ' worked out and then discarded.
        ln_position = text.IndexOf(StringTable.GetString(169296))

        If ln_position < 0 Then
            Return StringTable.GetString(169312)
        End If
        ' Substring(ln_position) keeps the first marker at the front of text, so the search below
        ' also scans that marker's own characters.
        text = text.Substring(ln_position)

        ln_position = text.IndexOf(StringTable.GetString(169356))
        If ln_position < 0 Then

            Return StringTable.GetString(169362)
        End If
        ' Only the first character of the second match is dropped here.
        text = text.Substring(ln_position + 1)
        ' The prefix is added only to the argument here, so the text itself stays unprefixed for
        ' the frequency search below.
        TryExtractBetween(StringTable.GetString(169406) + text, StringTable.GetString(169426), StringTable.GetString(169446), out1)
        If out1.Equals("") Then
            ' The fallback pair also searches a prefixed copy. If both pairs fail, out1 stays
            ' empty and is not replaced with the whole text.
            TryExtractBetween(StringTable.GetString(169462) + text, StringTable.GetString(169482), StringTable.GetString(169502), out1)
        End If


        out1 = out1.Replace(StringTable.GetString(169508), "").Replace(StringTable.GetString(169514), StringTable.GetString(169520)).Trim()


        out1 = SanitizeResponse(out1)


        out1 = CollapseRepeats(out1).Trim()
        out1 = TrimResponsePrefix(out1).Trim()


        ' The frequency is always looked for in the unprefixed cut text, with no presence check
        ' first.
        TryExtractBetween(text, StringTable.GetString(169526), StringTable.GetString(169542), fre_str)
        ln_position = fre_str.IndexOf(StringTable.GetString(169558))
        If ln_position >= 0 Then
            ' The same fixed four-character skip applies here. Keep it in step with the marker
            ' searched just above.
            fre_str = fre_str.Substring(ln_position + 4)
        End If
        fre_str = fre_str.Replace(StringTable.GetString(169570), "")
        fre_str = SanitizeResponse(fre_str)
        fre_str = CollapseRepeats(fre_str)

        ' The separator is added even when fre_str is empty, and there is no empty check before
        ' the line is built.
        out1 = out1 + StringTable.GetString(169578) + fre_str
        out1 = CollapseRepeats(out1)

        stra = ""
        stra = stra & StringTable.GetString(169584) & index & StringTable.GetString(169602) & cur & StringTable.GetString(169608) & index & StringTable.GetString(169628)
        stra = stra & StringTable.GetString(169634) & index & StringTable.GetString(169646) & curSum & StringTable.GetString(169652) & index & StringTable.GetString(169666)
        stra = stra & StringTable.GetString(169672) & index & StringTable.GetString(169686) & out1 & StringTable.GetString(169692) & index & StringTable.GetString(169708)
        stra = stra & StringTable.GetString(169714) & index & StringTable.GetString(169730) & volSum & StringTable.GetString(169736) & index & StringTable.GetString(169754)
        stra = stra & StringTable.GetString(169760) & index & StringTable.GetString(169774) & vol & StringTable.GetString(169780) & index & StringTable.GetString(169796)

        stra = stra + StringTable.GetString(169802)
        ' LastResult is set only after both required markers were found and the full line has been
        ' assembled.
        Monitoring.SessionState.LastResult = StringTable.GetString(169874)
        Return stra
    End Function
End Class
End Namespace

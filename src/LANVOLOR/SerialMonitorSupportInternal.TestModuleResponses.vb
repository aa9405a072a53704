' Turns the raw text read from a COM port for one test module into a single result string, with
' one parser for each of three layouts: extended, alternate and basic. Each parser finds
' delimiters from the shared string table and uses TryExtractBetween to pull out a main value, a
' detail value and a header value. It cleans each value with the same helpers of this class. It
' then wraps the three values in table text, inserts the node number twice around each value, and
' joins them in the fixed order main, detail, header. A parser that runs to its end writes a fixed
' table string into Monitoring.SessionState.LastResult, while the early-return paths return a
' table string and leave LastResult as it was.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    '------------------------------------------------------------------------------
    ' Funkce        : Rozbor rozšířené odpovědi kusu
    ' Param         : nodeNumber - ID testovacího modulu
    '               : inputText  - buffer se daty načtenými z COM
    '------------------------------------------------------------------------------
    Private Function ParseExtendedResponse(ByVal nodeNumber As Integer, ByVal inputText As String) As String
        Dim position As Integer = 0             ' nalezeni pozice retezce v textu
        Dim mainValue As String = ""
        Dim detailValue As String = ""
        Dim headerValue As String = ""
        Dim cutMarker As String = ""
        Dim result As String

        ' The first anchor must be present; without it the function returns a table string before
        ' any value is extracted.
        position = inputText.IndexOf(StringTable.StringTable.GetString(94144))
        If position < 0 Then
            Return StringTable.StringTable.GetString(94160)
        End If

        ' Substring(position) keeps the anchor at index 0 and drops everything before it, so every
        ' later search in this function runs only from the anchor onward.
        inputText = inputText.Substring(position)
        TryExtractBetween(inputText, StringTable.StringTable.GetString(94204), StringTable.StringTable.GetString(94220), headerValue)
        headerValue = TrimUnwantedEdges(headerValue).Replace(StringTable.StringTable.GetString(94226), "")
        headerValue = CollapseRepeats(headerValue).Trim()

        ' This search runs in the narrowed buffer. If it fails, the header value already computed
        ' is thrown away along with the rest.
        position = inputText.IndexOf(StringTable.StringTable.GetString(94232))
        If position < 0 Then
            Return StringTable.StringTable.GetString(94238)
        End If

        ' Skipping position + 1 removes the text up to and including the first character of the
        ' found marker, and the next line puts a fixed table prefix in front. For example, a
        ' marker at index 12 removes characters 0 to 12, and the start delimiter on the following
        ' line is then searched in the prefix plus the remainder.
        inputText = inputText.Substring(position + 1)
        inputText = StringTable.StringTable.GetString(94282) & inputText
        TryExtractBetween(inputText, StringTable.StringTable.GetString(94294), StringTable.StringTable.GetString(94306), mainValue)
        ' Main is cleaned in the order sanitize, collapse repeats, trim edges, while the header
        ' above uses a different order and an extra removal.
        mainValue = SanitizeResponse(mainValue)
        mainValue = CollapseRepeats(mainValue)
        mainValue = TrimUnwantedEdges(mainValue)

        position = inputText.IndexOf(StringTable.StringTable.GetString(94312))
        If position < 0 Then
            Return StringTable.StringTable.GetString(94318)
        End If

        ' This repeats the cut-and-prefix step with a new marker, so the cut marker and the detail
        ' value both come from text after this point.
        inputText = inputText.Substring(position + 1)
        inputText = StringTable.StringTable.GetString(94362) & inputText
        TryExtractBetween(inputText, StringTable.StringTable.GetString(94374), StringTable.StringTable.GetString(94386), cutMarker)
        ' The cut marker is kept only when the looked-up text sits at index 6 or later, and it
        ' keeps the text from that point to the end. A hit at index 9 keeps characters 9 onward,
        ' and a hit at 0 to 5 or no hit (-1) clears it.
        position = cutMarker.IndexOf(StringTable.StringTable.GetString(94392))
        If position > 5 Then
            cutMarker = cutMarker.Substring(position)
        Else
            cutMarker = ""
        End If

        TryExtractBetween(inputText, StringTable.StringTable.GetString(94406), StringTable.StringTable.GetString(94418), detailValue)
        ' The guard matters because String.Replace throws ArgumentException when the text to find
        ' is empty.
        If Not cutMarker.Equals("") Then
            detailValue = detailValue.Replace(cutMarker, StringTable.StringTable.GetString(94426))
        End If
        ' These fixed replacements run in sequence, so each one sees the output of the one before
        ' it, and all of them run before sanitizing.
        detailValue = detailValue.Replace(StringTable.StringTable.GetString(94432), StringTable.StringTable.GetString(94446))
        detailValue = detailValue.Replace(StringTable.StringTable.GetString(94452), StringTable.StringTable.GetString(94464))
        detailValue = detailValue.Replace(StringTable.StringTable.GetString(94470), StringTable.StringTable.GetString(94484))
        detailValue = detailValue.Replace(StringTable.StringTable.GetString(94490), "").Replace(StringTable.StringTable.GetString(94496), StringTable.StringTable.GetString(94502)).Trim()
        detailValue = SanitizeResponse(detailValue)
        detailValue = CollapseRepeats(detailValue).Trim()
        ' Trim is applied again after each helper, so the final detail value has no leading or
        ' trailing white space whatever the helpers return.
        detailValue = TrimResponsePrefix(detailValue).Trim()

        result = ""
        ' Each of the three lines appends one value between table texts, with nodeNumber turned
        ' into its decimal text by & before and after it. For node 3 the main segment reads table
        ' text, "3", table text, mainValue, table text, "3", table text.
        result = result & StringTable.StringTable.GetString(94508) & nodeNumber & StringTable.StringTable.GetString(94520) & mainValue & StringTable.StringTable.GetString(94526) & nodeNumber & StringTable.StringTable.GetString(94540)
        result = result & StringTable.StringTable.GetString(94546) & nodeNumber & StringTable.StringTable.GetString(94560) & detailValue & StringTable.StringTable.GetString(94566) & nodeNumber & StringTable.StringTable.GetString(94582)
        result = result & StringTable.StringTable.GetString(94588) & nodeNumber & StringTable.StringTable.GetString(94604) & headerValue & StringTable.StringTable.GetString(94610) & nodeNumber & StringTable.StringTable.GetString(94628)
        result &= StringTable.StringTable.GetString(94634)
        ' LastResult is set only on this path, after all three values have been extracted; the
        ' early returns above do not touch it.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(94706)
        Return result
    End Function

    '------------------------------------------------------------------------------
    ' Funkce        : Rozbor alternativní odpovědi kusu
    ' Param         : nodeNumber - ID testovacího modulu
    '               : inputText  - buffer se daty načtenými z COM
    '------------------------------------------------------------------------------
    Private Function ParseAlternateResponse(ByVal nodeNumber As Integer, ByVal inputText As String) As String
        Dim position As Integer = 0             ' nalezeni pozice retezce v textu
        Dim mainValue As String = ""
        Dim detailValue As String = ""
        Dim headerValue As String = ""
        Dim kindText As String = ""
        Dim categoryText As String = ""
        Dim result As String

        ' If the buffer contains this table string anywhere, the function rejects it at once,
        ' before any parsing or classification.
        If inputText.IndexOf(StringTable.StringTable.GetString(94716)) >= 0 Then
            Return StringTable.StringTable.GetString(94734)
        End If

        ClassifyMessage(inputText, kindText, categoryText)
        ' Unlike the extended parser, the header is searched in the full buffer before it is
        ' narrowed at the anchor below.
        TryExtractBetween(inputText, StringTable.StringTable.GetString(94786), StringTable.StringTable.GetString(94798), headerValue)
        headerValue = TrimUnwantedEdges(headerValue).Replace(StringTable.StringTable.GetString(94804), "")
        headerValue = CollapseRepeats(headerValue).Trim()

        position = inputText.IndexOf(StringTable.StringTable.GetString(94810))
        If position < 0 Then
            Return StringTable.StringTable.GetString(94820)
        End If

        inputText = inputText.Substring(position)
        TryExtractBetween(inputText, StringTable.StringTable.GetString(94864), StringTable.StringTable.GetString(94882), mainValue)
        ' A second delimiter pair is tried only when the first extraction left mainValue empty.
        If mainValue = "" Then
            TryExtractBetween(inputText, StringTable.StringTable.GetString(94888), StringTable.StringTable.GetString(94906), mainValue)
        End If
        ' Main is cut at the first occurrence of the marker. A marker at index 0 leaves main
        ' empty, and no match keeps it whole.
        position = mainValue.IndexOf(StringTable.StringTable.GetString(94912))
        If position >= 0 Then
            mainValue = mainValue.Substring(0, position)
        End If
        mainValue = SanitizeResponse(mainValue)
        mainValue = CollapseRepeats(mainValue)
        mainValue = TrimUnwantedEdges(mainValue)

        ' This search runs in the buffer that now starts at the earlier anchor, so a match before
        ' that anchor cannot count.
        position = inputText.IndexOf(StringTable.StringTable.GetString(94918))
        If position < 0 Then
            Return StringTable.StringTable.GetString(94924)
        End If

        ' The same cut-and-prefix step as in the extended parser: the found marker's first
        ' character is dropped and a fixed table prefix is put in front before the detail
        ' delimiters are searched.
        inputText = inputText.Substring(position + 1)
        inputText = StringTable.StringTable.GetString(94968) & inputText
        TryExtractBetween(inputText, StringTable.StringTable.GetString(94980), StringTable.StringTable.GetString(94992), detailValue)
        ' This fallback pair is used only when the first pair produced an empty detail value.
        If detailValue.Equals("") Then
            TryExtractBetween(inputText, StringTable.StringTable.GetString(95008), StringTable.StringTable.GetString(95020), detailValue)
        End If
        ' Detail is cut at this marker in the same way as main.
        position = detailValue.IndexOf(StringTable.StringTable.GetString(95032))
        If position >= 0 Then
            detailValue = detailValue.Substring(0, position)
        End If
        detailValue = detailValue.Replace(StringTable.StringTable.GetString(95042), "").Replace(StringTable.StringTable.GetString(95048), StringTable.StringTable.GetString(95054)).Trim()
        detailValue = SanitizeResponse(detailValue)
        detailValue = CollapseRepeats(detailValue).Trim()
        detailValue = TrimResponsePrefix(detailValue).Trim()

        result = ""
        result = result & StringTable.StringTable.GetString(95060) & nodeNumber & StringTable.StringTable.GetString(95072) & mainValue & StringTable.StringTable.GetString(95078) & nodeNumber & StringTable.StringTable.GetString(95092)
        result = result & StringTable.StringTable.GetString(95098) & nodeNumber & StringTable.StringTable.GetString(95112) & detailValue & StringTable.StringTable.GetString(95118) & nodeNumber & StringTable.StringTable.GetString(95134)
        result = result & StringTable.StringTable.GetString(95140) & nodeNumber & StringTable.StringTable.GetString(95156) & headerValue & StringTable.StringTable.GetString(95162) & nodeNumber & StringTable.StringTable.GetString(95180)
        result &= StringTable.StringTable.GetString(95186)
        ' LastResult is written only when both anchors above were found.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(95258)
        Return result
    End Function

    '------------------------------------------------------------------------------
    ' Funkce        : Rozbor základní odpovědi kusu
    ' Param         : nodeNumber - ID testovacího modulu
    '               : inputText  - buffer se daty načtenými z COM
    '------------------------------------------------------------------------------
    Private Function ParseBasicResponse(ByVal nodeNumber As Integer, ByVal inputText As String) As String
        Dim position As Integer = 0             ' nalezeni pozice retezce v textu
        Dim mainValue As String = ""
        Dim detailValue As String = ""
        Dim headerValue As String = ""
        Dim result As String

        ' The basic layout does not narrow the buffer. All three extractions search the whole
        ' input, and because there is no early return, every call builds a result and sets
        ' LastResult.
        TryExtractBetween(inputText, StringTable.StringTable.GetString(95268), StringTable.StringTable.GetString(95282), mainValue)
        position = mainValue.IndexOf(StringTable.StringTable.GetString(95288))
        If position >= 0 Then
            mainValue = mainValue.Substring(0, position)
        End If
        mainValue = SanitizeResponse(mainValue)
        mainValue = CollapseRepeats(mainValue)
        mainValue = TrimUnwantedEdges(mainValue)

        TryExtractBetween(inputText, StringTable.StringTable.GetString(95294), StringTable.StringTable.GetString(95310), detailValue)
        ' One table string is removed and another is replaced before the shared cleanup helpers
        ' run.
        detailValue = detailValue.Replace(StringTable.StringTable.GetString(95326), "").Replace(StringTable.StringTable.GetString(95332), StringTable.StringTable.GetString(95338)).Trim()
        detailValue = SanitizeResponse(detailValue)
        detailValue = CollapseRepeats(detailValue).Trim()
        detailValue = TrimResponsePrefix(detailValue).Trim()

        ' The removal applies only to the copy passed to TryExtractBetween, so inputText itself
        ' stays unchanged.
        TryExtractBetween(inputText.Replace(StringTable.StringTable.GetString(95344), ""), StringTable.StringTable.GetString(95350), StringTable.StringTable.GetString(95358), headerValue)
        headerValue = TrimUnwantedEdges(headerValue).Replace(StringTable.StringTable.GetString(95364), "")
        headerValue = CollapseRepeats(headerValue).Trim()

        result = ""
        result = result & StringTable.StringTable.GetString(95370) & nodeNumber & StringTable.StringTable.GetString(95382) & mainValue & StringTable.StringTable.GetString(95388) & nodeNumber & StringTable.StringTable.GetString(95402)
        result = result & StringTable.StringTable.GetString(95408) & nodeNumber & StringTable.StringTable.GetString(95422) & detailValue & StringTable.StringTable.GetString(95428) & nodeNumber & StringTable.StringTable.GetString(95444)
        result = result & StringTable.StringTable.GetString(95450) & nodeNumber & StringTable.StringTable.GetString(95466) & headerValue & StringTable.StringTable.GetString(95472) & nodeNumber & StringTable.StringTable.GetString(95490)
        result &= StringTable.StringTable.GetString(95496)
        ' LastResult is set on every call to this parser, even when all three extracted values are
        ' empty.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(95568)
        Return result
    End Function

End Class
End Namespace

' Cleans reply text and builds a delimited record from the fields it contains. BuildBookRecord
' pulls each field out of the reply between pairs of table strings, tries a second pair when the
' first finds nothing, then passes each value through several cleaners. The title goes through
' TrimResponsePrefix, which cuts a leading prefix based on where three marker strings fall. On
' fall-through, TrimResponsePrefix ends with RemoveMarkedSegments, which relies on SafeSubstring.
' Building a record also overwrites Monitoring.SessionState.LastResult.
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.Management

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Every early Return below hands back the trimmed, possibly cut text without
    ''' RemoveMarkedSegments and CollapseRepeats; only a fall-through past the branch chain runs
    ''' those two steps.
    ''' </summary>
    Private Function TrimResponsePrefix(text As String) As String

        text = text.Trim

        Dim index As Integer = text.IndexOf(StringTable.StringTable.GetString(31242))

        If index < 0 Then Return text

        ' The candidate is everything before the separator with one table string stripped out.
        ' When the separator is at position 0 the candidate is empty.
        Dim icCandidate As String = text.Substring(0, index).Replace(StringTable.StringTable.GetString(31248), "")

        ' Both case groups make the same cut, and the kept text starts at the separator itself.
        ' Any other candidate leaves the text unchanged.
        Select Case icCandidate

            Case StringTable.StringTable.GetString(31254), StringTable.StringTable.GetString(31262), StringTable.StringTable.GetString(31270), StringTable.StringTable.GetString(31278), StringTable.StringTable.GetString(31286), StringTable.StringTable.GetString(31294), StringTable.StringTable.GetString(31302), StringTable.StringTable.GetString(31310), StringTable.StringTable.GetString(31318), StringTable.StringTable.GetString(31326), StringTable.StringTable.GetString(31334), StringTable.StringTable.GetString(31342), StringTable.StringTable.GetString(31350), StringTable.StringTable.GetString(31358), StringTable.StringTable.GetString(31366), StringTable.StringTable.GetString(31374)

                text = text.Substring(index).Trim

            Case StringTable.StringTable.GetString(31382), StringTable.StringTable.GetString(31394), StringTable.StringTable.GetString(31406), StringTable.StringTable.GetString(31418), StringTable.StringTable.GetString(31430), StringTable.StringTable.GetString(31442), StringTable.StringTable.GetString(31454), StringTable.StringTable.GetString(31464), StringTable.StringTable.GetString(31474), StringTable.StringTable.GetString(31484), StringTable.StringTable.GetString(31494), StringTable.StringTable.GetString(31504), StringTable.StringTable.GetString(31514), StringTable.StringTable.GetString(31524), StringTable.StringTable.GetString(31534), StringTable.StringTable.GetString(31548), StringTable.StringTable.GetString(31562), StringTable.StringTable.GetString(31576), StringTable.StringTable.GetString(31590), StringTable.StringTable.GetString(31604), StringTable.StringTable.GetString(31614), StringTable.StringTable.GetString(31632), StringTable.StringTable.GetString(31642), StringTable.StringTable.GetString(31660), StringTable.StringTable.GetString(31674), StringTable.StringTable.GetString(31684), StringTable.StringTable.GetString(31698), StringTable.StringTable.GetString(31708)

                text = text.Substring(index).Trim

        End Select


        Dim indexQ1 As Integer = text.IndexOf(StringTable.StringTable.GetString(31718))
        Dim indexQ2 As Integer = text.IndexOf(StringTable.StringTable.GetString(31726))
        Dim indexColon As Integer = text.IndexOf(StringTable.StringTable.GetString(31734))
        ' The first marker only counts within positions 0 to 5; found at position 6 or later it is
        ' treated as absent.
        If indexQ1 >= 6 Then indexQ1 = -1
        ' A colon more than five characters past the second marker is dropped. For example, with
        ' the marker at 3, a colon at 9 is dropped (3+5=8<9), while a colon at 8 is kept. The
        ' tests use > 0, so a marker at position 0 never triggers this.
        If indexQ2 > 0 And indexColon > 0 And indexQ2 + 5 < indexColon Then indexColon = -1
        ' The same distance rule applies from the first marker when the second marker is absent.
        If indexQ2 < 0 And indexColon > 0 And indexQ1 > 0 And indexQ1 + 5 < indexColon Then indexColon = -1

        ' With neither marker present there is nothing to cut, so the text returns as is.
        If indexQ1 < 0 And indexQ2 < 0 Then
            indexColon = -1
            Return text
        End If

        ' A colon at or before the second marker becomes 0. This fails every later branch that
        ' needs the colon after that marker, and leaves only the last branch as a possible match.
        If indexQ2 > 0 And indexColon > 0 And indexColon <= indexQ2 Then indexColon = 0

        ' This branch needs all three markers in the order first, second, colon.
        If indexQ1 >= 0 And indexQ2 >= 0 And indexColon >= 0 And indexQ1 < indexQ2 And indexQ2 < indexColon Then

            ' The backward search from the colon serves only as a presence check; its position is
            ' replaced on the next step.
            index = text.LastIndexOf(StringTable.StringTable.GetString(31742), indexColon)
            If index < 0 Then Return text

            index = text.IndexOf(StringTable.StringTable.GetString(31748), indexQ2)
            ' The cut point must lie between the second marker and the colon, otherwise the text
            ' is returned uncut.
            If index < 0 Or index > indexColon Then Return text

            text = text.Substring(index).Trim
        ElseIf indexQ1 >= 0 And indexQ2 < 0 And indexColon >= 0 And indexQ1 < indexColon Then

            ' The colon style is chosen if any of three table strings occurs anywhere, or if the
            ' colon sits at position 10 or later. For example, a colon at 12 selects it even
            ' without those strings.
            Dim colonStyle As Boolean = text.IndexOf(StringTable.StringTable.GetString(31754)) >= 0 Or text.IndexOf(StringTable.StringTable.GetString(31764)) >= 0 Or text.IndexOf(StringTable.StringTable.GetString(31772)) >= 0 Or indexColon >= 10

            If colonStyle Then

                ' This cuts forward, at the first occurrence found from the first marker onward.
                index = text.IndexOf(StringTable.StringTable.GetString(31782), indexQ1)
                If index < 0 Then Return text

                text = text.Substring(index).Trim
            Else

                ' This cuts backward, at the last occurrence that ends at or before the colon.
                index = text.LastIndexOf(StringTable.StringTable.GetString(31788), indexColon)
                If index < 0 Then Return text

                text = text.Substring(index).Trim
            End If

        ElseIf indexQ1 < 0 And indexQ2 >= 0 And indexColon >= 0 And indexQ2 < indexColon Then

            index = text.IndexOf(StringTable.StringTable.GetString(31794))
            ' A missing string (-1) or one found before the second marker both return the text
            ' uncut.
            If index < indexQ2 Then Return text

            index = text.IndexOf(StringTable.StringTable.GetString(31800), indexQ2)
            If index < 0 Then Return text

            text = text.Substring(index).Trim

        ElseIf 0 < indexQ1 And indexQ1 < 8 And indexQ2 > 0 And indexQ1 < indexQ2 And indexQ2 < indexQ1 + 10 Then
            ' This branch is reached only when the colon branches fail, with the first marker at
            ' positions 1 to 7 and the second within nine characters after it. Everything through
            ' the first character of the second marker is dropped; for example, markers at 2 and 7
            ' keep text from position 8.
            text = text.Substring(indexQ2 + 1).Trim
        End If

        ' Only texts that fall through the branch chain reach these two steps.
        text = RemoveMarkedSegments(text)
        text = CollapseRepeats(text)

        Return text

    End Function

    ''' <summary>
    ''' Returns an empty string instead of throwing when the range is outside the text or the text
    ''' is Nothing, since any exception is caught.
    ''' </summary>
    Private Function SafeSubstring(text As String, iStart As Integer, iLength As Integer) As String
        Dim part As String
        Try
            part = text.Substring(iStart, iLength)
        Catch ex As Exception
            part = ""
        End Try
        Return part
    End Function

    ''' <summary>
    ''' Matches a table-string pattern, and removes a match when its group 1 already appears earlier
    ''' in the string; a second table-string replacement then runs over the result.
    ''' </summary>
    Private Function RemoveMarkedSegments(ByVal str As String) As String

        Dim pagePatternCollection As MatchCollection
        Dim pagePattern As String = StringTable.StringTable.GetString(31806)
        Dim pageRegex As New Regex(pagePattern)

        pagePatternCollection = pageRegex.Matches(str)

        Dim pageNumber As String
        Dim textBefore As String

        For Each match As Match In pagePatternCollection

            ' An empty group 1 always counts as contained, because every string contains the empty
            ' string, so such a match is removed.
            pageNumber = match.Groups(1).Value
            ' A match at index 0 gives empty preceding text, so only an empty group 1 leads to its
            ' removal.
            textBefore = SafeSubstring(str, 0, match.Index)

            If textBefore.Contains(pageNumber) Then

                ' Replace removes every occurrence of the matched text, not only this match.
                str = str.Replace(match.Value, "")
            End If
        Next

        str = Regex.Replace(str, StringTable.StringTable.GetString(31832), StringTable.StringTable.GetString(31842))

        str = str.Trim

        Return str

    End Function

    ''' <summary>
    ''' Each field starts empty and stays empty when its delimiters are not found, so the record
    ''' always has all six segments.
    ''' </summary>
    Private Function BuildBookRecord(serialMonitorBookStatus As Integer, reply As String) As String

        Dim bookFirstSupTitle As String = ""
        Dim bookFirstSupAuthor As String = ""
        Dim bookFirstSupPublisher As String = ""
        Dim bookFirstSupISBNOrISSNOrISMNOrIPTC As String = ""
        Dim bookFirstSupOriginal As String = ""

        Dim filterFromIndex As String = ""

        If reply.IndexOf(StringTable.StringTable.GetString(31848)) >= 0 Then

            filterFromIndex = StringTable.StringTable.GetString(31858)

        Else

        End If

        ' If both strings are present, this later check overrides the value set above.
        If reply.IndexOf(StringTable.StringTable.GetString(31864)) >= 0 Then

            filterFromIndex = StringTable.StringTable.GetString(31876)

        Else

        End If

        ' Of the three publisher checks, the last one that matches decides the value.
        If reply.IndexOf(StringTable.StringTable.GetString(31882)) >= 0 Then

            bookFirstSupPublisher = StringTable.StringTable.GetString(31890)

        End If

        If reply.IndexOf(StringTable.StringTable.GetString(31896)) >= 0 Then

            bookFirstSupPublisher = StringTable.StringTable.GetString(31904)

        End If

        If reply.IndexOf(StringTable.StringTable.GetString(31910)) >= 0 Then

            bookFirstSupPublisher = StringTable.StringTable.GetString(31922)

        End If

        ' The second delimiter pair is tried only when the first left the identifier empty.
        TryExtractBetween(reply, StringTable.StringTable.GetString(31928), StringTable.StringTable.GetString(31950), bookFirstSupISBNOrISSNOrISMNOrIPTC)

        If bookFirstSupISBNOrISSNOrISMNOrIPTC.Equals("") Then

            TryExtractBetween(reply, StringTable.StringTable.GetString(31974), StringTable.StringTable.GetString(31984), bookFirstSupISBNOrISSNOrISMNOrIPTC)

        End If

        bookFirstSupISBNOrISSNOrISMNOrIPTC = SanitizeResponse(bookFirstSupISBNOrISSNOrISMNOrIPTC)

        TryExtractBetween(reply, StringTable.StringTable.GetString(31990), StringTable.StringTable.GetString(32014), bookFirstSupTitle)

        If bookFirstSupTitle.Equals("") Then

            TryExtractBetween(reply, StringTable.StringTable.GetString(32034), StringTable.StringTable.GetString(32044), bookFirstSupTitle)

            ' A title found by the fallback pair is extracted again with a third pair when it
            ' contains a table string.
            If bookFirstSupTitle.IndexOf(StringTable.StringTable.GetString(32052)) >= 0 Then
                TryExtractBetween(reply, StringTable.StringTable.GetString(32058), StringTable.StringTable.GetString(32068), bookFirstSupTitle)
            End If

        End If

        ' The title is sanitised, then collapsed, then cut by TrimResponsePrefix, which may
        ' collapse it again on fall-through. Unlike author and original, it does not go through
        ' TrimUnwantedEdges.
        bookFirstSupTitle = SanitizeResponse(bookFirstSupTitle)

        bookFirstSupTitle = CollapseRepeats(bookFirstSupTitle)
        bookFirstSupTitle = TrimResponsePrefix(bookFirstSupTitle)

        TryExtractBetween(reply, StringTable.StringTable.GetString(32074), StringTable.StringTable.GetString(32094), bookFirstSupAuthor)

        If bookFirstSupAuthor.Equals("") Then

            TryExtractBetween(reply, StringTable.StringTable.GetString(32100), StringTable.StringTable.GetString(32110), bookFirstSupAuthor)

        End If

        bookFirstSupAuthor = SanitizeResponse(bookFirstSupAuthor)
        bookFirstSupAuthor = TrimUnwantedEdges(bookFirstSupAuthor)
        bookFirstSupAuthor = CollapseRepeats(bookFirstSupAuthor)

        ' This field has no fallback delimiter pair.
        TryExtractBetween(reply, StringTable.StringTable.GetString(32116), StringTable.StringTable.GetString(32138), bookFirstSupOriginal)

        bookFirstSupOriginal = SanitizeResponse(bookFirstSupOriginal)
        bookFirstSupOriginal = TrimUnwantedEdges(bookFirstSupOriginal)
        bookFirstSupOriginal = CollapseRepeats(bookFirstSupOriginal)

        ' Six segments follow, in this order: filter, author, title, original, publisher,
        ' identifier. Each wraps its value in table strings, with the status number written before
        ' and after. With status 3, for example, "3" appears twice per segment, twelve times in
        ' all, before the closing string.
        Dim result As String = ""
        result = result & StringTable.StringTable.GetString(32144) & CStr(serialMonitorBookStatus) & StringTable.StringTable.GetString(32162) & filterFromIndex & StringTable.StringTable.GetString(32168) & CStr(serialMonitorBookStatus) & StringTable.StringTable.GetString(32188)
        result = result & StringTable.StringTable.GetString(32194) & CStr(serialMonitorBookStatus) & StringTable.StringTable.GetString(32206) & bookFirstSupAuthor & StringTable.StringTable.GetString(32212) & CStr(serialMonitorBookStatus) & StringTable.StringTable.GetString(32226)
        result = result & StringTable.StringTable.GetString(32232) & CStr(serialMonitorBookStatus) & StringTable.StringTable.GetString(32246) & bookFirstSupTitle & StringTable.StringTable.GetString(32252) & CStr(serialMonitorBookStatus) & StringTable.StringTable.GetString(32268)
        result = result & StringTable.StringTable.GetString(32274) & CStr(serialMonitorBookStatus) & StringTable.StringTable.GetString(32290) & bookFirstSupOriginal & StringTable.StringTable.GetString(32296) & CStr(serialMonitorBookStatus) & StringTable.StringTable.GetString(32314)
        result = result & StringTable.StringTable.GetString(32320) & CStr(serialMonitorBookStatus) & StringTable.StringTable.GetString(32334) & bookFirstSupPublisher & StringTable.StringTable.GetString(32340) & CStr(serialMonitorBookStatus) & StringTable.StringTable.GetString(32356)
        result = result & StringTable.StringTable.GetString(32362) & CStr(serialMonitorBookStatus) & StringTable.StringTable.GetString(32384) & bookFirstSupISBNOrISSNOrISMNOrIPTC & StringTable.StringTable.GetString(32390) & CStr(serialMonitorBookStatus) & StringTable.StringTable.GetString(32414)
        result &= StringTable.StringTable.GetString(32420)

        ' LastResult gets the same fixed table string for every record, whatever the reply
        ' contained.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(32474)

        Return result

    End Function


End Class
End Namespace

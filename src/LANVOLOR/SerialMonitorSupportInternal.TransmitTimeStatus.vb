' Turns a raw reply string into a tagged status report for one numbered entry, in three variants
' that differ in which fields they pull out and how. Each variant finds fields by searching for
' fixed marker characters, passes the pieces through the shared cleanup helpers, and joins them
' into a report where every field is wrapped by constant pieces and the entry number. Each variant
' writes a fixed value to Monitoring.SessionState.LastResult only on the path that returns a
' report, so the early returns leave it unchanged.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Builds three fields from the part of the reply that starts at the anchor character, and
    ''' returns a fixed string without doing anything else when the anchor is absent.
    ''' </summary>
    Private Function BuildDetailedStatus(ByVal entryNo As Integer, ByVal reply As String) As String

        Dim strTx As String = ""
        Dim str1 As String = ""
        Dim str2 As String = ""
        Dim str3 As String = ""
        Dim report As String = ""
        Dim pos As Integer = 0

        pos = reply.IndexOf(ChrW(12012))
        If pos < 0 Then Return ChrW(12028)
        ' Cutting the reply at the anchor means delimiters that occur earlier in it can never be
        ' matched.
        reply = reply.Substring(pos)
        TryExtractBetween(reply, ChrW(12060), ChrW(12076), strTx)
        strTx = SanitizeResponse(strTx)
        strTx = TrimUnwantedEdges(strTx)
        strTx = CollapseRepeats(strTx)

        TryExtractBetween(reply, ChrW(12092), ChrW(12108), str1)
        ' The second delimiter pair is a fallback, tried only when the first pair leaves str1
        ' empty; str2 below follows the same rule.
        If str1.Equals("") Then TryExtractBetween(reply, ChrW(12134), ChrW(12152), str1)
        str1 = SanitizeResponse(str1)
        str1 = CollapseRepeats(str1)
        str1 = TrimResponsePrefix(str1)

        TryExtractBetween(reply, ChrW(12182), ChrW(12196), str2)
        If str2.Equals("") Then TryExtractBetween(reply, ChrW(12200), ChrW(12222), str2)
        str2 = SanitizeResponse(str2)
        str2 = TrimUnwantedEdges(str2)
        str2 = CollapseRepeats(str2).Trim()
        If str2.Equals(ChrW(12238)) Then str3 = ChrW(12244) Else str3 = ChrW(12250)

        report = ""
        ' Each field is wrapped as opening piece, entry number, value, closing piece, entry
        ' number; with entryNo 4 and three fields, the text 4 appears six times.
        report = report & ChrW(12340) & entryNo & ChrW(12346) & strTx & ChrW(12352) & entryNo & ChrW(12358)
        report = report & ChrW(12364) & entryNo & ChrW(12372) & str1 & ChrW(12380) & entryNo & ChrW(12398)
        report = report & ChrW(12404) & entryNo & ChrW(12408) & str2 & ChrW(12414) & entryNo & ChrW(12418)
        report = report & ChrW(12420)
        Monitoring.SessionState.LastResult = ChrW(12466)
        Return report

    End Function

    ''' <summary>
    ''' Sets status and timing flags from the raw reply and extracts transmit, time and one further
    ''' segment, returning a fixed string instead of a report when both transmit and time come out
    ''' empty.
    ''' </summary>
    Private Function BuildSummaryStatus(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim timing As String = ""
        Dim status As String = ""
        Dim strTx As String = ""
        Dim str As String = ""
        Dim time As String = ""
        Dim result As String = ""
        Dim strS As String = ""
        Dim report As String = ""

        strS = reply
        ' Status takes the first matching marker in this order, or else a default, and the later
        ' check can still override it.
        If (strS.IndexOf(ChrW(12478)) >= 0) Then
            status = ChrW(12486)
        ElseIf (strS.IndexOf(ChrW(12492)) >= 0) Then
            status = ChrW(12500)
        Else
            status = ChrW(12506)
        End If

        If (strS.IndexOf(ChrW(12512)) >= 0) Or (strS.IndexOf(ChrW(12528)) >= 0) Then
            timing = ChrW(12536)
        Else
            timing = ChrW(12544)
        End If


        ' Either of these markers forces this status whatever was chosen above.
        If (strS.IndexOf(ChrW(12552)) >= 0) Or (strS.IndexOf(ChrW(12578)) >= 0) Then
            status = ChrW(12608)
        End If

        time = ""
        ' Both markers must be present before the delimited time is tried, and And evaluates both
        ' searches.
        If (strS.IndexOf(ChrW(12616)) >= 0) And (strS.IndexOf(ChrW(12634)) >= 0) Then
            TryExtractBetween(strS, ChrW(12646), ChrW(12662), time)
            If (time.Equals("") = False) Then
                time = time.Replace(ChrW(12678), "").Replace(ChrW(12688), "")
                time = SanitizeResponse(time)
                time = CollapseRepeats(time)
            End If
        End If
        ' From here on, searches run on the collapsed reply rather than the raw one, so the flags
        ' above and the segments below may see different text.
        strS = CollapseRepeats(reply)
        ' The segment-based fallback runs only when the delimited extraction gave nothing.
        If time.Equals("") Then
            If (strS.IndexOf(ChrW(12714)) >= 0) Or (strS.IndexOf(ChrW(12722)) >= 0) Then
                time = ExtractSegment(strS, ChrW(12732))
            End If
            time = time.Replace(ChrW(12742), "")
        End If
        time = TrimResponsePrefix(time)

        ' The replacement comes before the segment searches, so they see the substituted text.
        strS = strS.Replace(ChrW(12748), ChrW(12760))
        ' The first marker pair wins, and the second is tried only if neither of the first is
        ' found; if none match, strTx stays empty.
        If (strS.IndexOf(ChrW(12768)) >= 0) Or (strS.IndexOf(ChrW(12776)) >= 0) Then
            strTx = ExtractSegment(strS, ChrW(12786))
            strTx = TrimUnwantedEdges(strTx)
        ElseIf (strS.IndexOf(ChrW(12796)) >= 0) Or (strS.IndexOf(ChrW(12806)) >= 0) Then
            strTx = ExtractSegment(strS, ChrW(12820))
            strTx = TrimUnwantedEdges(strTx)
        End If
        strTx = SanitizeResponse(strTx)
        ' Requiring a length above 3 keeps Substring(1, 3) in range; for a five-character value,
        ' indices 1 to 3 are compared, and on a match the first character is dropped.
        If (strTx.Length > 3) Then
            If (strTx.Substring(1, 3).Equals(ChrW(12834))) Then
                strTx = strTx.Substring(1)
            End If
        End If

        If (strS.IndexOf(ChrW(12844)) >= 0) Or (strS.IndexOf(ChrW(12856)) >= 0) Then
            str = ExtractSegment(strS, ChrW(12874))
            str = TrimUnwantedEdges(str)
        ElseIf (strS.IndexOf(ChrW(12892)) >= 0) Or (strS.IndexOf(ChrW(12900)) >= 0) Then
            str = ExtractSegment(strS, ChrW(12910))
            str = TrimUnwantedEdges(str)
        End If
        str = SanitizeResponse(str)

        result = ""
        ' result is still empty here, so the report below starts with the first constant piece.
        If strTx.Equals("") And time.Equals("") Then
            result = ChrW(12920)
            Return result
        End If
        report = ""
        ' There are five fields, so entryNo is written ten times; for example, entryNo 12 appears
        ' as the text 12 in each position.
        report = result & ChrW(12964) & entryNo & ChrW(12970) & timing & ChrW(12976) & entryNo & ChrW(12982)
        report = report & ChrW(12988) & entryNo & ChrW(12994) & strTx & ChrW(13000) & entryNo & ChrW(13006)
        report = report & ChrW(13012) & entryNo & ChrW(13018) & time & ChrW(13024) & entryNo & ChrW(13030)
        report = report & ChrW(13036) & entryNo & ChrW(13042) & str & ChrW(13048) & entryNo & ChrW(13054)
        report = report & ChrW(13060) & entryNo & ChrW(13066) & status & ChrW(13072) & entryNo & ChrW(13078)
        report = report & ChrW(13084)
        Monitoring.SessionState.LastResult = ChrW(13122)
        Return report
    End Function


    ''' <summary>
    ''' Works on the collapsed reply throughout and returns the fixed string when both transmit and
    ''' str are empty, whereas the summary variant tests transmit and time.
    ''' </summary>
    Private Function BuildShortStatus(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim timing As String = ""
        Dim status As String = ""
        Dim strTx As String = ""
        Dim str As String = ""
        Dim time As String = ""
        Dim result As String = ""
        Dim strS As String = ""
        Dim report As String = ""

        strS = CollapseRepeats(reply)
        If (strS.IndexOf(ChrW(13132)) >= 0) Or (strS.IndexOf(ChrW(13140)) >= 0) Then
            str = ExtractSegment(strS, ChrW(13150))
        End If
        str = str.Replace(ChrW(13160), "")

        ' str was taken before this replacement, so it sees the unreplaced text while transmit and
        ' time see the replaced one.
        strS = strS.Replace(ChrW(13166), ChrW(13178))
        If (strS.IndexOf(ChrW(13186)) >= 0) Or (strS.IndexOf(ChrW(13194)) >= 0) Then
            strTx = ExtractSegment(strS, ChrW(13204))
            strTx = TrimUnwantedEdges(strTx)
        ElseIf (strS.IndexOf(ChrW(13214)) >= 0) Or (strS.IndexOf(ChrW(13224)) >= 0) Then
            strTx = ExtractSegment(strS, ChrW(13238))
            strTx = TrimUnwantedEdges(strTx)
        End If
        If (strTx.Length > 3) Then
            If (strTx.Substring(1, 3).Equals(ChrW(13252))) Then
                strTx = strTx.Substring(1)
            End If
        End If

        ' Unlike in the summary variant, time gets only edge trimming here.
        If (strS.IndexOf(ChrW(13262)) >= 0) Or (strS.IndexOf(ChrW(13274)) >= 0) Then
            time = ExtractSegment(strS, ChrW(13292))
            time = TrimUnwantedEdges(time)
        ElseIf (strS.IndexOf(ChrW(13310)) >= 0) Or (strS.IndexOf(ChrW(13318)) >= 0) Then
            time = ExtractSegment(strS, ChrW(13328))
            time = TrimUnwantedEdges(time)
        End If

        result = ""
        If strTx.Equals("") And str.Equals("") Then
            result = ChrW(13338)
            Return result
        End If
        report = ""
        report = result & ChrW(13382) & entryNo & ChrW(13388) & strTx & ChrW(13394) & entryNo & ChrW(13400)
        report = report & ChrW(13406) & entryNo & ChrW(13412) & str & ChrW(13416) & entryNo & ChrW(13422)
        report = report & ChrW(13428) & entryNo & ChrW(13434) & time & ChrW(13438) & entryNo & ChrW(13444)
        report = report & ChrW(13450)
        ' Each variant writes a different constant, so LastResult shows which builder produced the
        ' most recent report.
        Monitoring.SessionState.LastResult = ChrW(13506)
        Return report
    End Function


End Class
End Namespace

' ExtractReading turns one raw message s into a block of five labelled fields tagged with the
' index i, or into one of several fixed lookup strings when the message cannot be used. It first
' picks a unit heading and a column text from markers in s, then cuts s at a start marker. It then
' fills each field from delimiter pairs tried in order, with the first non-empty match winning.
' Each field is cleaned with the shared SanitizeResponse, TrimUnwantedEdges, CollapseRepeats and
' related helpers. Monitoring.SessionState.LastResult is written only when the full block is
' returned.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Returns a fixed lookup string on each early exit: the reject marker is present, the start
    ''' marker is missing, or the joined body is five characters or fewer. Otherwise it returns the
    ''' assembled block, and i appears in that block only as text through CStr.
    ''' </summary>
    Private Function ExtractReading(ByVal i As Integer, ByVal s As String) As String

        Dim n As Integer
        Dim retstr As String = ""
        Dim ss1, sPanelUnitColumns, sTotalUnitHead, sTotalColumnsOut As String
        Dim sb As String

        ' Every working string starts as "" rather than Nothing, so the later Equals("") and
        ' IndexOf calls cannot fail on an unset value.
        ss1 = ""
        sPanelUnitColumns = ""
        sTotalUnitHead = ""
        sTotalColumnsOut = ""

        Dim ss3 As String = ""
        Dim ss4 As String = ""

        Dim ij As Integer
        Dim si1, si2 As String
        Dim icnt2 As Integer
        Dim si3, si4 As String
        Dim ncnt As Integer

        ' This exit happens before any classification, so a message with this marker never reaches
        ' the LastResult assignment.
        If s.IndexOf(StringTable.StringTable.GetString(46728)) >= 0 Then
            Return StringTable.StringTable.GetString(46738)
        End If

        ' ClassifyMessage sets the unit heading and column text first. The marker checks below
        ' override it, and the third check wins over the first when both match.
        ClassifyMessage(s, sTotalUnitHead, sTotalColumnsOut)
        If s.IndexOf(StringTable.StringTable.GetString(46788)) >= 0 Then
            sTotalColumnsOut = StringTable.StringTable.GetString(46798)
        End If
        If s.IndexOf(StringTable.StringTable.GetString(46804)) >= 0 Or s.IndexOf(StringTable.StringTable.GetString(46822)) >= 0 Then
            sTotalUnitHead = StringTable.StringTable.GetString(46834)
        End If
        If s.IndexOf(StringTable.StringTable.GetString(46840)) >= 0 Then
            sTotalColumnsOut = StringTable.StringTable.GetString(46860)
        End If

        n = 0

        n = s.IndexOf(StringTable.StringTable.GetString(46866))

        If n < 0 Then
            Return StringTable.StringTable.GetString(46880)
        End If

        ' Every later extraction searches only from the start marker onward, so delimiter pairs
        ' that appear earlier in the message are ignored.
        s = s.Substring(n)

        ' TryExtractBetween writes what lies between the two delimiters into its last argument,
        ' and that result is then tested for emptiness.
        Call TryExtractBetween(s, StringTable.StringTable.GetString(46924), StringTable.StringTable.GetString(46938), retstr)

        ' When the text contains the first marker, it is cut at the index of the second looked-up
        ' string, keeping only what comes before it.
        If retstr.IndexOf(StringTable.StringTable.GetString(46946)) >= 0 Then
            n = retstr.IndexOf(StringTable.StringTable.GetString(46952))
            retstr = retstr.Substring(0, n)
        End If

        ' Each cleanup pass runs in a fixed order: sanitize, trim the edges, then collapse
        ' repeats.
        retstr = SanitizeResponse(retstr)
        retstr = TrimUnwantedEdges(retstr)
        retstr = CollapseRepeats(retstr)

        ' Cleanup already ran just above, so text that cleaned down to nothing also falls through
        ' to this pair.
        If retstr.Equals("") Then
            Call TryExtractBetween(s, StringTable.StringTable.GetString(46958), StringTable.StringTable.GetString(46972), retstr)
        End If

        retstr = SanitizeResponse(retstr)
        retstr = TrimUnwantedEdges(retstr)
        retstr = CollapseRepeats(retstr)

        ' These three fallbacks test the raw extraction, and cleanup waits until after the last
        ' of them. A match that later cleans down to empty still stops the search.
        If retstr.Equals("") Then
            Call TryExtractBetween(s, StringTable.StringTable.GetString(46978), StringTable.StringTable.GetString(46992), retstr)
        End If

        If retstr.Equals("") Then
            Call TryExtractBetween(s, StringTable.StringTable.GetString(46998), StringTable.StringTable.GetString(47014), retstr)
        End If

        If retstr.Equals("") Then
            Call TryExtractBetween(s, StringTable.StringTable.GetString(47020), StringTable.StringTable.GetString(47034), retstr)
        End If

        retstr = SanitizeResponse(retstr)
        retstr = TrimUnwantedEdges(retstr)
        retstr = CollapseRepeats(retstr)


        ' The body text ss1 comes from up to three delimiter pairs, and a later pair is tried only
        ' while ss1 is still empty.
        Call TryExtractBetween(s, StringTable.StringTable.GetString(47040), StringTable.StringTable.GetString(47054), ss1)
        If ss1.Equals("") Then
            Call TryExtractBetween(s, StringTable.StringTable.GetString(47068), StringTable.StringTable.GetString(47082), ss1)
        End If
        If ss1.Equals("") Then
            Call TryExtractBetween(s, StringTable.StringTable.GetString(47098), StringTable.StringTable.GetString(47112), ss1)
        End If
        ' The fixed prefix is prepended and the result is extracted again, so ss1 is replaced by
        ' the part that falls between the new pair.
        If ss1.IndexOf(StringTable.StringTable.GetString(47126)) >= 0 Then
            ss3 = StringTable.StringTable.GetString(47142) + ss1
            Call TryExtractBetween(ss3, StringTable.StringTable.GetString(47152), StringTable.StringTable.GetString(47162), ss1)
        End If
        If ss1.IndexOf(StringTable.StringTable.GetString(47178)) >= 0 Then
            ss3 = StringTable.StringTable.GetString(47192) + ss1
            Call TryExtractBetween(ss3, StringTable.StringTable.GetString(47202), StringTable.StringTable.GetString(47212), ss1)
        End If

        ss1 = ss1.Replace(StringTable.StringTable.GetString(47226), StringTable.StringTable.GetString(47238))

        ' Each pass looks for a two-character separator, since the right side starts at n + 2. A
        ' separator at position 0 is not matched and ends the loop. The separator is kept only
        ' when digits sit on both sides, for example "12" and "34" give "2" and "3". Otherwise
        ' every occurrence of two strings is removed. A kept separator is found again on later
        ' passes, so the loop simply runs out after five passes.
        For ij = 1 To 5
            n = ss1.IndexOf(StringTable.StringTable.GetString(47252))
            If 0 < n Then
                ss3 = CollapseRepeats(ss1.Substring(0, n).Replace(StringTable.StringTable.GetString(47260), ""))
                ss4 = CollapseRepeats(ss1.Substring(n + 2).Replace(StringTable.StringTable.GetString(47266), ""))
                si1 = ""
                si2 = ""
                If ss3.Length >= 1 Then
                    si1 = ss3.Substring(ss3.Length - 1)
                End If
                If ss4.Length >= 1 Then
                    si2 = ss4.Substring(0, 1)
                End If
                ' IsNumeric("") is False, so a separator with nothing on one side after cleanup
                ' counts as not flanked by digits.
                If IsNumeric(si1) And IsNumeric(si2) Then
                Else
                    ss1 = ss1.Replace(StringTable.StringTable.GetString(47272), "").Replace(StringTable.StringTable.GetString(47278), "").Trim
                End If
            Else
                Exit For
            End If
        Next

        ' This is the same digit-flank test applied to a second separator, again limited to five
        ' passes.
        For icnt2 = 1 To 5
            n = ss1.IndexOf(StringTable.StringTable.GetString(47286))
            If 0 < n Then
                ss3 = CollapseRepeats(ss1.Substring(0, n).Replace(StringTable.StringTable.GetString(47296), ""))
                ss4 = CollapseRepeats(ss1.Substring(n + 2).Replace(StringTable.StringTable.GetString(47302), ""))
                si3 = ""
                si4 = ""
                If ss3.Length >= 1 Then
                    si3 = ss3.Substring(ss3.Length - 1)
                End If
                If ss4.Length >= 1 Then
                    si4 = ss4.Substring(0, 1)
                End If
                If IsNumeric(si3) And IsNumeric(si4) Then
                Else
                    ss1 = ss1.Replace(StringTable.StringTable.GetString(47308), "").Replace(StringTable.StringTable.GetString(47314), "").Trim
                End If
            Else
                Exit For
            End If
        Next

        ' The loop rewrites each number from 1 to 30 framed by one pair of strings into the same
        ' number framed by another pair. For example, ncnt = 3 builds prefix + "3" + suffix.
        ' Numbers above 30 are left as they are.
        For ncnt = 1 To 30
            ss1 = ss1.Replace(StringTable.StringTable.GetString(47322) + CStr(ncnt) + StringTable.StringTable.GetString(47328), StringTable.StringTable.GetString(47334) + CStr(ncnt) + StringTable.StringTable.GetString(47340))
        Next

        ss1 = MergeWrappedLines(ss1)
        ss1 = ss1.Replace(StringTable.StringTable.GetString(47346), "").Replace(StringTable.StringTable.GetString(47352), "").Trim

        ss1 = SanitizeResponse(ss1)
        ss1 = CollapseRepeats(ss1)
        ss1 = TrimResponsePrefix(ss1)

        ' The second section ss3 comes from up to five delimiter pairs, tried in order until one
        ' gives non-empty text.
        Call TryExtractBetween(s, StringTable.StringTable.GetString(47358), StringTable.StringTable.GetString(47372), ss3)
        If ss3.Equals("") Then
            Call TryExtractBetween(s, StringTable.StringTable.GetString(47396), StringTable.StringTable.GetString(47410), ss3)
        End If
        If ss3.Equals("") Then
            Call TryExtractBetween(s, StringTable.StringTable.GetString(47424), StringTable.StringTable.GetString(47438), ss3)
        End If
        If ss3.Equals("") Then
            Call TryExtractBetween(s, StringTable.StringTable.GetString(47452), StringTable.StringTable.GetString(47466), ss3)
        End If
        If ss3.Equals("") Then
            Call TryExtractBetween(s, StringTable.StringTable.GetString(47480), StringTable.StringTable.GetString(47494), ss3)
        End If

        ' The n > 0 test means that a marker at position 0, or no marker at all, leaves ss3
        ' unchanged. Otherwise the text before the marker is dropped and one more string is
        ' removed.
        n = ss3.IndexOf(StringTable.StringTable.GetString(47500))
        If n > 0 Then
            ss3 = ss3.Substring(n).Replace(StringTable.StringTable.GetString(47516), "")
        End If

        ' Each of these four re-extractions tests the result left by the one before it, so their
        ' order matters.
        If ss3.IndexOf(StringTable.StringTable.GetString(47532)) >= 0 Then
            ss4 = StringTable.StringTable.GetString(47548) + ss3
            Call TryExtractBetween(ss4, StringTable.StringTable.GetString(47558), StringTable.StringTable.GetString(47568), ss3)
        End If

        If ss3.IndexOf(StringTable.StringTable.GetString(47584)) >= 0 Then
            ss4 = StringTable.StringTable.GetString(47600) + ss3
            Call TryExtractBetween(ss4, StringTable.StringTable.GetString(47610), StringTable.StringTable.GetString(47620), ss3)
        End If

        If ss3.IndexOf(StringTable.StringTable.GetString(47636)) >= 0 Then
            ss4 = StringTable.StringTable.GetString(47650) + ss3
            Call TryExtractBetween(ss4, StringTable.StringTable.GetString(47660), StringTable.StringTable.GetString(47670), ss3)
        End If

        If ss3.IndexOf(StringTable.StringTable.GetString(47684)) >= 0 Then
            ss4 = StringTable.StringTable.GetString(47700) + ss3
            Call TryExtractBetween(ss4, StringTable.StringTable.GetString(47710), StringTable.StringTable.GetString(47720), ss3)
        End If

        ' These four paired removals run only on non-empty text. The pair after them runs either
        ' way.
        If Not ss3.Equals("") Then
            ss3 = ss3.Replace(StringTable.StringTable.GetString(47736), "").Replace(StringTable.StringTable.GetString(47742), "").Trim
            ss3 = ss3.Replace(StringTable.StringTable.GetString(47756), "").Replace(StringTable.StringTable.GetString(47762), "").Trim
            ss3 = ss3.Replace(StringTable.StringTable.GetString(47774), "").Replace(StringTable.StringTable.GetString(47780), "").Trim
            ss3 = ss3.Replace(StringTable.StringTable.GetString(47790), "").Replace(StringTable.StringTable.GetString(47796), "").Trim
        End If

        ' Because this removal also runs on empty text, it has to cope with an empty ss3.
        ss3 = ss3.Replace(StringTable.StringTable.GetString(47804), "").Replace(StringTable.StringTable.GetString(47810), "").Trim
        ss3 = SanitizeResponse(ss3)

        ' These two final re-extractions use the same prepend-and-extract pattern, applied to the
        ' already sanitized ss3.
        If ss3.IndexOf(StringTable.StringTable.GetString(47816)) >= 0 Then
            ss4 = StringTable.StringTable.GetString(47830) + ss3
            Call TryExtractBetween(ss4, StringTable.StringTable.GetString(47840), StringTable.StringTable.GetString(47850), ss3)
        End If

        If ss3.IndexOf(StringTable.StringTable.GetString(47864)) >= 0 Then
            ss4 = StringTable.StringTable.GetString(47888) + ss3
            Call TryExtractBetween(ss4, StringTable.StringTable.GetString(47898), StringTable.StringTable.GetString(47908), ss3)
        End If

        ' The length check further down measures this joined text. A non-empty ss3 can therefore
        ' carry a short ss1 past it.
        ss1 = ss1 + StringTable.StringTable.GetString(47932) + ss3
        ' Collapsing after the join also removes repeats that the join itself creates across the
        ' boundary.
        ss1 = CollapseRepeats(ss1)

        ' ss3 is reused here as scratch space, since its earlier value has already been merged
        ' into ss1. The cleanup order for this field runs CollapseRepeats before
        ' TrimUnwantedEdges.
        Call TryExtractBetween(s, StringTable.StringTable.GetString(47938), StringTable.StringTable.GetString(47946), sPanelUnitColumns)
        sPanelUnitColumns = SanitizeResponse(sPanelUnitColumns)
        sPanelUnitColumns = CollapseRepeats(sPanelUnitColumns)
        sPanelUnitColumns = TrimUnwantedEdges(sPanelUnitColumns)
        If sPanelUnitColumns.Equals("") = False Then
            Call TryExtractBetween(s, StringTable.StringTable.GetString(47952), StringTable.StringTable.GetString(47966), ss3)
            ss3 = SanitizeResponse(ss3)
            ss3 = CollapseRepeats(ss3)
            ss3 = TrimUnwantedEdges(ss3)
            ' A match here is the last of the overrides, so it replaces any column text chosen by
            ' ClassifyMessage or by the marker checks.
            If ss3.Equals(sPanelUnitColumns) Then
                sTotalColumnsOut = StringTable.StringTable.GetString(47972)
            End If
        End If

        ' A short body returns a fixed string and leaves LastResult unchanged.
        If ss1.Length <= 5 Then
            Return StringTable.StringTable.GetString(47978)
        End If
        sb = ""
        ' Each field is framed by an opening piece and a closing piece, and both contain CStr(i).
        ' For example, i = 2 puts "2" in both frames. The fields appear in this order: column
        ' text, retstr, body, panel columns, unit heading.
        sb = sb + StringTable.StringTable.GetString(48028) + CStr(i) + StringTable.StringTable.GetString(48046) + sTotalColumnsOut + StringTable.StringTable.GetString(48052) + CStr(i) + StringTable.StringTable.GetString(48072)
        sb = sb + StringTable.StringTable.GetString(48078) + CStr(i) + StringTable.StringTable.GetString(48090) + retstr + StringTable.StringTable.GetString(48096) + CStr(i) + StringTable.StringTable.GetString(48110)
        sb = sb + StringTable.StringTable.GetString(48116) + CStr(i) + StringTable.StringTable.GetString(48130) + ss1 + StringTable.StringTable.GetString(48136) + CStr(i) + StringTable.StringTable.GetString(48152)
        sb = sb + StringTable.StringTable.GetString(48158) + CStr(i) + StringTable.StringTable.GetString(48174) + sPanelUnitColumns + StringTable.StringTable.GetString(48180) + CStr(i) + StringTable.StringTable.GetString(48198)
        sb = sb + StringTable.StringTable.GetString(48204) + CStr(i) + StringTable.StringTable.GetString(48218) + sTotalUnitHead + StringTable.StringTable.GetString(48224) + CStr(i) + StringTable.StringTable.GetString(48240)

        ' A closing piece ends the block, and only this success path updates the shared
        ' LastResult.
        sb = sb + StringTable.StringTable.GetString(48246)
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(48296)

        Return sb

    End Function

End Class
End Namespace

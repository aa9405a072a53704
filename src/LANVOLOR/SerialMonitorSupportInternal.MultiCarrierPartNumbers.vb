' Turns one raw monitor reply into a fixed block of tagged output lines, or into a short error
' text. A jump code, a part number, a reference part number and an optional variant are each found
' by trying start/end marker pairs through TryExtractBetween, moving to the next pair only while
' the result is still empty. Each value is then cleaned with SanitizeResponse, TrimUnwantedEdges,
' CollapseRepeats, CleanDelimitedValue and MergeUniqueLines, and combined with base and last. The
' part-number steps may cut reply forward, so the variant search must come after them. Only a
' successful parse writes the shared Monitoring.SessionState.LastResult.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

#Region "MultiCarrier bin"

    ''' <summary>
    ''' Builds the multi-line output from the monitor text reply, tagging every output line with
    ''' entryNo. Returns a short error text when no jump-code marker can be found, or when the
    ''' finished part number still holds a rejected marker. Because reply is passed ByVal, the cuts
    ''' made to it below stay local.
    ''' </summary>
    Private Function ParseMonitorReply(ByVal entryNo As Integer, ByVal reply As String) As String

        ' GotoHex, PN, ParcaAntenRefPN and PN_V03 start empty so that each fallback below can test
        ' for an empty string; StringTemp to StringTemp3 are scratch values reused by several
        ' unrelated steps.
        Dim GotoHex As String = ""
        Dim ParcaAntenRefPN As String = ""
        Dim PN As String = ""
        Dim wa As String = ""
        Dim Dest As String = ""
        Dim PN_V03 As String = ""
        Dim StringTemp As String = ""
        Dim StringTemp2 As String = ""
        Dim StringTemp3 As String = ""
        Dim StringTemp4 As String = ""
        Dim Position As Integer = 0

        Dim base As String = ""
        Dim last As String = ""
        Dim outb As String = ""

        ' base and last go to ClassifyMessage first, and the two marker checks after it then
        ' overwrite them; when both markers occur, the base set by the second check is the one
        ' kept.
        Call ClassifyMessage(reply, last, base)

        If reply.IndexOf(StringTable.GetString(163412)) >= 0 Then

            base = StringTable.GetString(163424)

        End If

        If reply.IndexOf(StringTable.GetString(163430)) >= 0 Then

            base = StringTable.GetString(163458)
            last = StringTable.GetString(163464)

        End If

        ' The reference part number is read from the untouched reply. If it holds both inner
        ' markers, a further extracted span, wrapped in two more marker strings, is removed from
        ' it before trimming.
        Call TryExtractBetween(reply, StringTable.GetString(163470), StringTable.GetString(163478), ParcaAntenRefPN)

        If ParcaAntenRefPN.IndexOf(StringTable.GetString(163484)) >= 0 Then

            If ParcaAntenRefPN.IndexOf(StringTable.GetString(163490)) >= 0 Then

                Call TryExtractBetween(ParcaAntenRefPN, StringTable.GetString(163496), StringTable.GetString(163502), StringTemp)
                ParcaAntenRefPN = ParcaAntenRefPN.Replace(StringTable.GetString(163508) & StringTemp & StringTable.GetString(163514), "")

            End If

        End If
        ParcaAntenRefPN = ParcaAntenRefPN.Trim

        ' Only the text from the last occurrence of this marker on is kept. A position of 0 would
        ' change nothing, hence > 0. For example, occurrences at 5 and 12 keep the text from index
        ' 12.
        Position = ParcaAntenRefPN.LastIndexOf(StringTable.GetString(163520))

        If Position > 0 Then

            ParcaAntenRefPN = ParcaAntenRefPN.Substring(Position).Trim

        End If

        ' CollapseRepeats runs only after the marker removal, so it sees the text with that marker
        ' already gone.
        ParcaAntenRefPN = SanitizeResponse(ParcaAntenRefPN)
        ParcaAntenRefPN = TrimUnwantedEdges(ParcaAntenRefPN)
        ParcaAntenRefPN = ParcaAntenRefPN.Replace(StringTable.GetString(163526), "")
        ParcaAntenRefPN = CollapseRepeats(ParcaAntenRefPN)
        ParcaAntenRefPN = ParcaAntenRefPN.Trim

        ' The jump code is tried against up to six marker pairs in turn, each only while GotoHex
        ' is still empty. This pair and its alternative are tried only when the marker tested here
        ' is present.
        Position = reply.IndexOf(StringTable.GetString(163532))

        If Position >= 0 Then

            Call TryExtractBetween(reply, StringTable.GetString(163552), StringTable.GetString(163572), GotoHex)

            If GotoHex.Equals("") Then

                Call TryExtractBetween(reply, StringTable.GetString(163578), StringTable.GetString(163598), GotoHex)
            End If
        End If

        If GotoHex.Equals("") Then

            ' On this path the result is cut at a further marker and trimmed. One leading marker
            ' character is dropped only when more than one character remains, so a
            ' single-character result stays as it is.
            Call TryExtractBetween(reply, StringTable.GetString(163614), StringTable.GetString(163624), GotoHex)

            Position = GotoHex.IndexOf(StringTable.GetString(163632))

            If Position >= 0 Then
                GotoHex = GotoHex.Substring(0, Position)
            End If

            GotoHex = GotoHex.Trim

            If GotoHex.Length > 1 Then
                If GotoHex.Substring(0, 1).Equals(StringTable.GetString(163644)) Then
                    GotoHex = GotoHex.Substring(1).Trim
                End If
            End If
        End If

        If GotoHex.Equals("") Then

            Call TryExtractBetween(reply, StringTable.GetString(163650), StringTable.GetString(163664), GotoHex)

        End If

        If GotoHex.Equals("") Then

            Call TryExtractBetween(reply, StringTable.GetString(163670), StringTable.GetString(163682), GotoHex)
        End If

        If GotoHex.Equals("") Then

            ' Last resort: reply is searched from one marker on for a second marker, and a missing
            ' marker ends the method with its own error text and no output lines.
            Position = reply.IndexOf(StringTable.GetString(163688))

            If Position < 0 Then

                Return StringTable.GetString(163698)

            End If

            StringTemp = reply.Substring(Position)

            Position = StringTemp.IndexOf(StringTable.GetString(163742))

            If Position < 0 Then

                Return StringTable.GetString(163748)

            End If

            ' Skips exactly one character from where the second marker starts. The rest is
            ' searched with a fixed prefix in front, not in reply.
            StringTemp = StringTemp.Substring(Position + 1)

            Call TryExtractBetween(StringTable.GetString(163792) & StringTemp, StringTable.GetString(163800), StringTable.GetString(163808), GotoHex)

        End If

        ' Whichever attempt succeeded, the jump code gets the same two cleanup steps.
        GotoHex = SanitizeResponse(GotoHex)
        GotoHex = TrimUnwantedEdges(GotoHex)

        ' When this marker is present, two values are extracted from the whole reply, one marker
        ' is removed from each, and MergeUniqueLines combines them into PN.
        Position = reply.IndexOf(StringTable.GetString(163814))

        If Position >= 0 Then

            StringTemp4 = reply.Substring(Position)

            Call TryExtractBetween(reply, StringTable.GetString(163830), StringTable.GetString(163844), StringTemp3)
            Call TryExtractBetween(reply, StringTable.GetString(163852), StringTable.GetString(163864), StringTemp2)
            StringTemp3 = StringTemp3.Replace(StringTable.GetString(163872), "")
            StringTemp2 = StringTemp2.Replace(StringTable.GetString(163880), "")

            PN = MergeUniqueLines(StringTemp2, StringTemp3)

        End If

        ' If the merge gave nothing, or the marker was absent, a single marker pair is tried
        ' instead.
        If PN.Equals("") Then

            Call TryExtractBetween(reply, StringTable.GetString(163888), StringTable.GetString(163900), PN)
        End If

        PN = PN.Replace(StringTable.GetString(163910), "")

        ' From here on reply itself is cut forward past each marker found, so every later search in
        ' reply, including the variant lookup further down, sees only the tail. StringTemp keeps the
        ' last candidate so PN can fall back to it when an extraction comes back empty.
        If PN.IndexOf(StringTable.GetString(163918)) >= 0 Then

            StringTemp = PN

            ' Only the first character of the marker is skipped, so the rest of that marker stays
            ' at the front of reply for the next extraction.
            Position = reply.IndexOf(StringTable.GetString(163926))

            If Position >= 0 Then reply = reply.Substring(Position + 1)

            Call TryExtractBetween(reply, StringTable.GetString(163938), StringTable.GetString(163950), PN)

            If PN.IndexOf(StringTable.GetString(163960)) >= 0 Then

                StringTemp = PN

                Position = reply.IndexOf(StringTable.GetString(163968))

                If Position >= 0 Then reply = reply.Substring(Position + 1)

                Call TryExtractBetween(reply, StringTable.GetString(163980), StringTable.GetString(163992), PN)

            End If

            If PN.IndexOf(StringTable.GetString(164002)) >= 0 Then

                StringTemp = PN

                Position = reply.IndexOf(StringTable.GetString(164014))

                If Position >= 0 Then reply = reply.Substring(Position + 1)

                Call TryExtractBetween(reply, StringTable.GetString(164026), StringTable.GetString(164038), PN)

            End If

            ' A cut marker at index 0 is ignored, so it cannot empty PN; if PN is empty anyway,
            ' the last non-empty candidate kept in StringTemp is restored.
            Position = PN.IndexOf(StringTable.GetString(164048))

            If Position > 0 Then PN = PN.Substring(0, Position)

            If PN.Equals("") Then

                PN = StringTemp

            End If

        End If

        ' A second chain of the same kind, except that the StringTemp fallback is applied after
        ' each step and not only at the end.
        If PN.IndexOf(StringTable.GetString(164062)) >= 0 Then

            StringTemp = PN

            Position = reply.IndexOf(StringTable.GetString(164074))

            If Position >= 0 Then reply = reply.Substring(Position + 1)

            Call TryExtractBetween(reply, StringTable.GetString(164086), StringTable.GetString(164098), PN)

            If PN.IndexOf(StringTable.GetString(164108)) >= 0 Then

                StringTemp = PN

                Position = reply.IndexOf(StringTable.GetString(164116))

                If Position >= 0 Then reply = reply.Substring(Position + 1)

                Call TryExtractBetween(reply, StringTable.GetString(164128), StringTable.GetString(164140), PN)

            End If

            If PN.Equals("") Then

                PN = StringTemp

            End If

            If PN.IndexOf(StringTable.GetString(164150)) >= 0 Then

                StringTemp = PN

                Position = reply.IndexOf(StringTable.GetString(164162))

                If Position >= 0 Then reply = reply.Substring(Position + 1)

                Call TryExtractBetween(reply, StringTable.GetString(164174), StringTable.GetString(164186), PN)

            End If

            If PN.Equals("") Then

                PN = StringTemp

            End If

            Position = PN.IndexOf(StringTable.GetString(164196))

            If Position > 0 Then PN = PN.Substring(0, Position)

            If PN.Equals("") Then

                PN = StringTemp

            End If

        End If

        ' PN is cut at the first occurrence of this marker, trimmed, and loses one leading marker.
        Position = PN.IndexOf(StringTable.GetString(164210))

        If Position >= 0 Then

            PN = PN.Substring(0, Position)

        End If

        ' String.Concat turns a Nothing PN into an empty string, so the Trim cannot fail on
        ' Nothing.
        PN = String.Concat("", PN).Trim

        If PN.StartsWith(StringTable.GetString(164222)) Then

            PN = PN.Substring(1)

        End If

        ' When either marker appears, PN is split at the later of the two positions found below
        ' (t1 < t2 picks t2, otherwise t1). Both halves lose two markers, are cut at one more, are
        ' cleaned the same way, and are merged back into PN.
        If (PN.IndexOf(StringTable.GetString(164228)) >= 0 Or PN.IndexOf(StringTable.GetString(164242)) >= 0) Then

            Dim t1 As Integer = PN.IndexOf(StringTable.GetString(164254))
            Dim t2 As Integer = PN.IndexOf(StringTable.GetString(164268))

            If t1 < t2 Then

                Position = t2

            Else

                Position = t1

            End If

            StringTemp2 = PN.Substring(0, Position)
            StringTemp3 = PN.Substring(Position)

            StringTemp2 = StringTemp2.Replace(StringTable.GetString(164280), "").Replace(StringTable.GetString(164294), "")
            StringTemp3 = StringTemp3.Replace(StringTable.GetString(164306), "").Replace(StringTable.GetString(164320), "")

            Position = StringTemp2.IndexOf(StringTable.GetString(164332))

            If Position >= 0 Then StringTemp2 = StringTemp2.Substring(0, Position)
            Position = StringTemp3.IndexOf(StringTable.GetString(164348))
            If Position >= 0 Then StringTemp3 = StringTemp3.Substring(0, Position)

            StringTemp2 = CollapseRepeats(SanitizeResponse(StringTemp2))
            StringTemp3 = CollapseRepeats(SanitizeResponse(StringTemp3))

            StringTemp2 = CleanDelimitedValue(StringTemp2)
            StringTemp3 = CleanDelimitedValue(StringTemp3)

            PN = MergeUniqueLines(StringTemp2, StringTemp3)

        End If

        ' When both markers appear, a leading fragment is dropped only if the first marker sits
        ' within the first three characters. A position of -1 also passes Position <= 2 and gives
        ' Substring(0), which leaves PN unchanged. PN is then split at another marker, and the
        ' halves are sanitized and merged.
        If PN.IndexOf(StringTable.GetString(164364)) >= 0 And PN.IndexOf(StringTable.GetString(164372)) >= 0 Then

            Position = PN.IndexOf(StringTable.GetString(164378))

            If Position <= 2 Then

                PN = PN.Substring(Position + 1)

            End If

            Position = PN.IndexOf(StringTable.GetString(164384))

            StringTemp2 = PN.Substring(0, Position)
            StringTemp3 = PN.Substring(Position)

            StringTemp2 = SanitizeResponse(StringTemp2)
            StringTemp3 = SanitizeResponse(StringTemp3)

            PN = MergeUniqueLines(StringTemp2, StringTemp3)

        End If

        Position = PN.IndexOf(StringTable.GetString(164390))

        If Position >= 0 Then

            PN = PN.Substring(0, Position)

        End If

        PN = PN.Replace(StringTable.GetString(164406), "").Replace(StringTable.GetString(164412), "").Trim
        PN = SanitizeResponse(PN)
        PN = CollapseRepeats(PN).Trim
        PN = TrimResponsePrefix(PN).Trim

        ' A leading marker character is removed only when PN is longer than three characters; a PN
        ' of three or fewer characters skips the check.
        If PN.Length > 3 Then
            If PN.Substring(0, 1).Equals(StringTable.GetString(164418)) Then
                PN = PN.Substring(1)
                PN = CollapseRepeats(PN).Trim
            End If

        End If

        ' reply may already be shortened by the part-number steps above, so the variant is only
        ' looked for in what is left of the reply.
        Call TryExtractBetween(reply, StringTable.GetString(164424), StringTable.GetString(164440), PN_V03)

        ' Up to three marker pairs are tried for the variant, each only while PN_V03 is still
        ' empty, and six markers are then removed from whatever was found.
        If PN_V03.Equals("") Then

            Call TryExtractBetween(reply, StringTable.GetString(164456), StringTable.GetString(164470), PN_V03)

        End If

        If PN_V03.Equals("") Then

            Call TryExtractBetween(reply, StringTable.GetString(164486), StringTable.GetString(164498), PN_V03)

        End If

        PN_V03 = PN_V03.Replace(StringTable.GetString(164514), "")
        PN_V03 = PN_V03.Replace(StringTable.GetString(164542), "")
        PN_V03 = PN_V03.Replace(StringTable.GetString(164560), "")
        PN_V03 = PN_V03.Replace(StringTable.GetString(164588), "")
        PN_V03 = PN_V03.Replace(StringTable.GetString(164616), "")
        PN_V03 = PN_V03.Replace(StringTable.GetString(164634), "")

        ' A non-empty variant gets two replacements and is appended to PN after a separator, and
        ' CollapseRepeats then runs on the joined text. An empty variant leaves PN unchanged.
        If Not PN_V03.Equals("") Then

            PN_V03 = SanitizeResponse(PN_V03)
            PN_V03 = CollapseRepeats(PN_V03)
            PN_V03 = PN_V03.Replace(StringTable.GetString(164652), StringTable.GetString(164676)).Trim
            PN_V03 = PN_V03.Replace(StringTable.GetString(164690), StringTable.GetString(164712))

            PN = PN & StringTable.GetString(164726) & PN_V03
            PN = CollapseRepeats(PN)

        End If

        PN = SanitizeResponse(PN)

        ' The rejected-marker test runs on the finished PN, including any appended variant, so a
        ' marker brought in by the variant also yields the error text.
        If PN.IndexOf(StringTable.GetString(164732)) >= 0 Then

            Return StringTable.GetString(164740)

        Else

            outb = ""

            ' The lines come out in a fixed order: base, jump code, part number, reference part
            ' number, last. Each one carries entryNo.
            outb = outb & StringTable.GetString(164804) & entryNo & StringTable.GetString(164822) & base & StringTable.GetString(164828) & entryNo & StringTable.GetString(164848) &
            StringTable.GetString(164854) & entryNo & StringTable.GetString(164866) & GotoHex & StringTable.GetString(164872) & entryNo & StringTable.GetString(164886) &
            StringTable.GetString(164892) & entryNo & StringTable.GetString(164906) & PN & StringTable.GetString(164912) & entryNo & StringTable.GetString(164928) &
            StringTable.GetString(164934) & entryNo & StringTable.GetString(164950) & ParcaAntenRefPN & StringTable.GetString(164956) & entryNo & StringTable.GetString(164974) &
            StringTable.GetString(164980) & entryNo & StringTable.GetString(164994) & last & StringTable.GetString(165000) & entryNo & StringTable.GetString(165016)

            ' A fixed trailer follows the five tagged lines.
            outb = outb & StringTable.GetString(165022)

            ' LastResult on the shared Monitoring.SessionState is set only on this success path;
            ' each error return above leaves it as it was.
            Monitoring.SessionState.LastResult = StringTable.GetString(165094)

            Return outb

        End If

    End Function

#End Region

End Class
End Namespace

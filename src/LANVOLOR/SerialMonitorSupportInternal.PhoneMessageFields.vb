' Turns raw serial text received for one phone into a fixed per-phone output string.
' ParseResponse3 pulls out five fields (sZp, sPh, sFm, sDt, sSt). ParseStatusResponse pulls out
' three (sZp, sFm, sSt). Each field is found with TryExtractBetween, trying delimiter pairs in
' turn as fallbacks, then cleaned through SanitizeResponse, TrimUnwantedEdges and CollapseRepeats.
' Both functions set Monitoring.SessionState.LastResult on their full path. ParseResponse3 may
' also append to the shared _collectedOutput buffer.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    Private Function ParseResponse3(ByVal PhoneNum As Integer, ByVal sStringIn As String) As String
        Dim sFm As String = ""
        Dim sPh As String = ""
        Dim sTm As String = ""
        Dim sDt As String = ""
        Dim sSt As String = ""
        Dim sZp As String = ""
        Dim sMessagetag As String = ""
        Dim sConditionTag As String = ""

        Dim i As Integer

        Dim sStringOut As String = ""

        ' Gate on the raw input. When the first marker is present, the input is accepted if a
        ' second marker shows up once one substring is removed; the empty Then branch does that.
        ' Otherwise both of two further markers must be present, each tested after its own
        ' removal, or a fixed reply is returned.
        If sStringIn.IndexOf(StringTable.HvPHXslaSw0(27456)) >= 0 Then
            If sStringIn.Replace(StringTable.HvPHXslaSw0(27468), "").IndexOf(StringTable.HvPHXslaSw0(27474)) >= 0 Then
            ElseIf Not (sStringIn.Replace(StringTable.HvPHXslaSw0(27486), "").IndexOf(StringTable.HvPHXslaSw0(27492)) >= 0 And sStringIn.Replace(StringTable.HvPHXslaSw0(27500), "").IndexOf(StringTable.HvPHXslaSw0(27506)) >= 0) Then
                Return StringTable.HvPHXslaSw0(27516)
            End If
        End If

        ' A second early exit on any occurrence of another marker. Both early returns skip all
        ' extraction and leave LastResult and _collectedOutput untouched.
        If sStringIn.IndexOf(StringTable.HvPHXslaSw0(27568)) >= 0 Then
            Return StringTable.HvPHXslaSw0(27580)
        End If

        ' This substring is removed only after the gate checks, which saw the unmodified text.
        ' Every search from here on sees the reduced input.
        sStringIn = sStringIn.Replace(StringTable.HvPHXslaSw0(27632), "")

        ' ClassifyMessage supplies the defaults for sSt and sZp. The marker checks below overwrite
        ' them, and the third check runs last, so it wins over the first two.
        ClassifyMessage(sStringIn, sSt, sZp)

        If sStringIn.IndexOf(StringTable.HvPHXslaSw0(27646)) >= 0 Or sStringIn.IndexOf(StringTable.HvPHXslaSw0(27656)) >= 0 Then
            sZp = StringTable.HvPHXslaSw0(27668)
        End If

        If sStringIn.IndexOf(StringTable.HvPHXslaSw0(27674)) >= 0 Or sStringIn.IndexOf(StringTable.HvPHXslaSw0(27702)) >= 0 Then
            sSt = StringTable.HvPHXslaSw0(27710)
            sZp = StringTable.HvPHXslaSw0(27716)
        End If

        If sStringIn.IndexOf(StringTable.HvPHXslaSw0(27722)) >= 0 Then
            sZp = StringTable.HvPHXslaSw0(27736)
            sSt = StringTable.HvPHXslaSw0(27742)
        End If

        ' Four delimiter pairs are tried in order, and the first that yields non-empty text wins.
        ' Later pairs are only tried while sFm is still empty.
        TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(27748), StringTable.HvPHXslaSw0(27774), sFm)
        If sFm.Equals("") Then
            TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(27784), StringTable.HvPHXslaSw0(27806), sFm)

            If sFm.Equals("") Then
                TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(27816), StringTable.HvPHXslaSw0(27838), sFm)

                If sFm.Equals("") Then
                    TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(27848), StringTable.HvPHXslaSw0(27872), sFm)
                End If
            End If
        End If

        ' When sFm carries this marker, a tag is extracted from inside sFm itself. The tag,
        ' together with its prefix text, is then cut out. If the tag comes back empty, only the
        ' prefix text is removed.
        If sFm.IndexOf(StringTable.HvPHXslaSw0(27882)) >= 0 Then
            TryExtractBetween(sFm, StringTable.HvPHXslaSw0(27900), StringTable.HvPHXslaSw0(27918), sMessagetag)
            sFm = sFm.Replace(StringTable.HvPHXslaSw0(27924) & sMessagetag, "")
        End If

        sFm = sFm.Replace(StringTable.HvPHXslaSw0(27942), "").Replace(StringTable.HvPHXslaSw0(27948), "").Trim
        sFm = sFm.Replace(StringTable.HvPHXslaSw0(27954), StringTable.HvPHXslaSw0(27976))
        sFm = sFm.Replace(StringTable.HvPHXslaSw0(27982), StringTable.HvPHXslaSw0(28004))
        sFm = sFm.Replace(StringTable.HvPHXslaSw0(28010), "")

        sFm = SanitizeResponse(sFm)
        sFm = CollapseRepeats(sFm)

        ' If the separator is found, the text before it replaces all of sFm, but only when that
        ' prefix is non-empty after collapsing. Example: separator at index 0 gives Substring(0,
        ' 0) = "", so sFm is kept whole.
        i = sFm.IndexOf(StringTable.HvPHXslaSw0(28018))

        If i >= 0 Then
            sConditionTag = sFm.Substring(0, i)
            sConditionTag = CollapseRepeats(sConditionTag)

            If Not sConditionTag.Equals("") Then
                sFm = sConditionTag
            End If
        End If

        ' These removals can leave fresh gaps or repeats, so sanitizing and collapsing run again.
        sFm = sFm.Replace(StringTable.HvPHXslaSw0(28032), "")
        sFm = sFm.Replace(StringTable.HvPHXslaSw0(28050), "")
        sFm = sFm.Replace(StringTable.HvPHXslaSw0(28062), "")

        sFm = SanitizeResponse(sFm)
        sFm = CollapseRepeats(sFm)

        ' The fallback pair is tried only if the first result is empty after cleaning. Text that
        ' cleans down to nothing therefore also triggers the second attempt.
        TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(28084), StringTable.HvPHXslaSw0(28106), sPh)

        sPh = SanitizeResponse(sPh)
        sPh = TrimUnwantedEdges(sPh)
        sPh = CollapseRepeats(sPh)

        If sPh.Equals("") Then
            TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(28112), StringTable.HvPHXslaSw0(28134), sPh)

            sPh = SanitizeResponse(sPh)
            sPh = TrimUnwantedEdges(sPh)
            sPh = CollapseRepeats(sPh)
        End If

        If sPh.IndexOf(StringTable.HvPHXslaSw0(28140)) >= 0 Then
            sPh = sPh.Replace(StringTable.HvPHXslaSw0(28146), "")
        End If

        ' Three delimiter pairs for sTm, in order. Each fallback is tried only while the previous
        ' result is empty.
        TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(28152), StringTable.HvPHXslaSw0(28174), sTm)
        If sTm.Equals("") Then
            TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(28184), StringTable.HvPHXslaSw0(28206), sTm)
            If sTm.Equals("") Then
                TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(28222), StringTable.HvPHXslaSw0(28244), sTm)
            End If
        End If

        ' sTm is only cleaned and appended to sFm, after a separator string, when something was
        ' extracted. A missing value leaves sFm as it was.
        If Not sTm.Equals("") Then
            sTm = SanitizeResponse(sTm)
            sTm = sTm.Replace(StringTable.HvPHXslaSw0(28256), "")
            sTm = CollapseRepeats(sTm)
            sTm = sTm.Replace(StringTable.HvPHXslaSw0(28266), StringTable.HvPHXslaSw0(28278))
            sTm = sTm.Replace(StringTable.HvPHXslaSw0(28286), StringTable.HvPHXslaSw0(28300))
            sTm = sTm.Replace(StringTable.HvPHXslaSw0(28308), "")
            sTm = sTm.Replace(StringTable.HvPHXslaSw0(28346), "")

            If sTm.EndsWith(StringTable.HvPHXslaSw0(28368)) Then
                sTm = sTm.Substring(0, sTm.Length - Len(StringTable.HvPHXslaSw0(28382)))
            End If

            sFm = sFm & StringTable.HvPHXslaSw0(28396) & sTm
            sFm = CollapseRepeats(sFm)
        End If

        ' The first sDt attempt happens before the check below, which appends fixed text to sFm
        ' whenever its marker appears anywhere in the input, independent of whether a date was
        ' found.
        TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(28402), StringTable.HvPHXslaSw0(28414), sDt)

        If sStringIn.IndexOf(StringTable.HvPHXslaSw0(28420)) >= 0 Then
            sFm = sFm & StringTable.HvPHXslaSw0(28430)
            sFm = CollapseRepeats(sFm)
        End If

        If sDt.Equals("") Then
            TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(28442), StringTable.HvPHXslaSw0(28454), sDt)
        End If

        sDt = SanitizeResponse(sDt)
        sDt = TrimUnwantedEdges(sDt)

        ' Third sDt attempt. It is also the only place after the marker checks that can change
        ' sZp, so a hit here overrides even the last marker check above.
        If sDt.Equals("") Then
            TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(28460), StringTable.HvPHXslaSw0(28472), sDt)
            sDt = SanitizeResponse(sDt)
            sDt = sDt.Replace(StringTable.HvPHXslaSw0(28482), "").Replace(StringTable.HvPHXslaSw0(28488), "").Trim

            If sDt.IndexOf(StringTable.HvPHXslaSw0(28494)) >= 0 Then
                sZp = StringTable.HvPHXslaSw0(28506)
            End If

            sDt = TrimUnwantedEdges(sDt)
        End If

        ' A value made up only of this table entry counts as missing. After removing the entry it
        ' is empty, so the next delimiter pair is tried.
        If sDt.Replace(StringTable.HvPHXslaSw0(28512), "").Equals("") Then
            TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(28518), StringTable.HvPHXslaSw0(28540), sDt)
            sDt = SanitizeResponse(sDt)
            sDt = TrimUnwantedEdges(sDt)
        End If

        ' Final sDt fallback, using the same emptiness test as above. If it also fails, sDt stays
        ' as it was and is emitted as is.
        If sDt.Replace(StringTable.HvPHXslaSw0(28546), "").Equals("") Then
            TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(28552), StringTable.HvPHXslaSw0(28564), sDt)
            sDt = SanitizeResponse(sDt)
            sDt = TrimUnwantedEdges(sDt)
        End If

        ' _collectedOutput is class state that persists across calls. A fixed string is added to
        ' it only while this marker is absent from it.
        If _collectedOutput.IndexOf(StringTable.HvPHXslaSw0(28570)) < 0 Then
            _collectedOutput &= StringTable.HvPHXslaSw0(28630)
        End If

        ' A last pair of substitutions on sFm, applied only when its marker is present, followed
        ' by another collapse.
        If sFm.IndexOf(StringTable.HvPHXslaSw0(28690)) >= 0 Then
            sFm = sFm.Replace(StringTable.HvPHXslaSw0(28696), StringTable.HvPHXslaSw0(28702)).Replace(StringTable.HvPHXslaSw0(28708), StringTable.HvPHXslaSw0(28714))
            sFm = CollapseRepeats(sFm)
        End If

        ' Segments are written in the fixed order sZp, sPh, sFm, sDt, sSt. Each value is wrapped
        ' between table strings with PhoneNum inserted before and after it; for example, PhoneNum
        ' 3 puts "3" in both places. Empty values still produce their segment.
        sStringOut = sStringOut & StringTable.HvPHXslaSw0(28720) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(28738) & sZp & StringTable.HvPHXslaSw0(28744) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(28764)
        sStringOut = sStringOut & StringTable.HvPHXslaSw0(28770) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(28782) & sPh & StringTable.HvPHXslaSw0(28788) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(28802)
        sStringOut = sStringOut & StringTable.HvPHXslaSw0(28808) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(28822) & sFm & StringTable.HvPHXslaSw0(28828) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(28844)
        sStringOut = sStringOut & StringTable.HvPHXslaSw0(28850) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(28866) & sDt & StringTable.HvPHXslaSw0(28872) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(28890)
        sStringOut = sStringOut & StringTable.HvPHXslaSw0(28896) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(28910) & sSt & StringTable.HvPHXslaSw0(28916) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(28932)
        sStringOut &= StringTable.HvPHXslaSw0(28938)

        ' LastResult is set only on this complete path, never by the early returns.
        Monitoring.SessionState.LastResult = StringTable.HvPHXslaSw0(29002)

        Return sStringOut
    End Function

    ''' <summary>
    ''' Status parser without early exits. sFm is built from two separate extractions joined by a
    ''' separator, sZp comes from a single extraction, and sSt is cleaned the same way as the sFm
    ''' parts.
    ''' </summary>
    Private Function ParseStatusResponse(ByVal PhoneNum As Integer, ByVal sStringIn As String) As String

        Dim sFm As String = ""
        Dim sSt As String = ""
        Dim sZp As String = ""

        Dim sHold As String = ""
        Dim sStringOut As String = ""

        ' The first part of sFm gets five removals, then sanitizing and collapsing. It is then
        ' parked in sHold, because sFm is reused for the second extraction.
        TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(29012), StringTable.HvPHXslaSw0(29038), sFm)

        sFm = sFm.Replace(StringTable.HvPHXslaSw0(29060), "").Replace(StringTable.HvPHXslaSw0(29070), "").Replace(StringTable.HvPHXslaSw0(29080), "")
        sFm = sFm.Replace(StringTable.HvPHXslaSw0(29088), "").Replace(StringTable.HvPHXslaSw0(29094), "").Trim

        sFm = SanitizeResponse(sFm)
        sFm = CollapseRepeats(sFm)

        sHold = sFm

        TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(29100), StringTable.HvPHXslaSw0(29122), sFm)
        sFm = sFm.Replace(StringTable.HvPHXslaSw0(29132), "").Replace(StringTable.HvPHXslaSw0(29142), "").Replace(StringTable.HvPHXslaSw0(29152), "")
        sFm = sFm.Replace(StringTable.HvPHXslaSw0(29160), "").Replace(StringTable.HvPHXslaSw0(29166), "").Trim

        sFm = SanitizeResponse(sFm)
        sFm = CollapseRepeats(sFm)

        ' The two parts are joined with a separator and trimmed. If both are empty, the result is
        ' only the trimmed separator.
        sFm = sHold & StringTable.HvPHXslaSw0(29172) & sFm
        sFm = sFm.Trim

        ' sZp takes a single delimiter pair with no fallback, so a miss leaves it empty in the
        ' output.
        TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(29178), StringTable.HvPHXslaSw0(29200), sZp)

        sZp = SanitizeResponse(sZp)
        sZp = TrimUnwantedEdges(sZp)
        sZp = CollapseRepeats(sZp)

        TryExtractBetween(sStringIn, StringTable.HvPHXslaSw0(29226), StringTable.HvPHXslaSw0(29260), sSt)
        sSt = sSt.Replace(StringTable.HvPHXslaSw0(29272), "").Replace(StringTable.HvPHXslaSw0(29282), "").Replace(StringTable.HvPHXslaSw0(29292), "")
        sSt = sSt.Replace(StringTable.HvPHXslaSw0(29300), "").Replace(StringTable.HvPHXslaSw0(29306), "").Trim

        sSt = SanitizeResponse(sSt)
        sSt = TrimUnwantedEdges(sSt)
        sSt = CollapseRepeats(sSt)

        ' Three segments in the order sZp, sFm, sSt, each wrapped around PhoneNum the same way as
        ' in ParseResponse3.
        sStringOut = sStringOut & StringTable.HvPHXslaSw0(29312) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(29324) & sZp & StringTable.HvPHXslaSw0(29330) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(29344)
        sStringOut = sStringOut & StringTable.HvPHXslaSw0(29350) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(29364) & sFm & StringTable.HvPHXslaSw0(29370) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(29386)
        sStringOut = sStringOut & StringTable.HvPHXslaSw0(29392) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(29408) & sSt & StringTable.HvPHXslaSw0(29414) & CStr(PhoneNum) & StringTable.HvPHXslaSw0(29432)
        sStringOut &= StringTable.HvPHXslaSw0(29438)

        ' Records the outcome of this parse in the shared session state before returning.
        Monitoring.SessionState.LastResult = StringTable.HvPHXslaSw0(29492)

        Return sStringOut
    End Function

End Class
End Namespace

' Turns a raw device text response into a record string for one device index. Each of the two
' formatters walks the text forward through a chain of marker searches, cutting it down at each
' step so later searches only see what follows. It pulls out named values with TryExtractBetween
' and cleans each one with the shared helpers (SanitizeResponse, CollapseRepeats,
' TrimResponsePrefix, TrimUnwantedEdges). The values are then concatenated into a record in which
' every field is wrapped with the device index. A missing required marker ends the call early with
' a fixed table string. Only a complete pass stores a result string in
' Monitoring.SessionState.LastResult.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Builds a five-field record (list flag, hf value, address plus gateway, mask value, security)
    ''' for device g_devidx. Every early Return gives back a table string instead of a record and
    ''' leaves SessionState.LastResult untouched.
    ''' </summary>
    Private Function FormatRecord(ByVal g_devidx As Integer, ByVal ipstr As String) As String
        Dim idx As Integer
        Dim sipaddr As String
        Dim sipstat As String
        Dim sc As String
        Dim sSecurity As String
        Dim sipmtu As String
        Dim sipgate As String
        Dim ssListe As String
        Dim snm As String
        Dim sRecord As String
        Dim shf As String
        Dim s As String
        Dim parts As String()

        shf = ""
        sipaddr = ""
        snm = ""
        sSecurity = ""
        ssListe = ""
        sipmtu = ""
        s = ""
        sipstat = ""
        idx = 0

        ' Whatever ClassifyMessage leaves in sSecurity can be replaced by the marker checks below.
        ' Those checks run in order and each match overwrites, so the last matching marker wins:
        ' if the first and third markers are both present, sSecurity ends up as the third check's
        ' value.
        ClassifyMessage(ipstr, sSecurity, ssListe)

        If ipstr.IndexOf(StringTable.StringTable.GetString(193488)) >= 0 Then
            sSecurity = StringTable.StringTable.GetString(193496)
        End If
        If ipstr.IndexOf(StringTable.StringTable.GetString(193502)) >= 0 Then
            sSecurity = StringTable.StringTable.GetString(193510)
        End If
        If ipstr.IndexOf(StringTable.StringTable.GetString(193516)) >= 0 Then
            sSecurity = StringTable.StringTable.GetString(193536)
        End If
        If ipstr.IndexOf(StringTable.StringTable.GetString(193542)) >= 0 Then
            sSecurity = StringTable.StringTable.GetString(193552)
        End If
        If ipstr.IndexOf(StringTable.StringTable.GetString(193558)) >= 0 Then
            ssListe = StringTable.StringTable.GetString(193572)
        End If

        sc = ""
        ' The first required marker. Everything before it is discarded, so this and every later
        ' marker must occur in the input in the order the code searches for them.
        idx = ipstr.IndexOf(StringTable.StringTable.GetString(193578))
        If idx < 0 Then
            Return (StringTable.StringTable.GetString(193592))
        End If
        ipstr = ipstr.Substring(idx)
        ' Up to four delimiter pairs are tried in order, and the first one whose cleaned result is
        ' non-empty is kept. Each candidate gets the same sanitize, collapse and prefix-trim pass
        ' so that the emptiness test sees the cleaned text.
        TryExtractBetween(ipstr, StringTable.StringTable.GetString(193636), StringTable.StringTable.GetString(193650), sc)
        sc = SanitizeResponse(sc)
        sc = CollapseRepeats(sc).Trim
        sc = TrimResponsePrefix(sc).Trim
        If sc.Equals("") Then
            TryExtractBetween(ipstr, StringTable.StringTable.GetString(193660), StringTable.StringTable.GetString(193674), sc)
            sc = SanitizeResponse(sc)
            sc = CollapseRepeats(sc).Trim
            sc = TrimResponsePrefix(sc).Trim
        End If
        If sc.Equals("") Then
            TryExtractBetween(ipstr, StringTable.StringTable.GetString(193688), StringTable.StringTable.GetString(193702), sc)
            sc = SanitizeResponse(sc)
            sc = CollapseRepeats(sc).Trim
            sc = TrimResponsePrefix(sc).Trim
        End If
        If sc.Equals("") Then
            TryExtractBetween(ipstr, StringTable.StringTable.GetString(193716), StringTable.StringTable.GetString(193730), sc)
            sc = SanitizeResponse(sc)
            sc = CollapseRepeats(sc).Trim
            sc = TrimResponsePrefix(sc).Trim
        End If

        ' Cuts sc at a marker when one is present and cleans it again, because the cut can expose
        ' new leading or trailing noise.
        idx = sc.IndexOf(StringTable.StringTable.GetString(193746))
        If idx >= 0 Then
            sc = sc.Substring(0, idx)
            sc = SanitizeResponse(sc)
            sc = CollapseRepeats(sc).Trim
            sc = TrimResponsePrefix(sc).Trim
        End If

        ' The second required marker narrows ipstr further; all the following extractions and
        ' searches work only on the text from here onward.
        idx = ipstr.IndexOf(StringTable.StringTable.GetString(193756))
        If idx < 0 Then
            Return (StringTable.StringTable.GetString(193770))
        End If
        ipstr = ipstr.Substring(idx)
        TryExtractBetween(ipstr, StringTable.StringTable.GetString(193814), StringTable.StringTable.GetString(193828), snm)
        snm = SanitizeResponse(snm)
        snm = TrimUnwantedEdges(snm).Replace(StringTable.StringTable.GetString(193834), "")
        snm = CollapseRepeats(snm).Trim
        ' The cleaned mask text decides the list flag. That flag is then forced to another table
        ' value if the marker searched for just after appears anywhere in the remaining text.
        If snm.Equals(StringTable.StringTable.GetString(193840)) Then
            ssListe = StringTable.StringTable.GetString(193846)
        Else
            ssListe = StringTable.StringTable.GetString(193852)
        End If
        idx = ipstr.IndexOf(StringTable.StringTable.GetString(193858))
        If idx >= 0 Then
            ssListe = StringTable.StringTable.GetString(193868)
        End If
        ' The hf value is read with a primary delimiter pair, and a second pair is tried only when
        ' the first yields an empty string.
        TryExtractBetween(ipstr, StringTable.StringTable.GetString(193874), StringTable.StringTable.GetString(193888), shf)
        If shf.Equals("") Then
            TryExtractBetween(ipstr, StringTable.StringTable.GetString(193894), StringTable.StringTable.GetString(193906), shf)
        End If
        shf = SanitizeResponse(shf)
        shf = TrimUnwantedEdges(shf)
        shf = CollapseRepeats(shf)
        ' One of two alternative markers is accepted. Substring(idx + 1) drops the text up to and
        ' including the first character of the match.
        idx = ipstr.IndexOf(StringTable.StringTable.GetString(193912))
        If idx < 0 Then
            idx = ipstr.IndexOf(StringTable.StringTable.GetString(193926))
        End If
        If idx < 0 Then
            Return (StringTable.StringTable.GetString(193938))
        End If
        ipstr = ipstr.Substring(idx + 1)
        idx = ipstr.IndexOf(StringTable.StringTable.GetString(193982))
        If idx < 0 Then
            Return (StringTable.StringTable.GetString(193988))
        End If
        ipstr = ipstr.Substring(idx + 1)
        idx = ipstr.IndexOf(StringTable.StringTable.GetString(194032))
        If idx < 0 Then
            Return (StringTable.StringTable.GetString(194038))
        End If
        ' The first part of the address is the text before the next marker, taken from the same
        ' position that the next search starts from.
        sipaddr = ipstr.Substring(0, idx)
        sipaddr = SanitizeResponse(sipaddr)

        idx = ipstr.IndexOf(StringTable.StringTable.GetString(194082))
        If idx < 0 Then
            Return (StringTable.StringTable.GetString(194088))
        End If
        ipstr = ipstr.Substring(idx + 1)
        idx = ipstr.IndexOf(StringTable.StringTable.GetString(194132))
        ' Uses <= 0 rather than < 0, so a marker at position 0, meaning an empty segment, is also
        ' treated as a failure.
        If idx <= 0 Then
            Return (StringTable.StringTable.GetString(194138))
        End If
        s = ipstr.Substring(0, idx)
        ' The second address segment is discarded when it contains a particular marker, leaving
        ' only the first part.
        If s.IndexOf(StringTable.StringTable.GetString(194182)) >= 0 Then
            s = ""
        End If
        sipaddr += s
        sipaddr = sipaddr.Replace(StringTable.StringTable.GetString(194200), "").Replace(StringTable.StringTable.GetString(194206), "").Trim
        sipaddr = SanitizeResponse(sipaddr)
        sipaddr = CollapseRepeats(sipaddr).Trim
        sipaddr = TrimResponsePrefix(sipaddr).Trim
        sipgate = ""
        ' Everything from the marker onward is split off as the gateway part and the address is
        ' cut before it. One specific gateway value ends the call early with a table string
        ' instead of a record.
        idx = sipaddr.IndexOf(StringTable.StringTable.GetString(194212))
        If idx >= 0 Then
            sipgate = sipaddr.Substring(idx).Replace(StringTable.StringTable.GetString(194224), "").Replace(StringTable.StringTable.GetString(194240), "")
            sipgate = SanitizeResponse(sipgate)
            sipgate = CollapseRepeats(sipgate)
            If sipgate.Equals(StringTable.StringTable.GetString(194252)) Then
                Return StringTable.StringTable.GetString(194258)
            End If
            sipaddr = sipaddr.Substring(0, idx).Trim
        End If


        ' The cleaned sc replaces the address when sc is non-empty and the address is empty, has
        ' at most two characters (for example "ab"), or contains either of two markers. Because VB
        ' And/Or do not short-circuit, every IndexOf here is evaluated.
        If (Not sc.Equals("") And (sipaddr.IndexOf(StringTable.StringTable.GetString(194304)) >= 0 Or sipaddr.IndexOf(StringTable.StringTable.GetString(194314)) >= 0 Or sipaddr.Equals("") Or sipaddr.Length <= 2)) Then
            sipaddr = sc
        Else
            ' When sc is non-empty but the replacement rule did not apply, sc is only prefixed
            ' with a separator, and only if the address contains one of seven further markers.
            If Not sc.Equals("") Then
                If (sipaddr.IndexOf(StringTable.StringTable.GetString(194320)) >= 0 Or sipaddr.IndexOf(StringTable.StringTable.GetString(194328)) >= 0 Or
                    sipaddr.IndexOf(StringTable.StringTable.GetString(194336)) >= 0 Or sipaddr.IndexOf(StringTable.StringTable.GetString(194344)) >= 0 Or
                    sipaddr.IndexOf(StringTable.StringTable.GetString(194352)) >= 0 Or sipaddr.IndexOf(StringTable.StringTable.GetString(194360)) >= 0 Or
                    sipaddr.IndexOf(StringTable.StringTable.GetString(194366)) >= 0) Then
                    sipaddr = sc & StringTable.StringTable.GetString(194372) & sipaddr
                End If
            End If
        End If

        ' The gateway is appended with its separator even when it is empty. The two substitutions
        ' and the collapse that follow then normalise the joined text.
        sipaddr = sipaddr & StringTable.StringTable.GetString(194378) & sipgate

        sipaddr = sipaddr.Replace(StringTable.StringTable.GetString(194384), StringTable.StringTable.GetString(194394)).Replace(StringTable.StringTable.GetString(194400), StringTable.StringTable.GetString(194410))

        sipaddr = CollapseRepeats(sipaddr)

        sRecord = ""
        ' New String(7) {} creates eight slots (0 to 7). Each block concatenates the record so
        ' far, an opening string, the index, a separator, the value, a closing string, the index
        ' again and a terminator, so every field is tagged with g_devidx on both sides.
        parts = New String(7) {}
        parts(0) = sRecord
        parts(1) = StringTable.StringTable.GetString(194416)
        parts(2) = CStr(g_devidx)
        parts(3) = StringTable.StringTable.GetString(194434)
        parts(4) = ssListe
        parts(5) = StringTable.StringTable.GetString(194440)
        parts(6) = CStr(g_devidx)
        parts(7) = StringTable.StringTable.GetString(194460)
        sRecord = String.Concat(parts)
        parts = New String(7) {}
        parts(0) = sRecord
        parts(1) = StringTable.StringTable.GetString(194466)
        parts(2) = CStr(g_devidx)
        parts(3) = StringTable.StringTable.GetString(194478)
        parts(4) = shf
        parts(5) = StringTable.StringTable.GetString(194484)
        parts(6) = CStr(g_devidx)
        parts(7) = StringTable.StringTable.GetString(194498)
        sRecord = String.Concat(parts)
        parts = New String(7) {}
        parts(0) = sRecord
        parts(1) = StringTable.StringTable.GetString(194504)
        parts(2) = CStr(g_devidx)
        parts(3) = StringTable.StringTable.GetString(194518)
        parts(4) = sipaddr
        parts(5) = StringTable.StringTable.GetString(194524)
        parts(6) = CStr(g_devidx)
        parts(7) = StringTable.StringTable.GetString(194540)
        sRecord = String.Concat(parts)
        parts = New String(7) {}
        parts(0) = sRecord
        parts(1) = StringTable.StringTable.GetString(194546)
        parts(2) = CStr(g_devidx)
        parts(3) = StringTable.StringTable.GetString(194562)
        parts(4) = snm
        parts(5) = StringTable.StringTable.GetString(194568)
        parts(6) = CStr(g_devidx)
        parts(7) = StringTable.StringTable.GetString(194586)
        sRecord = String.Concat(parts)
        parts = New String(7) {}
        parts(0) = sRecord
        parts(1) = StringTable.StringTable.GetString(194592)
        parts(2) = CStr(g_devidx)
        parts(3) = StringTable.StringTable.GetString(194606)
        parts(4) = sSecurity
        parts(5) = StringTable.StringTable.GetString(194612)
        parts(6) = CStr(g_devidx)
        parts(7) = StringTable.StringTable.GetString(194628)
        sRecord = String.Concat(parts)
        ' A trailing table string closes the record after the five fields.
        sRecord += StringTable.StringTable.GetString(194634)

        ' This is reached only when every required marker was found, so LastResult signals a
        ' completed parse.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(194690)

        Return sRecord

    End Function

    ''' <summary>
    ''' Parses a differently laid-out response into a four-field record (list flag, host name,
    ''' address, mask value) for device g_devidx. It has no security or gateway field, and as in
    ''' FormatRecord each missing marker returns a table string early.
    ''' </summary>
    Private Function FormatAltRecord(ByVal g_devidx As Integer, ByVal ipstr As String) As String
        Dim idx As Integer
        Dim sipaddr As String
        Dim sipgate As String
        Dim sMAC As String
        Dim sc As String
        Dim ssListe As String
        Dim snm As String
        Dim sRecord As String
        Dim sHostName As String
        Dim s As String
        Dim parts As String()

        sHostName = ""
        sipaddr = ""
        snm = ""
        sMAC = ""
        ssListe = ""
        sc = ""
        s = ""
        sipgate = ""
        idx = 0
        ' The same forward-narrowing scheme applies: each Substring discards what was already
        ' consumed, so the markers must appear in this order.
        idx = ipstr.IndexOf(StringTable.StringTable.GetString(194700))
        If idx < 0 Then
            Return (StringTable.StringTable.GetString(194712))
        End If

        ipstr = ipstr.Substring(idx)

        idx = ipstr.IndexOf(StringTable.StringTable.GetString(194756))
        If idx < 0 Then
            Return (StringTable.StringTable.GetString(194762))
        End If

        ipstr = ipstr.Substring(idx + 1)

        idx = ipstr.IndexOf(StringTable.StringTable.GetString(194806))
        If idx < 0 Then
            Return (StringTable.StringTable.GetString(194812))
        End If
        ' The first part of the address ends at the next marker, and the second part is read after
        ' the following marker.
        sipaddr = ipstr.Substring(0, idx)
        sipaddr = SanitizeResponse(sipaddr)

        idx = ipstr.IndexOf(StringTable.StringTable.GetString(194856))
        If idx < 0 Then
            Return (StringTable.StringTable.GetString(194862))
        End If

        ipstr = ipstr.Substring(idx + 1)

        idx = ipstr.IndexOf(StringTable.StringTable.GetString(194906))
        ' A marker at position 0 counts as failure here, so an empty second segment yields the
        ' error string.
        If idx <= 0 Then
            Return (StringTable.StringTable.GetString(194912))
        End If
        ' The segment before the marker is kept in s, the remainder has a table string put in
        ' front, and then the extraction below may replace s with text found between its
        ' delimiters in that rebuilt remainder.
        s = ipstr.Substring(0, idx)
        ipstr = ipstr.Substring(idx + 1)
        ipstr = StringTable.StringTable.GetString(194956) & ipstr
        TryExtractBetween(ipstr, StringTable.StringTable.GetString(194966), StringTable.StringTable.GetString(194976), s)
        ' The two address parts are joined with a separator, one token is removed and another is
        ' substituted, and then the same cleaning chain as FormatRecord runs, without a final Trim
        ' after TrimResponsePrefix.
        sipaddr = sipaddr & StringTable.StringTable.GetString(194986) & s
        sipaddr = sipaddr.Replace(StringTable.StringTable.GetString(194992), "").Replace(StringTable.StringTable.GetString(194998), StringTable.StringTable.GetString(195004)).Trim
        sipaddr = SanitizeResponse(sipaddr)
        sipaddr = CollapseRepeats(sipaddr).Trim
        sipaddr = TrimResponsePrefix(sipaddr)
        ' Host name and mask are each read from the same remaining text. Neither is required, so
        ' an empty extraction simply leaves an empty field in the record.
        TryExtractBetween(ipstr, StringTable.StringTable.GetString(195010), StringTable.StringTable.GetString(195024), sHostName)
        sHostName = SanitizeResponse(sHostName)
        sHostName = TrimUnwantedEdges(sHostName)
        sHostName = CollapseRepeats(sHostName)
        TryExtractBetween(ipstr, StringTable.StringTable.GetString(195030), StringTable.StringTable.GetString(195042), snm)
        snm = SanitizeResponse(snm)
        snm = TrimUnwantedEdges(snm).Replace(StringTable.StringTable.GetString(195048), "")
        snm = CollapseRepeats(snm).Trim
        If snm.Equals(StringTable.StringTable.GetString(195054)) Then
            ssListe = StringTable.StringTable.GetString(195060)
        Else
            ssListe = StringTable.StringTable.GetString(195066)
        End If
        ' The final list flag depends only on whether this marker appears in the remaining text;
        ' the value chosen from the mask just above is always replaced here.
        idx = ipstr.IndexOf(StringTable.StringTable.GetString(195072))
        If idx >= 0 Then
            ssListe = StringTable.StringTable.GetString(195084)
        Else
            ssListe = StringTable.StringTable.GetString(195090)
        End If

        sRecord = ""
        ' Uses the same eight-slot concatenation as FormatRecord, giving four index-tagged fields
        ' in a fixed order followed by a closing string.
        parts = New String(7) {}
        parts(0) = sRecord
        parts(1) = StringTable.StringTable.GetString(195096)
        parts(2) = CStr(g_devidx)
        parts(3) = StringTable.StringTable.GetString(195114)
        parts(4) = ssListe
        parts(5) = StringTable.StringTable.GetString(195120)
        parts(6) = CStr(g_devidx)
        parts(7) = StringTable.StringTable.GetString(195140)
        sRecord = String.Concat(parts)
        parts = New String(7) {}
        parts(0) = sRecord
        parts(1) = StringTable.StringTable.GetString(195146)
        parts(2) = CStr(g_devidx)
        parts(3) = StringTable.StringTable.GetString(195158)
        parts(4) = sHostName
        parts(5) = StringTable.StringTable.GetString(195164)
        parts(6) = CStr(g_devidx)
        parts(7) = StringTable.StringTable.GetString(195178)
        sRecord = String.Concat(parts)
        parts = New String(7) {}
        parts(0) = sRecord
        parts(1) = StringTable.StringTable.GetString(195184)
        parts(2) = CStr(g_devidx)
        parts(3) = StringTable.StringTable.GetString(195198)
        parts(4) = sipaddr
        parts(5) = StringTable.StringTable.GetString(195204)
        parts(6) = CStr(g_devidx)
        parts(7) = StringTable.StringTable.GetString(195220)
        sRecord = String.Concat(parts)
        parts = New String(7) {}
        parts(0) = sRecord
        parts(1) = StringTable.StringTable.GetString(195226)
        parts(2) = CStr(g_devidx)
        parts(3) = StringTable.StringTable.GetString(195242)
        parts(4) = snm
        parts(5) = StringTable.StringTable.GetString(195248)
        parts(6) = CStr(g_devidx)
        parts(7) = StringTable.StringTable.GetString(195266)
        sRecord = String.Concat(parts)
        sRecord += StringTable.StringTable.GetString(195272)

        ' As in FormatRecord, LastResult is set only on the success path, to this formatter's own
        ' table string.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(195322)

        Return sRecord

    End Function

End Class
End Namespace

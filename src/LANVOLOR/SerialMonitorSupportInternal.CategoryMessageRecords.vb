' Builds a formatted result string for one unit from a raw response string, with three parsers
' that each handle a different record layout. Each parser finds fixed string-table markers in the
' response and reads field text from between delimiter pairs with TryExtractBetween. It then runs
' each field through the class's cleanup helpers in a fixed order and joins the fields into one
' string, where every field is framed by fragments that carry nUnit. On success each parser also
' sets Monitoring.SessionState.LastResult. Where a required marker is missing, the parser returns
' a fixed string early and leaves LastResult unchanged.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


    ''' <summary>
    ''' Parses a header-style response. It cuts the response at a start marker and reads the
    ''' category, steps past two more markers before reading the value, then steps past one more
    ''' before reading the message. Each of the four marker searches is required, and each miss
    ''' returns its own fixed string instead of a partial result. The output fields run in the order
    ''' value, message, category.
    ''' </summary>
    Private Function ParseHeaderRecord(ByVal nUnit As Integer, ByVal sResp As String) As String

        Dim sValueIfAnyStr As String = ""
        Dim sMsgToDisp As String
        Dim sClass1 As String

        sMsgToDisp = ""
        sClass1 = ""


        Dim nPos As Integer = 0
        nPos = sResp.IndexOf(StringTable.StringTable.GetString(92502))
        If (nPos < 0) Then
            Return StringTable.StringTable.GetString(92518)
        End If

        ' Keeps the marker itself at the front of the remainder. For example, a marker found at
        ' index 10 of a 50-character response leaves a 40-character string that begins with the
        ' marker.
        sResp = sResp.Substring(nPos)

        '------
        'extract the category
        Call TryExtractBetween(sResp, StringTable.StringTable.GetString(92562), StringTable.StringTable.GetString(92578), sClass1)
        'remove enclosing spaces
        sClass1 = TrimUnwantedEdges(sClass1).Replace(StringTable.StringTable.GetString(92584), "")
        sClass1 = CollapseRepeats(sClass1).Trim()

        '-------------------------------------------
        'find and advance to the next inner category

        nPos = sResp.IndexOf(StringTable.StringTable.GetString(92590))
        If (nPos < 0) Then
            Return StringTable.StringTable.GetString(92596)
        End If
        ' Substring(nPos + 1) drops only the single character at the match position, so later
        ' searches start one character past where this marker begins. For a marker at index 4, the
        ' new string starts at old index 5.
        sResp = sResp.Substring(nPos + 1)

        'find and advance to the next inner category
        nPos = sResp.IndexOf(StringTable.StringTable.GetString(92640))
        If (nPos < 0) Then
            Return StringTable.StringTable.GetString(92646)
        End If
        sResp = sResp.Substring(nPos + 1)

        '-------------------------------------------
        'extract data

        Call TryExtractBetween(sResp, StringTable.StringTable.GetString(92690), StringTable.StringTable.GetString(92700), sValueIfAnyStr)

        ' The value is cleaned in the order used for every field in this class: SanitizeResponse,
        ' then CollapseRepeats, then TrimUnwantedEdges.
        sValueIfAnyStr = SanitizeResponse(sValueIfAnyStr)
        sValueIfAnyStr = CollapseRepeats(sValueIfAnyStr)
        sValueIfAnyStr = TrimUnwantedEdges(sValueIfAnyStr)

        'advance to next category
        nPos = sResp.IndexOf(StringTable.StringTable.GetString(92714))
        If (nPos < 0) Then
            Return StringTable.StringTable.GetString(92720)
        End If
        sResp = sResp.Substring(nPos + 1)
        ' A fixed fragment is put back in front of the remainder, so the text that the message
        ' extraction searches starts with that fragment.
        sResp = StringTable.StringTable.GetString(92764) & sResp

        'extract data and convert it to cleaned up sMsgToDisp string
        Call TryExtractBetween(sResp, StringTable.StringTable.GetString(92776), StringTable.StringTable.GetString(92788), sMsgToDisp)
        ' Only an empty result from the first delimiter pair triggers the alternate pair. A
        ' non-empty result stops the fallback, even if it later cleans down to nothing.
        If sMsgToDisp.Equals("") Then
            'if no data, then try this tag
            Call TryExtractBetween(sResp, StringTable.StringTable.GetString(92796), StringTable.StringTable.GetString(92808), sMsgToDisp)
        End If

        ' These replacements act on the raw extracted text, before SanitizeResponse runs. Moving
        ' them after the cleanup helpers could change which substrings still match.
        sMsgToDisp = sMsgToDisp.Replace(StringTable.StringTable.GetString(92814), StringTable.StringTable.GetString(92824))
        sMsgToDisp = sMsgToDisp.Replace(StringTable.StringTable.GetString(92830), "").Replace(StringTable.StringTable.GetString(92836), StringTable.StringTable.GetString(92842)).Trim()
        sMsgToDisp = SanitizeResponse(sMsgToDisp)
        sMsgToDisp = CollapseRepeats(sMsgToDisp).Trim()
        sMsgToDisp = TrimResponsePrefix(sMsgToDisp).Trim()

        '-------------------------------------------
        ParseHeaderRecord = ""
        ' Each field is written as an opening fragment, the unit number, a fragment, the cleaned
        ' value, then a closing fragment with the unit number again. For nUnit = 3, the number 3
        ' appears twice per field and six times in this three-field result.
        ParseHeaderRecord &= StringTable.StringTable.GetString(92848) & nUnit & StringTable.StringTable.GetString(92860) & sValueIfAnyStr & StringTable.StringTable.GetString(92866) & nUnit & StringTable.StringTable.GetString(92880)
        ParseHeaderRecord &= StringTable.StringTable.GetString(92886) & nUnit & StringTable.StringTable.GetString(92900) & sMsgToDisp & StringTable.StringTable.GetString(92906) & nUnit & StringTable.StringTable.GetString(92922)
        ParseHeaderRecord &= StringTable.StringTable.GetString(92928) & nUnit & StringTable.StringTable.GetString(92944) & sClass1 & StringTable.StringTable.GetString(92950) & nUnit & StringTable.StringTable.GetString(92968)
        ParseHeaderRecord &= StringTable.StringTable.GetString(92974)
        ' LastResult is set only here, after the result is fully built, so the early returns above
        ' leave the previous value in place.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(93046)

    End Function

    ''' <summary>
    ''' Parses a status-style response that has no required markers, so it always builds a full
    ''' result and a missing delimiter just leaves its field empty. It takes status and category
    ''' from which substrings are present, then extracts the value, message, description and units.
    ''' It emits six fields: category, value, message, message before prefix trimming, units and
    ''' status.
    ''' </summary>
    Private Function ParseStatusRecord(ByVal nUnit As Integer, ByVal sResp As String) As String

        Dim status As String
        Dim sMsgToDisp As String
        Dim sMsgToDisp2 As String
        Dim sDescStr As String
        Dim sClass1 As String
        Dim calFactorStr As String
        Dim sValueIfAnyStr As String = ""

        sMsgToDisp = ""
        calFactorStr = ""
        status = ""
        sClass1 = ""
        sDescStr = ""
        sMsgToDisp2 = ""


        Dim nPos As Integer = 0

        ' These three checks are separate Ifs, so when several markers are present the last one
        ' wins. A response that contains both the first and third markers ends with the third
        ' status, and a response with none leaves status empty.
        If sResp.IndexOf(StringTable.StringTable.GetString(93056)) >= 0 Then
            status = StringTable.StringTable.GetString(93066)
        End If
        If sResp.IndexOf(StringTable.StringTable.GetString(93072)) >= 0 Then
            status = StringTable.StringTable.GetString(93082)
        End If
        If sResp.IndexOf(StringTable.StringTable.GetString(93088)) >= 0 Then
            status = StringTable.StringTable.GetString(93104)
        End If
        ' Unlike status, the category uses ElseIf, so the first matching marker wins. A fixed
        ' default applies when neither marker occurs, so sClass1 always gets a string-table value
        ' here.
        If sResp.IndexOf(StringTable.StringTable.GetString(93110)) >= 0 Then
            sClass1 = StringTable.StringTable.GetString(93124)
        ElseIf sResp.IndexOf(StringTable.StringTable.GetString(93130)) >= 0 Then
            sClass1 = StringTable.StringTable.GetString(93142)
        Else
            sClass1 = StringTable.StringTable.GetString(93148)
        End If

        '-------------------------------------------
        'extract data

        Call TryExtractBetween(sResp, StringTable.StringTable.GetString(93154), StringTable.StringTable.GetString(93170), sValueIfAnyStr)

        sValueIfAnyStr = sValueIfAnyStr.Replace(StringTable.StringTable.GetString(93176), StringTable.StringTable.GetString(93188))
        sValueIfAnyStr = SanitizeResponse(sValueIfAnyStr)
        sValueIfAnyStr = CollapseRepeats(sValueIfAnyStr)
        sValueIfAnyStr = TrimUnwantedEdges(sValueIfAnyStr)

        'extract data and convert it to cleaned up sMsgToDisp string
        Call TryExtractBetween(sResp, StringTable.StringTable.GetString(93196), StringTable.StringTable.GetString(93210), sMsgToDisp)
        If sMsgToDisp.Equals("") Then
            'if no data, then try this tag
            Call TryExtractBetween(sResp, StringTable.StringTable.GetString(93224), StringTable.StringTable.GetString(93238), sMsgToDisp)
        End If

        sMsgToDisp = sMsgToDisp.Replace(StringTable.StringTable.GetString(93244), "").Replace(StringTable.StringTable.GetString(93250), StringTable.StringTable.GetString(93256)).Trim()
        sMsgToDisp = SanitizeResponse(sMsgToDisp)
        sMsgToDisp = CollapseRepeats(sMsgToDisp).Trim()

        ' Length > 1 guards Substring(0, 1). When the message starts with a given character,
        ' everything up to and including the first separator is dropped, and nPos > 0 skips the
        ' cut if the separator is the first character. For example, with the separator at index 5,
        ' the message keeps index 6 onward, trimmed.
        If sMsgToDisp.Length > 1 Then
            If sMsgToDisp.Substring(0, 1).Equals(StringTable.StringTable.GetString(93262)) Then
                nPos = sMsgToDisp.IndexOf(StringTable.StringTable.GetString(93268))
                If (nPos > 0) Then
                    sMsgToDisp = sMsgToDisp.Substring(nPos + 1).Trim()
                End If
            End If
        End If
        ' sMsgToDisp2 captures the message before TrimResponsePrefix, so the result carries both
        ' the untrimmed and the trimmed forms.
        sMsgToDisp2 = sMsgToDisp
        sMsgToDisp = TrimResponsePrefix(sMsgToDisp).Trim()

        Call TryExtractBetween(sResp, StringTable.StringTable.GetString(93274), StringTable.StringTable.GetString(93288), sDescStr)
        ' The description is appended with a separator only if it is still non-empty after cleanup
        ' and the removal below. CollapseRepeats then runs again over the joined text.
        If Not sDescStr.Equals("") Then
            sDescStr = SanitizeResponse(sDescStr)
            sDescStr = CollapseRepeats(sDescStr).Trim()
            sDescStr = sDescStr.Replace(StringTable.StringTable.GetString(93304), "")
            If Not sDescStr.Equals("") Then
                sMsgToDisp = sMsgToDisp & StringTable.StringTable.GetString(93312) & sDescStr
                sMsgToDisp = CollapseRepeats(sMsgToDisp)
            End If
        End If
        '-------------------------------------------
        'find the UNITS
        Call TryExtractBetween(sResp, StringTable.StringTable.GetString(93318), StringTable.StringTable.GetString(93334), calFactorStr)

        ' Uses the same fallback as the message: the second delimiter pair is tried only when the
        ' first gives an empty string.
        If (calFactorStr.Equals("")) Then
            Call TryExtractBetween(sResp, StringTable.StringTable.GetString(93340), StringTable.StringTable.GetString(93352), calFactorStr)
        End If

        calFactorStr = TrimUnwantedEdges(calFactorStr).Replace(StringTable.StringTable.GetString(93358), "")
        calFactorStr = CollapseRepeats(calFactorStr).Trim()

        '----------------------------
        ParseStatusRecord = ""
        ParseStatusRecord &= StringTable.StringTable.GetString(93364) & nUnit & StringTable.StringTable.GetString(93382) & sClass1 & StringTable.StringTable.GetString(93388) & nUnit & StringTable.StringTable.GetString(93408)
        ParseStatusRecord &= StringTable.StringTable.GetString(93414) & nUnit & StringTable.StringTable.GetString(93426) & sValueIfAnyStr & StringTable.StringTable.GetString(93432) & nUnit & StringTable.StringTable.GetString(93446)
        ParseStatusRecord &= StringTable.StringTable.GetString(93452) & nUnit & StringTable.StringTable.GetString(93466) & sMsgToDisp & StringTable.StringTable.GetString(93472) & nUnit & StringTable.StringTable.GetString(93488)
        ParseStatusRecord &= StringTable.StringTable.GetString(93494) & nUnit & StringTable.StringTable.GetString(93516) & sMsgToDisp2 & StringTable.StringTable.GetString(93522) & nUnit & StringTable.StringTable.GetString(93546)
        ParseStatusRecord &= StringTable.StringTable.GetString(93552) & nUnit & StringTable.StringTable.GetString(93568) & calFactorStr & StringTable.StringTable.GetString(93574) & nUnit & StringTable.StringTable.GetString(93592)
        ParseStatusRecord &= StringTable.StringTable.GetString(93598) & nUnit & StringTable.StringTable.GetString(93612) & status & StringTable.StringTable.GetString(93618) & nUnit & StringTable.StringTable.GetString(93634)
        ParseStatusRecord &= StringTable.StringTable.GetString(93640)
        ' Set only after all six fields are appended.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(93712)

    End Function

    ''' <summary>
    ''' Parses a detail-style response that needs only one start marker. After the cut, the value,
    ''' message and category are all extracted from the same unchanged remainder, so the order of
    ''' extraction does not change what each one finds. It returns a fixed string when the marker is
    ''' missing, and otherwise emits value, message and category fields.
    ''' </summary>
    Private Function ParseDetailRecord2(ByVal nUnit As Integer, ByVal sResp As String) As String

        Dim sValueIfAnyStr As String = ""
        Dim sMsgToDisp As String
        Dim sClass1 As String

        sMsgToDisp = ""
        sClass1 = ""


        Dim nPos As Integer = 0
        nPos = sResp.IndexOf(StringTable.StringTable.GetString(93722))
        If (nPos < 0) Then
            Return StringTable.StringTable.GetString(93736)
        End If

        ' As in ParseHeaderRecord, the marker stays at the start of the remainder.
        sResp = sResp.Substring(nPos)

        '-------------------------------------------
        'extract data

        Call TryExtractBetween(sResp, StringTable.StringTable.GetString(93780), StringTable.StringTable.GetString(93794), sValueIfAnyStr)

        sValueIfAnyStr = SanitizeResponse(sValueIfAnyStr)
        sValueIfAnyStr = CollapseRepeats(sValueIfAnyStr)
        sValueIfAnyStr = TrimUnwantedEdges(sValueIfAnyStr)

        'extract data and convert it to cleaned up sMsgToDisp string
        Call TryExtractBetween(sResp, StringTable.StringTable.GetString(93800), StringTable.StringTable.GetString(93810), sMsgToDisp)
        If sMsgToDisp.Equals("") Then
            'if no data, then try this tag
            Call TryExtractBetween(sResp, StringTable.StringTable.GetString(93822), StringTable.StringTable.GetString(93832), sMsgToDisp)
        End If

        ' Three extra replacements run on the raw message before the common cleanup. They apply in
        ' sequence, so a later pattern can match text produced by an earlier replacement.
        sMsgToDisp = sMsgToDisp.Replace(StringTable.StringTable.GetString(93838), StringTable.StringTable.GetString(93852))
        sMsgToDisp = sMsgToDisp.Replace(StringTable.StringTable.GetString(93858), StringTable.StringTable.GetString(93870))
        sMsgToDisp = sMsgToDisp.Replace(StringTable.StringTable.GetString(93876), StringTable.StringTable.GetString(93890))
        sMsgToDisp = sMsgToDisp.Replace(StringTable.StringTable.GetString(93896), "").Replace(StringTable.StringTable.GetString(93902), StringTable.StringTable.GetString(93908)).Trim()
        sMsgToDisp = SanitizeResponse(sMsgToDisp)
        sMsgToDisp = CollapseRepeats(sMsgToDisp).Trim()
        sMsgToDisp = TrimResponsePrefix(sMsgToDisp).Trim()

        '------
        'extract the category
        Call TryExtractBetween(sResp, StringTable.StringTable.GetString(93914), StringTable.StringTable.GetString(93930), sClass1)
        'remove enclosing spaces
        sClass1 = TrimUnwantedEdges(sClass1).Replace(StringTable.StringTable.GetString(93936), "")
        sClass1 = CollapseRepeats(sClass1).Trim()

        '----------------------------
        ParseDetailRecord2 = ""
        ParseDetailRecord2 &= StringTable.StringTable.GetString(93942) & nUnit & StringTable.StringTable.GetString(93954) & sValueIfAnyStr & StringTable.StringTable.GetString(93960) & nUnit & StringTable.StringTable.GetString(93974)
        ParseDetailRecord2 &= StringTable.StringTable.GetString(93980) & nUnit & StringTable.StringTable.GetString(93994) & sMsgToDisp & StringTable.StringTable.GetString(94000) & nUnit & StringTable.StringTable.GetString(94016)
        ParseDetailRecord2 &= StringTable.StringTable.GetString(94022) & nUnit & StringTable.StringTable.GetString(94038) & sClass1 & StringTable.StringTable.GetString(94044) & nUnit & StringTable.StringTable.GetString(94062)
        ParseDetailRecord2 &= StringTable.StringTable.GetString(94068)
        ' Set only on the success path, after the result is complete.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(94134)

    End Function

End Class
End Namespace

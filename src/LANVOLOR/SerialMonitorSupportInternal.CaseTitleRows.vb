' Four private functions each turn one text record into a block of indexed fields. Each one finds
' a start marker and drops everything before it. It then pulls field values from between delimiter
' pairs with TryExtractBetween and cleans them with SanitizeResponse, TrimUnwantedEdges,
' CollapseRepeats and TrimResponsePrefix. Finally it wraps each value in string-table fragments
' that carry Index. A successful parse sets Monitoring.SessionState.LastResult and returns the
' block; an early return leaves LastResult untouched. The four differ in which fields they emit
' and how they derive title, link and kind.
Imports System.Data.OleDb

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Emits three fields in this order: case number, title, link. Index goes into both the opening
    ''' and the closing fragment of each field, so Index 3 gives three fields that are each tagged 3
    ''' on both sides.
    ''' </summary>
    Private Function ParseDetailedRecord(ByVal Index As Integer, ByVal instr As String) As String
        Dim ret As String = ""
        Dim title As String = ""
        Dim altitle As String = ""
        Dim kind As String = ""
        Dim procjobn As String = ""
        Dim batchn As String = ""
        Dim operl As String = ""
        Dim href As String = ""
        Dim jobid As String = ""
        Dim casen As String = ""

        Dim pos As Integer = 0
        ' Only text from the first occurrence of the start marker onward is searched for fields,
        ' so delimiters that appear earlier in the input are never seen.
        pos = instr.IndexOf(StringTable.StringTable.GetString(183440))
        If pos < 0 Then

            ' When the start marker is absent, a fixed string-table value is returned in place of
            ' a field block.
            Return StringTable.StringTable.GetString(183454)
        End If

        instr = instr.Substring(pos)
        ' The link is cleaned in a fixed order: sanitize, trim the edges, strip a fixed substring,
        ' collapse repeats, then Trim.
        TryExtractBetween(instr, StringTable.StringTable.GetString(183498), StringTable.StringTable.GetString(183512), href)
        href = SanitizeResponse(href)
        href = TrimUnwantedEdges(href)
        href = href.Replace(StringTable.StringTable.GetString(183518), "")
        href = CollapseRepeats(href).Trim

        TryExtractBetween(instr, StringTable.StringTable.GetString(183524), StringTable.StringTable.GetString(183534), casen)
        casen = SanitizeResponse(casen)
        casen = TrimUnwantedEdges(casen)

        TryExtractBetween(instr, StringTable.StringTable.GetString(183540), StringTable.StringTable.GetString(183550), title)
        ' A second delimiter pair is tried only when the first one left the title empty.
        If title.Equals("") Then
            TryExtractBetween(instr, StringTable.StringTable.GetString(183566), StringTable.StringTable.GetString(183584), title)
        End If

        ' The title is the only required field; an empty case number or link still produces a full
        ' block.
        If title.Equals("") Then
            Return StringTable.StringTable.GetString(183590)
        End If

        ' This replacement runs before sanitizing, so the inserted text also passes through
        ' SanitizeResponse and CollapseRepeats.
        title = title.Replace(StringTable.StringTable.GetString(183634), StringTable.StringTable.GetString(183644))
        title = SanitizeResponse(title)
        title = CollapseRepeats(title).Trim
        title = TrimResponsePrefix(title).Trim

        ret = ""
        ' Each line appends one field: an opening fragment with Index, the value, and a closing
        ' fragment with Index. The last fragment closes the whole block.
        ret = ret & StringTable.StringTable.GetString(183650) & Index & StringTable.StringTable.GetString(183662) & casen & StringTable.StringTable.GetString(183668) & Index & StringTable.StringTable.GetString(183682)
        ret = ret & StringTable.StringTable.GetString(183688) & Index & StringTable.StringTable.GetString(183702) & title & StringTable.StringTable.GetString(183708) & Index & StringTable.StringTable.GetString(183724)
        ret = ret & StringTable.StringTable.GetString(183730) & Index & StringTable.StringTable.GetString(183746) & href & StringTable.StringTable.GetString(183752) & Index & StringTable.StringTable.GetString(183770)
        ret = ret & StringTable.StringTable.GetString(183776)

        ' LastResult is written only once the block is fully built.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(183848)
        Return ret
    End Function


    ''' <summary>
    ''' Same flow as ParseDetailedRecord, but no link is extracted and the title gets no substring
    ''' replacement before cleaning.
    ''' </summary>
    Private Function ParseBasicRecord(ByVal Index As Integer, ByVal instr As String) As String
        Dim ret As String = ""
        Dim title As String = ""
        Dim altitle As String = ""
        Dim kind As String = ""
        Dim procjobn As String = ""
        Dim batchn As String = ""
        Dim operl As String = ""
        Dim href As String = ""
        Dim jobid As String = ""
        Dim casen As String = ""

        Dim pos As Integer = 0
        pos = instr.IndexOf(StringTable.StringTable.GetString(183858))
        If pos < 0 Then
            Return StringTable.StringTable.GetString(183904)
        End If

        instr = instr.Substring(pos)
        TryExtractBetween(instr, StringTable.StringTable.GetString(183948), StringTable.StringTable.GetString(183962), casen)
        casen = SanitizeResponse(casen)
        casen = TrimUnwantedEdges(casen)

        TryExtractBetween(instr, StringTable.StringTable.GetString(183968), StringTable.StringTable.GetString(183986), title)
        If title.Equals("") Then
            TryExtractBetween(instr, StringTable.StringTable.GetString(184002), StringTable.StringTable.GetString(184020), title)
        End If

        If title.Equals("") Then
            Return StringTable.StringTable.GetString(184026)
        End If

        title = SanitizeResponse(title)
        title = CollapseRepeats(title).Trim
        title = TrimResponsePrefix(title).Trim

        ' href is forced empty, so the link field is always emitted with no value between its
        ' fragments.
        href = ""
        ret = ""
        ret = ret & StringTable.StringTable.GetString(184070) & Index & StringTable.StringTable.GetString(184082) & casen & StringTable.StringTable.GetString(184088) & Index & StringTable.StringTable.GetString(184102)
        ret = ret & StringTable.StringTable.GetString(184108) & Index & StringTable.StringTable.GetString(184122) & title & StringTable.StringTable.GetString(184128) & Index & StringTable.StringTable.GetString(184144)
        ret = ret & StringTable.StringTable.GetString(184150) & Index & StringTable.StringTable.GetString(184166) & href & StringTable.StringTable.GetString(184172) & Index & StringTable.StringTable.GetString(184190)
        ret = ret & StringTable.StringTable.GetString(184196)

        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(184268)
        Return ret
    End Function


    ''' <summary>
    ''' Adds a fourth field, kind, to case number, title and link. kind depends on whether a marker
    ''' appears in the record.
    ''' </summary>
    Private Function ParseConditionalRecord(ByVal Index As Integer, ByVal instr As String) As String
        Dim ret As String = ""
        Dim title As String = ""
        Dim altitle As String = ""
        Dim kind As String = ""
        Dim procjobn As String = ""
        Dim batchn As String = ""
        Dim operl As String = ""
        Dim href As String = ""
        Dim jobid As String = ""
        Dim casen As String = ""

        Dim pos As Integer = 0
        pos = instr.IndexOf(StringTable.StringTable.GetString(184278))
        If pos < 0 Then
            Return StringTable.StringTable.GetString(184294)
        End If

        instr = instr.Substring(pos)
        TryExtractBetween(instr, StringTable.StringTable.GetString(184338), StringTable.StringTable.GetString(184354), casen)
        casen = SanitizeResponse(casen)
        casen = TrimUnwantedEdges(casen)

        TryExtractBetween(instr, StringTable.StringTable.GetString(184360), StringTable.StringTable.GetString(184376), title)
        If title.Equals("") Then
            TryExtractBetween(instr, StringTable.StringTable.GetString(184392), StringTable.StringTable.GetString(184408), title)
        End If

        If title.Equals("") Then
            Return StringTable.StringTable.GetString(184414)
        End If

        ' The title replacement runs before sanitizing, as in ParseDetailedRecord.
        title = title.Replace(StringTable.StringTable.GetString(184458), StringTable.StringTable.GetString(184466))
        title = SanitizeResponse(title)
        title = CollapseRepeats(title).Trim
        title = TrimResponsePrefix(title).Trim

        TryExtractBetween(instr, StringTable.StringTable.GetString(184472), StringTable.StringTable.GetString(184484), href)
        href = SanitizeResponse(href)
        ' The fixed substring is removed after edge trimming and before repeats are collapsed.
        href = TrimUnwantedEdges(href).Replace(StringTable.StringTable.GetString(184490), "")
        href = CollapseRepeats(href).Trim

        ' The search covers only the text cut from the start marker onward. A kind marker that
        ' appears before the start marker therefore yields the second kind value.
        If instr.IndexOf(StringTable.StringTable.GetString(184496)) >= 0 Then
            kind = StringTable.StringTable.GetString(184516)
        Else
            kind = StringTable.StringTable.GetString(184522)
        End If

        ret = ""
        ret = ret & StringTable.StringTable.GetString(184528) & Index & StringTable.StringTable.GetString(184540) & casen & StringTable.StringTable.GetString(184546) & Index & StringTable.StringTable.GetString(184560)
        ret = ret & StringTable.StringTable.GetString(184566) & Index & StringTable.StringTable.GetString(184580) & title & StringTable.StringTable.GetString(184586) & Index & StringTable.StringTable.GetString(184602)
        ret = ret & StringTable.StringTable.GetString(184608) & Index & StringTable.StringTable.GetString(184624) & href & StringTable.StringTable.GetString(184630) & Index & StringTable.StringTable.GetString(184648)
        ' kind is emitted last, after the link.
        ret = ret & StringTable.StringTable.GetString(184654) & Index & StringTable.StringTable.GetString(184668) & kind & StringTable.StringTable.GetString(184674) & Index & StringTable.StringTable.GetString(184690)
        ret = ret & StringTable.StringTable.GetString(184696)

        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(184768)
        Return ret
    End Function


    ''' <summary>
    ''' Tries three delimiter pairs for the title and cuts the title at two markers. It then appends
    ''' an alternate title and derives kind from an exact comparison with a separately extracted
    ''' value. This function emits kind first.
    ''' </summary>
    Private Function ParseTrimmedRecord(ByVal Index As Integer, ByVal instr As String) As String
        Dim ret As String = ""
        Dim title As String = ""
        Dim altitle As String = ""
        Dim kind As String = ""
        Dim procjobn As String = ""
        Dim batchn As String = ""
        Dim operl As String = ""
        Dim href As String = ""
        Dim jobid As String = ""
        Dim casen As String = ""

        Dim pos As Integer = 0
        pos = instr.IndexOf(StringTable.StringTable.GetString(184778))
        If pos < 0 Then
            Return StringTable.StringTable.GetString(184790)
        End If

        instr = instr.Substring(pos)
        TryExtractBetween(instr, StringTable.StringTable.GetString(184834), StringTable.StringTable.GetString(184846), casen)
        casen = SanitizeResponse(casen)
        casen = TrimUnwantedEdges(casen)

        TryExtractBetween(instr, StringTable.StringTable.GetString(184852), StringTable.StringTable.GetString(184864), title)
        If title.Equals("") Then
            TryExtractBetween(instr, StringTable.StringTable.GetString(184876), StringTable.StringTable.GetString(184888), title)
        End If

        If title.Equals("") Then
            ' This third delimiter pair is tried only when both earlier pairs left the title
            ' empty.
            TryExtractBetween(instr, StringTable.StringTable.GetString(184904), StringTable.StringTable.GetString(184916), title)
        End If

        If title.Equals("") Then
            Return StringTable.StringTable.GetString(184922)
        End If

        ' The title is truncated at the first occurrence of this marker. The emptiness check has
        ' already run, so a title cut down to nothing here still reaches the output.
        pos = title.IndexOf(StringTable.StringTable.GetString(184966))
        If pos >= 0 Then
            title = title.Substring(0, pos)
        End If

        ' The second cut works on the already cut title, so the net effect is truncation at
        ' whichever marker comes first. For example, markers at 10 and 5 leave 5 characters.
        pos = title.IndexOf(StringTable.StringTable.GetString(184982))
        If pos >= 0 Then
            title = title.Substring(0, pos)
        End If

        ' A fixed substring is removed before sanitizing.
        title = title.Replace(StringTable.StringTable.GetString(184994), "")
        title = SanitizeResponse(title)
        title = CollapseRepeats(title).Trim
        title = TrimResponsePrefix(title).Trim


        ' altitle is cleared so that an earlier value cannot leak into this lookup, which also has
        ' one fallback delimiter pair.
        altitle = ""
        TryExtractBetween(instr, StringTable.StringTable.GetString(185018), StringTable.StringTable.GetString(185030), altitle)
        If altitle.Equals("") Then
            TryExtractBetween(instr, StringTable.StringTable.GetString(185046), StringTable.StringTable.GetString(185058), altitle)
        End If
        altitle = SanitizeResponse(altitle)
        altitle = CollapseRepeats(altitle)
        ' The separator is appended even when altitle is empty. The combined text is then
        ' collapsed and trimmed once more.
        title = title & StringTable.StringTable.GetString(185064) & altitle
        title = CollapseRepeats(title).Trim

        TryExtractBetween(instr, StringTable.StringTable.GetString(185070), StringTable.StringTable.GetString(185086), href)
        href = SanitizeResponse(href)
        href = TrimUnwantedEdges(href).Replace(StringTable.StringTable.GetString(185092), "")
        href = CollapseRepeats(href).Trim

        ' altitle is reused here to hold the value that decides kind; its earlier content has
        ' already been merged into title.
        TryExtractBetween(instr, StringTable.StringTable.GetString(185098), StringTable.StringTable.GetString(185110), altitle)
        altitle = SanitizeResponse(altitle)
        altitle = CollapseRepeats(altitle)

        ' The comparison is an exact, case-sensitive Equals after sanitizing and collapsing but
        ' without Trim. Any surrounding whitespace left after cleaning therefore selects the
        ' second kind value.
        If altitle.Equals(StringTable.StringTable.GetString(185116)) Then
            kind = StringTable.StringTable.GetString(185128)
        Else
            kind = StringTable.StringTable.GetString(185134)
        End If

        ret = ""
        ' Field order here is kind, case number, title, link. This differs from
        ' ParseConditionalRecord, which puts kind last.
        ret = ret & StringTable.StringTable.GetString(185140) & Index & StringTable.StringTable.GetString(185158) & kind & StringTable.StringTable.GetString(185164) & Index & StringTable.StringTable.GetString(185184)
        ret = ret & StringTable.StringTable.GetString(185190) & Index & StringTable.StringTable.GetString(185202) & casen & StringTable.StringTable.GetString(185208) & Index & StringTable.StringTable.GetString(185222)
        ret = ret & StringTable.StringTable.GetString(185228) & Index & StringTable.StringTable.GetString(185242) & title & StringTable.StringTable.GetString(185248) & Index & StringTable.StringTable.GetString(185264)
        ret = ret & StringTable.StringTable.GetString(185270) & Index & StringTable.StringTable.GetString(185286) & href & StringTable.StringTable.GetString(185292) & Index & StringTable.StringTable.GetString(185310)
        ret = ret & StringTable.StringTable.GetString(185316)

        ' As in the other parsers, LastResult is set only on this success path.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(185388)
        Return ret
    End Function

End Class
End Namespace

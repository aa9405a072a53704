' Turns a block of response text into a markup-style record string, using three parsers for
' differently shaped input. Each parser finds fields between marker pairs looked up from
' StringTable, and cleans every field with the shared helpers SanitizeResponse, CollapseRepeats
' and, for names, TrimResponsePrefix. Each then wraps the fields in opening and closing text that
' embed iWirelessTech, and records an outcome in Monitoring.SessionState.LastResult. BuildRecord
' and LoadCachedRecord share bFoundVLanTemplateFromBackEnd and a file check. Once BuildRecord has
' succeeded in this instance, LoadCachedRecord returns a fixed string instead of parsing.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Set only by BuildRecord on success, or by LoadCachedRecord when its marker file exists. It
    ''' is never cleared here, so once set it stays set for the life of the instance.
    ''' </summary>
    Dim bFoundVLanTemplateFromBackEnd As Boolean


    ''' <summary>
    ''' Builds a five-field record (category, detail, name, status, kind) from strText. It returns a
    ''' fixed table string when the required anchor marker is absent. Later rules override earlier
    ''' ones, so the order of the checks decides which category and kind win.
    ''' </summary>
    Private Function BuildRecord(ByVal iWirelessTech As Integer, ByVal strText As String) As String
        Dim iStart As Integer
        Dim strFirstPart As String
        Dim strSecondPart As String
        Dim buffer As String
        Dim strDetail As String = ""
        Dim strName As String = ""
        Dim strStatus As String = ""
        Dim strKind As String = ""
        Dim strCategory As String = ""
        Dim strExtraTail As String = ""
        iStart = 0
        Dim strExtra As String = ""

        ' Gate: without this marker nothing is parsed, no state changes and the flag stays False.
        iStart = strText.IndexOf(StringTable.StringTable.GetString(81128))
        If iStart < 0 Then
            Return StringTable.StringTable.GetString(81140)
        End If

        ' ClassifyMessage supplies starting values for kind and category through its ByRef
        ' arguments. The marker checks below may then replace them.
        Call ClassifyMessage(strText, strKind, strCategory)
        iStart = strText.IndexOf(StringTable.StringTable.GetString(81184))
        ' The two kind checks run in order, so when both markers occur, the one searched second
        ' decides strKind.
        If iStart >= 0 Then strCategory = StringTable.StringTable.GetString(81198)
        iStart = strText.IndexOf(StringTable.StringTable.GetString(81204))
        If iStart >= 0 Then strKind = StringTable.StringTable.GetString(81224)
        iStart = strText.IndexOf(StringTable.StringTable.GetString(81230))
        If iStart >= 0 Then strKind = StringTable.StringTable.GetString(81250)

        ' The extra text is built from two extracted pieces joined by a separator. It is collapsed
        ' again after joining because the join can create new repeats.
        Call TryExtractBetween(strText, StringTable.StringTable.GetString(81256), StringTable.StringTable.GetString(81272), strExtra)
        strExtra = SanitizeResponse(strExtra)
        strExtra = CollapseRepeats(strExtra)
        Call TryExtractBetween(strText, StringTable.StringTable.GetString(81288), StringTable.StringTable.GetString(81304), strExtraTail)
        strExtraTail = SanitizeResponse(strExtraTail)
        strExtra = strExtra + StringTable.StringTable.GetString(81310) + strExtraTail
        strExtra = CollapseRepeats(strExtra)

        Call TryExtractBetween(strText, StringTable.StringTable.GetString(81316), StringTable.StringTable.GetString(81328), strStatus)
        ' Falls back to a second marker pair only when the first pair produced an empty status.
        If strStatus.Equals("") Then Call TryExtractBetween(strText, StringTable.StringTable.GetString(81336), StringTable.StringTable.GetString(81348), strStatus)
        strStatus = SanitizeResponse(strStatus)
        strStatus = strStatus.Replace(StringTable.StringTable.GetString(81354), "").Replace(StringTable.StringTable.GetString(81360), "").Trim()
        strStatus = CollapseRepeats(strStatus).Trim()
        If strStatus.Equals(StringTable.StringTable.GetString(81366)) Then strCategory = StringTable.StringTable.GetString(81372)

        ' Or does not short-circuit, so all three searches run. Any one match sets the category,
        ' and this is the last assignment to it.
        If strText.IndexOf(StringTable.StringTable.GetString(81378)) >= 0 Or strText.IndexOf(StringTable.StringTable.GetString(81392)) >= 0 Or strText.IndexOf(StringTable.StringTable.GetString(81402)) >= 0 Then strCategory = StringTable.StringTable.GetString(81414)

        strFirstPart = ""
        strSecondPart = ""
        ' Two name fragments are extracted separately and merged by MergeUniqueLines. Note that
        ' the second part is passed before the first.
        Call TryExtractBetween(strText, StringTable.StringTable.GetString(81420), StringTable.StringTable.GetString(81436), strSecondPart)
        Call TryExtractBetween(strText, StringTable.StringTable.GetString(81442), StringTable.StringTable.GetString(81458), strFirstPart)
        strName = MergeUniqueLines(strFirstPart, strSecondPart)
        strName = strName.Replace(StringTable.StringTable.GetString(81464), "").Replace(StringTable.StringTable.GetString(81470), "").Trim()
        strName = strName.Replace(StringTable.StringTable.GetString(81476), "")
        strName = SanitizeResponse(strName)
        strName = CollapseRepeats(strName).Trim()
        strName = TrimResponsePrefix(strName).Trim()
        ' The fallbacks apply only while the name is still empty after cleaning. Each later pair
        ' is tried only if the earlier one produced nothing.
        If strName.Equals("") Then Call TryExtractBetween(strText, StringTable.StringTable.GetString(81484), StringTable.StringTable.GetString(81498), strName)
        If strName.Equals("") Then Call TryExtractBetween(strText, StringTable.StringTable.GetString(81508), StringTable.StringTable.GetString(81522), strName)
        ' Cuts the name at the first occurrence of this marker. For example, "Guest VLAN" followed
        ' by the marker and "tail" becomes "Guest VLAN".
        iStart = strName.IndexOf(StringTable.StringTable.GetString(81538))
        If iStart >= 0 Then strName = strName.Substring(0, iStart)
        ' Finding one table string triggers removal of a different one. The removal happens only
        ' when the first string is present.
        iStart = strName.IndexOf(StringTable.StringTable.GetString(81554))
        If iStart >= 0 Then strName = strName.Replace(StringTable.StringTable.GetString(81570), "")
        strName = CollapseRepeats(strName)
        ' A second round of fallbacks runs after truncation, because the cut above can leave an
        ' empty name.
        If strName.Equals("") Then Call TryExtractBetween(strText, StringTable.StringTable.GetString(81586), StringTable.StringTable.GetString(81606), strName)
        If strName.Equals("") Then Call TryExtractBetween(strText, StringTable.StringTable.GetString(81622), StringTable.StringTable.GetString(81642), strName)
        If strName.Equals("") Then Call TryExtractBetween(strText, StringTable.StringTable.GetString(81658), StringTable.StringTable.GetString(81678), strName)
        ' Cleaning is repeated because the fallback extractions above bypass the first cleaning
        ' pass.
        strName = SanitizeResponse(strName)
        strName = strName.Replace(StringTable.StringTable.GetString(81694), "").Replace(StringTable.StringTable.GetString(81700), "").Trim()
        strName = CollapseRepeats(strName)
        strName = TrimResponsePrefix(strName)

        Call TryExtractBetween(strText, StringTable.StringTable.GetString(81706), StringTable.StringTable.GetString(81720), strDetail)
        If strDetail.Equals("") Then Call TryExtractBetween(strText, StringTable.StringTable.GetString(81730), StringTable.StringTable.GetString(81746), strDetail)
        strDetail = SanitizeResponse(strDetail)
        strDetail = strDetail.Replace(StringTable.StringTable.GetString(81752), "").Replace(StringTable.StringTable.GetString(81758), "").Trim()
        strDetail = CollapseRepeats(strDetail)

        ' Extra text is appended to the name only when it is non-empty, so there is no dangling
        ' separator.
        If Not strExtra.Equals("") Then
            strName = strName + StringTable.StringTable.GetString(81764) + strExtra
            strName = CollapseRepeats(strName)
        End If

        ' Each field sits between an opening and a closing string that both include iWirelessTech.
        ' For example, with iWirelessTech = 3, "3" appears twice per field, ten times in total. A
        ' final closing string is then appended.
        buffer = ""
        buffer = buffer + StringTable.StringTable.GetString(81770) + CStr(iWirelessTech) + StringTable.StringTable.GetString(81788) + strCategory + StringTable.StringTable.GetString(81794) + CStr(iWirelessTech) + StringTable.StringTable.GetString(81814)
        buffer = buffer + StringTable.StringTable.GetString(81820) + CStr(iWirelessTech) + StringTable.StringTable.GetString(81832) + strDetail + StringTable.StringTable.GetString(81838) + CStr(iWirelessTech) + StringTable.StringTable.GetString(81852)
        buffer = buffer + StringTable.StringTable.GetString(81858) + CStr(iWirelessTech) + StringTable.StringTable.GetString(81872) + strName + StringTable.StringTable.GetString(81878) + CStr(iWirelessTech) + StringTable.StringTable.GetString(81894)
        buffer = buffer + StringTable.StringTable.GetString(81900) + CStr(iWirelessTech) + StringTable.StringTable.GetString(81916) + strStatus + StringTable.StringTable.GetString(81922) + CStr(iWirelessTech) + StringTable.StringTable.GetString(81940)
        buffer = buffer + StringTable.StringTable.GetString(81946) + CStr(iWirelessTech) + StringTable.StringTable.GetString(81960) + strKind + StringTable.StringTable.GetString(81966) + CStr(iWirelessTech) + StringTable.StringTable.GetString(81982)
        buffer += StringTable.StringTable.GetString(81988)

        ' Records a success outcome for the session before the marker file check.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(82038)
        ' The file is written only if the checked path does not exist, so an existing file is left
        ' untouched.
        If Not System.IO.File.Exists(StringTable.StringTable.GetString(82048)) Then System.IO.File.WriteAllText(StringTable.StringTable.GetString(82076), StringTable.StringTable.GetString(82104))
        ' Setting this makes later LoadCachedRecord calls in this instance return early.
        bFoundVLanTemplateFromBackEnd = True

        Return buffer

    End Function


    ''' <summary>
    ''' Builds a three-field record (detail, name, status) unless a template was already found. A
    ''' found template is signalled either by the file check or by an earlier BuildRecord success.
    ''' </summary>
    Private Function LoadCachedRecord(ByVal iWirelessTech As Integer, ByVal strText As String) As String
        Dim buffer As String
        Dim strDetail As String = ""
        Dim strName As String = ""
        Dim strStatus As String = ""

        ' The file test can set the flag even when BuildRecord never ran in this instance, for
        ' example in a previous run.
        If System.IO.File.Exists(StringTable.StringTable.GetString(82110)) Then bFoundVLanTemplateFromBackEnd = True
        If bFoundVLanTemplateFromBackEnd Then
            Return StringTable.StringTable.GetString(82138)
        End If

        ' The name is extracted by a single marker pair with no fallbacks. One table string is
        ' removed and another is replaced before the shared cleaning.
        Call TryExtractBetween(strText, StringTable.StringTable.GetString(82210), StringTable.StringTable.GetString(82224), strName)
        strName = strName.Replace(StringTable.StringTable.GetString(82234), "").Replace(StringTable.StringTable.GetString(82240), StringTable.StringTable.GetString(82246)).Trim()
        strName = strName.Replace(StringTable.StringTable.GetString(82252), "")
        strName = SanitizeResponse(strName)
        strName = CollapseRepeats(strName)
        strName = TrimResponsePrefix(strName)

        ' strStatus is never assigned in this method, so the status element is emitted with an
        ' empty value.
        Call TryExtractBetween(strText, StringTable.StringTable.GetString(82268), StringTable.StringTable.GetString(82282), strDetail)
        strDetail = SanitizeResponse(strDetail)
        strDetail = CollapseRepeats(strDetail)

        buffer = ""
        buffer = buffer + StringTable.StringTable.GetString(82292) + CStr(iWirelessTech) + StringTable.StringTable.GetString(82304) + strDetail + StringTable.StringTable.GetString(82310) + CStr(iWirelessTech) + StringTable.StringTable.GetString(82324)
        buffer = buffer + StringTable.StringTable.GetString(82330) + CStr(iWirelessTech) + StringTable.StringTable.GetString(82344) + strName + StringTable.StringTable.GetString(82350) + CStr(iWirelessTech) + StringTable.StringTable.GetString(82366)
        buffer = buffer + StringTable.StringTable.GetString(82372) + CStr(iWirelessTech) + StringTable.StringTable.GetString(82388) + strStatus + StringTable.StringTable.GetString(82394) + CStr(iWirelessTech) + StringTable.StringTable.GetString(82412)
        buffer += StringTable.StringTable.GetString(82418)

        ' Unlike BuildRecord, this path neither sets the flag nor touches any file.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(82476)

        Return buffer

    End Function


    ''' <summary>
    ''' Parses the text by position: it anchors on a marker, reads state and detail by marker pair,
    ''' then walks forward through successive markers to take two name pieces. Any missing marker
    ''' returns its own fixed table string.
    ''' </summary>
    Private Function ParseRecord2(ByVal iWirelessTech As Integer, ByVal strText As String) As String
        Dim iStart As Integer
        Dim strName As String
        Dim strKind As String
        Dim strState As String
        Dim buffer As String
        Dim strDetail As String = ""
        strName = ""
        strState = ""
        strKind = ""
        Dim strTail As String = ""
        iStart = 0

        iStart = strText.IndexOf(StringTable.StringTable.GetString(82486))
        If iStart < 0 Then
            Return StringTable.StringTable.GetString(82500)
        End If

        ' All later searches are relative to the anchor, so text before it is ignored.
        strText = strText.Substring(iStart)
        Call TryExtractBetween(strText, StringTable.StringTable.GetString(82544), StringTable.StringTable.GetString(82558), strState)
        strState = SanitizeResponse(strState)
        strState = TrimUnwantedEdges(strState).Replace(StringTable.StringTable.GetString(82564), "")
        strState = CollapseRepeats(strState).Trim()
        ' The kind is binary: one value when the state matches this exact string, otherwise the
        ' other.
        If strState.Equals(StringTable.StringTable.GetString(82570)) Then
            strKind = StringTable.StringTable.GetString(82576)
        Else
            strKind = StringTable.StringTable.GetString(82582)
        End If

        ' The detail is read before the positional walk, while strText still starts at the anchor.
        Call TryExtractBetween(strText, StringTable.StringTable.GetString(82588), StringTable.StringTable.GetString(82602), strDetail)
        strDetail = SanitizeResponse(strDetail)
        strDetail = TrimUnwantedEdges(strDetail)
        strDetail = CollapseRepeats(strDetail)

        ' Each Substring(iStart + 1) skips only the first character of the found marker. For
        ' example, in "ab|cd" with a marker found at 2, the result is "cd".
        iStart = strText.IndexOf(StringTable.StringTable.GetString(82608))
        If iStart < 0 Then
            Return StringTable.StringTable.GetString(82622)
        End If
        strText = strText.Substring(iStart + 1)

        iStart = strText.IndexOf(StringTable.StringTable.GetString(82666))
        If iStart < 0 Then
            Return StringTable.StringTable.GetString(82672)
        End If
        strText = strText.Substring(iStart + 1)

        ' The name is the text before this marker and is not removed from strText. The next search
        ' can therefore match the same position.
        iStart = strText.IndexOf(StringTable.StringTable.GetString(82716))
        If iStart < 0 Then
            Return StringTable.StringTable.GetString(82722)
        End If
        strName = strText.Substring(0, iStart)
        strName = SanitizeResponse(strName)

        iStart = strText.IndexOf(StringTable.StringTable.GetString(82766))
        If iStart < 0 Then
            Return StringTable.StringTable.GetString(82772)
        End If
        strText = strText.Substring(iStart + 1)

        ' Using <= 0 also rejects a marker at position 0, so an empty tail returns the failure
        ' string.
        iStart = strText.IndexOf(StringTable.StringTable.GetString(82816))
        If iStart <= 0 Then
            Return StringTable.StringTable.GetString(82822)
        End If
        strTail = strText.Substring(0, iStart)

        ' The two pieces are joined with a separator, then cleaned as one name.
        strName = strName + StringTable.StringTable.GetString(82866) + strTail
        strName = strName.Replace(StringTable.StringTable.GetString(82872), "").Replace(StringTable.StringTable.GetString(82878), StringTable.StringTable.GetString(82884)).Trim()
        strName = SanitizeResponse(strName)
        strName = CollapseRepeats(strName).Trim()
        strName = TrimResponsePrefix(strName)

        ' This uses the same wrapping scheme as the other builders, with iWirelessTech embedded in
        ' each opening and closing string for detail, name and state.
        buffer = ""
        buffer = buffer + StringTable.StringTable.GetString(82890) + CStr(iWirelessTech) + StringTable.StringTable.GetString(82902) + strDetail + StringTable.StringTable.GetString(82908) + CStr(iWirelessTech) + StringTable.StringTable.GetString(82922)
        buffer = buffer + StringTable.StringTable.GetString(82928) + CStr(iWirelessTech) + StringTable.StringTable.GetString(82942) + strName + StringTable.StringTable.GetString(82948) + CStr(iWirelessTech) + StringTable.StringTable.GetString(82964)
        buffer = buffer + StringTable.StringTable.GetString(82970) + CStr(iWirelessTech) + StringTable.StringTable.GetString(82986) + strState + StringTable.StringTable.GetString(82992) + CStr(iWirelessTech) + StringTable.StringTable.GetString(83010)
        buffer += StringTable.StringTable.GetString(83016)

        ' The success outcome is stored only after every marker along the walk has been found.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(83076)

        Return buffer

    End Function

End Class
End Namespace

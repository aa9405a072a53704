' Two private builders each turn one raw parameter definition string into a single record string
' keyed by a parameter number. Each one pulls pieces out of the definition by searching between
' pairs of marker strings taken from StringTable. Every piece goes through the same cleanup
' helpers: SanitizeResponse, CollapseRepeats and trimming. The six resulting fields are then
' joined into the return value, and each field is wrapped in text that repeats the number. Both
' builders write a fixed table string into Monitoring.SessionState.LastResult just before
' returning, so that shared value changes on every build.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Builds the record for parameter Para_No from sParaDef. The type field can be set by up to
    ''' three steps in sequence, and the last one that fires wins.
    ''' </summary>
    Private Function BuildItemEntry(ByVal Para_No As Integer, ByVal sParaDef As String) As String

        Dim bomStr, labelStr, unitStr, defStr, paraStr, extraStr, typeStr, nameStr, RetVal As String
        Dim commentStr As String = ""
        bomStr = ""
        nameStr = ""
        paraStr = ""
        typeStr = ""
        Dim checkStr As String = ""
        extraStr = ""

        ' paraStr and typeStr start empty and are handed to ClassifyMessage first, so the type
        ' overrides below replace whatever was chosen here.
        ClassifyMessage(sParaDef, paraStr, typeStr)

        '' parse para name
        TryExtractBetween(sParaDef, StringTable.StringTable.GetString(136132), StringTable.StringTable.GetString(136144), nameStr)
        ' checkStr is extracted with a second marker pair only so it can be compared against the
        ' name; it does not appear in the output.
        TryExtractBetween(sParaDef, StringTable.StringTable.GetString(136150), StringTable.StringTable.GetString(136162), checkStr)
        ' Both strings start empty, so this override also applies whenever both stay empty after
        ' extraction.
        If checkStr.Equals(nameStr) Then typeStr = StringTable.StringTable.GetString(136168)
        nameStr = SanitizeResponse(nameStr)
        nameStr = TrimUnwantedEdges(nameStr).Replace(StringTable.StringTable.GetString(136174), "")
        nameStr = CollapseRepeats(nameStr).Trim
        ' This runs after the comparison above, so a zero result replaces any type chosen earlier.
        ' For example, a parsed value of 7 leaves the type as it was, while 0 forces the table
        ' value.
        If ParseIntegerOrZero(nameStr) = 0 Then typeStr = StringTable.StringTable.GetString(136180)

        '' parse para unit
        unitStr = ""
        defStr = ""
        TryExtractBetween(sParaDef, StringTable.StringTable.GetString(136186), StringTable.StringTable.GetString(136204), unitStr)
        ' The second marker pair is used only when the first left the unit empty, so the first
        ' pair takes priority when both are present.
        If unitStr.Equals("") Then TryExtractBetween(sParaDef, StringTable.StringTable.GetString(136216), StringTable.StringTable.GetString(136234), unitStr)

        defStr = defStr.Replace(StringTable.StringTable.GetString(136250), "").Replace(StringTable.StringTable.GetString(136256), "").Trim
        defStr = defStr.Replace(StringTable.StringTable.GetString(136262), "")
        defStr = SanitizeResponse(defStr)
        defStr = CollapseRepeats(defStr).Trim

        ' The removals run before SanitizeResponse and CollapseRepeats. Trim runs again at the end
        ' to drop any spaces that the removals leave exposed.
        unitStr = unitStr.Replace(StringTable.StringTable.GetString(136270), "").Replace(StringTable.StringTable.GetString(136276), "").Trim
        unitStr = unitStr.Replace(StringTable.StringTable.GetString(136282), "")
        unitStr = SanitizeResponse(unitStr)
        unitStr = CollapseRepeats(unitStr).Trim

        ' The merged string is cleaned with its own set of removal strings. TrimResponsePrefix is
        ' its final cleanup step, before the extra text is appended further down.
        bomStr = MergeUniqueLines(defStr, unitStr)
        bomStr = bomStr.Replace(StringTable.StringTable.GetString(136290), "").Replace(StringTable.StringTable.GetString(136296), "").Trim
        bomStr = bomStr.Replace(StringTable.StringTable.GetString(136302), "")
        bomStr = SanitizeResponse(bomStr)
        bomStr = CollapseRepeats(bomStr).Trim
        bomStr = TrimResponsePrefix(bomStr).Trim

        labelStr = ""
        If defStr.Equals("") Then
            labelStr = unitStr
        Else
            labelStr = defStr & StringTable.StringTable.GetString(136310) & unitStr & StringTable.StringTable.GetString(136316)
        End If
        ' The label is cleaned after it is assembled, so these removals can also act on the
        ' joining text placed between the two parts.
        labelStr = labelStr.Replace(StringTable.StringTable.GetString(136322), "").Trim
        labelStr = labelStr.Replace(StringTable.StringTable.GetString(136330), "").Replace(StringTable.StringTable.GetString(136336), "").Trim
        labelStr = labelStr.Replace(StringTable.StringTable.GetString(136342), "")
        labelStr = SanitizeResponse(labelStr)

        ' The comment is edge-trimmed only after collapsing, whereas the name is edge-trimmed
        ' before collapsing.
        TryExtractBetween(sParaDef, StringTable.StringTable.GetString(136350), StringTable.StringTable.GetString(136368), commentStr)
        commentStr = SanitizeResponse(commentStr)
        commentStr = CollapseRepeats(commentStr)
        commentStr = TrimUnwantedEdges(commentStr)

        ' extraStr starts empty; if it stays empty, only the separator is added to bomStr below.
        TryExtractBetween(sParaDef, StringTable.StringTable.GetString(136374), StringTable.StringTable.GetString(136398), extraStr)
        extraStr = SanitizeResponse(extraStr)
        extraStr = CollapseRepeats(extraStr)

        ' The separator is appended unconditionally, even when extraStr is empty. CollapseRepeats
        ' runs again because the join can place repeated text side by side.
        bomStr = bomStr & StringTable.StringTable.GetString(136414) & extraStr
        bomStr = CollapseRepeats(bomStr)

        RetVal = ""
        ' Each of the six fields is written as opening text, the number, more text, the value,
        ' closing text and the number again. The fixed order is type, comment, merged text, label,
        ' name, para. For example, Para_No 3 puts "3" around each value twice, twelve times in
        ' total.
        RetVal = RetVal & StringTable.StringTable.GetString(136420) & CStr(Para_No) & StringTable.StringTable.GetString(136438) & typeStr & StringTable.StringTable.GetString(136444) & CStr(Para_No) & StringTable.StringTable.GetString(136464)
        RetVal = RetVal & StringTable.StringTable.GetString(136470) & CStr(Para_No) & StringTable.StringTable.GetString(136482) & commentStr & StringTable.StringTable.GetString(136488) & CStr(Para_No) & StringTable.StringTable.GetString(136502)
        RetVal = RetVal & StringTable.StringTable.GetString(136508) & CStr(Para_No) & StringTable.StringTable.GetString(136522) & bomStr & StringTable.StringTable.GetString(136528) & CStr(Para_No) & StringTable.StringTable.GetString(136544)
        RetVal = RetVal & StringTable.StringTable.GetString(136550) & CStr(Para_No) & StringTable.StringTable.GetString(136572) & labelStr & StringTable.StringTable.GetString(136578) & CStr(Para_No) & StringTable.StringTable.GetString(136602)
        RetVal = RetVal & StringTable.StringTable.GetString(136608) & CStr(Para_No) & StringTable.StringTable.GetString(136624) & nameStr & StringTable.StringTable.GetString(136630) & CStr(Para_No) & StringTable.StringTable.GetString(136648)
        RetVal = RetVal & StringTable.StringTable.GetString(136654) & CStr(Para_No) & StringTable.StringTable.GetString(136668) & paraStr & StringTable.StringTable.GetString(136674) & CStr(Para_No) & StringTable.StringTable.GetString(136690)
        ' A final fixed string closes the record after the six fields.
        RetVal &= StringTable.StringTable.GetString(136696)

        ' This shared session value is overwritten on every call, so a caller that needs the
        ' earlier value must read it before building the next entry.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(136768)
        Return RetVal

    End Function

    ''' <summary>
    ''' Follows the same pipeline as BuildItemEntry but with its own marker strings. It adds extra
    ''' fallbacks for the name and the extra text, and a marker test that forces both the type and
    ''' para fields.
    ''' </summary>
    Private Function BuildTaggedItemEntry(ByVal Para_No As Integer, ByVal sParaDef As String) As String

        Dim bomStr, labelStr, unitStr, defStr, paraStr, extraStr, typeStr, nameStr, RetVal As String
        Dim commentStr As String = ""
        bomStr = ""
        nameStr = ""
        paraStr = ""
        typeStr = ""
        extraStr = ""

        ClassifyMessage(sParaDef, paraStr, typeStr)
        ' This check runs right after ClassifyMessage, so finding the marker overrides both of its
        ' results. A zero name below can still replace the type, but paraStr keeps the value set
        ' here.
        If sParaDef.IndexOf(StringTable.StringTable.GetString(136778)) >= 0 Then
            typeStr = StringTable.StringTable.GetString(136798)
            paraStr = StringTable.StringTable.GetString(136804)
        End If

        '' parse para name
        TryExtractBetween(sParaDef, StringTable.StringTable.GetString(136810), StringTable.StringTable.GetString(136822), nameStr)
        ' The second marker pair is tried only when the first gave an empty name.
        If nameStr.Equals("") Then TryExtractBetween(sParaDef, StringTable.StringTable.GetString(136828), StringTable.StringTable.GetString(136840), nameStr)
        nameStr = SanitizeResponse(nameStr)
        nameStr = TrimUnwantedEdges(nameStr).Replace(StringTable.StringTable.GetString(136846), "")
        nameStr = CollapseRepeats(nameStr).Trim
        ' There is no checkStr comparison in this method, so this zero test is the only type
        ' override after the marker check.
        If ParseIntegerOrZero(nameStr) = 0 Then typeStr = StringTable.StringTable.GetString(136852)

        '' parse para unit
        unitStr = ""
        defStr = ""
        ' Only one marker pair is tried for the unit here, and there is no fallback.
        TryExtractBetween(sParaDef, StringTable.StringTable.GetString(136858), StringTable.StringTable.GetString(136874), unitStr)

        defStr = defStr.Replace(StringTable.StringTable.GetString(136890), "").Replace(StringTable.StringTable.GetString(136896), "").Trim
        defStr = defStr.Replace(StringTable.StringTable.GetString(136902), "")
        defStr = SanitizeResponse(defStr)
        defStr = CollapseRepeats(defStr).Trim

        unitStr = unitStr.Replace(StringTable.StringTable.GetString(136910), "").Replace(StringTable.StringTable.GetString(136916), "").Trim
        unitStr = unitStr.Replace(StringTable.StringTable.GetString(136922), "")
        unitStr = SanitizeResponse(unitStr)
        unitStr = CollapseRepeats(unitStr).Trim

        bomStr = MergeUniqueLines(defStr, unitStr)
        bomStr = bomStr.Replace(StringTable.StringTable.GetString(136930), "").Replace(StringTable.StringTable.GetString(136936), "").Trim
        bomStr = bomStr.Replace(StringTable.StringTable.GetString(136942), "")
        bomStr = SanitizeResponse(bomStr)
        bomStr = CollapseRepeats(bomStr).Trim
        bomStr = TrimResponsePrefix(bomStr).Trim

        labelStr = ""
        If defStr.Equals("") Then
            labelStr = unitStr
        Else
            labelStr = defStr & StringTable.StringTable.GetString(136950) & unitStr & StringTable.StringTable.GetString(136956)
        End If
        labelStr = labelStr.Replace(StringTable.StringTable.GetString(136962), "").Trim
        labelStr = labelStr.Replace(StringTable.StringTable.GetString(136970), "").Replace(StringTable.StringTable.GetString(136976), "").Trim
        labelStr = labelStr.Replace(StringTable.StringTable.GetString(136982), "")
        labelStr = SanitizeResponse(labelStr)

        TryExtractBetween(sParaDef, StringTable.StringTable.GetString(136990), StringTable.StringTable.GetString(137002), commentStr)
        commentStr = SanitizeResponse(commentStr)
        commentStr = CollapseRepeats(commentStr)
        commentStr = TrimUnwantedEdges(commentStr)

        ' Up to four marker pairs are tried in order, and the first that leaves extraStr non-empty
        ' wins. For example, if the first two give nothing and the third matches, the fourth is
        ' never tried.
        TryExtractBetween(sParaDef, StringTable.StringTable.GetString(137008), StringTable.StringTable.GetString(137030), extraStr)
        If extraStr.Equals("") Then TryExtractBetween(sParaDef, StringTable.StringTable.GetString(137038), StringTable.StringTable.GetString(137062), extraStr)
        If extraStr.Equals("") Then TryExtractBetween(sParaDef, StringTable.StringTable.GetString(137070), StringTable.StringTable.GetString(137094), extraStr)
        If extraStr.Equals("") Then TryExtractBetween(sParaDef, StringTable.StringTable.GetString(137100), StringTable.StringTable.GetString(137122), extraStr)
        extraStr = SanitizeResponse(extraStr)
        extraStr = CollapseRepeats(extraStr)

        ' As in BuildItemEntry, the separator is added even when every extraction attempt failed,
        ' and CollapseRepeats then runs over the joined text.
        bomStr = bomStr & StringTable.StringTable.GetString(137128) & extraStr
        bomStr = CollapseRepeats(bomStr)

        RetVal = ""
        ' The layout is the same six wrapped fields in the same order, built from this method's
        ' own table strings.
        RetVal = RetVal & StringTable.StringTable.GetString(137134) & CStr(Para_No) & StringTable.StringTable.GetString(137152) & typeStr & StringTable.StringTable.GetString(137158) & CStr(Para_No) & StringTable.StringTable.GetString(137178)
        RetVal = RetVal & StringTable.StringTable.GetString(137184) & CStr(Para_No) & StringTable.StringTable.GetString(137196) & commentStr & StringTable.StringTable.GetString(137202) & CStr(Para_No) & StringTable.StringTable.GetString(137216)
        RetVal = RetVal & StringTable.StringTable.GetString(137222) & CStr(Para_No) & StringTable.StringTable.GetString(137236) & bomStr & StringTable.StringTable.GetString(137242) & CStr(Para_No) & StringTable.StringTable.GetString(137258)
        RetVal = RetVal & StringTable.StringTable.GetString(137264) & CStr(Para_No) & StringTable.StringTable.GetString(137286) & labelStr & StringTable.StringTable.GetString(137292) & CStr(Para_No) & StringTable.StringTable.GetString(137316)
        RetVal = RetVal & StringTable.StringTable.GetString(137322) & CStr(Para_No) & StringTable.StringTable.GetString(137338) & nameStr & StringTable.StringTable.GetString(137344) & CStr(Para_No) & StringTable.StringTable.GetString(137362)
        RetVal = RetVal & StringTable.StringTable.GetString(137368) & CStr(Para_No) & StringTable.StringTable.GetString(137382) & paraStr & StringTable.StringTable.GetString(137388) & CStr(Para_No) & StringTable.StringTable.GetString(137404)
        RetVal &= StringTable.StringTable.GetString(137410)

        ' Same shared-state write as BuildItemEntry, but with a different table string, so a
        ' caller reading LastResult can observe a different value depending on which builder ran
        ' last.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(137482)
        Return RetVal

    End Function

End Class
End Namespace

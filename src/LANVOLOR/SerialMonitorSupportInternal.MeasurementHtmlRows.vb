' Turns one raw device reply into a row string built from looked-up fragments, with three layouts:
' a five-field report, a short three-field report and a timed report. Each function finds a start
' marker and drops everything before it, pulls fields out between marker pairs with
' TryExtractBetween, and runs each field through the shared cleanup helpers. It then joins the
' fields with fragments that carry the row number. A successful parse writes a fixed looked-up
' text to Monitoring.SessionState.LastResult. A missing marker returns a fixed looked-up text
' instead of a row and leaves that state alone.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Output text kept across calls; only ParseReport2 touches it, and it calls IndexOf on it, so
    ''' the field must hold a string, not Nothing, before that function runs.
    ''' </summary>
    Private _collectedOutput As String

    ''' <summary>
    ''' Builds a row with five cells in this order: flag, name, value, unit and note. The name gets
    ''' the extra RemoveEnclosedSection step, and the value and unit each have a fallback marker
    ''' pair.
    ''' </summary>
    Private Function ParseReport2(ByVal rowNumber As Integer, ByVal reply As String) As String
        Dim position As Integer

        Dim valueText As String
        Dim noteText As String
        Dim flagText As String
        Dim unitText As String
        Dim rowHtml As String

        Dim nameText As String = ""
        valueText = ""
        unitText = ""
        noteText = ""
        flagText = ""

        position = 0

        ' Cutting at the start marker means every later extraction and marker check sees only text
        ' from the marker on. For example, a marker at index 10 of a 50-character reply leaves 40
        ' characters.
        position = reply.IndexOf(StringTable.StringTable.GetString(22788))
        If position < 0 Then Return StringTable.StringTable.GetString(22806)
        reply = reply.Substring(position)

        ' The helper's return value is ignored, so a failed extraction leaves whatever the
        ' variable then holds, which starts as an empty string.
        TryExtractBetween(reply, StringTable.StringTable.GetString(22850), StringTable.StringTable.GetString(22864), nameText)
        nameText = RemoveEnclosedSection(nameText)
        nameText = SanitizeResponse(nameText)
        nameText = TrimUnwantedEdges(nameText)
        nameText = CollapseRepeats(nameText)

        TryExtractBetween(reply, StringTable.StringTable.GetString(22870), StringTable.StringTable.GetString(22888), valueText)
        ' Tries a second marker pair when the first gives nothing, or gives text containing a
        ' looked-up marker. Because this is Or rather than OrElse, IndexOf runs even when the
        ' value is empty.
        If valueText.Equals("") Or valueText.IndexOf(StringTable.StringTable.GetString(22898)) >= 0 Then TryExtractBetween(reply, StringTable.StringTable.GetString(22904), StringTable.StringTable.GetString(22922), valueText)
        ' The two looked-up substrings are removed and the text trimmed before the shared cleanup
        ' helpers run.
        valueText = valueText.Replace(StringTable.StringTable.GetString(22928), "").Replace(StringTable.StringTable.GetString(22934), "").Trim
        valueText = SanitizeResponse(valueText)
        valueText = CollapseRepeats(valueText)
        valueText = TrimResponsePrefix(valueText)

        TryExtractBetween(reply, StringTable.StringTable.GetString(22940), StringTable.StringTable.GetString(22960), unitText)
        unitText = SanitizeResponse(unitText)
        unitText = TrimUnwantedEdges(unitText)
        ' The check runs after cleanup, so a first extraction that the helpers reduce to empty
        ' also triggers the second marker pair.
        If unitText.Equals("") Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(22966), StringTable.StringTable.GetString(22986), unitText)
            unitText = SanitizeResponse(unitText)
            unitText = TrimUnwantedEdges(unitText)
        End If

        ' These checks overwrite one another, so order sets priority. The last check beats the
        ' first two, and the fourth beats the third. When nothing matches, the field stays
        ' empty.
        If reply.IndexOf(StringTable.StringTable.GetString(22992)) >= 0 Then noteText = StringTable.StringTable.GetString(23000)
        If reply.IndexOf(StringTable.StringTable.GetString(23006)) >= 0 Then noteText = StringTable.StringTable.GetString(23014)
        ' These checks search the whole cut reply, not the extracted fields, so a marker anywhere
        ' after the start marker sets the flag or note.
        If reply.IndexOf(StringTable.StringTable.GetString(23020)) >= 0 Then flagText = StringTable.StringTable.GetString(23028)
        If reply.IndexOf(StringTable.StringTable.GetString(23034)) >= 0 Then flagText = StringTable.StringTable.GetString(23046)
        If reply.IndexOf(StringTable.StringTable.GetString(23052)) >= 0 Then noteText = StringTable.StringTable.GetString(23120)

        rowHtml = ""

        ' Each field sits between two fragments, and both include the row number. For row 3, CStr
        ' gives "3" in both places.
        rowHtml &= StringTable.StringTable.GetString(23126) & CStr(rowNumber) & StringTable.StringTable.GetString(23144) & flagText & StringTable.StringTable.GetString(23150) & CStr(rowNumber) & StringTable.StringTable.GetString(23170)
        rowHtml &= StringTable.StringTable.GetString(23176) & CStr(rowNumber) & StringTable.StringTable.GetString(23188) & nameText & StringTable.StringTable.GetString(23194) & CStr(rowNumber) & StringTable.StringTable.GetString(23208)
        rowHtml &= StringTable.StringTable.GetString(23214) & CStr(rowNumber) & StringTable.StringTable.GetString(23228) & valueText & StringTable.StringTable.GetString(23234) & CStr(rowNumber) & StringTable.StringTable.GetString(23250)
        rowHtml &= StringTable.StringTable.GetString(23256) & CStr(rowNumber) & StringTable.StringTable.GetString(23272) & unitText & StringTable.StringTable.GetString(23278) & CStr(rowNumber) & StringTable.StringTable.GetString(23296)
        rowHtml &= StringTable.StringTable.GetString(23302) & CStr(rowNumber) & StringTable.StringTable.GetString(23316) & noteText & StringTable.StringTable.GetString(23322) & CStr(rowNumber) & StringTable.StringTable.GetString(23338)

        ' A single closing fragment ends the row after all five cells; field text goes in as
        ' cleaned, with no further escaping here.
        rowHtml &= StringTable.StringTable.GetString(23344)

        ' Reached only on success; the early return leaves LastResult unchanged.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(23404)
        ' Appends one looked-up text only when a different looked-up text is absent from the
        ' collected output.
        If _collectedOutput.IndexOf(StringTable.StringTable.GetString(23414)) < 0 Then _collectedOutput &= StringTable.StringTable.GetString(23466)

        Return rowHtml
    End Function

    ''' <summary>
    ''' Builds a three-cell row in the order name, value, unit. The unit is extracted first, but the
    ''' order of extraction does not affect the output. There are no fallback pairs and no flag or
    ''' note checks, and _collectedOutput is not touched.
    ''' </summary>
    Private Function ParseShortReport(ByVal rowNumber As Integer, ByVal reply As String) As String
        Dim position As Integer

        Dim valueText As String
        Dim unitText As String
        Dim rowHtml As String

        Dim nameText As String = ""
        valueText = ""
        unitText = ""

        position = 0

        position = reply.IndexOf(StringTable.StringTable.GetString(23518))
        If position < 0 Then Return StringTable.StringTable.GetString(23526)
        reply = reply.Substring(position)

        TryExtractBetween(reply, StringTable.StringTable.GetString(23570), StringTable.StringTable.GetString(23578), unitText)
        unitText = SanitizeResponse(unitText)
        unitText = TrimUnwantedEdges(unitText)

        ' Unlike ParseReport2, the name here skips RemoveEnclosedSection.
        TryExtractBetween(reply, StringTable.StringTable.GetString(23584), StringTable.StringTable.GetString(23600), nameText)
        nameText = SanitizeResponse(nameText)
        nameText = TrimUnwantedEdges(nameText)
        nameText = CollapseRepeats(nameText)

        TryExtractBetween(reply, StringTable.StringTable.GetString(23606), StringTable.StringTable.GetString(23622), valueText)
        valueText = valueText.Replace(StringTable.StringTable.GetString(23638), "").Replace(StringTable.StringTable.GetString(23644), "").Trim
        valueText = SanitizeResponse(valueText)
        valueText = CollapseRepeats(valueText)
        valueText = TrimResponsePrefix(valueText)

        rowHtml = ""

        rowHtml &= StringTable.StringTable.GetString(23650) & CStr(rowNumber) & StringTable.StringTable.GetString(23662) & nameText & StringTable.StringTable.GetString(23668) & CStr(rowNumber) & StringTable.StringTable.GetString(23682)
        rowHtml &= StringTable.StringTable.GetString(23688) & CStr(rowNumber) & StringTable.StringTable.GetString(23702) & valueText & StringTable.StringTable.GetString(23708) & CStr(rowNumber) & StringTable.StringTable.GetString(23724)
        rowHtml &= StringTable.StringTable.GetString(23730) & CStr(rowNumber) & StringTable.StringTable.GetString(23746) & unitText & StringTable.StringTable.GetString(23752) & CStr(rowNumber) & StringTable.StringTable.GetString(23770)

        ' The closing fragment and the LastResult text are separate table entries from those in
        ' ParseReport2.
        rowHtml &= StringTable.StringTable.GetString(23776)

        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(23824)

        Return rowHtml
    End Function

    ''' <summary>
    ''' Like ParseShortReport, but the reply is cut twice: the name comes from the first cut, and
    ''' the value and unit come only from text after a second marker.
    ''' </summary>
    Private Function ParseTimedReport(ByVal rowNumber As Integer, ByVal reply As String) As String
        Dim position As Integer

        Dim valueText As String
        Dim unitText As String
        Dim rowHtml As String

        Dim nameText As String = ""
        valueText = ""
        unitText = ""

        position = 0

        position = reply.IndexOf(StringTable.StringTable.GetString(23834))
        If position < 0 Then Return StringTable.StringTable.GetString(23860)
        reply = reply.Substring(position)

        ' The name is extracted before the second cut, so it may come from text that lies before
        ' the second marker.
        TryExtractBetween(reply, StringTable.StringTable.GetString(23904), StringTable.StringTable.GetString(23930), nameText)
        nameText = SanitizeResponse(nameText)
        nameText = TrimUnwantedEdges(nameText)
        nameText = CollapseRepeats(nameText)

        ' The second marker is searched in the already cut reply. If it is missing, the function
        ' returns a different fixed text and discards the name already read.
        position = reply.IndexOf(StringTable.StringTable.GetString(23936))
        If position < 0 Then Return StringTable.StringTable.GetString(23942)
        ' Adding one skips only the marker's first character. A marker at index 12 leaves text
        ' from index 13, so a longer marker's remaining characters stay in the text.
        reply = reply.Substring(position + 1)

        TryExtractBetween(reply, StringTable.StringTable.GetString(23986), StringTable.StringTable.GetString(23996), valueText)
        valueText = valueText.Replace(StringTable.StringTable.GetString(24006), "").Replace(StringTable.StringTable.GetString(24012), "").Trim
        valueText = SanitizeResponse(valueText)
        valueText = CollapseRepeats(valueText)
        valueText = TrimResponsePrefix(valueText)

        TryExtractBetween(reply, StringTable.StringTable.GetString(24018), StringTable.StringTable.GetString(24034), unitText)
        unitText = SanitizeResponse(unitText)
        unitText = TrimUnwantedEdges(unitText)

        rowHtml = ""

        rowHtml &= StringTable.StringTable.GetString(24040) & CStr(rowNumber) & StringTable.StringTable.GetString(24052) & nameText & StringTable.StringTable.GetString(24058) & CStr(rowNumber) & StringTable.StringTable.GetString(24072)
        rowHtml &= StringTable.StringTable.GetString(24078) & CStr(rowNumber) & StringTable.StringTable.GetString(24092) & valueText & StringTable.StringTable.GetString(24098) & CStr(rowNumber) & StringTable.StringTable.GetString(24114)
        rowHtml &= StringTable.StringTable.GetString(24120) & CStr(rowNumber) & StringTable.StringTable.GetString(24136) & unitText & StringTable.StringTable.GetString(24142) & CStr(rowNumber) & StringTable.StringTable.GetString(24160)

        rowHtml &= StringTable.StringTable.GetString(24166)

        ' As in the other layouts, LastResult is set only after the whole row is built.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(24238)

        Return rowHtml
    End Function


End Class
End Namespace

' Turns one line of text received from a monitored unit into a formatted multi-field report
' string, in three variants. Each parser finds fields between pairs of start and end markers
' fetched from StringTable. It runs each extracted value through the shared clean-up helpers in a
' per-field order, then appends one block per field, each block tagged with the unit number.
' ParseShortReport2 and ParseAuxiliaryReport first cut the line to begin at an anchor marker and
' return a fixed table string when that anchor is absent, while ParseFullReport returns early on
' any of four markers. On the success path each parser writes a fixed table string into
' Monitoring.SessionState.LastResult.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Reports five values in this order: statusText, kindText, TempCompString, AirTempString (with
    ''' TopTempString appended) and TemperatureSetPointEditString.
    ''' </summary>
    Private Function ParseFullReport(ByVal Unit As Integer, ByVal line1 As String) As String

        Dim pos As Integer
        Dim TopTempString As String = ""
        Dim TemperatureSetPointEditString As String = ""
        Dim AirTempString As String = ""
        Dim DefrostStatusString As String = ""
        Dim TempCompString As String = ""
        Dim TopTempPart As String = ""

        Dim kindText As String = ""
        Dim statusText As String = ""

        pos = 0
        Dim linedata() As String

        ' The four markers are tested in this order and the first one found decides the returned
        ' text. On these paths no field is parsed and SessionState.LastResult is left unchanged.
        ' IndexOf with a string argument is a case-sensitive, culture-aware search, so a marker
        ' differing only in letter case does not match.
        If line1.IndexOf(StringTable.GetString(17566)) >= 0 Then
            Return StringTable.GetString(17590)
        ElseIf line1.IndexOf(StringTable.GetString(17642)) >= 0 Then
            Return StringTable.GetString(17654)
        ElseIf line1.IndexOf(StringTable.GetString(17702)) >= 0 Then
            Return StringTable.GetString(17714)
        ElseIf line1.IndexOf(StringTable.GetString(17762)) >= 0 Then
            Return StringTable.GetString(17782)
        End If

        ' kindText and statusText are handed to ClassifyMessage for their starting values. The
        ' marker checks below run afterwards and replace statusText, or both values, when their
        ' markers are present, so they take priority over the classification.
        ClassifyMessage(line1, kindText, statusText)

        ' A match on either marker sets statusText alone. The next check runs later, so it wins
        ' when both marker sets are present.
        If line1.IndexOf(StringTable.GetString(17832)) >= 0 Or line1.IndexOf(StringTable.GetString(17846)) >= 0 Then statusText = StringTable.GetString(17860)
        If line1.IndexOf(StringTable.GetString(17866)) >= 0 Then
            statusText = StringTable.GetString(17886)
            kindText = StringTable.GetString(17892)
        End If

        ' Unlike the other two parsers, the line is not cut to an anchor first, so every
        ' extraction here searches the whole input line.
        TryExtractBetween(line1, StringTable.GetString(17898), StringTable.GetString(17912), TempCompString)
        TempCompString = SanitizeResponse(TempCompString)
        TempCompString = TrimUnwantedEdges(TempCompString)
        TempCompString = CollapseRepeats(TempCompString)

        TryExtractBetween(line1, StringTable.GetString(17918), StringTable.GetString(17932), AirTempString)
        ' The second marker pair is only a fallback: it is tried just when the first extraction
        ' left AirTempString empty, so a match on the first pair takes precedence.
        If AirTempString.Equals("") Then TryExtractBetween(line1, StringTable.GetString(17946), StringTable.GetString(17960), AirTempString)
        AirTempString = SanitizeResponse(AirTempString)
        AirTempString = CollapseRepeats(AirTempString)
        ' AirTempString gets TrimResponsePrefix instead of TrimUnwantedEdges, and collapsing runs
        ' before the prefix trim rather than after it.
        AirTempString = TrimResponsePrefix(AirTempString)

        TryExtractBetween(line1, StringTable.GetString(17966), StringTable.GetString(17980), TopTempString)
        If TopTempString.Equals("") Then TryExtractBetween(line1, StringTable.GetString(17990), StringTable.GetString(18004), TopTempString)
        TopTempString = SanitizeResponse(TopTempString)


        ' The strict 0 < pos test means a marker found at index 0 is ignored and the string is
        ' kept whole. For a later match, the tail from the marker onward (marker included) is
        ' taken with another table string removed. That tail replaces TopTempString only if
        ' something survives collapsing, so an empty tail keeps the full extracted value.
        pos = TopTempString.IndexOf(StringTable.GetString(18020))
        If 0 < pos Then
            TopTempPart = TopTempString.Substring(pos).Replace(StringTable.GetString(18036), "")
            TopTempPart = CollapseRepeats(TopTempPart)
            If Not TopTempPart.Equals("") Then TopTempString = TopTempPart
        End If

        ' Both removals are skipped for an empty string, and SanitizeResponse runs once more after
        ' them so whatever they leave behind is cleaned again.
        If Not TopTempString.Equals("") Then TopTempString = TopTempString.Replace(StringTable.GetString(18052), "")
        If Not TopTempString.Equals("") Then TopTempString = TopTempString.Replace(StringTable.GetString(18096), "")
        TopTempString = SanitizeResponse(TopTempString)

        ' The separator and TopTempString are appended even when TopTempString is empty, so the
        ' air field carries the separator in that case. CollapseRepeats then runs over the joined
        ' text.
        AirTempString += StringTable.GetString(18134) & TopTempString

        AirTempString = CollapseRepeats(AirTempString)

        TryExtractBetween(line1, StringTable.GetString(18140), StringTable.GetString(18152), TemperatureSetPointEditString)
        TemperatureSetPointEditString = SanitizeResponse(TemperatureSetPointEditString)
        TemperatureSetPointEditString = TrimUnwantedEdges(TemperatureSetPointEditString)
        TemperatureSetPointEditString = CollapseRepeats(TemperatureSetPointEditString)

        Dim report As String = ""
        ' Each block fills an 8-slot array (New String(7) gives indices 0 to 7): the report so
        ' far, a table string, the unit, a table string, the field value, a table string, the unit
        ' again, and a closing table string. Unit is an Integer converted to text on assignment,
        ' so Unit 3 puts "3" in slots 2 and 6. String.Concat then joins the slots into the new
        ' report.
        linedata = New String(7) {}
        linedata(0) = report
        linedata(1) = StringTable.GetString(18158)
        linedata(2) = Unit
        linedata(3) = StringTable.GetString(18176)
        linedata(4) = statusText
        linedata(5) = StringTable.GetString(18182)
        linedata(6) = Unit
        linedata(7) = StringTable.GetString(18202)

        report = String.Concat(linedata)

        linedata = New String(7) {}
        linedata(0) = report
        linedata(1) = StringTable.GetString(18208)
        linedata(2) = Unit
        linedata(3) = StringTable.GetString(18222)
        linedata(4) = kindText
        linedata(5) = StringTable.GetString(18228)
        linedata(6) = Unit
        linedata(7) = StringTable.GetString(18244)

        report = String.Concat(linedata)

        linedata = New String(7) {}
        linedata(0) = report
        linedata(1) = StringTable.GetString(18250)
        linedata(2) = Unit
        linedata(3) = StringTable.GetString(18262)
        linedata(4) = TempCompString
        linedata(5) = StringTable.GetString(18268)
        linedata(6) = Unit
        linedata(7) = StringTable.GetString(18282)

        report = String.Concat(linedata)

        linedata = New String(7) {}
        linedata(0) = report
        linedata(1) = StringTable.GetString(18288)
        linedata(2) = Unit
        linedata(3) = StringTable.GetString(18302)
        linedata(4) = AirTempString
        linedata(5) = StringTable.GetString(18308)
        linedata(6) = Unit
        linedata(7) = StringTable.GetString(18324)

        report = String.Concat(linedata)

        linedata = New String(7) {}
        linedata(0) = report
        linedata(1) = StringTable.GetString(18330)
        linedata(2) = Unit
        linedata(3) = StringTable.GetString(18346)
        linedata(4) = TemperatureSetPointEditString
        linedata(5) = StringTable.GetString(18352)
        linedata(6) = Unit
        linedata(7) = StringTable.GetString(18370)

        report = String.Concat(linedata)

        ' The closing table string is appended once, after all field blocks.
        report += StringTable.GetString(18376)

        ' LastResult is set only here, at the end of a full parse, never on the early-return paths
        ' above.
        Monitoring.SessionState.LastResult = StringTable.GetString(18448)

        Return report
    End Function

    ''' <summary>
    ''' Reports SetPointEditString, AmbientTempString and HotspotTempString, in that output order,
    ''' which differs from the order in which they are extracted.
    ''' </summary>
    Private Function ParseShortReport2(ByVal Unit As Integer, ByVal line1 As String) As String

        Dim pos As Integer
        Dim AmbientTempString As String = ""
        Dim SuctionString As String = ""
        Dim SetPointEditString As String = ""
        Dim HotspotTempString As String = ""
        Dim TopTempString As String = ""
        Dim DefrostStatusString As String = ""
        Dim TempCompString As String = ""
        pos = 0

        ' Everything before the anchor marker is dropped, so the extraction markers below are only
        ' searched from the anchor onward. For example, an anchor at index 12 makes line1 the
        ' substring from 12, with the anchor itself now at index 0. A missing anchor returns a
        ' fixed table string without touching LastResult.
        pos = line1.IndexOf(StringTable.GetString(18458))
        If pos < 0 Then Return StringTable.GetString(18472)
        line1 = line1.Substring(pos)

        TryExtractBetween(line1, StringTable.GetString(18516), StringTable.GetString(18536), AmbientTempString)
        ' The second pair is tried only when the first extraction left AmbientTempString empty.
        If AmbientTempString.Equals("") Then TryExtractBetween(line1, StringTable.GetString(18542), StringTable.GetString(18562), AmbientTempString)
        AmbientTempString = SanitizeResponse(AmbientTempString)
        AmbientTempString = CollapseRepeats(AmbientTempString)
        AmbientTempString = TrimResponsePrefix(AmbientTempString)

        TryExtractBetween(line1, StringTable.GetString(18568), StringTable.GetString(18588), SetPointEditString)
        SetPointEditString = SanitizeResponse(SetPointEditString)
        SetPointEditString = TrimUnwantedEdges(SetPointEditString)
        SetPointEditString = CollapseRepeats(SetPointEditString)

        TryExtractBetween(line1, StringTable.GetString(18594), StringTable.GetString(18612), HotspotTempString)
        HotspotTempString = SanitizeResponse(HotspotTempString)
        HotspotTempString = TrimUnwantedEdges(HotspotTempString)
        HotspotTempString = CollapseRepeats(HotspotTempString)

        Dim report As String = ""

        ' Dim linedata(7) declares the same 8-slot array shape that every block uses.
        Dim linedata(7) As String
        linedata(0) = report
        linedata(1) = StringTable.GetString(18618)
        linedata(2) = Unit
        linedata(3) = StringTable.GetString(18630)
        linedata(4) = SetPointEditString
        linedata(5) = StringTable.GetString(18636)
        linedata(6) = Unit
        linedata(7) = StringTable.GetString(18650)
        report = String.Concat(linedata)

        linedata = New String(7) {}
        linedata(0) = report
        linedata(1) = StringTable.GetString(18656)
        linedata(2) = Unit
        linedata(3) = StringTable.GetString(18670)
        linedata(4) = AmbientTempString
        linedata(5) = StringTable.GetString(18676)
        linedata(6) = Unit
        linedata(7) = StringTable.GetString(18692)
        report = String.Concat(linedata)

        linedata = New String(7) {}
        linedata(0) = report
        linedata(1) = StringTable.GetString(18698)
        linedata(2) = Unit
        linedata(3) = StringTable.GetString(18714)
        linedata(4) = HotspotTempString
        linedata(5) = StringTable.GetString(18720)
        linedata(6) = Unit
        linedata(7) = StringTable.GetString(18738)
        report = String.Concat(linedata)

        report += StringTable.GetString(18744)

        ' As in the other parsers, LastResult is written only when parsing reaches the end.
        Monitoring.SessionState.LastResult = StringTable.GetString(18816)

        Return report
    End Function

    ''' <summary>
    ''' Reports five values: TopTempString and DefrostStatusString are each one of two fixed table
    ''' strings chosen by marker presence, while TempCompString, AuxTempString and SetPoint come
    ''' from marker-delimited extraction.
    ''' </summary>
    Private Function ParseAuxiliaryReport(ByVal Unit As Integer, ByVal line1 As String) As String

        Dim pos As Integer
        Dim TopTempString As String = ""
        Dim CoolStatusString As String = ""
        Dim SetPoint As String = ""
        Dim AuxTempString As String = ""
        Dim DefrostStatusString As String = ""
        Dim TempCompString As String = ""
        pos = 0

        ' Same anchor rule as ParseShortReport2: a missing anchor returns a fixed table string,
        ' otherwise the line is cut to start at the anchor.
        pos = line1.IndexOf(StringTable.GetString(18826))
        If pos < 0 Then Return StringTable.GetString(18838)
        line1 = line1.Substring(pos)

        TryExtractBetween(line1, StringTable.GetString(18882), StringTable.GetString(18894), SetPoint)
        SetPoint = SanitizeResponse(SetPoint)
        SetPoint = TrimUnwantedEdges(SetPoint)
        SetPoint = CollapseRepeats(SetPoint)

        ' Either of the two markers selects the first string, and the second is used only when
        ' neither appears in the cut line. VB's Or evaluates both IndexOf calls rather than
        ' stopping at the first match.
        If line1.IndexOf(StringTable.GetString(18900)) >= 0 Or line1.IndexOf(StringTable.GetString(18910)) >= 0 Then
            TopTempString = StringTable.GetString(18922)
        Else
            TopTempString = StringTable.GetString(18928)
        End If

        ' Same two-marker choice as above, made independently, so both flags can take their first
        ' string at once.
        If line1.IndexOf(StringTable.GetString(18934)) >= 0 Or line1.IndexOf(StringTable.GetString(18942)) >= 0 Then
            DefrostStatusString = StringTable.GetString(18954)
        Else
            DefrostStatusString = StringTable.GetString(18960)
        End If

        TryExtractBetween(line1, StringTable.GetString(18966), StringTable.GetString(18980), TempCompString)
        TempCompString = SanitizeResponse(TempCompString)
        TempCompString = TrimUnwantedEdges(TempCompString)
        TempCompString = CollapseRepeats(TempCompString)

        TryExtractBetween(line1, StringTable.GetString(18986), StringTable.GetString(19000), AuxTempString)
        ' The fallback pair is tried only when the first extraction left AuxTempString empty.
        If AuxTempString.Equals("") Then TryExtractBetween(line1, StringTable.GetString(19014), StringTable.GetString(19028), AuxTempString)

        ' AuxTempString is cut before the first terminator marker ahead of any clean-up. With the
        ' terminator at index 5, only characters 0 to 4 are kept. Because the test is pos >= 0, a
        ' terminator at index 0 empties the value.
        pos = AuxTempString.IndexOf(StringTable.GetString(19034))
        If pos >= 0 Then AuxTempString = AuxTempString.Substring(0, pos)

        AuxTempString = SanitizeResponse(AuxTempString)
        AuxTempString = CollapseRepeats(AuxTempString)
        AuxTempString = TrimResponsePrefix(AuxTempString)

        Dim report As String = ""

        ' Output order is TopTempString, TempCompString, AuxTempString, SetPoint,
        ' DefrostStatusString, which is not the order in which the values were derived.
        Dim linedata(7) As String
        linedata(0) = report
        linedata(1) = StringTable.GetString(19044)
        linedata(2) = Unit
        linedata(3) = StringTable.GetString(19062)
        linedata(4) = TopTempString
        linedata(5) = StringTable.GetString(19068)
        linedata(6) = Unit
        linedata(7) = StringTable.GetString(19088)
        report = String.Concat(linedata)

        linedata = New String(7) {}
        linedata(0) = report
        linedata(1) = StringTable.GetString(19094)
        linedata(2) = Unit
        linedata(3) = StringTable.GetString(19106)
        linedata(4) = TempCompString
        linedata(5) = StringTable.GetString(19112)
        linedata(6) = Unit
        linedata(7) = StringTable.GetString(19126)
        report = String.Concat(linedata)

        linedata = New String(7) {}
        linedata(0) = report
        linedata(1) = StringTable.GetString(19132)
        linedata(2) = Unit
        linedata(3) = StringTable.GetString(19146)
        linedata(4) = AuxTempString
        linedata(5) = StringTable.GetString(19152)
        linedata(6) = Unit
        linedata(7) = StringTable.GetString(19168)
        report = String.Concat(linedata)

        linedata = New String(7) {}
        linedata(0) = report
        linedata(1) = StringTable.GetString(19174)
        linedata(2) = Unit
        linedata(3) = StringTable.GetString(19190)
        linedata(4) = SetPoint
        linedata(5) = StringTable.GetString(19196)
        linedata(6) = Unit
        linedata(7) = StringTable.GetString(19214)
        report = String.Concat(linedata)

        linedata = New String(7) {}
        linedata(0) = report
        linedata(1) = StringTable.GetString(19220)
        linedata(2) = Unit
        linedata(3) = StringTable.GetString(19234)
        linedata(4) = DefrostStatusString
        linedata(5) = StringTable.GetString(19240)
        linedata(6) = Unit
        linedata(7) = StringTable.GetString(19256)
        report = String.Concat(linedata)

        report += StringTable.GetString(19262)

        Monitoring.SessionState.LastResult = StringTable.GetString(19334)

        Return report
    End Function

End Class
End Namespace

' Turns one raw message into a fixed-layout text report for one item, in one of two forms:
' BuildSignalReport and BuildRecipeReport. Each pulls fields out of the message with
' TryExtractBetween, using start and end markers from StringTable. Each cleans those fields with
' SanitizeResponse, TrimUnwantedEdges and CollapseRepeats, and wraps every field in opening and
' closing text that carries itemIndex. The recipe builder can instead stop early and return a
' fixed table string. Only a completed report also writes a fixed table string into
' Monitoring.SessionState.LastResult.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    Private Function BuildSignalReport(ByVal itemIndex As Integer, ByVal message As String) As String
        Dim startIndex As Integer
        Dim endIndex As Integer
        Dim mainValue As String
        Dim statusValue As String
        Dim detailValue As String
        Dim labelValue As String
        Dim typeValue As String
        Dim report As String
        Dim extraValue As String = ""
        mainValue = ""
        labelValue = ""
        statusValue = ""
        typeValue = ""
        detailValue = ""
        Dim workText As String = ""

        ' ClassifyMessage gets the status and type variables first, so the two marker checks below
        ' can overwrite whatever it leaves in them.
        ClassifyMessage(message, statusValue, typeValue)

        If (message.IndexOf(StringTable.StringTable.GetString(29502)) >= 0) Then typeValue = StringTable.StringTable.GetString(29512)
        If (message.IndexOf(StringTable.StringTable.GetString(29518)) >= 0) Then statusValue = StringTable.StringTable.GetString(29526)

        ' The main value comes from the original message, not from a cleaned copy. If no text lies
        ' between the markers, mainValue keeps its initial empty string, and the steps below run
        ' on that.
        TryExtractBetween(message, StringTable.StringTable.GetString(29532), StringTable.StringTable.GetString(29546), mainValue)
        mainValue = SanitizeResponse(mainValue)
        mainValue = CollapseRepeats(mainValue)
        mainValue = mainValue.Replace(StringTable.StringTable.GetString(29560), "").Replace(StringTable.StringTable.GetString(29568), "").Replace(StringTable.StringTable.GetString(29578), "").Replace(StringTable.StringTable.GetString(29588), "")
        mainValue = mainValue.Replace(StringTable.StringTable.GetString(29598), "").Replace(StringTable.StringTable.GetString(29604), "").Trim()
        mainValue = mainValue.Replace(StringTable.StringTable.GetString(29610), "").Replace(StringTable.StringTable.GetString(29618), "")
        ' Cuts out one marked span: the text before the opening marker is kept, and the text from
        ' one character past the closing marker's position onward is kept. The cut only happens
        ' when the closing marker comes after the opening one. Otherwise workText is filled but
        ' mainValue is left as it was.
        startIndex = mainValue.IndexOf(StringTable.StringTable.GetString(29624))
        If (startIndex >= 0) Then
            workText = mainValue.Substring(0, startIndex)
            endIndex = mainValue.IndexOf(StringTable.StringTable.GetString(29630))
            If (endIndex >= 0) And (startIndex < endIndex) Then
                workText = workText + mainValue.Substring(endIndex + 1)
                mainValue = workText.Trim()
            End If
        End If
        ' Same span removal with a second pair of markers, applied to the result of the first
        ' removal.
        startIndex = mainValue.IndexOf(StringTable.StringTable.GetString(29636))
        If (startIndex >= 0) Then
            workText = mainValue.Substring(0, startIndex)
            endIndex = mainValue.IndexOf(StringTable.StringTable.GetString(29642))
            If (endIndex >= 0) And (startIndex < endIndex) Then
                workText = workText + mainValue.Substring(endIndex + 1)
                mainValue = workText.Trim()
            End If
        End If

        ' A second cleaning pass, because removing a span can leave repeated or stray characters
        ' where its two sides meet.
        mainValue = SanitizeResponse(mainValue)
        mainValue = CollapseRepeats(mainValue)

        ' The extra value is appended straight onto the main value without a separator. The
        ' CollapseRepeats call that follows then handles any repeats at the join.
        TryExtractBetween(message, StringTable.StringTable.GetString(29648), StringTable.StringTable.GetString(29662), extraValue)
        extraValue = extraValue.Replace(StringTable.StringTable.GetString(29670), "")

        mainValue = mainValue + extraValue
        mainValue = CollapseRepeats(mainValue)

        ' The label is extracted, sanitized, edge-trimmed and then collapsed, in that order.
        TryExtractBetween(message, StringTable.StringTable.GetString(29690), StringTable.StringTable.GetString(29704), labelValue)
        labelValue = SanitizeResponse(labelValue)
        labelValue = TrimUnwantedEdges(labelValue)
        labelValue = CollapseRepeats(labelValue)
        ' The detail value falls back to a second marker pair only when the first pair yields an
        ' empty string.
        TryExtractBetween(message, StringTable.StringTable.GetString(29714), StringTable.StringTable.GetString(29728), detailValue)
        If (detailValue.Equals("")) Then
            TryExtractBetween(message, StringTable.StringTable.GetString(29734), StringTable.StringTable.GetString(29748), detailValue)
        End If

        detailValue = detailValue.Replace(StringTable.StringTable.GetString(29754), "").Replace(StringTable.StringTable.GetString(29762), "").Replace(StringTable.StringTable.GetString(29772), "").Replace(StringTable.StringTable.GetString(29782), "").Replace(StringTable.StringTable.GetString(29792), "")
        detailValue = detailValue.Replace(StringTable.StringTable.GetString(29802), "").Replace(StringTable.StringTable.GetString(29808), "").Trim()
        detailValue = detailValue.Replace(StringTable.StringTable.GetString(29814), "").Replace(StringTable.StringTable.GetString(29822), "")
        ' Report fields in order: type, label, main, detail, status. Each is enclosed by table
        ' text built around itemIndex, and a fixed trailer closes the report.
        report = ""

        report = report & StringTable.StringTable.GetString(29828) & itemIndex & StringTable.StringTable.GetString(29846) & typeValue & StringTable.StringTable.GetString(29852) & itemIndex & StringTable.StringTable.GetString(29872)
        report = report & StringTable.StringTable.GetString(29878) & itemIndex & StringTable.StringTable.GetString(29890) & labelValue & StringTable.StringTable.GetString(29896) & itemIndex & StringTable.StringTable.GetString(29910)
        report = report & StringTable.StringTable.GetString(29916) & itemIndex & StringTable.StringTable.GetString(29930) & mainValue & StringTable.StringTable.GetString(29936) & itemIndex & StringTable.StringTable.GetString(29952)
        report = report & StringTable.StringTable.GetString(29958) & itemIndex & StringTable.StringTable.GetString(29974) & detailValue & StringTable.StringTable.GetString(29980) & itemIndex & StringTable.StringTable.GetString(29998)
        report = report & StringTable.StringTable.GetString(30004) & itemIndex & StringTable.StringTable.GetString(30018) & statusValue & StringTable.StringTable.GetString(30024) & itemIndex & StringTable.StringTable.GetString(30040)
        report = report & StringTable.StringTable.GetString(30046)

        ' LastResult is set only after the full report has been built.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(30092)
        Return report

    End Function

    Private Function BuildRecipeReport(ByVal itemIndex As Integer, ByVal message As String) As String
        Dim startIndex As Integer

        Dim mainValue As String
        Dim statusValue As String
        Dim detailValue As String
        Dim sectionText As String
        Dim typeValue As String
        Dim labelValue As String
        Dim tailText As String
        Dim report As String

        mainValue = ""
        detailValue = ""

        statusValue = ""
        typeValue = ""
        sectionText = ""
        labelValue = ""
        tailText = ""
        Dim workText As String = ""

        ' Both markers must be present for this fixed early result. A message with only one of
        ' them goes on to the next checks.
        If (message.IndexOf(StringTable.StringTable.GetString(30102)) >= 0) Then
            If (message.IndexOf(StringTable.StringTable.GetString(30114)) >= 0) Then
                Return StringTable.StringTable.GetString(30134)
            End If
        End If

        ' This check returns before classification, so ClassifyMessage never sees messages that
        ' match here. LastResult is not updated on any early return.
        If (message.IndexOf(StringTable.StringTable.GetString(30186)) >= 0) Then
            Return StringTable.StringTable.GetString(30206)
        End If

        ClassifyMessage(message, statusValue, typeValue)

        ' These overrides run in order, so when both status markers are present, the second one
        ' decides statusValue.
        If (message.IndexOf(StringTable.StringTable.GetString(30256)) >= 0) Then statusValue = StringTable.StringTable.GetString(30264)
        If (message.IndexOf(StringTable.StringTable.GetString(30270)) >= 0) Then statusValue = StringTable.StringTable.GetString(30286)
        If (message.IndexOf(StringTable.StringTable.GetString(30292)) >= 0) Then typeValue = StringTable.StringTable.GetString(30306)

        startIndex = 0
        ' Two alternative anchor markers are tried. The message is then cut to begin at whichever
        ' was found, so every later search ignores the text before it.
        startIndex = message.IndexOf(StringTable.StringTable.GetString(30312))
        If (startIndex < 0) Then
            startIndex = message.IndexOf(StringTable.StringTable.GetString(30330))
            If (startIndex < 0) Then
                Return StringTable.StringTable.GetString(30348)
            End If
        End If
        message = message.Substring(startIndex)

        ' A second anchor, searched in the already-shortened message, narrows the text again
        ' before the section is extracted.
        startIndex = message.IndexOf(StringTable.StringTable.GetString(30392))
        If (startIndex < 0) Then
            Return StringTable.StringTable.GetString(30402)
        End If
        message = message.Substring(startIndex)

        TryExtractBetween(message, StringTable.StringTable.GetString(30446), StringTable.StringTable.GetString(30456), sectionText)
        ' The section must contain the split marker. Text before it becomes the main value, and
        ' text from it onward becomes workText.
        startIndex = sectionText.IndexOf(StringTable.StringTable.GetString(30466))
        If (startIndex < 0) Then
            Return StringTable.StringTable.GetString(30472)
        End If

        mainValue = sectionText.Substring(0, startIndex)
        workText = sectionText.Substring(startIndex)
        startIndex = workText.IndexOf(StringTable.StringTable.GetString(30516))
        ' Text up to the next marker in workText is moved into mainValue only when that marker
        ' sits past index 3. A hit at index 0 to 3 leaves both values as they were.
        If (startIndex > 3) Then
            mainValue = mainValue + workText.Substring(0, startIndex)
            workText = workText.Substring(startIndex)
        End If

        workText = workText.Replace(StringTable.StringTable.GetString(30526), "")
        ' workText is cut at this marker when present. Only the part before it is kept for the
        ' report's second field.
        startIndex = workText.IndexOf(StringTable.StringTable.GetString(30536))
        If (startIndex >= 0) Then
            workText = workText.Substring(0, startIndex)
            workText = SanitizeResponse(workText)
        End If

        workText = SanitizeResponse(workText)
        workText = TrimUnwantedEdges(workText)
        workText = CollapseRepeats(workText)
        mainValue = mainValue.Replace(StringTable.StringTable.GetString(30542), "").Replace(StringTable.StringTable.GetString(30552), "").Replace(StringTable.StringTable.GetString(30560), "")
        mainValue = mainValue.Replace(StringTable.StringTable.GetString(30568), "").Replace(StringTable.StringTable.GetString(30574), "").Trim()

        mainValue = CollapseRepeats(mainValue).Trim()
        ' When the marker is present and the value has at least three characters, and the second
        ' character matches the table string, the first two characters are dropped. For example, a
        ' 10-character value becomes its last 8.
        If mainValue.IndexOf(StringTable.StringTable.GetString(30580)) >= 0 Then
            If mainValue.Length >= 3 Then
                If mainValue.Substring(1, 1).Equals(StringTable.StringTable.GetString(30586)) Then mainValue = mainValue.Substring(2)
            End If
        End If
        mainValue = mainValue.Replace(StringTable.StringTable.GetString(30592), StringTable.StringTable.GetString(30600))

        ' Strips leading copies of one character one at a time. It stops at the first other
        ' character or once the value has fewer than three characters, so a two-character value is
        ' never shortened here.
        Do While (mainValue.Length >= 3)
            If mainValue.Substring(0, 1).Equals(StringTable.StringTable.GetString(30608)) Then mainValue = mainValue.Substring(1) Else Exit Do
        Loop

        ' Removes the marker together with the run of numeric characters just before it.
        startIndex = mainValue.IndexOf(StringTable.StringTable.GetString(30614))
        If (startIndex >= 0) Then
            Dim cutIndex As Integer = startIndex
            ' Example: marker at index 6, digits at 4 and 5, non-digit at 3. cutIndex becomes 4,
            ' and characters 4 to 6 are removed. If every earlier character is numeric, or the
            ' marker is at index 0, cutIndex stays at startIndex and only the marker is removed.
            For ss = (startIndex - 1) To 0 Step -1
                If Not (IsNumeric(mainValue.Substring(ss, 1))) Then
                    cutIndex = ss + 1
                    Exit For
                End If
            Next
            mainValue = mainValue.Substring(0, cutIndex) & mainValue.Substring(startIndex + 1)
            mainValue = (CollapseRepeats(mainValue)).Trim()
        End If
        mainValue = CollapseRepeats(mainValue)
        ' A main value that still starts with this prefix after all cleaning ends the method with
        ' a fixed result instead of a report.
        If mainValue.StartsWith(StringTable.StringTable.GetString(30620)) Then
            Return StringTable.StringTable.GetString(30634)
        End If

        mainValue = CleanDelimitedValue(mainValue)
        ' workText gets a second full cleanup pass after the main value has been finished.
        workText = SanitizeResponse(workText)
        workText = TrimUnwantedEdges(workText)
        workText = CollapseRepeats(workText)

        tailText = ""
        startIndex = -1
        ' Up to five marker pairs are tried in turn until one fills labelValue. Each attempt also
        ' records where its own anchor marker sits in the message. startIndex therefore reflects
        ' the last pair tried, even when every pair came back empty.
        TryExtractBetween(message, StringTable.StringTable.GetString(30686), StringTable.StringTable.GetString(30698), labelValue)
        startIndex = message.IndexOf(StringTable.StringTable.GetString(30710))
        If (labelValue.Equals("")) Then
            TryExtractBetween(message, StringTable.StringTable.GetString(30722), StringTable.StringTable.GetString(30734), labelValue)
            startIndex = message.IndexOf(StringTable.StringTable.GetString(30740))
        End If
        If (labelValue.Equals("")) Then
            TryExtractBetween(message, StringTable.StringTable.GetString(30752), StringTable.StringTable.GetString(30768), labelValue)
            startIndex = message.IndexOf(StringTable.StringTable.GetString(30774))
        End If
        If (labelValue.Equals("")) Then
            TryExtractBetween(message, StringTable.StringTable.GetString(30790), StringTable.StringTable.GetString(30806), labelValue)
            startIndex = message.IndexOf(StringTable.StringTable.GetString(30812))
        End If
        If (labelValue.Equals("")) Then
            TryExtractBetween(message, StringTable.StringTable.GetString(30828), StringTable.StringTable.GetString(30840), labelValue)
            startIndex = message.IndexOf(StringTable.StringTable.GetString(30846))
        End If

        labelValue = labelValue.Replace(StringTable.StringTable.GetString(30858), "").Replace(StringTable.StringTable.GetString(30868), "").Replace(StringTable.StringTable.GetString(30876), "").Replace(StringTable.StringTable.GetString(30882), "")
        labelValue = labelValue.Replace(StringTable.StringTable.GetString(30888), "").Replace(StringTable.StringTable.GetString(30894), "").Trim()
        labelValue = TrimUnwantedEdges(labelValue)

        ' When the recorded anchor exists, the detail is searched only from that point on, with a
        ' second marker pair as fallback. The detail is cut at a terminator and appended to
        ' mainValue after a table separator.
        If (0 <= startIndex) Then
            tailText = message.Substring(startIndex)
            TryExtractBetween(tailText, StringTable.StringTable.GetString(30900), StringTable.StringTable.GetString(30910), detailValue)
            If (detailValue.Equals("")) Then TryExtractBetween(tailText, StringTable.StringTable.GetString(30920), StringTable.StringTable.GetString(30930), detailValue)
            detailValue = SanitizeResponse(detailValue)
            startIndex = detailValue.IndexOf(StringTable.StringTable.GetString(30938))
            If (0 <= startIndex) Then
                detailValue = detailValue.Substring(0, startIndex)

            End If
            mainValue = mainValue & StringTable.StringTable.GetString(30954) & detailValue
            mainValue = CollapseRepeats(mainValue)
        End If

        ' The recipe report orders its fields as type, workText, main, label and status. It uses
        ' the same opening and closing pattern around itemIndex as the signal report.
        report = ""
        report = report & StringTable.StringTable.GetString(30960) & itemIndex & StringTable.StringTable.GetString(30978) & typeValue & StringTable.StringTable.GetString(30984) & itemIndex & StringTable.StringTable.GetString(31004)
        report = report & StringTable.StringTable.GetString(31010) & itemIndex & StringTable.StringTable.GetString(31022) & workText & StringTable.StringTable.GetString(31028) & itemIndex & StringTable.StringTable.GetString(31042)
        report = report & StringTable.StringTable.GetString(31048) & itemIndex & StringTable.StringTable.GetString(31062) & mainValue & StringTable.StringTable.GetString(31068) & itemIndex & StringTable.StringTable.GetString(31084)
        report = report & StringTable.StringTable.GetString(31090) & itemIndex & StringTable.StringTable.GetString(31106) & labelValue & StringTable.StringTable.GetString(31112) & itemIndex & StringTable.StringTable.GetString(31130)
        report = report & StringTable.StringTable.GetString(31136) & itemIndex & StringTable.StringTable.GetString(31150) & statusValue & StringTable.StringTable.GetString(31156) & itemIndex & StringTable.StringTable.GetString(31172)
        report = report & StringTable.StringTable.GetString(31178)

        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(31232)
        Return report

    End Function
End Class
End Namespace

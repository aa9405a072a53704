' Turns the raw text of an electrical safety test report, captured over a serial link, into one
' comma-delimited record. Each parser cuts the text at fixed marker phrases and uses
' TryExtractBetween to pull the earth and insulation readings from between markers. Each piece is
' then cleaned with SanitizeResponse, CollapseRepeats and the trim helpers.
' ParseReportWithChecksum handles reports anchored on "Commerciële referentie" and also works out
' a test time. ParseReport handles the French-language layout and lets ClassifyMessage adjust unit
' and verdict. Both return "Format error" when a required marker is missing; otherwise they clear
' Monitoring.SessionState.LastResult and return the record.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Returns five fields (unit, serial number, readings, test time, verdict), each framed by
    ''' reportIndex, or "Format error" when any marker it cuts at is absent.
    ''' </summary>
    Private Function ParseReportWithChecksum(ByVal reportIndex As Integer, ByVal report As String) As String

        Dim serialNumber As String = ""
        Dim segment As String
        Dim result As String = ""
        Dim earthResult As String
        Dim insulationResult As String
        Dim spareText1 As String
        Dim verdict As String
        Dim position As Integer
        Dim spareText2 As String
        Dim spareText3 As String
        Dim unit As String
        Dim attempt As Integer
        Dim testTime As String
        Dim totalSeconds As Integer
        Dim seconds As Integer
        Dim secondsText As String
        Dim formattedResult As String ' this takes the whole report (Reports page format 1)

        testTime = ""
        verdict = ""
        unit = ""
        spareText2 = ""
        secondsText = ""
        spareText1 = ""
        spareText3 = ""

        position = 0

        ' Text before this anchor is discarded, so later searches only see the report body;
        ' without the anchor the report is rejected.
        position = report.IndexOf("Commerciële referentie")
        If position < 0 Then
            Return "Format error"
        End If

        report = report.Substring(position)

        verdict = "pass"
        ' The same fault marker decides both verdict and unit: a report containing it becomes fail
        ' in Ohm, otherwise pass in MOhm.
        If report.IndexOf("<<< Insulation fault") >= 0 Then verdict = "fail"

        unit = "MOhm"
        If report.IndexOf("<<< Insulation fault") >= 0 Then unit = "Ohm"

        TryExtractBetween(report, "Earth Continuity", "Commerciële referentie", serialNumber)
        serialNumber = SanitizeResponse(serialNumber)
        serialNumber = TrimUnwantedEdges(serialNumber)

        earthResult = ""
        insulationResult = ""

        ' The earth reading falls back through three start markers, each tried only while the
        ' earlier ones left it empty; the first two differ only in trailing spaces.
        TryExtractBetween(report, "1 Earth", "++++++++++++++", earthResult)
        If (earthResult.Equals("")) Then TryExtractBetween(report, "L1 <-> PE     ", "++++++++++++++", earthResult)
        If (earthResult.Equals("")) Then TryExtractBetween(report, "L1 <-> PE", "++++++++++++++", earthResult)


        TryExtractBetween(report, "L3 <-> PE     ", "500 VDC", insulationResult)


        ' Strips signs, spaces, unit text, separators and character code 194 so the earth reading
        ' is reduced to its figures before the shared cleanup.
        earthResult = earthResult.Replace("+", "").Replace("-", "").Replace(" ", "").Replace("A", "").Replace("MOhm", "").Replace("=", "").Replace("<", "").Replace(",", "").Replace(ChrW(194), "")
        earthResult = earthResult.Replace(ChrW(13), "").Replace(ChrW(10), "").Trim()
        earthResult = SanitizeResponse(earthResult)
        earthResult = CollapseRepeats(earthResult).Trim()

        insulationResult = insulationResult.Replace(ChrW(194), "").Replace(ChrW(13), "").Trim()
        insulationResult = SanitizeResponse(insulationResult)
        insulationResult = CollapseRepeats(insulationResult).Trim()

        ' Readings are joined as "earth - insulation", for example "0.12" and "550" give "0.12 -
        ' 550" before the final cleanup passes.
        result = earthResult & " - " & insulationResult
        result = result.Replace("<", "").Replace(ChrW(10), "").Trim()
        result = SanitizeResponse(result)
        result = CollapseRepeats(result).Trim()
        result = TrimResponsePrefix(result).Trim()

        ' Each cut drops everything before its marker, so every marker must appear after the
        ' previous one; any missing marker aborts before the record is built.
        position = report.IndexOf("Earth Continuity")
        If (position < 0) Then
            Return "Format error"
        End If

        report = report.Substring(position) ' deel af dat niet meer nodig is

        position = report.IndexOf("ApDdmfErrors")
        If (position < 0) Then
            Return "Format error"
        End If
        report = report.Substring(position) ' deel af dat niet meer nodig is

        position = report.IndexOf("")
        If (position < 0) Then
            Return "Format error"
        End If
        report = report.Substring(position) ' deel af dat niet meer nodig is

        position = report.IndexOf("Save the Report,")
        If (position < 0) Then
            Return "Format error"
        End If

        ' The +1 drops the first character of the marker, so the remaining text no longer starts
        ' with the full phrase.
        report = report.Substring(position + 1) ' deel af dat niet meer nodig is


        ' get timing 
        TryExtractBetween(report, "Test Time = ", "Tested voltage = ", testTime)
        testTime = SanitizeResponse(testTime)
        testTime = TrimUnwantedEdges(testTime)

        ' Used only when no "Test Time = " block was found: the time is built from the individual
        ' "Test Time: " entries instead.
        If testTime.Equals("") Then

            totalSeconds = 0
            seconds = 0

            For attempt = 1 To 20

                ' Each pass moves one character past the current entry, so the next IndexOf finds
                ' the following entry; a segment runs to that entry or to the end, and at most 20
                ' entries are read.
                position = report.IndexOf("Test Time: ")

                If (position < 0) Then Exit For
                report = report.Substring(position + 1)
                position = report.IndexOf("Test Time: ")
                If (position < 0) Then position = report.Length
                segment = report.Substring(0, position) ' deel af dat niet meer nodig is

                segment = CollapseRepeats(segment)

                position = segment.LastIndexOf(".")

                If (position < 0) Then Exit For

                ' The text from the last "." in the segment onward is taken as the seconds value.
                secondsText = segment.Substring(position)

                secondsText = SanitizeResponse(secondsText).Replace("s", "").Trim()
                ' A "1" is prefixed before parsing, so an empty value gives 1 and any result from
                ' 0 to 9 is skipped; "5" becomes 15 and "42" becomes 142, and those are the
                ' amounts summed.
                seconds = ParseIntegerOrZero("1" & secondsText)
                If ((0 <= seconds) And (seconds < 10)) Then

                    Continue For
                End If
                totalSeconds = totalSeconds + seconds

            Next attempt

            ' With no usable entries the time is "0".
            testTime = totalSeconds.ToString()

        End If

        formattedResult = ""

        ' Each field is written as ",index,value,index, ", e.g. reportIndex 3 and unit MOhm give
        ' ",3,MOhm,3, "; the record always ends with ",A12PE".
        formattedResult = formattedResult & "," & CStr(reportIndex) & "," & unit & "," & CStr(reportIndex) & ", "
        formattedResult = formattedResult & "," & CStr(reportIndex) & "," & serialNumber & "," & CStr(reportIndex) & ", "
        formattedResult = formattedResult & "," & CStr(reportIndex) & "," & result & "," & CStr(reportIndex) & ", "
        formattedResult = formattedResult & "," & CStr(reportIndex) & "," & testTime & "," & CStr(reportIndex) & ", "
        formattedResult = formattedResult & "," & CStr(reportIndex) & "," & verdict & "," & CStr(reportIndex) & ", "
        formattedResult &= ",A12PE"
        ' LastResult is cleared only on this success path; the "Format error" returns leave it
        ' untouched.
        Monitoring.SessionState.LastResult = ""
        Return formattedResult


    End Function

    ''' <summary>
    ''' Same framed five-field record, but the serial and the equipment reference carry a " Low
    ''' Voltage" label, and field four holds the equipment reference instead of a test time.
    ''' </summary>
    Private Function ParseReport(ByVal reportIndex As Integer, ByVal report As String) As String


        Dim serialNumber As String = ""
        Dim result As String = ""
        Dim earthResult As String
        Dim insulationResult As String
        Dim spareText1 As String
        Dim verdict As String
        Dim position As Integer
        Dim spareText2 As String
        Dim spareText3 As String
        Dim unit As String
        Dim equipmentReference As String
        Dim formattedResult As String ' this takes the whole report (Reports page format 1)

        equipmentReference = ""
        verdict = ""
        unit = ""
        spareText2 = ""
        spareText1 = ""
        spareText3 = ""

        position = 0

        ' Reports carrying this title are rejected outright, before any other parsing.
        If (report.IndexOf("Rapport d'essai Low voltage (Premiere ligne)") >= 0) Then

            Return "Format error"

        End If

        unit = "MOhm"
        ' The unit starts as MOhm; the fault marker or a continuity-test heading switches it to
        ' Ohm, while only the fault marker makes the verdict fail.
        If report.IndexOf("<<< Fault" & ChrW(201) & "d'isolation") >= 0 Then unit = "Ohm"
        If (report.IndexOf("Essai de continuit" & ChrW(233) & " de terre") >= 0) Then unit = "Ohm"

        verdict = "pass"
        If report.IndexOf("<<< Fault" & ChrW(201) & "d'isolation") >= 0 Then verdict = "fail"

        ' Er waren faalrapporten voor Earth Resistance, Earth Continuity en Earth resistance, voor de paniekknop test
        ClassifyMessage(report, verdict, unit)
        ' These checks run after ClassifyMessage, so insulation and "Essai 100%" reports always
        ' end as MOhm; an insulation report is fail when it holds the fault marker, else pass.
        If (report.IndexOf("Essais d'isolement") >= 0) Then
            unit = "MOhm"
            If report.IndexOf("<<< Fault" & ChrW(201) & "d'isolation") >= 0 Then verdict = "fail" Else verdict = "pass"
        End If

        If (report.IndexOf("Essai 100%") >= 0) Then
            unit = "MOhm"
            verdict = "pass"
        End If

        ' From here on only text from "Referentie" onward is searched, so markers earlier in the
        ' report are ignored.
        position = report.IndexOf("Referentie")
        If (position < 0) Then
            Return "Format error"
        End If

        report = report.Substring(position) ' deel af dat niet meer nodig is

        ' serial numbers
        TryExtractBetween(report, "Equipement testé-Valeur", "(dommages:", equipmentReference)
        equipmentReference = SanitizeResponse(equipmentReference)
        ' "Testeur" is removed from the equipment reference after edge trimming.
        equipmentReference = TrimUnwantedEdges(equipmentReference).Replace("Testeur", "")
        equipmentReference = CollapseRepeats(equipmentReference).Trim()


        TryExtractBetween(report, "Referentie", "---------------", serialNumber)
        serialNumber = SanitizeResponse(serialNumber)
        serialNumber = TrimUnwantedEdges(serialNumber)

        earthResult = ""
        insulationResult = ""
        ' Six start/end marker pairs are tried in order, and the first that yields a non-empty
        ' earth reading wins, so this order sets priority when several sections exist.
        TryExtractBetween(report, "L1-Terre", "Continuit" & ChrW(233) & "entre conducteur de protection", earthResult)
        If (earthResult.Equals("")) Then TryExtractBetween(report, "L1-Conducteur de terre", "Continuit" & ChrW(233) & "entre conducteur de protection", earthResult)
        If (earthResult.Equals("")) Then TryExtractBetween(report, "Conducteurs à terre (PE)", "non concernees par l'essai", earthResult)
        If (earthResult.Equals("")) Then TryExtractBetween(report, "L1-Terre", "Essai de r" & ChrW(233) & "sistance de terre", earthResult)
        If (earthResult.Equals("")) Then TryExtractBetween(report, "Code du certificat d'essai", "jusque la dynamo ou autres appareils de production et y", earthResult)
        If (earthResult.Equals("")) Then TryExtractBetween(report, "Joints", "Valeur de tension et direction", earthResult)
        TryExtractBetween(report, "L3-Terre", "500 VDC", insulationResult)

        ' Unlike the other parser, signs, spaces and unit text stay in the earth reading; only
        ' line breaks are removed before the shared cleanup.
        earthResult = earthResult.Replace(ChrW(13), "").Replace(ChrW(10), "").Trim()
        earthResult = SanitizeResponse(earthResult)
        earthResult = CollapseRepeats(earthResult).Trim()

        insulationResult = insulationResult.Replace(ChrW(13), "").Replace(ChrW(10), "").Trim()
        insulationResult = SanitizeResponse(insulationResult)
        insulationResult = CollapseRepeats(insulationResult).Trim()

        result = earthResult & " - " & insulationResult
        result = result.Replace("<", "").Replace(ChrW(10), "").Trim()
        result = SanitizeResponse(result)
        result = CollapseRepeats(result).Trim()
        result = TrimResponsePrefix(result).Trim()

        formattedResult = ""

        formattedResult = formattedResult & "," & CStr(reportIndex) & "," & unit & "," & CStr(reportIndex) & ", "
        formattedResult = formattedResult & "," & CStr(reportIndex) & ", Low Voltage, " & serialNumber & "," & CStr(reportIndex) & ", "
        formattedResult = formattedResult & "," & CStr(reportIndex) & "," & result & "," & CStr(reportIndex) & ", "
        formattedResult = formattedResult & "," & CStr(reportIndex) & ", Low Voltage, Ref. " & equipmentReference & "," & CStr(reportIndex) & ", "
        formattedResult = formattedResult & "," & CStr(reportIndex) & "," & verdict & "," & CStr(reportIndex) & ", "
        formattedResult &= ",A12PE"
        ' As in ParseReportWithChecksum, LastResult is cleared only when a record is returned.
        Monitoring.SessionState.LastResult = ""
        Return formattedResult

    End Function


End Class
End Namespace

' Turns a query response containing an "Acquired raw:" section into one line of key=value pairs
' for a numbered tab. Three parsers handle differently shaped responses. Each finds the marker and
' cuts the text after it into fields, using IndexOf/Substring or TryExtractBetween, then cleans
' each field with SanitizeResponse, TrimUnwantedEdges, CollapseRepeats and TrimResponsePrefix.
' Each field becomes a pair shaped "<key><tab>=<field> acm_result<tab> <key>", and the line ends
' with CR LF. On success each parser records "ACM" in Monitoring.SessionState.LastResult; every
' failure path returns the literal "ACM Error" before that assignment, so LastResult is not set.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Expects "Acquired raw:" followed by a space and a value ending at a semicolon. The raw text
    ''' then runs from after that semicolon to the next CR LF, and the lines after it supply a
    ''' percent figure and ACM text. Any missing delimiter returns "ACM Error" at once.
    ''' </summary>
    Private Function ParseHeaderRecord2(ByVal tab_no As Integer, ByVal instr As String) As String
        Dim startPos As Integer
        Dim retVal As String = ""
        Dim result As String = ""

        Dim temp As String = ""
        Dim units As String = ""
        Dim temp_unit As String = ""
        Dim percent_str As String = ""
        Dim newStr As String = ""
        Dim raw_value As String = ""
        Dim acm_Str As String = ""
        Dim temp_percent_value As String = ""
        Dim value As String = ""
        startPos = 0

        ' locate the raw signal section
        startPos = instr.IndexOf("Acquired raw:")
        If startPos < 0 Then
            Debug.Print("Error: did not detect raw signal section in the query response")
            Return "ACM Error"
        End If

        ' Cutting at the marker makes the later searches start inside the raw section, so text
        ' earlier in the response is never matched.
        instr = instr.Substring(startPos)

        ' Locate the first space
        startPos = instr.IndexOf(" ", "Acquired raw:".Length)
        If startPos < 0 Then
            Debug.Print("Error: did not detect third space in response ")
            Return "ACM Error"
        End If

        ' The search starts past "Acquired raw:", so value starts after the first space that
        ' follows the marker and runs up to the next semicolon.
        instr = instr.Substring(startPos + 1)
        startPos = instr.IndexOf(";")
        If startPos < 0 Then
            Debug.Print("Error: did not detect second semicolon in response ")
            Return "ACM Error"
        End If

        value = instr.Substring(0, startPos)
        value = SanitizeResponse(value)
        value = TrimUnwantedEdges(value)

        instr = instr.Substring(startPos + 1) 'Delete the semicolon

        'get the Raw Signal Value
        startPos = instr.IndexOf(vbCrLf)
        If startPos < 0 Then
            Debug.Print("Error: did not detect second <CR><LF> in response ")
            Return "ACM Error"
        End If

        raw_value = instr.Substring(0, startPos)
        ' CR and LF are stripped before cleaning, so stray line breaks inside the raw text cannot
        ' reach the output line.
        raw_value = raw_value.Replace(vbCr, "").Replace(vbLf, "").Trim
        raw_value = SanitizeResponse(raw_value)
        raw_value = CollapseRepeats(raw_value).Trim
        raw_value = TrimResponsePrefix(raw_value).Trim

        ' startPos points at the CR of the CR LF pair, so adding 1 leaves the LF at the start of
        ' instr for the extractions that follow.
        instr = instr.Substring(startPos + 1)

        'Get the Percent Signal Value
        TryExtractBetween(instr, " ", "%", temp_percent_value)
        temp_percent_value = SanitizeResponse(temp_percent_value)
        temp_percent_value = CollapseRepeats(temp_percent_value)

        ' The percent figure is appended only when the raw text lacks it: raw "1234" with percent
        ' "56" becomes "1234 # 56" before CollapseRepeats runs. An empty percent string is never
        ' appended, because IndexOf("") returns 0.
        If raw_value.IndexOf(temp_percent_value) < 0 Then
            raw_value = raw_value & " # " & temp_percent_value
            raw_value = CollapseRepeats(raw_value)
        End If

        TryExtractBetween(instr, " ", vbCrLf, acm_Str)
        acm_Str = SanitizeResponse(acm_Str)
        acm_Str = TrimUnwantedEdges(acm_Str).Replace("%", "")
        acm_Str = CollapseRepeats(acm_Str).Trim

        ' The acm_value field holds "%" only if a percent sign remains anywhere after the raw
        ' line; the field holds no number.
        If instr.IndexOf("%") >= 0 Then
            percent_str = "%"
        Else
            percent_str = ""
        End If

        newStr = ""
        ' The array has eight slots (0 to 7). Slot 0 carries the line built so far, so each Join
        ' appends one pair. The Integer tab_no is converted to text on assignment. With tab_no 2
        ' and "%", the first Join gives "acm_value2=% acm_result2 acm_value".
        Dim cmd_list(7) As String

        cmd_list(0) = newStr
        cmd_list(1) = "acm_value"
        cmd_list(2) = tab_no
        cmd_list(3) = "="
        cmd_list(4) = percent_str
        cmd_list(5) = " acm_result"
        cmd_list(6) = tab_no
        cmd_list(7) = " acm_value"
        newStr = String.Join("", cmd_list)

        cmd_list = New String(7) {}
        cmd_list(0) = newStr
        cmd_list(1) = " acm_real"
        cmd_list(2) = tab_no
        cmd_list(3) = "="
        cmd_list(4) = value
        cmd_list(5) = " acm_result"
        cmd_list(6) = tab_no
        cmd_list(7) = " acm_real"
        newStr = String.Join("", cmd_list)

        cmd_list = New String(7) {}
        cmd_list(0) = newStr
        cmd_list(1) = " acm_raw"
        cmd_list(2) = tab_no
        cmd_list(3) = "="
        cmd_list(4) = raw_value
        cmd_list(5) = " acm_result"
        cmd_list(6) = tab_no
        cmd_list(7) = " acm_raw"
        newStr = String.Join("", cmd_list)

        cmd_list = New String(7) {}
        cmd_list(0) = newStr
        cmd_list(1) = " acm_acm"
        cmd_list(2) = tab_no
        cmd_list(3) = "="
        cmd_list(4) = acm_Str
        cmd_list(5) = " acm_result"
        cmd_list(6) = tab_no
        cmd_list(7) = " acm_acm"
        newStr = String.Join("", cmd_list)

        ' The CR LF ends the record, so one call yields exactly one output line.
        newStr = newStr & vbCrLf

        Monitoring.SessionState.LastResult = "ACM"

        Return newStr

    End Function

    ''' <summary>
    ''' Compares the field after "DMA:" with a colon-delimited field and reports PASS or FAIL. It
    ''' emits four pairs whose contents do not follow their key names (see the mapping at cmd_list).
    ''' </summary>
    Private Function ParseDetailRecord(ByVal tab_no As Integer, ByVal instr As String) As String
        Dim startPos As Integer
        Dim retVal As String = ""

        Dim temp As String = ""
        Dim units As String = ""
        Dim temp_unit As String = ""
        Dim percent_str As String = ""
        Dim result As String = ""
        Dim newStr As String = ""
        Dim raw_value As String = ""
        Dim acm_value As String = ""
        Dim acm_unit As String = ""
        Dim acm_acm As String = ""

        startPos = 0

        ' locate the raw signal section
        startPos = instr.IndexOf("Acquired raw:")
        If startPos < 0 Then
            Debug.Print("Error: did not detect raw signal section in the query response")
            Return "ACM Error"
        End If

        instr = instr.Substring(startPos)

        TryExtractBetween(instr, "DMA:", ":", acm_value)
        acm_value = SanitizeResponse(acm_value)
        ' Colons are removed after trimming, so a delimiter left inside the extracted text does
        ' not enter the comparison.
        acm_value = TrimUnwantedEdges(acm_value).Replace(":", "")
        acm_value = CollapseRepeats(acm_value).Trim

        TryExtractBetween(instr, ":", ":", result)
        result = SanitizeResponse(result)
        result = TrimUnwantedEdges(result).Replace(":", "")

        ' String.Equals is exact and case-sensitive: "12" against "12" gives PASS, while "12"
        ' against "12.0" gives FAIL.
        If acm_value.Equals(result) Then
            acm_acm = "PASS"
        Else
            acm_acm = "FAIL"
        End If

        ' Taking the text between an LF and the following CR picks out the contents of one line
        ' without its line break.
        TryExtractBetween(instr, vbLf, vbCr, acm_unit)
        acm_unit = SanitizeResponse(acm_unit)
        acm_unit = TrimUnwantedEdges(acm_unit)

        ' This uses the same colon delimiters as result, so it starts from the same text. If
        ' nothing is found, it falls back to the text between two CRs.
        TryExtractBetween(instr, ":", ":", raw_value)
        If raw_value = "" Then
            TryExtractBetween(instr, vbCr, vbCr, raw_value)
        End If

        ' "* %" is removed before the lone "%", so the asterisk goes with the sign instead of
        ' staying in the raw value.
        raw_value = raw_value.Replace("* %", "").Replace("%", "").Trim
        raw_value = SanitizeResponse(raw_value)
        raw_value = CollapseRepeats(raw_value).Trim
        raw_value = TrimResponsePrefix(raw_value).Trim

        newStr = ""

        ' The mapping is: acm_value gets PASS/FAIL, acm_real gets the unit line, acm_raw gets the
        ' raw text, and acm_acm gets the DMA value. Every key here starts with a space, so the
        ' line begins with a space, unlike the header parser's output.
        Dim cmd_list(7) As String

        cmd_list(0) = newStr
        cmd_list(1) = " acm_value"
        cmd_list(2) = tab_no
        cmd_list(3) = "="
        cmd_list(4) = acm_acm
        cmd_list(5) = " acm_result"
        cmd_list(6) = tab_no
        cmd_list(7) = " acm_value"

        newStr = String.Join("", cmd_list)

        cmd_list = New String(7) {}

        cmd_list(0) = newStr
        cmd_list(1) = " acm_real"
        cmd_list(2) = tab_no
        cmd_list(3) = "="
        cmd_list(4) = acm_unit
        cmd_list(5) = " acm_result"
        cmd_list(6) = tab_no
        cmd_list(7) = " acm_real"

        newStr = String.Join("", cmd_list)

        cmd_list = New String(7) {}

        cmd_list(0) = newStr
        cmd_list(1) = " acm_raw"
        cmd_list(2) = tab_no
        cmd_list(3) = "="
        cmd_list(4) = raw_value
        cmd_list(5) = " acm_result"
        cmd_list(6) = tab_no
        cmd_list(7) = " acm_raw"

        newStr = String.Join("", cmd_list)

        cmd_list = New String(7) {}

        cmd_list(0) = newStr
        cmd_list(1) = " acm_acm"
        cmd_list(2) = tab_no
        cmd_list(3) = "="
        cmd_list(4) = acm_value
        cmd_list(5) = " acm_result"
        cmd_list(6) = tab_no
        cmd_list(7) = " acm_acm"

        newStr = String.Join("", cmd_list)

        newStr = newStr & vbCrLf

        Monitoring.SessionState.LastResult = "ACM"

        Return newStr
    End Function

    ''' <summary>
    ''' Checks the shared _collectedOutput first, not instr. Any "Error" text gathered there forces
    ''' "ACM Error" even when instr itself is well formed.
    ''' </summary>
    Private Function ParseSummaryRecord2(ByVal tab_no As Integer, ByVal instr As String) As String
        Dim startPos As Integer
        Dim retVal As String = ""

        Dim temp As String = ""
        Dim units As String = ""
        Dim temp_unit As String = ""
        Dim percent_str As String = ""
        Dim result As String = ""
        Dim newStr As String = ""
        Dim raw_value As String = ""
        Dim acm_value As String = ""
        Dim acm_unit As String = ""
        Dim acm_acm As String = ""

        startPos = 0

        If _collectedOutput.IndexOf("Error") >= 0 Then
            Return "ACM Error"
        End If

        ' locate the raw signal section
        startPos = instr.IndexOf("Acquired raw:")
        If startPos < 0 Then
            Debug.Print("Error: did not detect raw signal section in the query response")
            Return "ACM Error"
        End If

        instr = instr.Substring(startPos)

        ' Takes the text between "raw:" and the next colon, so it reads the value that follows the
        ' marker itself.
        TryExtractBetween(instr, "raw:", ":", acm_value)
        acm_value = SanitizeResponse(acm_value)
        acm_value = TrimUnwantedEdges(acm_value)

        TryExtractBetween(instr, ":", ":", raw_value)
        If raw_value.Equals("") Then
            TryExtractBetween(instr, vbCr, vbCr, raw_value)
        End If

        ' Here "%" becomes a space instead of being deleted, so text on either side stays
        ' separated; Trim and CollapseRepeats then tidy the result.
        raw_value = raw_value.Replace("* %", "").Replace("%", " ").Trim
        raw_value = SanitizeResponse(raw_value)
        raw_value = CollapseRepeats(raw_value).Trim
        raw_value = TrimResponsePrefix(raw_value).Trim

        ' No comparison is made in the summary, so acm_acm is always PASS once parsing reaches
        ' this point.
        acm_acm = "PASS"

        newStr = ""

        Dim cmd_list(7) As String
        cmd_list(0) = newStr
        cmd_list(1) = " acm_value"
        cmd_list(2) = tab_no
        cmd_list(3) = "="
        cmd_list(4) = percent_str
        cmd_list(5) = " acm_result"
        cmd_list(6) = tab_no
        cmd_list(7) = " acm_value"

        newStr = String.Join("", cmd_list)

        cmd_list = New String(7) {}
        cmd_list(0) = newStr
        cmd_list(1) = " acm_real"
        cmd_list(2) = tab_no
        cmd_list(3) = "="
        cmd_list(4) = acm_value
        cmd_list(5) = " acm_result"
        cmd_list(6) = tab_no
        cmd_list(7) = " acm_real"

        newStr = String.Join("", cmd_list)

        cmd_list = New String(7) {}
        cmd_list(0) = newStr
        cmd_list(1) = " acm_raw"
        cmd_list(2) = tab_no
        cmd_list(3) = "="
        cmd_list(4) = raw_value
        cmd_list(5) = " acm_result"
        cmd_list(6) = tab_no
        cmd_list(7) = " acm_raw"

        newStr = String.Join("", cmd_list)

        cmd_list = New String(7) {}
        cmd_list(0) = newStr
        cmd_list(1) = " acm_acm"
        cmd_list(2) = tab_no
        cmd_list(3) = "="
        cmd_list(4) = acm_acm
        cmd_list(5) = " acm_result"
        cmd_list(6) = tab_no
        cmd_list(7) = " acm_acm"

        newStr = String.Join("", cmd_list)

        ' A fifth pair, acm_unit, is added, so summary lines carry five pairs where the header and
        ' detail parsers emit four.
        cmd_list = New String(7) {}
        cmd_list(0) = newStr
        cmd_list(1) = " acm_unit"
        cmd_list(2) = tab_no
        cmd_list(3) = "="
        cmd_list(4) = temp_unit
        cmd_list(5) = " acm_result"
        cmd_list(6) = tab_no
        cmd_list(7) = " acm_unit"

        newStr = String.Join("", cmd_list)

        newStr = newStr & vbCrLf

        ' LastResult is set only here, after the error guard and the marker search have both
        ' passed.
        Monitoring.SessionState.LastResult = "ACM"

        Return newStr
    End Function

End Class
End Namespace

' Turns a raw reply string into one line of five tagged fields, with two alternative parsers that
' share the same revision and version scan and the same output layout. Each first scans the whole
' reply for marker substrings to pick a revision and a version code. It then finds the "ADRESS
' PARAMETERS" block and cuts labelled sections out with TryExtractBetween, cleaning each through
' SanitizeResponse, CollapseRepeats and TrimUnwantedEdges or TrimResponsePrefix. The two differ in
' which markers bound the status and detail fields. On success each clears
' Monitoring.SessionState.LastResult; the early error returns leave it untouched.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Reads sections in a fixed order: the address text, then the SENSOR text, then the part after
    ''' "Tol STATUS ". It returns "ADRESS ERR" or "PROG COMM ERR" when the address marker or the
    ''' tol-status marker is missing.
    ''' </summary>
    Private Function FormatPrimarySentence(itemNo As Integer, response As String) As String
        Dim ii As Integer = 0
        Dim commentStr As String = ""
        Dim statusValStr As String = ""
        Dim revisionStr As String = ""
        Dim versionStr As String = ""
        Dim statusStr As String = ""
        Dim resultStr As String
        Dim bForReturn As Boolean
        ' The checks below run in sequence and the last match wins. For example, a reply holding
        ' "REV01" and "516-1" takes REV0 here, then REV1 from the 516-1 check, and finally REV0p.
        bForReturn = response.IndexOf("REV0") >= 0
        If bForReturn Then
            revisionStr = "REV0"
        Else
            bForReturn = response.IndexOf("REV1") >= 0
            If bForReturn Then
                revisionStr = "REV1"
            Else
                revisionStr = "REV2"
            End If
        End If
        bForReturn = response.IndexOf("11-07-21") >= 0
        If bForReturn Then
            versionStr = "17-02-13"
        End If
        ' This sets a base version of 761 or 516 on every reply, and the later checks may still
        ' replace it. Or evaluates both IndexOf calls.
        bForReturn = response.IndexOf("761") >= 0 Or response.IndexOf("753") >= 0
        If bForReturn Then
            versionStr = "761"
        Else
            versionStr = "516"
        End If
        bForReturn = response.IndexOf("516-1") >= 0
        If bForReturn Then
            revisionStr = "REV1"
        End If
        bForReturn = response.IndexOf("516-2") >= 0
        If bForReturn Then
            versionStr = "16-09-29"
        End If
        bForReturn = response.IndexOf("ANTIGUA 1") >= 0
        If bForReturn Then
            versionStr = "REV1"
        End If
        bForReturn = response.IndexOf("Revision-1") >= 0
        If bForReturn Then
            revisionStr = "REV1"
        End If
        bForReturn = response.IndexOf("516p") >= 0
        If bForReturn Then
            revisionStr = "REV1"
        End If
        ' Both "REV01" and "REV00" also contain "REV0", so such replies already took REV0 above
        ' and are refined to REV0p here.
        bForReturn = response.IndexOf("REV01") >= 0
        If bForReturn Then
            revisionStr = "REV0p"
        End If
        bForReturn = response.IndexOf("REV00") >= 0
        If bForReturn Then
            revisionStr = "REV0p"
        End If
        bForReturn = response.IndexOf("Rev-1") >= 0
        If bForReturn Then
            versionStr = "REV1p"
        End If
        ' The revision and version scans above cover the whole reply. From here on, searches start
        ' at the address marker, so text before it can't be matched as a section label.
        ii = response.IndexOf("ADRESS PARAMETERS")
        If ii < 0 Then
            Return "ADRESS ERR"
        End If
        response = response.Substring(ii)
        TryExtractBetween(response, "ADRESS", "SENSOR", statusValStr)
        statusValStr = SanitizeResponse(statusValStr)
        statusValStr = TrimUnwantedEdges(statusValStr).Replace("ADRESS", "")
        statusValStr = CollapseRepeats(statusValStr).Trim()
        TryExtractBetween(response, "SENSOR", "Tol STATUS ", statusStr)
        ' The string-table prefix is added only to non-empty text, so a missing SENSOR section
        ' stays empty rather than becoming a bare label.
        If statusStr.Equals("") = False Then
            statusStr = StringTable.StringTable.GetString(158038) & statusStr
        End If
        statusStr = SanitizeResponse(statusStr)
        statusStr = CollapseRepeats(statusStr)
        statusStr = TrimUnwantedEdges(statusStr)
        ii = response.IndexOf("Tol STATUS ")
        If ii < 0 Then
            Return "PROG COMM ERR"
        End If
        ' Skipping one character past the marker start makes the next STATUS search land on this
        ' marker's STATUS and not on an earlier STATUS text.
        response = response.Substring(ii + 1)
        TryExtractBetween(response, "STATUS", "DETECT", commentStr)
        commentStr = SanitizeResponse(commentStr)
        commentStr = CollapseRepeats(commentStr).Trim()
        commentStr = TrimResponsePrefix(commentStr).Trim()
        ' If DETECT survived the extraction, STATUS words are stripped from the comment and
        ' repeats are collapsed again.
        If commentStr.IndexOf("DETECT") >= 0 Then
            commentStr = commentStr.Replace("STATUS", "")
            commentStr = CollapseRepeats(commentStr).Trim()
        End If
        resultStr = ""
        ' Each field has the form "$X-n,value , ,-1n" followed by two spaces. With itemNo 3 and
        ' version 761 this gives "$P-3,761 , ,-13  ", because the -1 and the item number are
        ' joined as text. A further two spaces close the line.
        resultStr = resultStr & "$P-" & itemNo & "," & versionStr & " , ,-1" & itemNo & "  "
        resultStr = resultStr & "$S-" & itemNo & "," & statusStr & " , ,-1" & itemNo & "  "
        resultStr = resultStr & "$D-" & itemNo & "," & commentStr & " , ,-1" & itemNo & "  "
        resultStr = resultStr & "$N-" & itemNo & "," & statusValStr & " , ,-1" & itemNo & "  "
        resultStr = resultStr & "$O-" & itemNo & "," & revisionStr & " , ,-1" & itemNo & "  "
        resultStr = resultStr & "  "
        ' This runs only on the success path, after all fields are built.
        Monitoring.SessionState.LastResult = ""
        Return resultStr
    End Function

    ''' <summary>
    ''' Shares the revision and version scan with FormatPrimarySentence. It builds the detail field
    ''' from the DETECT..TEMP BASE text plus the STATUS..Tol STATUS text, and it reads status
    ''' starting at PROG COMM.
    ''' </summary>
    Private Function FormatAlternateSentence(itemNo As Integer, response As String) As String
        Dim ii As Integer = 0
        Dim tstr As String = ""
        Dim statusValStr As String = ""
        Dim revisionStr As String = ""
        Dim versionStr As String = ""
        Dim lvString As String = ""
        Dim detailStr As String = ""
        Dim statusStr As String = ""
        Dim resultStr As String
        Dim bForReturn As Boolean
        bForReturn = response.IndexOf("REV0") >= 0
        If True = bForReturn Then
            revisionStr = "REV0"
        Else
            bForReturn = response.IndexOf("REV1") >= 0
            If True = bForReturn Then
                revisionStr = "REV1"
            Else
                revisionStr = "REV2"
            End If
        End If
        bForReturn = response.IndexOf("11-07-21") >= 0
        If True = bForReturn Then
            versionStr = "17-02-13"
        End If
        bForReturn = response.IndexOf("761") >= 0 Or response.IndexOf("753") >= 0
        If True = bForReturn Then
            versionStr = "761"
        Else
            versionStr = "516"
        End If
        bForReturn = response.IndexOf("516-1") >= 0
        If True = bForReturn Then
            revisionStr = "REV1"
        End If
        bForReturn = response.IndexOf("516-2") >= 0
        If True = bForReturn Then
            versionStr = "16-09-29"
        End If
        bForReturn = response.IndexOf("ANTIGUA 1") >= 0
        If True = bForReturn Then
            versionStr = "REV1"
        End If
        bForReturn = response.IndexOf("Revision-1") >= 0
        If True = bForReturn Then
            revisionStr = "REV1"
        End If
        bForReturn = response.IndexOf("516p") >= 0
        If True = bForReturn Then
            revisionStr = "REV1"
        End If
        bForReturn = response.IndexOf("REV01") >= 0
        If True = bForReturn Then
            revisionStr = "REV0p"
        End If
        bForReturn = response.IndexOf("REV00") >= 0
        If True = bForReturn Then
            revisionStr = "REV0p"
        End If
        bForReturn = response.IndexOf("Rev-1") >= 0
        If True = bForReturn Then
            versionStr = "REV1p"
        End If
        ii = response.IndexOf("ADRESS PARAMETERS")
        If ii < 0 Then
            Return "ADRESS ERR"
        End If
        ' Unlike the primary parser, the slice goes into lvString and response stays whole, so the
        ' DETECT and PROG COMM searches below run over the full reply.
        lvString = response.Substring(ii)
        TryExtractBetween(lvString, "ADRESS", "SENSOR", statusValStr)
        statusValStr = SanitizeResponse(statusValStr)
        statusValStr = TrimUnwantedEdges(statusValStr).Replace("ADRESS", "")
        statusValStr = CollapseRepeats(statusValStr).Trim()
        TryExtractBetween(lvString, "STATUS", "Tol STATUS ", detailStr)
        detailStr = SanitizeResponse(detailStr)
        detailStr = CollapseRepeats(detailStr)
        TryExtractBetween(response, "DETECT ", "TEMP BASE", tstr)
        tstr = SanitizeResponse(tstr)
        tstr = CollapseRepeats(tstr).Trim()
        tstr = TrimResponsePrefix(tstr).Trim()
        ' A " C " in the detect text makes it get a "SENSOR : " prefix and be re-cut between
        ' SENSOR and "STATUS ", which keeps only the part before STATUS.
        If tstr.IndexOf(" C ") >= 0 Then
            lvString = "SENSOR : " & tstr
            TryExtractBetween(lvString, "SENSOR", "STATUS ", tstr)
        End If
        ' Here status is bounded by PROG COMM instead of SENSOR, and there is no early return when
        ' "Tol STATUS " is absent.
        TryExtractBetween(response, "PROG COMM", "Tol STATUS ", statusStr)
        statusStr = SanitizeResponse(statusStr)
        statusStr = CollapseRepeats(statusStr)
        statusStr = TrimUnwantedEdges(statusStr)
        ' The detail is appended with a " : " separator only when non-empty, so a reply without
        ' that section gives just the detect text.
        If detailStr.Equals("") = False Then
            tstr = tstr & " : " & detailStr
            tstr = CollapseRepeats(tstr)
        End If
        resultStr = ""
        resultStr = resultStr & "$P-" & itemNo & "," & versionStr & " , ,-1" & itemNo & "  "
        resultStr = resultStr & "$S-" & itemNo & "," & statusStr & " , ,-1" & itemNo & "  "
        resultStr = resultStr & "$D-" & itemNo & "," & tstr & " , ,-1" & itemNo & "  "
        resultStr = resultStr & "$N-" & itemNo & "," & statusValStr & " , ,-1" & itemNo & "  "
        resultStr = resultStr & "$O-" & itemNo & "," & revisionStr & " , ,-1" & itemNo & "  "
        resultStr = resultStr & "  "
        Monitoring.SessionState.LastResult = ""
        Return resultStr
    End Function
End Class
End Namespace

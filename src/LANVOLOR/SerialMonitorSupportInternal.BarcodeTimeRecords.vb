' Turns a raw reply buffer into an indexed markup fragment that holds an item code, a comment text
' and a time value. Each builder first cuts the buffer at its first "D". It then reads each field
' through TryExtractBetween, using a letter marker as the start and "D" as the end, and tries
' other start letters in a fixed order while the result stays empty. Each field is then cleaned
' through the shared sanitising helpers. On success both builders set
' Monitoring.SessionState.LastResult to "HF"; when the buffer has no "D" they return "ERROR" and
' leave it unchanged.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    Private Function BuildStatusReport(ByVal IDX As Integer, ByVal ResultBuffer As String) As String
        Dim TFItemData As String = ""
        Dim BarcodeTextS As String = ""
        Dim TimeDataA As String = ""

        Dim AddToQue As String = ""

        Dim tmpPosition As Integer = 0

        ' Chr(68) is "D", and everything before its first occurrence is dropped, so every later
        ' marker search works on the remainder only.
        tmpPosition = ResultBuffer.IndexOf(Chr(68))
        If tmpPosition < 0 Then
            Return "ERROR"
        End If
        ResultBuffer = ResultBuffer.Substring(tmpPosition)

        TryExtractBetween(ResultBuffer, "B", "D", TFItemData)
        ' This removes every "0" character, not just leading ones, before sanitising.
        TFItemData = TFItemData.Replace(Chr(48), "")
        TFItemData = SanitizeResponse(TFItemData)
        TFItemData = TrimUnwantedEdges(TFItemData)
        If TFItemData.Equals("") Then
            ' "C" is tried only when the "B" field is empty after cleaning, so a "B" field made
            ' only of zeros also falls through to "C".
            TryExtractBetween(ResultBuffer, "C", "D", TFItemData)
            TFItemData = TFItemData.Replace(Chr(48), "")
            TFItemData = SanitizeResponse(TFItemData)
            TFItemData = TrimUnwantedEdges(TFItemData)
        End If
        TryExtractBetween(ResultBuffer, "T", "D", BarcodeTextS)
        ' Comment markers are tried in the order T, O, M, K, and the first non-empty result is
        ' kept.
        If BarcodeTextS.Equals("") Then TryExtractBetween(ResultBuffer, "O", "D", BarcodeTextS)
        If BarcodeTextS.Equals("") Then TryExtractBetween(ResultBuffer, "M", "D", BarcodeTextS)
        If BarcodeTextS.Equals("") Then TryExtractBetween(ResultBuffer, "K", "D", BarcodeTextS)
        BarcodeTextS = BarcodeTextS.Replace(Chr(0), "")
        BarcodeTextS = BarcodeTextS.Replace(Chr(10), "").Replace(Chr(13), "").Trim
        BarcodeTextS = SanitizeResponse(BarcodeTextS)
        BarcodeTextS = CollapseRepeats(BarcodeTextS).Trim
        BarcodeTextS = TrimResponsePrefix(BarcodeTextS).Trim
        TryExtractBetween(ResultBuffer, "R", "D", TimeDataA)
        TimeDataA = TimeDataA.Replace(Chr(48), "")
        TimeDataA = SanitizeResponse(TimeDataA)
        TimeDataA = TimeDataA.Trim
        ' Keeps the text from the last "." onward, so "12.34" becomes ".34"; a "." at index 0, or
        ' no "." at all, leaves the text whole.
        tmpPosition = TimeDataA.LastIndexOf(Chr(46))
        If 0 < tmpPosition Then
            TimeDataA = TimeDataA.Substring(tmpPosition)
        End If
        TimeDataA = TrimUnwantedEdges(TimeDataA).Replace(Chr(0), "")
        TimeDataA = CollapseRepeats(TimeDataA).Trim

        AddToQue = ""
        ' IDX is appended to every tag name, so IDX 3 produces TFBCode3, TFTComment3 and TFTTime3.
        AddToQue &= "<TFBCode" & CStr(IDX) & ">" & TFItemData & "</TFBCode" & CStr(IDX) & ">"
        AddToQue &= "<TFTComment" & CStr(IDX) & ">" & BarcodeTextS & "</TFTComment" & CStr(IDX) & ">"
        AddToQue &= "<TFTTime" & CStr(IDX) & ">" & TimeDataA & "</TFTTime" & CStr(IDX) & ">"
        ' This closes an SI element that this method does not open.
        AddToQue &= "</SI>" & vbCrLf
        Monitoring.SessionState.LastResult = "HF"
        Return AddToQue
    End Function

    ''' <summary>
    ''' Follows the same flow as BuildStatusReport, but has no "C" retry for the code, no "K" marker
    ''' for the comment and no cut at the last "." for the time.
    ''' </summary>
    Private Function BuildStatusReportFallback(ByVal IDX As Integer, ByVal ResultBuffer As String) As String

        Dim TFItemData As String = ""

        Dim BarcodeTextS As String = ""

        Dim TimeDataA As String = ""
        Dim AddToQue As String = ""

        Dim tmpPosition As Integer = 0

        tmpPosition = ResultBuffer.IndexOf(Chr(68))
        If tmpPosition < 0 Then Return "ERROR"
        ResultBuffer = ResultBuffer.Substring(tmpPosition)

        TryExtractBetween(ResultBuffer, "B", "D", TFItemData)
        TFItemData = TFItemData.Replace(Chr(48), "")
        TFItemData = SanitizeResponse(TFItemData)
        TFItemData = TrimUnwantedEdges(TFItemData)
        TryExtractBetween(ResultBuffer, "T", "D", BarcodeTextS)
        If BarcodeTextS.Equals("") Then TryExtractBetween(ResultBuffer, "O", "D", BarcodeTextS)
        If BarcodeTextS.Equals("") Then TryExtractBetween(ResultBuffer, "M", "D", BarcodeTextS)
        BarcodeTextS = BarcodeTextS.Replace(Chr(0), "")
        BarcodeTextS = BarcodeTextS.Replace(Chr(10), "").Replace(Chr(13), "").Trim
        BarcodeTextS = SanitizeResponse(BarcodeTextS)
        BarcodeTextS = CollapseRepeats(BarcodeTextS).Trim
        BarcodeTextS = TrimResponsePrefix(BarcodeTextS).Trim

        TryExtractBetween(ResultBuffer, "R", "D", TimeDataA)
        ' With "D" as both start and end markers, the time is read from the buffer's leading "D"
        ' when no "R" field is found.
        If TimeDataA.Equals("") Then TryExtractBetween(ResultBuffer, "D", "D", TimeDataA)
        TimeDataA = TimeDataA.Replace(Chr(48), "")
        TimeDataA = SanitizeResponse(TimeDataA)
        TimeDataA = TrimUnwantedEdges(TimeDataA).Replace(Chr(0), "")
        TimeDataA = CollapseRepeats(TimeDataA).Trim

        AddToQue = ""
        AddToQue &= "<TFBCode" & CStr(IDX) & ">" & TFItemData & "</TFBCode" & CStr(IDX) & ">"
        AddToQue &= "<TFTComment" & CStr(IDX) & ">" & BarcodeTextS & "</TFTComment" & CStr(IDX) & ">"
        AddToQue &= "<TFTTime" & CStr(IDX) & ">" & TimeDataA & "</TFTTime" & CStr(IDX) & ">"
        AddToQue &= "</SI>" & vbCrLf
        Monitoring.SessionState.LastResult = "HF"
        Return AddToQue
    End Function

End Class
End Namespace

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Builds the report for one message as five blocks in fixed order: marker, ascii, merged text,
    ''' primary value, address. Each block is wrapped in tags that carry the serial twice. Returns
    ''' CMS_ERR when none of the three primary marker pairs yields text.
    ''' </summary>
    Private Function BuildMarkedUpReport(ByVal serial As Integer, ByVal dispText As String) As String
        Dim hextextHTM As String = ""
        Dim hextextOfs As String = ""
        Dim hextext As String = ""
        Dim hextextAst As String = ""
        Dim hextextTmp As String = ""
        Dim hextextAdr As String = ""
        Dim asciiBuf As String = ""
        Dim decodedAsciiHTM As String = ""
        Dim dispTextTmp As String = ""
        Dim hextextStr As String = ""
        Dim cnt As Integer = 0
        Dim getOk As Boolean = False
        Call ClassifyMessage(dispText, hextextAdr, hextextAst)
        ' This runs after ClassifyMessage, so a time marker in the raw text replaces whatever
        ' marker the classification chose.
        If dispText.IndexOf(HEX_TIME) >= 0 Then
            hextextAst = HEX_TIME
        End If
        Call TryExtractBetween(dispText, HTM_ASC0, HTM_ASC1, hextextTmp)
        If hextextTmp.Equals("") Then
            Call TryExtractBetween(dispText, HTM_ASC0N, HTM_ASC1N, hextextTmp)
            If hextextTmp.Equals("") Then
                If hextextTmp.Equals("") Then
                    Call TryExtractBetween(dispText, HTM_ASC0N3, HTM_ASC1N3, hextextTmp)
                    ' The early return leaves Monitoring.SessionState.LastResult untouched, so it
                    ' is set only on the success path.
                    If hextextTmp.Equals("") Then Return CMS_ERR
                    hextextTmp = hextextTmp.Replace(vbCrLf, "")
                End If
            End If
            hextextTmp = hextextTmp.Replace(vbCrLf, "")
        End If
        hextextTmp = SanitizeResponse(hextextTmp)
        hextextTmp = TrimUnwantedEdges(hextextTmp).Replace(HTM_COND, "")
        hextextTmp = CollapseRepeats(hextextTmp).Trim
        ' This must stay after the time-marker check. A primary value that ParseIntegerOrZero
        ' turns into 0 forces the bold marker over any earlier choice.
        If ParseIntegerOrZero(hextextTmp) = 0 Then hextextAst = HEX_BOLD
        Call TryExtractBetween(dispText, HTM_ASC0H, HTM_ASC1H, asciiBuf)
        If asciiBuf.Equals("") Then Call TryExtractBetween(dispText, HTM_ASC0N0, HTM_ASC1N0, asciiBuf)
        asciiBuf = SanitizeResponse(asciiBuf)
        asciiBuf = CollapseRepeats(asciiBuf)
        asciiBuf = TrimUnwantedEdges(asciiBuf)
        hextextHTM = ""
        hextextOfs = ""
        Call TryExtractBetween(dispText, HTM_ASC0A, HTM_ASC1A, hextextHTM)
        Call TryExtractBetween(dispText, HTM_ASC0B, HTM_ASC1B, hextextOfs)
        hextextHTM = hextextHTM.Replace(HTM_ASC0, "").Replace(HTM_ASC1, "").Trim
        hextextHTM = hextextHTM.Replace(HTM_WORD1, "")
        hextextHTM = SanitizeResponse(hextextHTM)
        hextextHTM = CollapseRepeats(hextextHTM).Trim
        hextextOfs = hextextOfs.Replace(HTM_ASC0, "").Replace(HTM_ASC1, "").Trim
        hextextOfs = hextextOfs.Replace(HTM_WORD1, "")
        hextextOfs = SanitizeResponse(hextextOfs)
        hextextOfs = CollapseRepeats(hextextOfs).Trim
        ' The two sections are merged first, and then the same strip and clean steps run again on
        ' the combined text.
        hextext = MergeUniqueLines(hextextHTM, hextextOfs)
        hextext = hextext.Replace(HTM_ASC0, "").Replace(HTM_ASC1, "").Trim
        hextext = hextext.Replace(HTM_WORD1, "")
        hextext = SanitizeResponse(hextext)
        hextext = CollapseRepeats(hextext).Trim
        hextext = TrimResponsePrefix(hextext).Trim
        Call TryExtractBetween(dispText, HTM_BR, HTM_BR1, dispTextTmp)
        dispTextTmp = SanitizeResponse(dispTextTmp)
        dispTextTmp = CollapseRepeats(dispTextTmp)
        ' The trailing section is joined with CRLF, and CollapseRepeats runs again over the joined
        ' result.
        hextext = hextext & vbCrLf & dispTextTmp
        hextext = CollapseRepeats(hextext)
        hextextStr = ""
        ' Slot 0 carries the output built so far, so each String.Concat appends one block. With
        ' serial 12, each block reads prefix, "12", middle tag, value, closing tag, "12", end tag.
        Dim parts(7) As String
        parts(0) = hextextStr
        parts(1) = CMA_BT1 : parts(2) = CStr(serial) : parts(3) = CMA_BT2
        parts(4) = hextextAst
        parts(5) = CMA_BT3 : parts(6) = CStr(serial) : parts(7) = CMA_BT4
        hextextStr = String.Concat(parts)
        parts(0) = hextextStr
        parts(1) = CMA_AS1 : parts(2) = CStr(serial) : parts(3) = CMA_AS2
        parts(4) = asciiBuf
        parts(5) = CMA_AS3 : parts(6) = CStr(serial) : parts(7) = CMA_AS4
        hextextStr = String.Concat(parts)
        parts(0) = hextextStr
        parts(1) = CMA_HT1 : parts(2) = CStr(serial) : parts(3) = CMA_HT2
        parts(4) = hextext
        parts(5) = CMA_HT3 : parts(6) = CStr(serial) : parts(7) = CMA_HT4
        hextextStr = String.Concat(parts)
        parts(0) = hextextStr
        parts(1) = CMA_AT1 : parts(2) = CStr(serial) : parts(3) = CMA_AT2
        parts(4) = hextextTmp
        parts(5) = CMA_AT3 : parts(6) = CStr(serial) : parts(7) = CMA_AT4
        hextextStr = String.Concat(parts)
        parts(0) = hextextStr
        parts(1) = CMA_CT1 : parts(2) = CStr(serial) : parts(3) = CMA_CT2
        parts(4) = hextextAdr
        parts(5) = CMA_CT3 : parts(6) = CStr(serial) : parts(7) = CMA_CT4
        hextextStr = String.Concat(parts)
        ' CMA_BT5 is appended once, after all five blocks, to close the report.
        hextextStr = hextextStr & CMA_BT5
        Monitoring.SessionState.LastResult = macroStopper
        Return hextextStr
    End Function

    ''' <summary>
    ''' Same block layout as BuildMarkedUpReport, with three differences. HEX_NTM overrides both the
    ''' marker and the address. The ascii section has no fallback marker pair. The text block takes
    ''' the first non-empty of three sections instead of merging two.
    ''' </summary>
    Private Function BuildAlternateMarkedUpReport(ByVal serial As Integer, ByVal dispText As String) As String
        Dim hextextHTM As String = ""
        Dim hextextOfs As String = ""
        Dim hextext As String = ""
        Dim hextextAst As String = ""
        Dim hextextTmp As String = ""
        Dim hextextAdr As String = ""
        Dim asciiBuf As String = ""
        Dim decodedAsciiHTM As String = ""
        Dim dispTextTmp As String = ""
        Dim hextextStr As String = ""
        Dim cnt As Integer = 0
        Dim getOk As Boolean = False
        Call ClassifyMessage(dispText, hextextAdr, hextextAst)
        ' Placed after ClassifyMessage so that both outputs of the classification are replaced
        ' when HEX_NTM is present.
        If dispText.IndexOf(HEX_NTM) >= 0 Then
            hextextAst = HEX_TIME
            hextextAdr = HEX_NT_S
        End If
        Call TryExtractBetween(dispText, HTM_ASC0, HTM_ASC1, hextextTmp)
        If hextextTmp.Equals("") Then
            Call TryExtractBetween(dispText, HTM_ASC0N, HTM_ASC1N, hextextTmp)
            If hextextTmp.Equals("") Then
                If hextextTmp.Equals("") Then
                    Call TryExtractBetween(dispText, HTM_ASC0N3, HTM_ASC1N3, hextextTmp)
                    If hextextTmp.Equals("") Then Return CMS_ERR
                    hextextTmp = hextextTmp.Replace(vbCrLf, "")
                End If
            End If
            hextextTmp = hextextTmp.Replace(vbCrLf, "")
        End If
        hextextTmp = SanitizeResponse(hextextTmp)
        hextextTmp = TrimUnwantedEdges(hextextTmp).Replace(HTM_COND, "")
        hextextTmp = CollapseRepeats(hextextTmp).Trim
        ' A zero parse still wins over the HEX_TIME marker set above.
        If ParseIntegerOrZero(hextextTmp) = 0 Then hextextAst = HEX_BOLD
        Call TryExtractBetween(dispText, HTM_ASC0H, HTM_ASC1H, asciiBuf)
        asciiBuf = SanitizeResponse(asciiBuf)
        asciiBuf = CollapseRepeats(asciiBuf)
        asciiBuf = TrimUnwantedEdges(asciiBuf)
        ' The fallback chain stops at the first marker pair that yields text. Later pairs are
        ' consulted only while the result is still empty.
        Call TryExtractBetween(dispText, HTM_ASC0A, HTM_ASC1A, hextext)
        If hextext.Equals("") Then Call TryExtractBetween(dispText, HTM_ASC0B, HTM_ASC1B, hextext)
        If hextext.Equals("") Then Call TryExtractBetween(dispText, HTM_ASC0N02, HTM_ASC1N02, hextext)
        hextext = hextext.Replace(HTM_ASC0, "").Replace(HTM_ASC1, "").Trim
        hextext = hextext.Replace(HTM_WORD1, "")
        hextext = SanitizeResponse(hextext)
        hextext = CollapseRepeats(hextext).Trim
        hextext = TrimResponsePrefix(hextext).Trim
        Call TryExtractBetween(dispText, HTM_BR, HTM_BR1, dispTextTmp)
        dispTextTmp = SanitizeResponse(dispTextTmp)
        dispTextTmp = CollapseRepeats(dispTextTmp)
        hextext = hextext & vbCrLf & dispTextTmp
        hextext = CollapseRepeats(hextext)
        hextextStr = ""
        Dim parts(7) As String
        parts(0) = hextextStr
        parts(1) = CMA_BT1 : parts(2) = CStr(serial) : parts(3) = CMA_BT2
        parts(4) = hextextAst
        parts(5) = CMA_BT3 : parts(6) = CStr(serial) : parts(7) = CMA_BT4
        hextextStr = String.Concat(parts)
        parts(0) = hextextStr
        parts(1) = CMA_AS1 : parts(2) = CStr(serial) : parts(3) = CMA_AS2
        parts(4) = asciiBuf
        parts(5) = CMA_AS3 : parts(6) = CStr(serial) : parts(7) = CMA_AS4
        hextextStr = String.Concat(parts)
        parts(0) = hextextStr
        parts(1) = CMA_HT1 : parts(2) = CStr(serial) : parts(3) = CMA_HT2
        parts(4) = hextext
        parts(5) = CMA_HT3 : parts(6) = CStr(serial) : parts(7) = CMA_HT4
        hextextStr = String.Concat(parts)
        parts(0) = hextextStr
        parts(1) = CMA_AT1 : parts(2) = CStr(serial) : parts(3) = CMA_AT2
        parts(4) = hextextTmp
        parts(5) = CMA_AT3 : parts(6) = CStr(serial) : parts(7) = CMA_AT4
        hextextStr = String.Concat(parts)
        parts(0) = hextextStr
        parts(1) = CMA_CT1 : parts(2) = CStr(serial) : parts(3) = CMA_CT2
        parts(4) = hextextAdr
        parts(5) = CMA_CT3 : parts(6) = CStr(serial) : parts(7) = CMA_CT4
        hextextStr = String.Concat(parts)
        hextextStr = hextextStr & CMA_BT5
        ' Set only when a report is returned, never on the CMS_ERR path.
        Monitoring.SessionState.LastResult = macroStopper
        Return hextextStr
    End Function

End Class
End Namespace

' Both functions turn a captured display text into one report string of five blocks, then close it
' with CMA_BT5. Each block wraps one extracted value between its own constant pair, with the
' serial number written into both the opening and the closing part. Values are cut out of the text
' between marker pairs with TryExtractBetween and cleaned with SanitizeResponse, CollapseRepeats,
' TrimUnwantedEdges or TrimResponsePrefix. ClassifyMessage supplies a starting address and marker,
' which later checks may override. Both functions return CMS_ERR early when no primary value is
' found; otherwise they set Monitoring.SessionState.LastResult to macroStopper and return the
' report.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' The marker is settled in order: first ClassifyMessage, then the HEX_TIME check, then the
    ''' zero test on the primary value. A later rule that applies replaces the earlier result.
    ''' </summary>
    Private Function BuildMarkedUpReport(ByVal serial As Integer, ByVal dispText As String) As String
        Dim sectionA As String = ""
        Dim sectionB As String = ""
        Dim textBlock As String = ""
        Dim marker As String = ""
        Dim primaryValue As String = ""
        Dim address As String = ""
        Dim asciiBuf As String = ""
        Dim decodedAsciiHTM As String = ""
        Dim trailingText As String = ""
        Dim report As String = ""
        Dim cnt As Integer = 0
        Dim getOk As Boolean = False
        ' Address and marker start empty and receive their defaults from this call. In this
        ' function the address is never changed afterwards.
        Call ClassifyMessage(dispText, address, marker)
        If dispText.IndexOf(HEX_TIME) >= 0 Then
            marker = HEX_TIME
        End If
        ' Three marker pairs are tried in turn, and the first non-empty result is kept. If all
        ' three come back empty, CMS_ERR is returned before anything is built and before
        ' LastResult is touched.
        Call TryExtractBetween(dispText, HTM_ASC0, HTM_ASC1, primaryValue)
        If primaryValue.Equals("") Then
            Call TryExtractBetween(dispText, HTM_ASC0N, HTM_ASC1N, primaryValue)
            If primaryValue.Equals("") Then
                If primaryValue.Equals("") Then
                    Call TryExtractBetween(dispText, HTM_ASC0N3, HTM_ASC1N3, primaryValue)
                    If primaryValue.Equals("") Then Return CMS_ERR
                    primaryValue = primaryValue.Replace(vbCrLf, "")
                End If
            End If
            ' Line breaks are stripped from a fallback value so it is a single line before cleanup
            ' and parsing.
            primaryValue = primaryValue.Replace(vbCrLf, "")
        End If
        primaryValue = SanitizeResponse(primaryValue)
        primaryValue = TrimUnwantedEdges(primaryValue).Replace(HTM_COND, "")
        primaryValue = CollapseRepeats(primaryValue).Trim
        ' When ParseIntegerOrZero gives 0, HEX_BOLD wins over whatever marker was chosen above,
        ' including HEX_TIME.
        If ParseIntegerOrZero(primaryValue) = 0 Then marker = HEX_BOLD
        ' The ascii text tries the HTM_ASC0H pair, then the HTM_ASC0N0 pair. If both are empty,
        ' its block is still emitted, just with no content.
        Call TryExtractBetween(dispText, HTM_ASC0H, HTM_ASC1H, asciiBuf)
        If asciiBuf.Equals("") Then Call TryExtractBetween(dispText, HTM_ASC0N0, HTM_ASC1N0, asciiBuf)
        asciiBuf = SanitizeResponse(asciiBuf)
        asciiBuf = CollapseRepeats(asciiBuf)
        asciiBuf = TrimUnwantedEdges(asciiBuf)
        sectionA = ""
        sectionB = ""
        Call TryExtractBetween(dispText, HTM_ASC0A, HTM_ASC1A, sectionA)
        Call TryExtractBetween(dispText, HTM_ASC0B, HTM_ASC1B, sectionB)
        ' Leftover primary-value markers and HTM_WORD1 are removed from each section, so they
        ' don't reappear in the merged text.
        sectionA = sectionA.Replace(HTM_ASC0, "").Replace(HTM_ASC1, "").Trim
        sectionA = sectionA.Replace(HTM_WORD1, "")
        sectionA = SanitizeResponse(sectionA)
        sectionA = CollapseRepeats(sectionA).Trim
        sectionB = sectionB.Replace(HTM_ASC0, "").Replace(HTM_ASC1, "").Trim
        sectionB = sectionB.Replace(HTM_WORD1, "")
        sectionB = SanitizeResponse(sectionB)
        sectionB = CollapseRepeats(sectionB).Trim
        ' The two sections are combined with MergeUniqueLines. The result then passes through the
        ' same cleanup again, followed by TrimResponsePrefix.
        textBlock = MergeUniqueLines(sectionA, sectionB)
        textBlock = textBlock.Replace(HTM_ASC0, "").Replace(HTM_ASC1, "").Trim
        textBlock = textBlock.Replace(HTM_WORD1, "")
        textBlock = SanitizeResponse(textBlock)
        textBlock = CollapseRepeats(textBlock).Trim
        textBlock = TrimResponsePrefix(textBlock).Trim
        ' Text between HTM_BR and HTM_BR1 is added after a CRLF even when it is empty.
        ' CollapseRepeats then runs over the joined block.
        Call TryExtractBetween(dispText, HTM_BR, HTM_BR1, trailingText)
        trailingText = SanitizeResponse(trailingText)
        trailingText = CollapseRepeats(trailingText)
        textBlock = textBlock & vbCrLf & trailingText
        textBlock = CollapseRepeats(textBlock)
        report = ""
        ' The array is reused for every block. Slot 0 carries the report built so far, and slots 1
        ' to 7 hold the prefix, serial, infix, content, suffix, serial and closer. For serial 12,
        ' the first block is appended as CMA_BT1 & "12" & CMA_BT2 & marker & CMA_BT3 & "12" &
        ' CMA_BT4.
        Dim parts(7) As String
        parts(0) = report
        parts(1) = CMA_BT1 : parts(2) = CStr(serial) : parts(3) = CMA_BT2
        parts(4) = marker
        parts(5) = CMA_BT3 : parts(6) = CStr(serial) : parts(7) = CMA_BT4
        ' Blocks are always added in the same order: marker, ascii, text block, primary value,
        ' address.
        report = String.Concat(parts)
        parts(0) = report
        parts(1) = CMA_AS1 : parts(2) = CStr(serial) : parts(3) = CMA_AS2
        parts(4) = asciiBuf
        parts(5) = CMA_AS3 : parts(6) = CStr(serial) : parts(7) = CMA_AS4
        report = String.Concat(parts)
        parts(0) = report
        parts(1) = CMA_HT1 : parts(2) = CStr(serial) : parts(3) = CMA_HT2
        parts(4) = textBlock
        parts(5) = CMA_HT3 : parts(6) = CStr(serial) : parts(7) = CMA_HT4
        report = String.Concat(parts)
        parts(0) = report
        parts(1) = CMA_AT1 : parts(2) = CStr(serial) : parts(3) = CMA_AT2
        parts(4) = primaryValue
        parts(5) = CMA_AT3 : parts(6) = CStr(serial) : parts(7) = CMA_AT4
        report = String.Concat(parts)
        parts(0) = report
        parts(1) = CMA_CT1 : parts(2) = CStr(serial) : parts(3) = CMA_CT2
        parts(4) = address
        parts(5) = CMA_CT3 : parts(6) = CStr(serial) : parts(7) = CMA_CT4
        report = String.Concat(parts)
        ' CMA_BT5 appears once, after all five blocks.
        report = report & CMA_BT5
        ' LastResult is only set on the success path. An early CMS_ERR return leaves it unchanged.
        Monitoring.SessionState.LastResult = macroStopper
        Return report
    End Function

    ''' <summary>
    ''' Same block layout as BuildMarkedUpReport, with three differences. HEX_NTM overrides both the
    ''' marker and the address. The ascii section has no fallback marker pair. The text block takes
    ''' the first non-empty of three sections instead of merging two.
    ''' </summary>
    Private Function BuildAlternateMarkedUpReport(ByVal serial As Integer, ByVal dispText As String) As String
        Dim sectionA As String = ""
        Dim sectionB As String = ""
        Dim textBlock As String = ""
        Dim marker As String = ""
        Dim primaryValue As String = ""
        Dim address As String = ""
        Dim asciiBuf As String = ""
        Dim decodedAsciiHTM As String = ""
        Dim trailingText As String = ""
        Dim report As String = ""
        Dim cnt As Integer = 0
        Dim getOk As Boolean = False
        Call ClassifyMessage(dispText, address, marker)
        ' When HEX_NTM is present, both the marker and the address are overridden. The zero test
        ' further down can still replace the marker with HEX_BOLD, but the address set here stays.
        If dispText.IndexOf(HEX_NTM) >= 0 Then
            marker = HEX_TIME
            address = HEX_NT_S
        End If
        ' The primary value uses the same three-pair search as the first function, with the same
        ' early CMS_ERR return.
        Call TryExtractBetween(dispText, HTM_ASC0, HTM_ASC1, primaryValue)
        If primaryValue.Equals("") Then
            Call TryExtractBetween(dispText, HTM_ASC0N, HTM_ASC1N, primaryValue)
            If primaryValue.Equals("") Then
                If primaryValue.Equals("") Then
                    Call TryExtractBetween(dispText, HTM_ASC0N3, HTM_ASC1N3, primaryValue)
                    If primaryValue.Equals("") Then Return CMS_ERR
                    primaryValue = primaryValue.Replace(vbCrLf, "")
                End If
            End If
            primaryValue = primaryValue.Replace(vbCrLf, "")
        End If
        primaryValue = SanitizeResponse(primaryValue)
        primaryValue = TrimUnwantedEdges(primaryValue).Replace(HTM_COND, "")
        primaryValue = CollapseRepeats(primaryValue).Trim
        If ParseIntegerOrZero(primaryValue) = 0 Then marker = HEX_BOLD
        ' There is only one marker pair here, so a missing match leaves the ascii block empty.
        Call TryExtractBetween(dispText, HTM_ASC0H, HTM_ASC1H, asciiBuf)
        asciiBuf = SanitizeResponse(asciiBuf)
        asciiBuf = CollapseRepeats(asciiBuf)
        asciiBuf = TrimUnwantedEdges(asciiBuf)
        ' The first non-empty of the A, B and N02 sections becomes the text block. Later sections
        ' are ignored once one matches.
        Call TryExtractBetween(dispText, HTM_ASC0A, HTM_ASC1A, textBlock)
        If textBlock.Equals("") Then Call TryExtractBetween(dispText, HTM_ASC0B, HTM_ASC1B, textBlock)
        If textBlock.Equals("") Then Call TryExtractBetween(dispText, HTM_ASC0N02, HTM_ASC1N02, textBlock)
        textBlock = textBlock.Replace(HTM_ASC0, "").Replace(HTM_ASC1, "").Trim
        textBlock = textBlock.Replace(HTM_WORD1, "")
        textBlock = SanitizeResponse(textBlock)
        textBlock = CollapseRepeats(textBlock).Trim
        textBlock = TrimResponsePrefix(textBlock).Trim
        ' The trailing text is appended after a CRLF, exactly as in the first function.
        Call TryExtractBetween(dispText, HTM_BR, HTM_BR1, trailingText)
        trailingText = SanitizeResponse(trailingText)
        trailingText = CollapseRepeats(trailingText)
        textBlock = textBlock & vbCrLf & trailingText
        textBlock = CollapseRepeats(textBlock)
        report = ""
        ' The five blocks are assembled in the same order and with the same constants as the first
        ' function, so both outputs share one layout.
        Dim parts(7) As String
        parts(0) = report
        parts(1) = CMA_BT1 : parts(2) = CStr(serial) : parts(3) = CMA_BT2
        parts(4) = marker
        parts(5) = CMA_BT3 : parts(6) = CStr(serial) : parts(7) = CMA_BT4
        report = String.Concat(parts)
        parts(0) = report
        parts(1) = CMA_AS1 : parts(2) = CStr(serial) : parts(3) = CMA_AS2
        parts(4) = asciiBuf
        parts(5) = CMA_AS3 : parts(6) = CStr(serial) : parts(7) = CMA_AS4
        report = String.Concat(parts)
        parts(0) = report
        parts(1) = CMA_HT1 : parts(2) = CStr(serial) : parts(3) = CMA_HT2
        parts(4) = textBlock
        parts(5) = CMA_HT3 : parts(6) = CStr(serial) : parts(7) = CMA_HT4
        report = String.Concat(parts)
        parts(0) = report
        parts(1) = CMA_AT1 : parts(2) = CStr(serial) : parts(3) = CMA_AT2
        parts(4) = primaryValue
        parts(5) = CMA_AT3 : parts(6) = CStr(serial) : parts(7) = CMA_AT4
        report = String.Concat(parts)
        parts(0) = report
        parts(1) = CMA_CT1 : parts(2) = CStr(serial) : parts(3) = CMA_CT2
        parts(4) = address
        parts(5) = CMA_CT3 : parts(6) = CStr(serial) : parts(7) = CMA_CT4
        report = String.Concat(parts)
        report = report & CMA_BT5
        ' As in the first function, LastResult is only updated once a report has been built.
        Monitoring.SessionState.LastResult = macroStopper
        Return report
    End Function

End Class
End Namespace

' Turns a raw text buffer into a report string for one BIN, using a short summary layout or a
' longer detail layout. Each method pulls field values out of the buffer with helpers that extract
' or look up tagged text, and cleans some of them with SanitizeResponse, CollapseRepeats and
' TrimUnwantedEdges. It then appends one segment per field, with the BIN number written twice in
' each, and adds a fixed trailer. The only shared state either method touches is
' Monitoring.SessionState.LastResult, which each sets to its own fixed string once the report is
' complete.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    ''' <summary>
    ''' Builds the summary report from three fields: Type, CheckTemp and CheckCODE. It returns a
    ''' fixed string early if the buffer lacks both start markers.
    ''' </summary>
    Private Function ParseSummaryReport2(ByVal BIN As Integer, ByVal buf As String) As String

        Dim startPos As Integer
        Dim Type As String = ""
        Dim CheckTemp As String = ""
        Dim CheckCODE As String = ""
        Dim CheckRT As String = ""
        Dim PassMsg As String = ""
        Dim hextmp As String = ""
        Dim strResult As String

        ' The first marker is preferred; the second is searched only when the first is absent
        ' anywhere in the buffer.
        startPos = buf.IndexOf(StringTable.StringTable.GetString(36632))
        If startPos < 0 Then
            startPos = buf.IndexOf(StringTable.StringTable.GetString(36646))
            If startPos < 0 Then
                ' This early return skips the assignment to SessionState.LastResult at the end, so
                ' a buffer with no start marker leaves that state as it was.
                Return StringTable.StringTable.GetString(36660)
            End If
        End If

        ' Later delimiter searches see only text from the marker onward, so any matching
        ' delimiters earlier in the buffer are ignored.
        buf = buf.Substring(startPos)
        TryExtractBetween(buf, StringTable.StringTable.GetString(36704), StringTable.StringTable.GetString(36718), CheckCODE)
        CheckCODE = SanitizeResponse(CheckCODE)
        CheckCODE = CollapseRepeats(CheckCODE)
        CheckCODE = TrimUnwantedEdges(CheckCODE)
        If CheckCODE.Equals("") Then
            ' The fallback delimiter pair is tried only when the first pair, after cleaning,
            ' produced an empty string.
            TryExtractBetween(buf, StringTable.StringTable.GetString(36724), StringTable.StringTable.GetString(36738), CheckCODE)
        End If
        ' This cleaning runs again so a value taken by the fallback pair gets the same treatment;
        ' on the first path it re-cleans text that is already cleaned.
        CheckCODE = SanitizeResponse(CheckCODE)
        CheckCODE = CollapseRepeats(CheckCODE)
        CheckCODE = TrimUnwantedEdges(CheckCODE)

        ' Up to three delimiter pairs are tried in order, and each later pair runs only while Type
        ' is still empty.
        TryExtractBetween(buf, StringTable.StringTable.GetString(36744), StringTable.StringTable.GetString(36760), Type)
        If Type.Equals("") Then
            TryExtractBetween(buf, StringTable.StringTable.GetString(36766), StringTable.StringTable.GetString(36782), Type)
        End If
        If Type.Equals("") Then
            TryExtractBetween(buf, StringTable.StringTable.GetString(36788), StringTable.StringTable.GetString(36798), Type)
        End If
        Type = SanitizeResponse(Type)
        Type = TrimUnwantedEdges(Type)
        Type = CollapseRepeats(Type)
        ' The fourth pair is checked after cleaning, so a raw value that cleans down to nothing
        ' also triggers this fallback.
        If Type.Equals("") Then
            TryExtractBetween(buf, StringTable.StringTable.GetString(36804), StringTable.StringTable.GetString(36818), Type)
            Type = SanitizeResponse(Type)
            Type = TrimUnwantedEdges(Type)
            Type = CollapseRepeats(Type)
        End If

        ' CheckTemp tries four pairs in order, stopping at the first non-empty result. Unlike the
        ' other two fields, it is not passed through TrimUnwantedEdges.
        TryExtractBetween(buf, StringTable.StringTable.GetString(36824), StringTable.StringTable.GetString(36840), CheckTemp)
        If CheckTemp.Equals("") Then
            TryExtractBetween(buf, StringTable.StringTable.GetString(36850), StringTable.StringTable.GetString(36866), CheckTemp)
        End If
        If CheckTemp.Equals("") Then
            TryExtractBetween(buf, StringTable.StringTable.GetString(36882), StringTable.StringTable.GetString(36892), CheckTemp)
        End If
        If CheckTemp.Equals("") Then
            TryExtractBetween(buf, StringTable.StringTable.GetString(36902), StringTable.StringTable.GetString(36912), CheckTemp)
        End If
        CheckTemp = SanitizeResponse(CheckTemp)
        CheckTemp = CollapseRepeats(CheckTemp)

        strResult = ""
        ' The eight-slot array is refilled for each segment. Slot 0 holds everything built so far,
        ' so each Concat appends exactly one segment. Every slot is overwritten each time, so no
        ' stale piece carries over.
        Dim parts() As String = New String(7) {}

        ' Each segment is opening text, BIN, text, value, text, BIN, closing text; with BIN = 3,
        ' both number slots hold "3". The output order is Type, CheckTemp, CheckCODE, which
        ' differs from the extraction order.
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(36928)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(36940)
        parts(4) = Type
        parts(5) = StringTable.StringTable.GetString(36946)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(36960)
        strResult = String.Concat(parts)
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(36966)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(36980)
        parts(4) = CheckTemp
        parts(5) = StringTable.StringTable.GetString(36986)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(37002)
        strResult = String.Concat(parts)
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(37008)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(37024)
        parts(4) = CheckCODE
        parts(5) = StringTable.StringTable.GetString(37030)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(37048)
        strResult = String.Concat(parts)
        strResult += StringTable.StringTable.GetString(37054)
        ' LastResult is set only after the full string is built, right before returning.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(37126)
        Return strResult
    End Function
    ''' <summary>
    ''' Builds the detail report with eleven segments from tagged values in the whole buffer. Unlike
    ''' the summary, it does no start-marker search and never returns early.
    ''' </summary>
    Private Function ParseDetailReport2(ByVal BIN As Integer, ByVal buf As String) As String
        Dim sResult As String = ""
        Dim hsMe As String = ""
        Dim sRT As String = ""
        Dim sForeCast As String = ""
        Dim sBCType As String = ""
        Dim sDate As String = ""
        Dim X As String = ""
        Dim sTemp As String = ""
        Dim sCheckCode As String = ""
        Dim sBarCode As String = ""
        Dim sType As String = ""
        Dim strResult As String

        ' Each field is looked up by its own tag in the full, untrimmed buffer.
        sTemp = ExtractTaggedValue(buf, StringTable.StringTable.GetString(37136))
        sCheckCode = ExtractTaggedValue(buf, StringTable.StringTable.GetString(37156))
        sBarCode = ExtractTaggedValue(buf, StringTable.StringTable.GetString(37178))

        hsMe = ""
        Dim hsM As String = ""
        Dim hsE As String = ""

        hsM = ExtractTaggedValue(buf, StringTable.StringTable.GetString(37202))
        hsMe += hsM
        hsE = ExtractTaggedValue(buf, StringTable.StringTable.GetString(37222))
        hsMe = hsE
        If hsE.Equals("") Then
            hsMe = hsM
        End If

        ' hsMe is rebuilt here from both tagged parts by MergeUniqueLines. From this point on, its
        ' value depends only on this merge and the two appends below.
        hsMe = MergeUniqueLines(hsM, hsE)
        X = ExtractTaggedValue(buf, StringTable.StringTable.GetString(37258))
        Dim sPjM As String = ""
        ' sPjM keeps this tagged value because X is reused for a different tag further down.
        sPjM = X
        ' hsMe ends up as the merged lines, a separator, this value, a second separator and the
        ' raw type. CollapseRepeats is run after each append.
        hsMe = hsMe & StringTable.StringTable.GetString(37290) & X
        hsMe = CollapseRepeats(hsMe)
        sType = ExtractTaggedValue(buf, StringTable.StringTable.GetString(37296))
        hsMe = hsMe & StringTable.StringTable.GetString(37310) & sType
        hsMe = CollapseRepeats(hsMe)
        ' sType is rebuilt as the earlier tagged value, a separator and the raw type value. The
        ' combined text is collapsed once more.
        sType = sPjM & StringTable.StringTable.GetString(37316) & sType
        sType = CollapseRepeats(sType)

        sResult = ExtractTaggedValue(buf, StringTable.StringTable.GetString(37322))
        ' One fixed substring is removed from every place it occurs in the result text.
        sResult = sResult.Replace(StringTable.StringTable.GetString(37342), "")
        sRT = ExtractTaggedValue(buf, StringTable.StringTable.GetString(37348))

        X = ExtractTaggedValue(buf, StringTable.StringTable.GetString(37366))

        ' Both classifications test the same tagged value independently. One value can therefore
        ' set both sBCType and sForeCast from their "contains" branches.
        If X.IndexOf(StringTable.StringTable.GetString(37394)) >= 0 Then
            sBCType = StringTable.StringTable.GetString(37404)
        Else
            sBCType = StringTable.StringTable.GetString(37410)
        End If

        ' Each of these two fields always ends up as one of two fixed strings, chosen by whether
        ' the marker appears anywhere in X. An empty X gives the second string for both.
        If X.IndexOf(StringTable.StringTable.GetString(37416)) >= 0 Then
            sForeCast = StringTable.StringTable.GetString(37424)
        Else
            sForeCast = StringTable.StringTable.GetString(37430)
        End If

        strResult = ""
        Dim parts() As String = New String(7) {}

        ' Output order is temp, check code, bar code, BC type, result, merged hsMe, RT, forecast,
        ' then the raw hsM and hsE, then the combined type. Each segment uses the same BIN-wrapped
        ' layout as the summary.
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(37436)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(37456)
        parts(4) = sTemp
        parts(5) = StringTable.StringTable.GetString(37466)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(37488)

        strResult = String.Concat(parts)
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(37494)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(37512)
        parts(4) = sCheckCode
        parts(5) = StringTable.StringTable.GetString(37518)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(37538)

        strResult = String.Concat(parts)
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(37544)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(37562)
        parts(4) = sBarCode
        parts(5) = StringTable.StringTable.GetString(37568)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(37588)

        strResult = String.Concat(parts)
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(37594)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(37612)
        parts(4) = sBCType
        parts(5) = StringTable.StringTable.GetString(37618)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(37638)

        strResult = String.Concat(parts)
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(37644)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(37656)
        parts(4) = sResult
        parts(5) = StringTable.StringTable.GetString(37662)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(37676)

        strResult = String.Concat(parts)
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(37682)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(37696)
        parts(4) = hsMe
        parts(5) = StringTable.StringTable.GetString(37702)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(37718)

        strResult = String.Concat(parts)
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(37724)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(37740)
        parts(4) = sRT
        parts(5) = StringTable.StringTable.GetString(37746)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(37764)

        strResult = String.Concat(parts)
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(37770)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(37784)
        parts(4) = sForeCast
        parts(5) = StringTable.StringTable.GetString(37790)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(37806)

        strResult = String.Concat(parts)
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(37812)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(37836)
        ' Besides the merged hsMe, both source parts are also written unmerged in their own
        ' segments.
        parts(4) = hsM
        parts(5) = StringTable.StringTable.GetString(37842)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(37868)

        strResult = String.Concat(parts)
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(37874)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(37896)
        parts(4) = hsE
        parts(5) = StringTable.StringTable.GetString(37902)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(37926)

        strResult = String.Concat(parts)
        parts(0) = strResult
        parts(1) = StringTable.StringTable.GetString(37932)
        parts(2) = CStr(BIN)
        parts(3) = StringTable.StringTable.GetString(37946)
        parts(4) = sType
        parts(5) = StringTable.StringTable.GetString(37952)
        parts(6) = CStr(BIN)
        parts(7) = StringTable.StringTable.GetString(37968)

        strResult = String.Concat(parts)
        strResult += StringTable.StringTable.GetString(37974)
        ' This is the detail method's own fixed value, set only after all eleven segments and the
        ' trailer are built.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(38036)

        Return strResult
    End Function
End Class
End Namespace

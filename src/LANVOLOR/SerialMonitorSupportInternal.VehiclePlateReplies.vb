Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

#Region "CNOM"

    ''' <summary>
    ''' Parses a first form of reply text into marker, model, plate-with-color and VIN fields, and
    ''' builds one concatenated string keyed by index. ParseSecondReply does the same for a second
    ''' form with model, plate and detail fields. Both move a cursor forward by cutting response at
    ''' successive string-table anchors, so each later search only sees text after the earlier
    ''' match. A missing required anchor returns a fixed table string at once, which skips all later
    ''' cleanup. Optional fields go through TryExtractBetween and then SanitizeResponse,
    ''' TrimUnwantedEdges and CollapseRepeats, and only a complete parse sets
    ''' Monitoring.SessionState.LastResult.
    ''' </summary>
    Private Function ParseFirstReply(ByVal index As Int32, ByVal response As String) As String

        Dim pos As Int32 = 0
        Dim sModel As String = ""
        Dim sPlate As String = ""
        Dim sVin As String = ""
        Dim sMarker As String = ""
        Dim sColor As String = ""

        ' Either of two start anchors may open the reply. If neither is found, the whole text is
        ' kept rather than failing.
        pos = response.IndexOf(StringTable.GetString(40680))
        If (pos < 0) Then
            pos = response.IndexOf(StringTable.GetString(40696))
        End If
        If (0 <= pos) Then
            response = response.Substring(pos)
        End If
        ' The marker depends only on whether a string occurs somewhere after the start anchor. It
        ' is always one of two fixed table values and is never left empty.
        pos = response.IndexOf(StringTable.GetString(40706))
        If (0 <= pos) Then
            sMarker = StringTable.GetString(40718)
        Else
            sMarker = StringTable.GetString(40724)
        End If

        ' From here on each anchor is required, and each miss returns its own table string.
        ' Nothing after a miss runs.
        pos = response.IndexOf(StringTable.GetString(40730))
        If (pos < 0) Then
            Return StringTable.GetString(40746)
        End If

        response = response.Substring(pos)
        pos = response.IndexOf(StringTable.GetString(40790))
        If (pos < 0) Then
            Return StringTable.GetString(40796)
        End If

        ' pos + 1 drops the text up to and including the first character of the match, so the
        ' model search starts right after it.
        response = response.Substring(pos + 1)

        pos = response.IndexOf(StringTable.GetString(40840))
        If (pos < 0) Then
            Return StringTable.GetString(40846)
        End If

        sModel = response.Substring(0, pos)
        sModel = SanitizeResponse(sModel)

        ' An empty first field, such as two delimiters back to back, makes the model come from the
        ' following field instead. That field must also be closed by a delimiter, or the parse
        ' stops.
        If (sModel.Equals("")) Then
            response = response.Substring(pos + 1)
            pos = response.IndexOf(StringTable.GetString(40890))
            If (pos < 0) Then
                Return StringTable.GetString(40896)
            End If
            sModel = response.Substring(0, pos)
            sModel = SanitizeResponse(sModel)
        End If

        sModel = TrimUnwantedEdges(sModel)
        sModel = CollapseRepeats(sModel)

        ' pos still points at whichever delimiter closed the model, so the cursor moves past the
        ' field that was actually used.
        response = response.Substring(pos + 1)
        ' Four delimiter pairs are tried in order, and each later try runs only while sPlate is
        ' still empty. The first pair that yields text wins and the rest are skipped.
        TryExtractBetween(response, StringTable.GetString(40940), StringTable.GetString(40980), sPlate)
        If (sPlate.Equals("")) Then
            TryExtractBetween(response, StringTable.GetString(41014), StringTable.GetString(41054), sPlate)
        End If
        If (sPlate.Equals("")) Then
            TryExtractBetween(response, StringTable.GetString(41066), StringTable.GetString(41106), sPlate)
        End If
        If (sPlate.Equals("")) Then
            TryExtractBetween(response, StringTable.GetString(41116), StringTable.GetString(41156), sPlate)
        End If

        ' Each of five terminators cuts the plate before its first occurrence. Because the cuts
        ' run in sequence, the result is the text before the earliest one: terminators at
        ' positions 9 and 4 leave only the first 4 characters.
        pos = sPlate.IndexOf(StringTable.GetString(41172))
        If (pos >= 0) Then
            sPlate = sPlate.Substring(0, pos)
        End If

        pos = sPlate.IndexOf(StringTable.GetString(41188))
        If (pos >= 0) Then
            sPlate = sPlate.Substring(0, pos)
        End If

        pos = sPlate.IndexOf(StringTable.GetString(41200))
        If (pos >= 0) Then
            sPlate = sPlate.Substring(0, pos)
        End If

        pos = sPlate.IndexOf(StringTable.GetString(41210))
        If (pos >= 0) Then
            sPlate = sPlate.Substring(0, pos)
        End If

        pos = sPlate.IndexOf(StringTable.GetString(41226))
        If (pos >= 0) Then
            sPlate = sPlate.Substring(0, pos)
        End If

        sPlate = sPlate.Replace(StringTable.GetString(41242), "").Replace(StringTable.GetString(41248), "").Trim()

        sPlate = SanitizeResponse(sPlate)

        Dim sLicPlate As String = ""
        Dim sLicPlateSt As String = ""
        ' The split happens only when the separator sits after the first character; at position 0
        ' or absent, the plate stays unsplit. The trailing part starts one character past the
        ' second search's match and stays empty if that search finds nothing.
        If (sPlate.IndexOf(StringTable.GetString(41254)) > 0) Then
            pos = sPlate.IndexOf(StringTable.GetString(41260))
            sLicPlate = sPlate.Substring(0, pos)

            pos = sPlate.IndexOf(StringTable.GetString(41266))
            If (pos >= 0) Then
                sLicPlateSt = sPlate.Substring(pos + 1)
            End If

            sPlate = sLicPlate + StringTable.GetString(41272) + sLicPlateSt
            sPlate = CollapseRepeats(sPlate)
        End If
        ' CollapseRepeats runs both before and after the replacement, because the swap can create
        ' new repeats.
        sPlate = CollapseRepeats(sPlate)
        sPlate = sPlate.Replace(StringTable.GetString(41282), StringTable.GetString(41292))
        sPlate = CollapseRepeats(sPlate)

        ' A model found by either pair replaces the one read from the delimited field, and the
        ' second pair is tried only when the first yields nothing. The model is cleaned again
        ' afterwards because an override has not been through the earlier cleanup.
        Dim sTmodel As String = ""
        TryExtractBetween(response, StringTable.GetString(41298), StringTable.GetString(41346), sTmodel)
        If Not (sTmodel.Equals("")) Then
            sModel = sTmodel
        Else
            TryExtractBetween(response, StringTable.GetString(41352), StringTable.GetString(41398), sTmodel)
            If Not (sTmodel.Equals("")) Then
                sModel = sTmodel
            End If
        End If

        sModel = SanitizeResponse(sModel)
        sModel = TrimUnwantedEdges(sModel)
        sModel = CollapseRepeats(sModel)

        ' The VIN is optional. When its pair is absent it stays empty, and the empty value still
        ' goes into the output.
        TryExtractBetween(response, StringTable.GetString(41404), StringTable.GetString(41414), sVin)
        sVin = SanitizeResponse(sVin)
        sVin = CollapseRepeats(sVin)
        sVin = TrimUnwantedEdges(sVin)
        sColor = ""

        ' The color search is independent of the plate. response is narrowed to the color anchor,
        ' and extraction then runs on a fixed table string followed by the text after the next
        ' delimiter.
        pos = response.IndexOf(StringTable.GetString(41420))
        If (0 <= pos) Then
            response = response.Substring(pos)
            pos = response.IndexOf(StringTable.GetString(41436))
            If (0 <= pos) Then
                response = StringTable.GetString(41442) + response.Substring(pos + 1)
                TryExtractBetween(response, StringTable.GetString(41454), StringTable.GetString(41466), sColor)
                pos = sColor.IndexOf(StringTable.GetString(41494))
                If (0 <= pos) Then
                    sColor = sColor.Substring(0, pos)
                End If
                ' Any of three strings inside the color discards it entirely, leaving an empty
                ' color.
                If (sColor.IndexOf(StringTable.GetString(41510)) >= 0) Then
                    sColor = ""
                End If
                If (sColor.IndexOf(StringTable.GetString(41516)) >= 0) Then
                    sColor = ""
                End If
                If (sColor.IndexOf(StringTable.GetString(41526)) >= 0) Then
                    sColor = ""
                End If
                sColor = SanitizeResponse(sColor)
                sColor = CollapseRepeats(sColor)
            End If
        End If

        ' The color is joined to the plate with a table separator even when the color is empty,
        ' and CollapseRepeats then runs over the joined text.
        sPlate = sPlate + StringTable.GetString(41536) + sColor

        sPlate = CollapseRepeats(sPlate)

        ' Each segment concatenates eight parts: the text so far, a prefix, the index, a
        ' separator, the field value, another separator, the index again and a suffix. With index
        ' 3, "3" appears twice per segment. Segments follow in the order marker, model, plate,
        ' VIN, and a closing table string is appended last.
        Dim sSQL As String = ""
        Dim strRetVal() As String = New String(7) {sSQL, StringTable.GetString(41542), CType(index, String), StringTable.GetString(41560), sMarker, StringTable.GetString(41566), CType(index, String), StringTable.GetString(41586)}
        sSQL = String.Concat(strRetVal)
        Dim retVal() As String = New String(7) {sSQL, StringTable.GetString(41592), CType(index, String), StringTable.GetString(41604), sModel, StringTable.GetString(41610), CType(index, String), StringTable.GetString(41624)}
        sSQL = String.Concat(retVal)
        Dim retVal1() As String = New String(7) {sSQL, StringTable.GetString(41630), CType(index, String), StringTable.GetString(41644), sPlate, StringTable.GetString(41650), CType(index, String), StringTable.GetString(41666)}
        sSQL = String.Concat(retVal1)
        Dim retVal2() As String = New String(7) {sSQL, StringTable.GetString(41672), CType(index, String), StringTable.GetString(41688), sVin, StringTable.GetString(41694), CType(index, String), StringTable.GetString(41712)}
        sSQL = String.Concat(retVal2)
        sSQL = sSQL + StringTable.GetString(41718)

        ' LastResult is set only here, after a full parse; the early returns above leave it
        ' unchanged.
        Monitoring.SessionState.LastResult = StringTable.GetString(41766)

        Return sSQL

    End Function

    ''' <summary>
    ''' Parses the second reply form: four required anchors, then the model, plate and a detail
    ''' field, assembled into three indexed segments.
    ''' </summary>
    Private Function ParseSecondReply(ByVal index As Int32, ByVal response As String) As String

        Dim pos As Int32 = 0
        Dim sModel As String = ""
        Dim sPlate As String = ""
        Dim sDetail As String = ""

        ' Unlike the first form, there is no optional start anchor and no marker. The first anchor
        ' is required, and if it is absent a table string is returned immediately.
        pos = response.IndexOf(StringTable.GetString(41776))
        If (pos < 0) Then
            Return StringTable.GetString(41802)
        End If

        response = response.Substring(pos)
        pos = response.IndexOf(StringTable.GetString(41846))
        If (pos < 0) Then
            Return StringTable.GetString(41862)
        End If

        ' Substring(pos) keeps each matched anchor at the front of response, so the next search
        ' also covers the anchor itself. Only the fourth anchor is skipped with pos + 1.
        response = response.Substring(pos)
        pos = response.IndexOf(StringTable.GetString(41906))
        If (pos < 0) Then
            Return StringTable.GetString(41912)
        End If

        response = response.Substring(pos + 1)
        pos = response.IndexOf(StringTable.GetString(41956))
        If (pos < 0) Then
            Return StringTable.GetString(41962)
        End If

        sModel = response.Substring(0, pos)
        sModel = SanitizeResponse(sModel)

        ' As in ParseFirstReply, an empty first field falls back to the next delimited field,
        ' which must itself be closed by a delimiter.
        If (sModel.Equals("")) Then
            response = response.Substring(pos + 1)
            pos = response.IndexOf(StringTable.GetString(42006))
            If (pos < 0) Then
                Return StringTable.GetString(42012)
            End If
            sModel = response.Substring(0, pos)
            sModel = SanitizeResponse(sModel)
        End If

        sModel = TrimUnwantedEdges(sModel)
        sModel = CollapseRepeats(sModel)

        response = response.Substring(pos + 1)
        ' Only three delimiter pairs are tried here, again stopping at the first non-empty result,
        ' and just one terminator cuts the plate afterwards.
        TryExtractBetween(response, StringTable.GetString(42056), StringTable.GetString(42106), sPlate)
        If (sPlate.Equals("")) Then
            TryExtractBetween(response, StringTable.GetString(42150), StringTable.GetString(42200), sPlate)
        End If
        If (sPlate.Equals("")) Then
            TryExtractBetween(response, StringTable.GetString(42214), StringTable.GetString(42264), sPlate)
        End If

        pos = sPlate.IndexOf(StringTable.GetString(42280))
        If (pos >= 0) Then
            sPlate = sPlate.Substring(0, pos)
        End If

        ' Unlike the first form, the second string is replaced by another table string rather than
        ' removed.
        sPlate = sPlate.Replace(StringTable.GetString(42296), "").Replace(StringTable.GetString(42302), StringTable.GetString(42308)).Trim()

        sPlate = SanitizeResponse(sPlate)

        Dim sLicPlate As String = ""
        Dim sLicPlateSt As String = ""
        If (sPlate.IndexOf(StringTable.GetString(42314)) > 0) Then
            pos = sPlate.IndexOf(StringTable.GetString(42320))
            sLicPlate = sPlate.Substring(0, pos)

            pos = sPlate.IndexOf(StringTable.GetString(42326))
            If (pos >= 0) Then
                sLicPlateSt = sPlate.Substring(pos + 1)
            End If

            sPlate = sLicPlate + StringTable.GetString(42332) + sLicPlateSt
            sPlate = CollapseRepeats(sPlate)
        End If

        ' Replacements and collapses alternate, so each collapse sees the text as it stands after
        ' the preceding swap or removal.
        sPlate = sPlate.Replace(StringTable.GetString(42342), StringTable.GetString(42350))
        sPlate = sPlate.Replace(StringTable.GetString(42360), "")
        sPlate = CollapseRepeats(sPlate)
        sPlate = sPlate.Replace(StringTable.GetString(42366), StringTable.GetString(42376))
        sPlate = CollapseRepeats(sPlate)

        Dim sTmodel As String = ""
        ' A single pair can override the model, with no second fallback in this form. Cleanup runs
        ' either way.
        TryExtractBetween(response, StringTable.GetString(42382), StringTable.GetString(42396), sTmodel)
        If Not (sTmodel.Equals("")) Then
            sModel = sTmodel
        End If
        sModel = SanitizeResponse(sModel)
        sModel = TrimUnwantedEdges(sModel)
        sModel = CollapseRepeats(sModel)

        ' The detail field is optional and stays empty when its pair is absent. It gets the same
        ' cleanup order as the VIN: sanitize, collapse, then trim the edges.
        TryExtractBetween(response, StringTable.GetString(42402), StringTable.GetString(42416), sDetail)
        sDetail = SanitizeResponse(sDetail)
        sDetail = CollapseRepeats(sDetail)
        sDetail = TrimUnwantedEdges(sDetail)

        Dim sSQL As String = ""

        ' Segments use the same eight-part layout as the first form, in the order model, plate,
        ' detail. There is no marker, VIN or color segment, and a different closing string is
        ' appended.
        Dim strRetVal() As String = New String(7) {sSQL, StringTable.GetString(42422), CType(index, String), StringTable.GetString(42434), sModel, StringTable.GetString(42440), CType(index, String), StringTable.GetString(42454)}
        sSQL = String.Concat(strRetVal)
        Dim retVal() As String = New String(7) {sSQL, StringTable.GetString(42460), CType(index, String), StringTable.GetString(42474), sPlate, StringTable.GetString(42480), CType(index, String), StringTable.GetString(42496)}
        sSQL = String.Concat(retVal)
        Dim retVal1() As String = New String(7) {sSQL, StringTable.GetString(42502), CType(index, String), StringTable.GetString(42518), sDetail, StringTable.GetString(42524), CType(index, String), StringTable.GetString(42542)}
        sSQL = String.Concat(retVal1)
        sSQL = sSQL + StringTable.GetString(42548)

        ' As in the first form, LastResult changes only once every required anchor has been found.
        Monitoring.SessionState.LastResult = StringTable.GetString(42598)

        Return sSQL

    End Function


#End Region

End Class
End Namespace

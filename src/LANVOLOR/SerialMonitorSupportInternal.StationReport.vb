Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    Private Function BuildReport4(ByVal deviceno As Integer, ByVal sValTmp As String) As String
        Dim nBeez As Integer
        Dim nPos2 As Integer
        Dim sWas As String
        Dim sComment As String
        Dim sLabel As String
        Dim sBest As String
        Dim sUnit As String
        Dim sRest As String
        Dim sStationName As String
        Dim sExtLine As String
        Dim sStationNo As String
        Dim sTmpText As String
        Dim sDevName As String
        Dim nRc As String
        Dim sPos As String = ""
        sWas = ""
        sDevName = ""
        sUnit = ""
        sTmpText = ""
        sStationNo = ""
        sExtLine = ""
        TryExtractBetween(sValTmp, StringTable.StringTable.GetString(12152), StringTable.StringTable.GetString(12168), sExtLine)
        sExtLine = CollapseRepeats(sExtLine)
        Dim sDesc As String

        ' The second source is used only when the first yields nothing.
        If (sExtLine.Equals("")) Then
            TryExtractBetween(sValTmp, StringTable.StringTable.GetString(12174), StringTable.StringTable.GetString(12186), sExtLine)
            sExtLine = sExtLine.Replace(StringTable.StringTable.GetString(12192), "")
        End If
        sExtLine = CollapseRepeats(sExtLine)
        ' The early returns here and below skip LastResult, so shared state changes only when a
        ' full report is built.
        If (sValTmp.IndexOf(StringTable.StringTable.GetString(12198)) >= 0) Then
            Return StringTable.StringTable.GetString(12216)
        End If

        ' The connection check runs only when this marker is absent from the response.
        If (sValTmp.IndexOf(StringTable.StringTable.GetString(12276)) < 0) Then
            If (SerialMonitorSupport.BaeMinCheckConnected()) Then
                Return StringTable.StringTable.GetString(12288)
            End If
            If (sValTmp.IndexOf(StringTable.StringTable.GetString(12358)) >= 0) Then
                Return StringTable.StringTable.GetString(12370)
            End If
        End If

        If (sValTmp.IndexOf(StringTable.StringTable.GetString(12450)) >= 0) Then
            sTmpText = StringTable.StringTable.GetString(12474)
            sStationNo = ""
        Else
            sTmpText = StringTable.StringTable.GetString(12480)

            TryExtractBetween(sValTmp, StringTable.StringTable.GetString(12486), StringTable.StringTable.GetString(12510), sStationNo)

            sStationNo = sStationNo.Trim()
            nPos2 = sStationNo.IndexOf(StringTable.StringTable.GetString(12516))
            ' A separator at position 0 is ignored, so the station number is never cut down to an
            ' empty string.
            If (0 < nPos2) Then
                sStationNo = sStationNo.Substring(0, nPos2).Trim()
            End If

        End If
        If (sValTmp.IndexOf(StringTable.StringTable.GetString(12522)) >= 0 Or sValTmp.IndexOf(StringTable.StringTable.GetString(12542)) >= 0) Then
            sUnit = StringTable.StringTable.GetString(12552)
        Else
            sUnit = StringTable.StringTable.GetString(12558)
        End If

        ' The early returns, station number and unit checks above search the raw text; everything
        ' below extracts from the cleaned text.
        sValTmp = CleanXmlText(sValTmp)
        sRest = sValTmp
        sBest = ""
        sLabel = ""
        sComment = ""
        ' At most 10 entries are examined; any beyond that are ignored.
        For nBeez = 1 To 10
            nPos2 = sRest.IndexOf(StringTable.StringTable.GetString(12564))
            If (nPos2 < 0) Then
                Exit For
            End If
            sRest = sRest.Substring(nPos2)
            TryExtractBetween(sRest, StringTable.StringTable.GetString(12580), StringTable.StringTable.GetString(12596), sWas)
            TryExtractBetween(sRest, StringTable.StringTable.GetString(12610), StringTable.StringTable.GetString(12624), sLabel)
            If (sWas.Equals("")) Then
                TryExtractBetween(sRest, StringTable.StringTable.GetString(12638), StringTable.StringTable.GetString(12654), sWas)
            End If
            sWas = sWas.Replace(StringTable.StringTable.GetString(12668), "")
            sWas = sWas.Replace(StringTable.StringTable.GetString(12676), "")
            sWas = SanitizeResponse(sWas)
            sWas = CollapseRepeats(sWas)
            ' sComment and sLabel end up holding the values from the last entry examined, not from
            ' the chosen best, and both go into the report as such.
            sComment = sWas
            sLabel = sLabel.Replace(StringTable.StringTable.GetString(12690), "")
            sLabel = sLabel.Replace(StringTable.StringTable.GetString(12698), "")
            sLabel = SanitizeResponse(sLabel)
            sLabel = CollapseRepeats(sLabel)
            sWas = MergeUniqueLines(sComment, sLabel)
            sWas = RemoveNoiseTokens(sWas)
            sWas = TrimResponsePrefix(sWas)
            ' A longer candidate replaces the current best unless both exceed 7 characters and
            ' their first 7 differ; then the best is kept. With best "ABCDEFGH", "ABCDEFGXYZ"
            ' replaces it but "ZZZZZZZZZZ" does not.
            If (sWas.Length > sBest.Length) Then
                If (sWas.Length > 7 And sBest.Length > 7) Then
                    If (sWas.Substring(0, 7) <> sBest.Substring(0, 7)) Then
                        sWas = sBest
                    End If
                End If
                sBest = sWas
            End If
            ' Stepping one character past the entry start makes the next search find the following
            ' entry instead of the same one again.
            sRest = sRest.Substring(1)
        Next
        sWas = sBest

        ' This check runs before the truncations below, so it also sees text they would remove.
        If (sWas.IndexOf(StringTable.StringTable.GetString(12712)) >= 0) Then
            Return StringTable.StringTable.GetString(12726)
        End If

        ' Each cut applies to the text left by the previous one, so the result ends before the
        ' earliest of these four markers.
        nPos2 = sWas.IndexOf(StringTable.StringTable.GetString(12786))
        If (nPos2 >= 0) Then
            sWas = sWas.Substring(0, nPos2)
        End If
        nPos2 = sWas.IndexOf(StringTable.StringTable.GetString(12810))
        If (nPos2 >= 0) Then
            sWas = sWas.Substring(0, nPos2)
        End If
        nPos2 = sWas.IndexOf(StringTable.StringTable.GetString(12824))
        If (nPos2 >= 0) Then
            sWas = sWas.Substring(0, nPos2)
        End If
        nPos2 = sWas.IndexOf(StringTable.StringTable.GetString(12838))
        If (nPos2 >= 0) Then
            sWas = sWas.Substring(0, nPos2)
        End If
        sWas = sWas.Replace(StringTable.StringTable.GetString(12888), StringTable.StringTable.GetString(12912))
        sWas = sWas.Replace(StringTable.StringTable.GetString(12918), StringTable.StringTable.GetString(12932))

        sDesc = ""
        TryExtractBetween(sValTmp, StringTable.StringTable.GetString(12938), StringTable.StringTable.GetString(12956), sDesc)
        If (sDesc.Equals("")) Then
            TryExtractBetween(sValTmp, StringTable.StringTable.GetString(12972), StringTable.StringTable.GetString(12984), sDesc)
        End If
        sDesc = sDesc.Replace(StringTable.StringTable.GetString(13000), "")
        sDesc = SanitizeResponse(sDesc)
        sDesc = CollapseRepeats(sDesc)
        ' An over-long description is dropped entirely rather than shortened, which also leaves
        ' the station name below empty.
        If (sDesc.Length > 100) Then
            sDesc = ""
        End If
        ' The separator is appended even when the description is empty.
        sWas = sWas & StringTable.StringTable.GetString(13008) & sDesc
        sWas = CollapseRepeats(sWas)

        sStationName = ""
        ' The station name is taken from the description, not from the full response.
        TryExtractBetween(sDesc, StringTable.StringTable.GetString(13014), StringTable.StringTable.GetString(13038), sStationName)
        sStationName = sStationName.Trim()

        TryExtractBetween(sValTmp, StringTable.StringTable.GetString(13044), StringTable.StringTable.GetString(13058), sPos)
        sPos = sPos.Replace(StringTable.StringTable.GetString(13064), "")
        sPos = SanitizeResponse(sPos)
        sPos = TrimUnwantedEdges(sPos)
        sPos = CollapseRepeats(sPos)

        TryExtractBetween(sValTmp, StringTable.StringTable.GetString(13072), StringTable.StringTable.GetString(13092), sDevName)
        If (sDevName.Equals("")) Then
            TryExtractBetween(sValTmp, StringTable.StringTable.GetString(13098), StringTable.StringTable.GetString(13106), sDevName)
            sDevName = sDevName.Replace(StringTable.StringTable.GetString(13112), "").Trim()
            ' A name longer than 8 characters from the second source is replaced by the value from
            ' the third source.
            If (sDevName.Length > 8) Then
                TryExtractBetween(sValTmp, StringTable.StringTable.GetString(13118), StringTable.StringTable.GetString(13128), sDevName)
                sDevName = sDevName.Replace(StringTable.StringTable.GetString(13134), "").Trim()
            End If
        End If
        sDevName = sDevName.Replace(StringTable.StringTable.GetString(13140), "")
        sDevName = SanitizeResponse(sDevName)
        sDevName = TrimUnwantedEdges(sDevName)

        ' No station number is appended when the first branch above cleared it.
        If (Not sStationNo.Equals("")) Then
            sWas = (sWas & StringTable.StringTable.GetString(13148) & sStationNo).Trim()
        End If

        ' Every field is wrapped in a tag pair carrying deviceno, in this fixed order; for device
        ' 3 each opening and closing tag includes "3".
        nRc = ""
        nRc = nRc & StringTable.StringTable.GetString(13154) & CStr(deviceno) & StringTable.StringTable.GetString(13172) _
            & sTmpText _
            & StringTable.StringTable.GetString(13178) & CStr(deviceno) & StringTable.StringTable.GetString(13198)
        nRc = nRc & StringTable.StringTable.GetString(13204) & CStr(deviceno) & StringTable.StringTable.GetString(13216) _
            & sPos _
            & StringTable.StringTable.GetString(13222) & CStr(deviceno) & StringTable.StringTable.GetString(13236)
        nRc = nRc & StringTable.StringTable.GetString(13242) & CStr(deviceno) & StringTable.StringTable.GetString(13256) _
            & sWas _
            & StringTable.StringTable.GetString(13262) & CStr(deviceno) & StringTable.StringTable.GetString(13278)
        nRc = nRc & StringTable.StringTable.GetString(13284) & CStr(deviceno) & StringTable.StringTable.GetString(13300) _
            & sDevName _
            & StringTable.StringTable.GetString(13306) & CStr(deviceno) & StringTable.StringTable.GetString(13324)
        nRc = nRc & StringTable.StringTable.GetString(13330) & CStr(deviceno) & StringTable.StringTable.GetString(13344) _
            & sUnit _
            & StringTable.StringTable.GetString(13350) & CStr(deviceno) & StringTable.StringTable.GetString(13366)
        nRc = nRc & StringTable.StringTable.GetString(13372) & CStr(deviceno) & StringTable.StringTable.GetString(13396) _
            & sComment _
            & StringTable.StringTable.GetString(13402) & CStr(deviceno) & StringTable.StringTable.GetString(13428)
        nRc = nRc & StringTable.StringTable.GetString(13434) & CStr(deviceno) & StringTable.StringTable.GetString(13456) _
            & sLabel _
            & StringTable.StringTable.GetString(13462) & CStr(deviceno) & StringTable.StringTable.GetString(13486)
        nRc = nRc & StringTable.StringTable.GetString(13492) & CStr(deviceno) & StringTable.StringTable.GetString(13512) _
            & sExtLine _
            & StringTable.StringTable.GetString(13518) & CStr(deviceno) & StringTable.StringTable.GetString(13540)
        nRc = nRc & StringTable.StringTable.GetString(13546) & CStr(deviceno) & StringTable.StringTable.GetString(13564) _
            & sStationName _
            & StringTable.StringTable.GetString(13570) & CStr(deviceno) & StringTable.StringTable.GetString(13590)
        nRc &= StringTable.StringTable.GetString(13596)
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(13648)
        Return nRc
    End Function
End Class
End Namespace

' Builds a per-device text report from one raw response string by cutting fields out between start
' and end markers from the string table, cleaning each with shared helpers, and wrapping them in
' segments keyed by the device number. Marker checks near the top can end the call early with a
' fixed string. Otherwise it derives a type text, station number and unit, scans up to ten
' repeated entries for the best text, then extracts description, station name, position and device
' name. The full path also sets Monitoring.SessionState.LastResult before returning.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Returns either a fixed string from an early check or the assembled report; deviceno is only
    ''' used as text inside the segment wrappers.
    ''' </summary>
    Private Function BuildStationReport(ByVal deviceno As Integer, ByVal sResponse As String) As String
        Dim nEntry As Integer
        Dim nPos As Integer
        Dim sEntryText As String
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
        Dim sReport As String
        Dim sPos As String = ""
        sEntryText = ""
        sDevName = ""
        sUnit = ""
        sTmpText = ""
        sStationNo = ""
        sExtLine = ""
        TryExtractBetween(sResponse, StringTable.StringTable.GetString(12152), StringTable.StringTable.GetString(12168), sExtLine)
        sExtLine = CollapseRepeats(sExtLine)
        Dim sDesc As String

        ' An empty result from the first marker pair is read as "not found", so the second pair is
        ' tried.
        If (sExtLine.Equals("")) Then
            TryExtractBetween(sResponse, StringTable.StringTable.GetString(12174), StringTable.StringTable.GetString(12186), sExtLine)
            sExtLine = sExtLine.Replace(StringTable.StringTable.GetString(12192), "")
        End If
        sExtLine = CollapseRepeats(sExtLine)
        If (sResponse.IndexOf(StringTable.StringTable.GetString(12198)) >= 0) Then
            Return StringTable.StringTable.GetString(12216)
        End If

        If (sResponse.IndexOf(StringTable.StringTable.GetString(12276)) < 0) Then
            ' When the first marker is absent, a connected state returns before the second marker
            ' is even checked.
            If (SerialMonitorSupport.BaeMinCheckConnected()) Then
                Return StringTable.StringTable.GetString(12288)
            End If
            If (sResponse.IndexOf(StringTable.StringTable.GetString(12358)) >= 0) Then
                Return StringTable.StringTable.GetString(12370)
            End If
        End If

        If (sResponse.IndexOf(StringTable.StringTable.GetString(12450)) >= 0) Then
            sTmpText = StringTable.StringTable.GetString(12474)
            sStationNo = ""
        Else
            sTmpText = StringTable.StringTable.GetString(12480)

            TryExtractBetween(sResponse, StringTable.StringTable.GetString(12486), StringTable.StringTable.GetString(12510), sStationNo)

            sStationNo = sStationNo.Trim()
            nPos = sStationNo.IndexOf(StringTable.StringTable.GetString(12516))
            ' The cut only happens when the separator is past position 0; a separator at index 0
            ' leaves the number whole instead of making it empty. Example: separator at index 4
            ' keeps the first 4 characters.
            If (0 < nPos) Then
                sStationNo = sStationNo.Substring(0, nPos).Trim()
            End If

        End If
        ' Or does not short-circuit, so both searches always run; either hit selects the first
        ' unit text.
        If (sResponse.IndexOf(StringTable.StringTable.GetString(12522)) >= 0 Or sResponse.IndexOf(StringTable.StringTable.GetString(12542)) >= 0) Then
            sUnit = StringTable.StringTable.GetString(12552)
        Else
            sUnit = StringTable.StringTable.GetString(12558)
        End If

        ' Everything from here, including the later description, position and device-name
        ' extractions, reads the cleaned text.
        sResponse = CleanXmlText(sResponse)
        sRest = sResponse
        sBest = ""
        sLabel = ""
        sComment = ""
        ' Each pass moves sRest to the next entry start marker and drops one character at the end,
        ' so the next IndexOf finds the following occurrence; at most ten entries are examined.
        For nEntry = 1 To 10
            nPos = sRest.IndexOf(StringTable.StringTable.GetString(12564))
            If (nPos < 0) Then
                Exit For
            End If
            sRest = sRest.Substring(nPos)
            TryExtractBetween(sRest, StringTable.StringTable.GetString(12580), StringTable.StringTable.GetString(12596), sEntryText)
            TryExtractBetween(sRest, StringTable.StringTable.GetString(12610), StringTable.StringTable.GetString(12624), sLabel)
            If (sEntryText.Equals("")) Then
                TryExtractBetween(sRest, StringTable.StringTable.GetString(12638), StringTable.StringTable.GetString(12654), sEntryText)
            End If
            sEntryText = sEntryText.Replace(StringTable.StringTable.GetString(12668), "")
            sEntryText = sEntryText.Replace(StringTable.StringTable.GetString(12676), "")
            sEntryText = SanitizeResponse(sEntryText)
            sEntryText = CollapseRepeats(sEntryText)
            sComment = sEntryText
            sLabel = sLabel.Replace(StringTable.StringTable.GetString(12690), "")
            sLabel = sLabel.Replace(StringTable.StringTable.GetString(12698), "")
            sLabel = SanitizeResponse(sLabel)
            sLabel = CollapseRepeats(sLabel)
            ' After the loop, sComment and sLabel hold the values from the last entry scanned, not
            ' from the entry kept in sBest, and those last values go into the report.
            sEntryText = MergeUniqueLines(sComment, sLabel)
            sEntryText = RemoveNoiseTokens(sEntryText)
            sEntryText = TrimResponsePrefix(sEntryText)
            ' A candidate replaces sBest only if it is longer. When both are over 7 characters it
            ' must also share their first 7; otherwise the reassignment keeps sBest. Example: best
            ' "ABCDEFGH", candidate "ABCDEFGXYZ" is taken, candidate "ZZZZZZZZZZ" is not. While
            ' sBest has 7 or fewer characters (empty at the start), any longer candidate wins.
            If (sEntryText.Length > sBest.Length) Then
                If (sEntryText.Length > 7 And sBest.Length > 7) Then
                    If (sEntryText.Substring(0, 7) <> sBest.Substring(0, 7)) Then
                        sEntryText = sBest
                    End If
                End If
                sBest = sEntryText
            End If
            sRest = sRest.Substring(1)
        Next
        sEntryText = sBest

        If (sEntryText.IndexOf(StringTable.StringTable.GetString(12712)) >= 0) Then
            Return StringTable.StringTable.GetString(12726)
        End If

        ' The four cuts run in sequence on the already shortened text, so the result ends at the
        ' earliest occurrence of any of the four markers.
        nPos = sEntryText.IndexOf(StringTable.StringTable.GetString(12786))
        If (nPos >= 0) Then
            sEntryText = sEntryText.Substring(0, nPos)
        End If
        nPos = sEntryText.IndexOf(StringTable.StringTable.GetString(12810))
        If (nPos >= 0) Then
            sEntryText = sEntryText.Substring(0, nPos)
        End If
        nPos = sEntryText.IndexOf(StringTable.StringTable.GetString(12824))
        If (nPos >= 0) Then
            sEntryText = sEntryText.Substring(0, nPos)
        End If
        nPos = sEntryText.IndexOf(StringTable.StringTable.GetString(12838))
        If (nPos >= 0) Then
            sEntryText = sEntryText.Substring(0, nPos)
        End If
        sEntryText = sEntryText.Replace(StringTable.StringTable.GetString(12888), StringTable.StringTable.GetString(12912))
        sEntryText = sEntryText.Replace(StringTable.StringTable.GetString(12918), StringTable.StringTable.GetString(12932))

        sDesc = ""
        TryExtractBetween(sResponse, StringTable.StringTable.GetString(12938), StringTable.StringTable.GetString(12956), sDesc)
        If (sDesc.Equals("")) Then
            TryExtractBetween(sResponse, StringTable.StringTable.GetString(12972), StringTable.StringTable.GetString(12984), sDesc)
        End If
        sDesc = sDesc.Replace(StringTable.StringTable.GetString(13000), "")
        sDesc = SanitizeResponse(sDesc)
        sDesc = CollapseRepeats(sDesc)
        If (sDesc.Length > 100) Then
            sDesc = ""
        End If
        ' The separator is appended even when sDesc is empty; the following CollapseRepeats call
        ' processes the joined text.
        sEntryText = sEntryText & StringTable.StringTable.GetString(13008) & sDesc
        sEntryText = CollapseRepeats(sEntryText)

        sStationName = ""
        TryExtractBetween(sDesc, StringTable.StringTable.GetString(13014), StringTable.StringTable.GetString(13038), sStationName)
        sStationName = sStationName.Trim()

        TryExtractBetween(sResponse, StringTable.StringTable.GetString(13044), StringTable.StringTable.GetString(13058), sPos)
        sPos = sPos.Replace(StringTable.StringTable.GetString(13064), "")
        sPos = SanitizeResponse(sPos)
        sPos = TrimUnwantedEdges(sPos)
        sPos = CollapseRepeats(sPos)

        ' The device name falls back in order. The second source is used only when the first is
        ' empty. If the trimmed second source is longer than 8 characters, the third source
        ' replaces it.
        TryExtractBetween(sResponse, StringTable.StringTable.GetString(13072), StringTable.StringTable.GetString(13092), sDevName)
        If (sDevName.Equals("")) Then
            TryExtractBetween(sResponse, StringTable.StringTable.GetString(13098), StringTable.StringTable.GetString(13106), sDevName)
            sDevName = sDevName.Replace(StringTable.StringTable.GetString(13112), "").Trim()
            If (sDevName.Length > 8) Then
                TryExtractBetween(sResponse, StringTable.StringTable.GetString(13118), StringTable.StringTable.GetString(13128), sDevName)
                sDevName = sDevName.Replace(StringTable.StringTable.GetString(13134), "").Trim()
            End If
        End If
        sDevName = sDevName.Replace(StringTable.StringTable.GetString(13140), "")
        sDevName = SanitizeResponse(sDevName)
        sDevName = TrimUnwantedEdges(sDevName)

        ' The station number joins the entry text only when one was extracted.
        If (Not sStationNo.Equals("")) Then
            sEntryText = (sEntryText & StringTable.StringTable.GetString(13148) & sStationNo).Trim()
        End If

        sReport = ""
        ' Each field is wrapped by an opening and a closing piece that both embed the device
        ' number. Field order is fixed: type text, position, entry text, device name, unit,
        ' comment, label, extension line, station name.
        sReport = sReport & StringTable.StringTable.GetString(13154) & CStr(deviceno) & StringTable.StringTable.GetString(13172) _
            & sTmpText _
            & StringTable.StringTable.GetString(13178) & CStr(deviceno) & StringTable.StringTable.GetString(13198)
        sReport = sReport & StringTable.StringTable.GetString(13204) & CStr(deviceno) & StringTable.StringTable.GetString(13216) _
            & sPos _
            & StringTable.StringTable.GetString(13222) & CStr(deviceno) & StringTable.StringTable.GetString(13236)
        sReport = sReport & StringTable.StringTable.GetString(13242) & CStr(deviceno) & StringTable.StringTable.GetString(13256) _
            & sEntryText _
            & StringTable.StringTable.GetString(13262) & CStr(deviceno) & StringTable.StringTable.GetString(13278)
        sReport = sReport & StringTable.StringTable.GetString(13284) & CStr(deviceno) & StringTable.StringTable.GetString(13300) _
            & sDevName _
            & StringTable.StringTable.GetString(13306) & CStr(deviceno) & StringTable.StringTable.GetString(13324)
        sReport = sReport & StringTable.StringTable.GetString(13330) & CStr(deviceno) & StringTable.StringTable.GetString(13344) _
            & sUnit _
            & StringTable.StringTable.GetString(13350) & CStr(deviceno) & StringTable.StringTable.GetString(13366)
        sReport = sReport & StringTable.StringTable.GetString(13372) & CStr(deviceno) & StringTable.StringTable.GetString(13396) _
            & sComment _
            & StringTable.StringTable.GetString(13402) & CStr(deviceno) & StringTable.StringTable.GetString(13428)
        sReport = sReport & StringTable.StringTable.GetString(13434) & CStr(deviceno) & StringTable.StringTable.GetString(13456) _
            & sLabel _
            & StringTable.StringTable.GetString(13462) & CStr(deviceno) & StringTable.StringTable.GetString(13486)
        sReport = sReport & StringTable.StringTable.GetString(13492) & CStr(deviceno) & StringTable.StringTable.GetString(13512) _
            & sExtLine _
            & StringTable.StringTable.GetString(13518) & CStr(deviceno) & StringTable.StringTable.GetString(13540)
        sReport = sReport & StringTable.StringTable.GetString(13546) & CStr(deviceno) & StringTable.StringTable.GetString(13564) _
            & sStationName _
            & StringTable.StringTable.GetString(13570) & CStr(deviceno) & StringTable.StringTable.GetString(13590)
        ' The closing piece is appended after all nine field segments.
        sReport &= StringTable.StringTable.GetString(13596)
        ' LastResult is set only on this full path; every early return leaves it unchanged.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(13648)
        Return sReport
    End Function
End Class
End Namespace

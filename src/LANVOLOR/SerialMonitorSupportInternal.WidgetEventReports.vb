' Turns one block of raw report text into a tagged output string for a numbered widget. Three
' report layouts are handled: event, summary and detail-event. Each parser finds markers from the
' string table to cut the block down. It then pulls each field through TryExtractBetween, often
' trying a second marker pair when the first yields an empty string, and passes the result through
' the same cleanup helpers. The fields are concatenated in a fixed order, and a fixed value is
' written to the shared Monitoring.SessionState.LastResult. Any early return hands back a
' string-table message instead and leaves LastResult untouched.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Builds the event output: stop date, location, event, start time and start date, each wrapped
    ''' in pieces that carry intWhichWidget. Every later search runs on a progressively shortened
    ''' sArea, so the order of the cuts matters.
    ''' </summary>
    Private Function ParseEventReport(ByVal intWhichWidget As Integer, ByVal sArea As String) As String

        Dim sEvent As String = ""
        Dim sLocation As String = ""
        Dim sStartDate As String = ""
        Dim sStartTime As String = ""
        Dim sStopDate As String = ""
        ' No initializer here; it is set to an empty string just before its extraction.
        Dim sStopTime As String

        ' Runs on the whole block, before any cutting, and supplies the start and stop dates by
        ' reference; sStartDate is emitted exactly as this call leaves it.
        Call ClassifyMessage(sArea, sStartDate, sStopDate)

        Dim bIsWMO As Boolean
        Dim iTempIndex As Integer = 0
        bIsWMO = False

        ' The flag only decides whether the stop date computed further down overwrites the one
        ' from ClassifyMessage.
        If sArea.IndexOf(StringTable.StringTable.GetString(229666)) >= 0 Then
            bIsWMO = True
        End If

        ' The block must contain this marker, or the method gives up with a message; from here on
        ' every search starts at the marker.
        iTempIndex = sArea.IndexOf(StringTable.StringTable.GetString(229694))
        If iTempIndex < 0 Then
            Return StringTable.StringTable.GetString(229712)
        End If
        sArea = sArea.Substring(iTempIndex)

        ' The extraction may leave sStartTime empty, and that emptiness is the signal to retry
        ' with a second marker pair on the same text.
        Call TryExtractBetween(sArea, StringTable.StringTable.GetString(229756), StringTable.StringTable.GetString(229770), sStartTime)
        sStartTime = SanitizeResponse(sStartTime)
        sStartTime = sStartTime.Replace(StringTable.StringTable.GetString(229776), "").Replace(StringTable.StringTable.GetString(229782), "").Trim()
        sStartTime = CollapseRepeats(sStartTime).Trim()
        ' The retry repeats the same cleanup chain, so both paths yield text cleaned the same way.
        If sStartTime.Equals("") Then
            Call TryExtractBetween(sArea, StringTable.StringTable.GetString(229788), StringTable.StringTable.GetString(229806), sStartTime)
            sStartTime = SanitizeResponse(sStartTime)
            sStartTime = sStartTime.Replace(StringTable.StringTable.GetString(229812), "").Replace(StringTable.StringTable.GetString(229818), "").Trim()
            sStartTime = CollapseRepeats(sStartTime).Trim()
        End If

        '--------
        sStopTime = ""
        ' The stop time has a single marker pair and no fallback; it is used only in the
        ' comparison below and is not emitted.
        Call TryExtractBetween(sArea, StringTable.StringTable.GetString(229824), StringTable.StringTable.GetString(229838), sStopTime)
        sStopTime = SanitizeResponse(sStopTime)
        sStopTime = sStopTime.Replace(StringTable.StringTable.GetString(229844), "").Replace(StringTable.StringTable.GetString(229850), "").Trim()
        sStopTime = CollapseRepeats(sStopTime).Trim()

        ' When the flag is set, sStopDate keeps whatever ClassifyMessage put there.
        If bIsWMO Then
        Else
            ' Otherwise the stop date is one of two fixed strings. Equal cleaned start and stop
            ' times pick the first, including the case where both are empty.
            If sStartTime.Equals(sStopTime) Then
                sStopDate = StringTable.StringTable.GetString(229856)
            Else
                sStopDate = StringTable.StringTable.GetString(229862)
            End If
        End If
        '=========================================================================

        iTempIndex = sArea.IndexOf(StringTable.StringTable.GetString(229868))
        ' This second cut starts at a later marker, so the event and location searches never see
        ' the time section that came before it.
        If iTempIndex < 0 Then
            Return StringTable.StringTable.GetString(229878)
        End If

        sArea = sArea.Substring(iTempIndex)

        ' The event text uses the same retry-on-empty pattern with a second marker pair.
        Call TryExtractBetween(sArea, StringTable.StringTable.GetString(229922), StringTable.StringTable.GetString(229932), sEvent)
        If sEvent.Equals("") Then
            Call TryExtractBetween(sArea, StringTable.StringTable.GetString(229940), StringTable.StringTable.GetString(229950), sEvent)
        End If
        '------------------------------------------------------
        sEvent = sEvent.Replace(StringTable.StringTable.GetString(229958), "")

        ' When this marker is present, only the tail of the event text is kept; otherwise the text
        ' passes through unchanged.
        If sEvent.IndexOf(StringTable.StringTable.GetString(229978)) >= 0 Then
            iTempIndex = sEvent.LastIndexOf(StringTable.StringTable.GetString(229990))
            ' Keeps text from four characters past the last occurrence of the marker. With the
            ' marker at index 10, for example, the result starts at index 14.
            sEvent = sEvent.Substring(iTempIndex + 4)

            iTempIndex = sEvent.IndexOf(StringTable.StringTable.GetString(230002))

            ' Drops everything up to and including the next marker character. If that marker is
            ' absent, IndexOf gives -1 and Substring(0) keeps the whole text.
            sEvent = sEvent.Substring(iTempIndex + 1)
        End If

        ' The removals run before SanitizeResponse here, the reverse of the order used for the
        ' times.
        sEvent = sEvent.Replace(StringTable.StringTable.GetString(230008), "").Replace(StringTable.StringTable.GetString(230014), "").Trim()
        sEvent = SanitizeResponse(sEvent)
        sEvent = CollapseRepeats(sEvent).Trim()
        '----------------------------------------------------

        iTempIndex = sArea.IndexOf(StringTable.StringTable.GetString(230020))
        ' Either of two markers can open the location section. The second is tried only when the
        ' first is missing, and a missing pair ends the method.
        If iTempIndex < 0 Then
            iTempIndex = sArea.IndexOf(StringTable.StringTable.GetString(230034))
            If iTempIndex < 0 Then
                Return StringTable.StringTable.GetString(230048)
            End If
        End If


        '--------------------------------------------------

        sArea = sArea.Substring(iTempIndex + 5)
        ' After skipping five characters past the section marker, the text must hold one more
        ' marker; the location search starts one character after it.
        iTempIndex = sArea.IndexOf(StringTable.StringTable.GetString(230092))
        If iTempIndex < 0 Then
            Return StringTable.StringTable.GetString(230098)
        Else
            sArea = sArea.Substring(iTempIndex + 1)
        End If
        '-----------------------------------------------------------
        Call TryExtractBetween(sArea, StringTable.StringTable.GetString(230142), StringTable.StringTable.GetString(230162), sLocation)
        If sLocation.Equals("") Then
            ' This attempt searches a copy of sArea with a fixed prefix in front, so a start
            ' marker can match right at the beginning of the section.
            Call TryExtractBetween(StringTable.StringTable.GetString(230168) & sArea, StringTable.StringTable.GetString(230178), StringTable.StringTable.GetString(230188), sLocation)
            ' A result holding this marker is kept as the location. Any other result, empty or
            ' not, is replaced by the searches below.
            If sLocation.IndexOf(StringTable.StringTable.GetString(230194)) >= 0 Then
                ' continue with the next search 
            Else
                ' Up to three more marker pairs are tried in order, each only when the one before
                ' left sLocation empty.
                Call TryExtractBetween(sArea, StringTable.StringTable.GetString(230200), StringTable.StringTable.GetString(230210), sLocation)
                If sLocation.Equals("") Then
                    Call TryExtractBetween(sArea, StringTable.StringTable.GetString(230216), StringTable.StringTable.GetString(230224), sLocation)
                    If sLocation.Equals("") Then
                        Call TryExtractBetween(sArea, StringTable.StringTable.GetString(230238), StringTable.StringTable.GetString(230246), sLocation)
                    End If
                End If
            End If
        End If
        ' One token is removed and another replaced before the shared cleanup. This fixes which
        ' characters reach the output.
        sLocation = sLocation.Replace(StringTable.StringTable.GetString(230254), "").Replace(StringTable.StringTable.GetString(230260), StringTable.StringTable.GetString(230266)).Trim()
        sLocation = SanitizeResponse(sLocation)
        sLocation = CollapseRepeats(sLocation).Trim()

        '----------------------------------------------------------------
        ' Add the Event Line
        '----------------------------------------------------------------

        Dim sTmpString As String = ""

        ' Each field is wrapped by an opening piece and a closing piece, each with the widget
        ' number inserted. For intWhichWidget = 3, "3" appears twice around every field.
        sTmpString = sTmpString & StringTable.StringTable.GetString(230272) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230290) & sStopDate & StringTable.StringTable.GetString(230296) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230316)
        sTmpString = sTmpString & StringTable.StringTable.GetString(230322) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230334) & sLocation & StringTable.StringTable.GetString(230340) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230354)
        sTmpString = sTmpString & StringTable.StringTable.GetString(230360) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230374) & sEvent & StringTable.StringTable.GetString(230380) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230396)
        sTmpString = sTmpString & StringTable.StringTable.GetString(230402) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230418) & sStartTime & StringTable.StringTable.GetString(230424) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230442)
        sTmpString = sTmpString & StringTable.StringTable.GetString(230448) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230462) & sStartDate & StringTable.StringTable.GetString(230468) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230484)
        ' A fixed trailer closes the output after the five fields.
        sTmpString = sTmpString & StringTable.StringTable.GetString(230490)

        ' This runs only on a full parse; the early returns above skip it.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(230540)

        Return sTmpString

    End Function

    ''' <summary>
    ''' Parses the summary layout into location, event, date and time. It searches the whole block
    ''' with no cutting step, and the location is always a fixed string-table value.
    ''' </summary>
    Private Function ParseSummaryReport(ByVal intWhichWidget As Integer, ByVal sArea As String) As String
        Dim sEvent As String = ""
        Dim sDate As String = ""
        Dim sTime As String = ""
        Dim sLocation As String = ""
        Dim iTempIndex As Integer

        iTempIndex = 0
        iTempIndex = sArea.IndexOf(StringTable.StringTable.GetString(230550))
        ' The presence of this marker is treated as a rejection: the message is returned and
        ' nothing is parsed.
        If 0 <= iTempIndex Then
            Return (StringTable.StringTable.GetString(230570))
        End If

        '===============================================================
        '===============================================================
        '===============================================================
        Call TryExtractBetween(sArea, StringTable.StringTable.GetString(230622), StringTable.StringTable.GetString(230642), sEvent)
        ' The event gets the same token removal and replacement as the location in the event
        ' parser, plus the extra edge trim.
        sEvent = sEvent.Replace(StringTable.StringTable.GetString(230648), "").Replace(StringTable.StringTable.GetString(230654), StringTable.StringTable.GetString(230660)).Trim()
        sEvent = SanitizeResponse(sEvent)
        sEvent = TrimUnwantedEdges(sEvent)
        sEvent = CollapseRepeats(sEvent).Trim()
        '===============================================================
        '===============================================================
        '===============================================================
        Call TryExtractBetween(sArea, StringTable.StringTable.GetString(230666), StringTable.StringTable.GetString(230686), sDate)
        ' The date uses retry-on-empty with a second marker pair before it is trimmed.
        If sDate.Equals("") Then
            Call TryExtractBetween(sArea, StringTable.StringTable.GetString(230694), StringTable.StringTable.GetString(230714), sDate)
        End If
        ' Three cuts follow, each keeping the text before its marker. They run in turn on the
        ' already shortened date, so the earliest marker found wins. A marker at index 0 empties
        ' the date.
        iTempIndex = sDate.IndexOf(StringTable.StringTable.GetString(230720))
        If iTempIndex >= 0 Then
            sDate = sDate.Substring(0, iTempIndex)
        End If
        iTempIndex = sDate.IndexOf(StringTable.StringTable.GetString(230730))
        If iTempIndex >= 0 Then
            sDate = sDate.Substring(0, iTempIndex)
        End If
        iTempIndex = sDate.IndexOf(StringTable.StringTable.GetString(230740))
        If iTempIndex >= 0 Then
            sDate = sDate.Substring(0, iTempIndex)
        End If
        sDate = SanitizeResponse(sDate)
        sDate = CollapseRepeats(sDate).Trim()
        ' TrimResponsePrefix runs last, after repeats are collapsed and the text is trimmed.
        sDate = TrimResponsePrefix(sDate)
        '===============================================================
        '===============================================================
        '===============================================================
        Call TryExtractBetween(sArea, StringTable.StringTable.GetString(230752), StringTable.StringTable.GetString(230764), sTime)
        sTime = SanitizeResponse(sTime)
        sTime = TrimUnwantedEdges(sTime)
        sTime = CollapseRepeats(sTime).Trim()
        '===============================================================
        '===============================================================
        '===============================================================
        sLocation = StringTable.StringTable.GetString(230770)

        '--------------------------------------
        ' Add the Event Line
        '--------------------------------------

        Dim sTmpString As String = ""
        ' Field order differs from the event parser: location first, then event, date and time,
        ' with no start/stop pair.
        sTmpString = sTmpString & StringTable.StringTable.GetString(230776) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230794) & sLocation & StringTable.StringTable.GetString(230800) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230820)
        sTmpString = sTmpString & StringTable.StringTable.GetString(230826) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230838) & sEvent & StringTable.StringTable.GetString(230844) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230858)
        sTmpString = sTmpString & StringTable.StringTable.GetString(230864) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230878) & sDate & StringTable.StringTable.GetString(230884) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230900)
        sTmpString = sTmpString & StringTable.StringTable.GetString(230906) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230922) & sTime & StringTable.StringTable.GetString(230928) & CStr(intWhichWidget) & StringTable.StringTable.GetString(230946)
        sTmpString = sTmpString & StringTable.StringTable.GetString(230952)

        ' The LastResult value written here is a different string-table entry from the other two
        ' parsers.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(231006)

        Return sTmpString

    End Function

    ''' <summary>
    ''' Parses the detail layout. It works like the summary parser, but first requires and cuts to a
    ''' marker, and may add an extra segment to the date.
    ''' </summary>
    Private Function ParseDetailEventReport(ByVal intWhichWidget As Integer, ByVal sArea As String) As String

        Dim sEvent As String = ""
        Dim sDate As String = ""
        Dim sTime As String = ""
        Dim sLocation As String = ""
        Dim iTempIndex As Integer

        Dim sTemp As String = ""

        '====================================================================================

        iTempIndex = 0
        iTempIndex = sArea.IndexOf(StringTable.StringTable.GetString(231016))
        ' Same rejection check as the summary parser, with its own marker and message.
        If 0 <= iTempIndex Then
            Return (StringTable.StringTable.GetString(231036))
        End If
        '----------------------------------------------------------------------------------------
        iTempIndex = sArea.IndexOf(StringTable.StringTable.GetString(231088))
        If iTempIndex < 0 Then
            Return (StringTable.StringTable.GetString(231106))
        End If

        ' All later searches, including the extra-date lookup below, run on text starting at this
        ' marker.
        sArea = sArea.Substring(iTempIndex)
        '===============================================================
        '===============================================================
        '===============================================================
        Call TryExtractBetween(sArea, StringTable.StringTable.GetString(231150), StringTable.StringTable.GetString(231168), sEvent)
        sEvent = sEvent.Replace(StringTable.StringTable.GetString(231174), "").Replace(StringTable.StringTable.GetString(231180), StringTable.StringTable.GetString(231186)).Trim()
        sEvent = SanitizeResponse(sEvent)
        sEvent = TrimUnwantedEdges(sEvent)
        sEvent = CollapseRepeats(sEvent).Trim()
        '===============================================================
        '===============================================================
        '===============================================================
        Call TryExtractBetween(sArea, StringTable.StringTable.GetString(231192), StringTable.StringTable.GetString(231210), sDate)
        If sDate.Equals("") Then
            Call TryExtractBetween(sArea, StringTable.StringTable.GetString(231224), StringTable.StringTable.GetString(231242), sDate)
        End If
        iTempIndex = sDate.IndexOf(StringTable.StringTable.GetString(231248))
        If iTempIndex >= 0 Then
            sDate = sDate.Substring(0, iTempIndex)
        End If
        iTempIndex = sDate.IndexOf(StringTable.StringTable.GetString(231258))
        If iTempIndex >= 0 Then
            sDate = sDate.Substring(0, iTempIndex)
        End If
        iTempIndex = sDate.IndexOf(StringTable.StringTable.GetString(231268))
        If iTempIndex >= 0 Then
            sDate = sDate.Substring(0, iTempIndex)
        End If

        ' The detail date has a fourth cut marker beyond the summary parser's three.
        iTempIndex = sDate.IndexOf(StringTable.StringTable.GetString(231280))
        If iTempIndex >= 0 Then
            sDate = sDate.Substring(0, iTempIndex)
        End If

        sDate = SanitizeResponse(sDate)
        sDate = CollapseRepeats(sDate).Trim()
        sDate = TrimResponsePrefix(sDate)
        '===============================================================
        '===============================================================
        '===============================================================
        Call TryExtractBetween(sArea, StringTable.StringTable.GetString(231292), StringTable.StringTable.GetString(231304), sTime)
        sTime = Trim(sTime)
        ' The time is trimmed to start at this marker only when the marker is found after the
        ' first character. A match at index 0 already starts the text, so nothing changes.
        iTempIndex = sTime.IndexOf(StringTable.StringTable.GetString(231310))
        If 0 < iTempIndex Then
            sTime = sTime.Substring(iTempIndex)
        End If
        sTime = SanitizeResponse(sTime)
        sTime = TrimUnwantedEdges(sTime)
        sTime = CollapseRepeats(sTime).Trim()
        '===============================================================
        '===============================================================
        '===============================================================
        sLocation = StringTable.StringTable.GetString(231316)

        '----------------------------------------------------------------
        iTempIndex = (sArea.IndexOf(StringTable.StringTable.GetString(231322)))

        ' The extra date segment is looked for only when this marker appears after the first
        ' character of the shortened block.
        If 0 < iTempIndex Then


            sTemp = sArea.Substring(iTempIndex)

            ' The segment starts one character after the next marker. That marker must also sit
            ' past index 0 of the piece being searched.
            iTempIndex = sTemp.IndexOf(StringTable.StringTable.GetString(231338))
            If 0 < iTempIndex Then
                sTemp = sTemp.Substring(iTempIndex + 1)

                ' The segment ends at one of two markers, with the second used only when the first
                ' is missing.
                iTempIndex = sTemp.IndexOf(StringTable.StringTable.GetString(231344))
                If iTempIndex < 0 Then
                    iTempIndex = sTemp.IndexOf(StringTable.StringTable.GetString(231360))
                End If

                ' With neither end marker present, nothing is appended and sDate stays as parsed
                ' above.
                If iTempIndex < 0 Then
                Else
                    sTemp = sTemp.Substring(0, iTempIndex)
                    sTemp = SanitizeResponse(sTemp)
                    sTemp = CollapseRepeats(sTemp)
                    ' The segment is appended after a separator, then repeats in the combined date
                    ' are collapsed again.
                    sDate = sDate & StringTable.StringTable.GetString(231376) & sTemp
                    sDate = CollapseRepeats(sDate)
                End If
            End If
        End If
        '----------------------------------------------------------------

        Dim sTmpString As String = ""
        sTmpString = sTmpString & StringTable.StringTable.GetString(231382) & CStr(intWhichWidget) & StringTable.StringTable.GetString(231400) & sLocation & StringTable.StringTable.GetString(231406) & CStr(intWhichWidget) & StringTable.StringTable.GetString(231426)
        sTmpString = sTmpString & StringTable.StringTable.GetString(231432) & CStr(intWhichWidget) & StringTable.StringTable.GetString(231444) & sEvent & StringTable.StringTable.GetString(231450) & CStr(intWhichWidget) & StringTable.StringTable.GetString(231464)
        sTmpString = sTmpString & StringTable.StringTable.GetString(231470) & CStr(intWhichWidget) & StringTable.StringTable.GetString(231484) & sDate & StringTable.StringTable.GetString(231490) & CStr(intWhichWidget) & StringTable.StringTable.GetString(231506)
        sTmpString = sTmpString & StringTable.StringTable.GetString(231512) & CStr(intWhichWidget) & StringTable.StringTable.GetString(231528) & sTime & StringTable.StringTable.GetString(231534) & CStr(intWhichWidget) & StringTable.StringTable.GetString(231552)
        sTmpString = sTmpString & StringTable.StringTable.GetString(231558)

        ' This is only reached on a full parse, as in the other two parsers.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(231612)

        Return sTmpString

    End Function

End Class
End Namespace

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    ''' <summary>
    ''' Builds the summary row of five dot divs for line reply at row entryNo. Returns an error
    ''' marker string instead of HTML when reply has no "ID=".
    ''' </summary>
    Private Function BuildDeviceSummary(ByVal entryNo As Integer, ByVal reply As String) As String

        Dim lCHI As Integer ' working var
        Dim lEventDCSegNum As String        ' phase number in string
        Dim lEventDscrptName As String        ' phase name, has been modified based on message
        Dim lEventDscrpt As String

        Dim lTimeStr As String ' time and day string

        Dim lEventName As String = ""
        Dim lEventID As String     ' id
        Dim lEventType As String  ' status
        Dim lEventDscrptMatchString As String 'made as a replacement for our original string
        ' this allows us to use conventional codes for
        'special conditions.

        Dim lEventCode As String
        Dim SerialMonitorOSPEvent As String

        lTimeStr = ""
        lEventDscrptName = ""
        lEventID = ""
        lEventType = ""
        lEventDscrptMatchString = ""
        lEventCode = ""
        lEventDCSegNum = ""
        lEventDscrpt = ""
        lCHI = 0

        '***************************************************
        ' Code to deal with lack of 195 messages
        ' Assume 193 messages are sent only to events
        ' 193 wait for events to complete
        If reply.IndexOf("ID=193") >= 0 Then
            lEventID = "193" ' Wait for phase to complete
        Else
            If reply.IndexOf("WaitEvent") >= 0 Then
                lEventID = "193"  ' Wait for phase to complete
            Else
                lEventID = "195" ' start phase
            End If

        End If
        ' assume status must be "wait" for 193
        If reply.IndexOf("ID=193") >= 0 Then
            lEventType = "WaitEvent" ' Wait for phase to complete
        End If

        ' "StartEvent(" does not contain "Start(", so both are tested. This if/else always sets a
        ' status, so only the Cancel, RaS and Desc steps below can change it afterwards.
        If (reply.IndexOf("StartEvent(") >= 0 Or reply.IndexOf("Start(") >= 0) Then
            lEventType = "Start"
        Else
            lEventType = "StartEvent" ' start phase
        End If

        'consider a cancelled phase 193 ICpauseSwFIFOWait  90 ID=193 - Prev 2003 WaitEvent Seq=113 PV=2 RecID=4263/0
        ' consider a stopped phase 193 Cancel Exe Seq=43 PV=3
        ' eg of stopped phase 5200 ICOS0H - Return 5208 ID=195 - Prev 4095 Cancel Exe Seq=43 PV=3

        If reply.IndexOf("Cancel Exe") >= 0 Then
            lEventID = "5267"     'cancel
        End If

        If reply.IndexOf("Cancel Exe") >= 0 Then
            lEventType = "Cancel"
        End If

        ' assume Return after stop
        If reply.IndexOf("Return after stop") >= 0 Then
            lEventType = "RaS"
        End If

        If reply.IndexOf("Return after stop") >= 0 Then
            lEventID = "195"    ' start event
        End If

        If reply.IndexOf("StartEvent(") >= 0 Then
            lEventID = "195"  ' Force change to 195 to indicate a return from pause event
        End If

        If reply.IndexOf("Start(") >= 0 Then
            lEventID = "195"
        End If

        ' These checks run after the Start checks and the last match wins. A line with "Cancel
        ' Exe" ends with ID 193 and status Cancel even if it also holds "Start(", and "Return
        ' after stop" then sets the status to RaS.
        If reply.IndexOf("Cancel Exe") >= 0 Then
            lEventID = "193"  ' Wait for phase to complete
        End If

        If reply.IndexOf("Cancel Exe") >= 0 Then
            lEventType = "Cancel"
        End If

        If reply.IndexOf("Return after stop") >= 0 Then
            lEventType = "RaS"
        End If


        ' The marker checks above scan the whole line. From here on only the text from the first
        ' "ID=" is parsed, so anything before it is ignored.
        lCHI = reply.IndexOf("ID=")

        If lCHI < 0 Then
            Return "## No OSP ID in event message ##"
        End If
        reply = reply.Substring(lCHI)

        ' Extract the event ID number
        TryExtractBetween(reply, "ID=", " - ", lEventCode)
        lEventCode = SanitizeResponse(lEventCode)
        lEventCode = lEventCode.Replace("ID=", "")
        lEventCode = CollapseRepeats(lEventCode).Trim()
        lEventCode = TrimResponsePrefix(lEventCode).Trim()
        ' Extract the event name

        TryExtractBetween(reply, "Event ", " ID=", lEventName)
        lEventName = SanitizeResponse(lEventName)
        lEventName = CollapseRepeats(lEventName)
        lEventName = TrimUnwantedEdges(lEventName)
        Dim lEventDscrptName1 As String = ""
        Dim lEventDscrptName3 As String = ""
        TryExtractBetween(reply, "Event ", " ID=", lEventDscrptName1)
        TryExtractBetween(reply, " ID=", " Desc", lEventDscrptName3)
        TryExtractBetween(reply, " ID=", " Cancel", lEventDscrptName)
        lCHI = lEventDscrptName.IndexOf("Desc")
        If lCHI >= 0 Then lEventDscrptName = lEventDscrptName.Substring(lCHI)
        lEventDscrptName = SanitizeResponse(lEventDscrptName)
        lEventDscrptName = TrimUnwantedEdges(lEventDscrptName).Replace("Desc=", "")
        lEventDscrptName = CollapseRepeats(lEventDscrptName).Trim()
        lEventDscrptName1 = SanitizeResponse(lEventDscrptName1)
        lEventDscrptName1 = TrimUnwantedEdges(lEventDscrptName1).Replace("Event", "")
        lEventDscrptName1 = CollapseRepeats(lEventDscrptName1).Trim()
        lEventDscrptName3 = SanitizeResponse(lEventDscrptName3)
        lEventDscrptName3 = TrimUnwantedEdges(lEventDscrptName3).Replace("Cancel", "")
        lEventDscrptName3 = CollapseRepeats(lEventDscrptName3).Trim()

        ' A description that parses to a positive number sets the status to Desc. Otherwise the
        ' two other extracted values are summed in its place, e.g. "12" and "3" give "15".
        If ParseIntegerOrZero(lEventDscrptName) <= 0 Then
            lEventDscrptName = (ParseIntegerOrZero(lEventDscrptName1) + ParseIntegerOrZero(lEventDscrptName3)).ToString
        Else
            lEventType = "Desc"
        End If

        SerialMonitorOSPEvent = ""

        SerialMonitorOSPEvent = SerialMonitorOSPEvent & "<div class='dot' id='SEvent_" + CStr(entryNo) + "_" + lEventType + "'             >   <a href='#' data-toggle='tooltip' onclick='SerialMonitorOSPEventTextClick(" + CStr(entryNo) + ")' ></a></div>"

        SerialMonitorOSPEvent = SerialMonitorOSPEvent & "<div class='dot' id='Event_" + CStr(entryNo) + "_" + lEventName + "'   > " + CStr(entryNo) + "</div>"

        SerialMonitorOSPEvent = SerialMonitorOSPEvent & "<div class='dot' id='ID_" + CStr(entryNo) + "_" + lEventCode + "'      > " + CStr(entryNo) + "</div>"
        SerialMonitorOSPEvent = SerialMonitorOSPEvent & "<div class='dot' id='Dscrpt_" + CStr(entryNo) + "_" + lEventDscrptName + "'> " + CStr(entryNo) + "</div>"

        SerialMonitorOSPEvent = SerialMonitorOSPEvent & "<div class='dot' id='ExecRec_" + CStr(entryNo) + "_" + lEventID + "'> " + CStr(entryNo) + "</div>"

        SerialMonitorOSPEvent = SerialMonitorOSPEvent + "</div>"

        ' Only reached once a row is built. The early error returns leave LastResult as it was.
        Monitoring.SessionState.LastResult = ""

        Return SerialMonitorOSPEvent

    End Function

    ''' <summary>
    ''' Builds the detail row for line reply at row entryNo from the recipe number, names and
    ''' description. A missing "ID=", space after it, or " - " returns an error marker string
    ''' instead of HTML.
    ''' </summary>
    Private Function BuildDeviceDetail(ByVal entryNo As Integer, ByVal reply As String) As String

        Dim lCHI As Integer ' working var
        Dim lOSPPhaseNum As String        ' phase number in string
        Dim lOSPPhaseShortDesc As String = ""        ' phase name, has been modified based on message
        Dim lOSPPhaseDescOrigStr As String

        Dim lOSPEventName As String
        Dim lOSPEventID As String     ' id
        Dim lOSPEventStatus As String  ' status
        Dim lOSPPhaseLongDesc As String
        Dim lOSPEventDescMatchString As String 'made as a replacement for our original string
        ' this allows us to use conventional codes for
        'special conditions.

        Dim lOSPEventCode As String
        Dim SerialMonitorOSPEvent As String

        lOSPEventName = ""
        lOSPPhaseDescOrigStr = ""
        lOSPEventID = ""
        lOSPEventStatus = ""
        lOSPEventDescMatchString = ""
        lOSPEventCode = ""
        lOSPPhaseNum = ""
        lOSPPhaseLongDesc = ""
        lCHI = 0

        '***************************************************
        ' Code to deal with lack of 195 messages
        ' Assume 193 messages are sent only to events
        ' 193 wait for events to complete
        If reply.IndexOf("ID=193") >= 0 Then
            lOSPEventID = "193" ' Wait for phase to complete
        Else
            If reply.IndexOf("WaitEvent") >= 0 Then
                lOSPEventID = "193"  ' Wait for phase to complete
            Else
                lOSPEventID = "195" ' start phase
            End If

        End If
        ' assume status must be "wait" for 193
        If reply.IndexOf("ID=193") >= 0 Then
            lOSPEventStatus = "WaitEvent" ' Wait for phase to complete
        End If

        ' "StartEvent(" does not contain "Start(", so both are tested. This if/else always sets a
        ' status, so only the Cancel and RaS steps below can change it afterwards.
        If (reply.IndexOf("StartEvent(") >= 0 Or reply.IndexOf("Start(") >= 0) Then
            lOSPEventStatus = "Start"
        Else
            lOSPEventStatus = "StartEvent" ' start phase
        End If

        'consider a cancelled phase 193 ICpauseSwFIFOWait  90 ID=193 - Prev 2003 WaitEvent Seq=113 PV=2 RecID=4263/0
        ' consider a stopped phase 193 Cancel Exe Seq=43 PV=3
        ' eg of stopped phase 5200 ICOS0H - Return 5208 ID=195 - Prev 4095 Cancel Exe Seq=43 PV=3

        If reply.IndexOf("Cancel Exe") >= 0 Then
            lOSPEventID = "5267"     'cancel
        End If

        If reply.IndexOf("Cancel Exe") >= 0 Then
            lOSPEventStatus = "Cancel"
        End If

        ' assume Return after stop
        If reply.IndexOf("Return after stop") >= 0 Then
            lOSPEventStatus = "RaS"
        End If

        If reply.IndexOf("Return after stop") >= 0 Then
            lOSPEventID = "195"    ' start event
        End If

        If reply.IndexOf("StartEvent(") >= 0 Then
            lOSPEventID = "195"  ' Force change to 195 to indicate a return from pause event
        End If

        If reply.IndexOf("Start(") >= 0 Then
            lOSPEventID = "195"
        End If

        ' Runs after the Start checks, so a line with "Cancel Exe" ends with ID 193 and status
        ' Cancel even if it also holds "Start(".
        If reply.IndexOf("Cancel Exe") >= 0 Then
            lOSPEventID = "193"  ' Wait for phase to complete
        End If

        If reply.IndexOf("Cancel Exe") >= 0 Then
            lOSPEventStatus = "Cancel"
        End If

        If reply.IndexOf("Return after stop") >= 0 Then
            lOSPEventStatus = "RaS"
        End If


        lCHI = reply.IndexOf("ID=")

        If lCHI < 0 Then
            Return "## No OSP ID in event message ##"
        End If
        reply = reply.Substring(lCHI)

        lCHI = reply.IndexOf(" ")
        If lCHI < 0 Then
            Return "## Error No Space After Prev ##"
        End If
        ' Skipping past the first space drops the "ID=nnn" token, so the RecID and " - " searches
        ' below start after it.
        reply = reply.Substring(lCHI + 1)

        ' The recipe number lies between "RecID=" and "/", e.g. "RecID=4263/0" gives "4263".
        TryExtractBetween(reply, "RecID=", "/", lOSPEventName)   ' extract the Recipe number
        lOSPEventName = SanitizeResponse(lOSPEventName)
        lOSPEventName = CollapseRepeats(lOSPEventName).Trim()
        lOSPEventName = TrimResponsePrefix(lOSPEventName).Trim()


        lCHI = reply.IndexOf(" - ")

        If lCHI < 0 Then
            Return "## Error No -Recipe Name in Phase Msg ##"
        End If
        ' Adding 1 skips only the space, so reply keeps the leading "- " that the extraction below
        ' uses as its start marker.
        reply = reply.Substring(lCHI + 1)

        ' Extract The Name of the recipe. It is combined with the description
        ' Seems to have a preceding space
        TryExtractBetween("Test" + reply, "- ", " Exe", lOSPPhaseShortDesc)  ' extract the record name
        lOSPPhaseShortDesc = SanitizeResponse(lOSPPhaseShortDesc)
        lOSPPhaseShortDesc = CollapseRepeats(lOSPPhaseShortDesc)
        lOSPPhaseShortDesc = TrimUnwantedEdges(lOSPPhaseShortDesc)

        If lOSPPhaseShortDesc.Length < 1 Then
        Else

            ' Text starting with "S" is kept as the short description. Otherwise text holding
            ' "Exe" is dropped, and anything else is read again up to the next " - " and merged
            ' into the event name.
            If Not lOSPPhaseShortDesc.Substring(0, 1).Equals("S") Then

                If lOSPPhaseShortDesc.IndexOf("Exe") >= 0 Then
                    lOSPPhaseShortDesc = ""
                Else

                    TryExtractBetween("Test" + reply, "- ", " - ", lOSPPhaseShortDesc)
                    If lOSPPhaseShortDesc.IndexOf("Exe") >= 0 Then
                        lOSPPhaseShortDesc = lOSPPhaseShortDesc.Replace("Exe", "").Trim

                        ' Only a remainder longer than three characters replaces the recipe
                        ' number, e.g. "Mix" is ignored but "Mixer" is used.
                        If lOSPPhaseShortDesc.Length > 3 Then
                            lOSPEventName = lOSPPhaseShortDesc
                        Else

                        End If

                    Else
                        ' Without "Exe" the text is appended to the recipe number, e.g. "4263" and
                        ' "Blend" give "4263 Blend".
                        lOSPEventName = lOSPEventName + " " + lOSPPhaseShortDesc
                    End If


                    lOSPEventName = SanitizeResponse(lOSPEventName)
                    lOSPEventName = CollapseRepeats(lOSPEventName).Trim()
                    lOSPEventName = TrimResponsePrefix(lOSPEventName).Trim()

                    lOSPPhaseShortDesc = ""

                    lCHI = reply.IndexOf(" - ")

                    If lCHI < 0 Then
                        Return "## Error No -2nd Recipe Name in Phase Msg ##"
                    End If
                    ' A second " - " is required on this path. Without it the line yields an error
                    ' marker instead of a row.
                    reply = reply.Substring(lCHI + 1)


                    ' Extract The Name of the recipe. It is combined with the description
                    ' Seems to have a preceding space
                    TryExtractBetween("Text" + reply, "- ", " Exe", lOSPPhaseShortDesc)  ' extract the record name
                    lOSPPhaseShortDesc = SanitizeResponse(lOSPPhaseShortDesc)
                    lOSPPhaseShortDesc = CollapseRepeats(lOSPPhaseShortDesc)
                    lOSPPhaseShortDesc = TrimUnwantedEdges(lOSPPhaseShortDesc)
                End If


            End If

        End If

        ' With "Desc=" the long description runs up to " Seq=". Otherwise it is taken between "
        ' Exe " and " Prev" and any " Seq=" tail is cut, e.g. "Fill Tank Seq=4" becomes "Fill
        ' Tank".
        If reply.IndexOf("Desc=") >= 0 Then
            TryExtractBetween(reply, "Desc=", " Seq=", lOSPPhaseLongDesc)  ' extract the record name
        Else
            TryExtractBetween(reply, " Exe ", " Prev", lOSPPhaseLongDesc)  ' extract the record name
            lCHI = lOSPPhaseLongDesc.IndexOf(" Seq=")
            If lCHI >= 0 Then lOSPPhaseLongDesc = lOSPPhaseLongDesc.Substring(0, lCHI)   ' remove the sequence number if it is on the string
        End If


        lOSPPhaseLongDesc = SanitizeResponse(lOSPPhaseLongDesc)
        lOSPPhaseLongDesc = CollapseRepeats(lOSPPhaseLongDesc)

        ' Make sure we have a valid description
        If lOSPPhaseLongDesc.Replace(" ", "").Trim.Equals("") Then
            lOSPPhaseLongDesc = ""

        End If

        ' A non-empty long description is appended to the event name, which fills the ID_ element
        ' below.
        If lOSPPhaseLongDesc.Equals("") Then
        Else
            lOSPEventName = lOSPEventName + " " + lOSPPhaseLongDesc
            lOSPEventName = CollapseRepeats(lOSPEventName)
        End If

        ' RecID is preferred. PV= is used only when nothing was found after " RecID=".
        TryExtractBetween(reply, " RecID=", " Exe ", lOSPPhaseDescOrigStr)

        If lOSPPhaseDescOrigStr.Equals("") Then
            TryExtractBetween(reply, " PV=", " Exe ", lOSPPhaseDescOrigStr)
        End If

        lOSPPhaseDescOrigStr = SanitizeResponse(lOSPPhaseDescOrigStr)
        lOSPPhaseDescOrigStr = TrimUnwantedEdges(lOSPPhaseDescOrigStr).Replace("TOKERR", "")

        lOSPPhaseDescOrigStr = CollapseRepeats(lOSPPhaseDescOrigStr).Trim()


        SerialMonitorOSPEvent = ""

        SerialMonitorOSPEvent = SerialMonitorOSPEvent + "<div class='dot' id='SEvent_" + CStr(entryNo) + "_" + lOSPEventStatus + "'             >   <a href='#' data-toggle='tooltip' onclick='SerialMonitorOSPEventTextClick(" + CStr(entryNo) + ")' ></a></div>"

        ' The element prefixes match BuildDeviceSummary but the contents differ: Event_ gets the
        ' short description, ID_ the recipe-based event name, Dscrpt_ the RecID or PV text.
        SerialMonitorOSPEvent = SerialMonitorOSPEvent & "<div class='dot' id='Event_" + CStr(entryNo) + "_" + lOSPPhaseShortDesc + "'   > " + CStr(entryNo) + "</div>"

        SerialMonitorOSPEvent = SerialMonitorOSPEvent & "<div class='dot' id='ID_" + CStr(entryNo) + "_" + lOSPEventName + "'      > " + CStr(entryNo) + "</div>"

        SerialMonitorOSPEvent = SerialMonitorOSPEvent & "<div class='dot' id='Dscrpt_" + CStr(entryNo) + "_" + lOSPPhaseDescOrigStr + "'> " + CStr(entryNo) + "</div>"

        SerialMonitorOSPEvent = SerialMonitorOSPEvent & "<div class='dot' id='ExecRec_" + CStr(entryNo) + "_" + lOSPEventID + "'> " + CStr(entryNo) + "</div>"

        SerialMonitorOSPEvent = SerialMonitorOSPEvent + "</div>"

        ' Only reached once a row is built. The early error returns leave LastResult as it was.
        Monitoring.SessionState.LastResult = ""

        Return SerialMonitorOSPEvent

    End Function

End Class
End Namespace

' Turns a raw device reply string into a formatted per-port data packet, with three builders that
' differ in which key=value fields they read and which markers override the channel title. Each
' builder first lets ClassifyMessage fill the channel ID and title. It then overrides them from
' markers found in the reply, and extracts each field between a start key and an end key, falling
' back to other end keys while the value is still empty. Each field goes through SanitizeResponse,
' CollapseRepeats and edge or prefix trimming before being spliced, with the port index, between
' string-table fragments into five groups plus a closing fragment. Every builder also writes
' Monitoring.SessionState.LastResult as a side effect before returning.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Reads CHANTYPE/POWSTAT, REPLYINFO, POWMODE and CHANTITLE fields. The packet carries the
    ''' channel title, the reply info, the power mode with the channel title appended, the power
    ''' status and the channel ID, in that order.
    ''' </summary>
    Private Function BuildStandardMessage(ByVal portIndex As Integer, ByVal str As String) As String
        Dim dataPacket As String
        Dim formattedChanTitleMeas As String = ""
        Dim formattedPowerStatus As String = ""
        Dim formattedPowerMode As String = ""
        Dim chanTitleMeas As String = ""
        Dim chanID As String = ""
        Dim powerStatus As String = ""
        Dim tempTitle As String = ""
        Dim powerMode As String = ""
        Dim collPos As Integer = 0
        Dim foundTEC As Boolean = False
        ' ClassifyMessage must run first: the marker check and the zero-status test below assign
        ' chanID and chanTitleMeas afterwards, and the last assignment wins.
        ClassifyMessage(str, chanID, chanTitleMeas)
        ' A PTS anywhere in the reply forces title and ID. The zero-status test below can still
        ' replace this title.
        If (str.IndexOf("PTS") >= 0) Then
            chanTitleMeas = "TSTHW"
            chanID = "PTS"
        End If
        ' The status is first read between CHANTYPE= and POWSTAT. Only if that leaves it empty is
        ' the text from POWSTAT= up to "L" tried. A CHANTYPE= key left inside the result is
        ' stripped after edge trimming.
        TryExtractBetween(str, "CHANTYPE=", "POWSTAT", formattedPowerStatus)
        If (formattedPowerStatus.Equals("")) Then TryExtractBetween(str, "POWSTAT=", "L", formattedPowerStatus)
        formattedPowerStatus = SanitizeResponse(formattedPowerStatus)
        formattedPowerStatus = TrimUnwantedEdges(formattedPowerStatus).Replace("CHANTYPE=", "")
        formattedPowerStatus = CollapseRepeats(formattedPowerStatus).Trim()
        ' When the cleaned status parses to zero, the title becomes a fixed string-table entry,
        ' overriding both ClassifyMessage and the PTS marker.
        If (ParseIntegerOrZero(formattedPowerStatus) = 0) Then chanTitleMeas = StringTable.StringTable.GetString(143838)
        TryExtractBetween(str, "REPLYINFO=", "POWMODE", formattedChanTitleMeas)
        If (formattedChanTitleMeas.Equals("")) Then TryExtractBetween(str, "REPLYINFO=", "L", formattedChanTitleMeas)
        formattedChanTitleMeas = SanitizeResponse(formattedChanTitleMeas)
        ' Here repeats are collapsed before edges are trimmed, the reverse of the order used for
        ' the status field.
        formattedChanTitleMeas = CollapseRepeats(formattedChanTitleMeas)
        formattedChanTitleMeas = TrimUnwantedEdges(formattedChanTitleMeas)
        TryExtractBetween(str, "POWMODE=", "FEEDBACK", formattedPowerMode)
        If (formattedPowerMode.Equals("")) Then TryExtractBetween(str, "POWMODE=", "L", formattedPowerMode)
        ' The POWMODE= key left in the extracted text is swapped for a string-table fragment
        ' instead of being deleted, before the cleanup passes.
        formattedPowerMode = formattedPowerMode.Replace("POWMODE=", StringTable.StringTable.GetString(143936))
        formattedPowerMode = SanitizeResponse(formattedPowerMode)
        formattedPowerMode = CollapseRepeats(formattedPowerMode).Trim()
        formattedPowerMode = TrimResponsePrefix(formattedPowerMode).Trim()
        TryExtractBetween(str, "CHANTITLE=", "CHANMODE", tempTitle)
        If (tempTitle.Equals("")) Then TryExtractBetween(str, "CHANTITLE=", "L", tempTitle)
        ' The title is cut where POWTYPE begins. For example, "ABC,POWTYPE=1" has POWTYPE at index
        ' 4, so Substring(0, 4) keeps "ABC,".
        collPos = tempTitle.IndexOf("POWTYPE")
        If (collPos >= 0) Then
            tempTitle = tempTitle.Substring(0, collPos)
        End If
        tempTitle = SanitizeResponse(tempTitle)
        tempTitle = CollapseRepeats(tempTitle)
        ' A title that is only ",L" after cleanup is treated as empty.
        If (tempTitle.Equals(",L")) Then tempTitle = ""
        ' Power mode and title share one packet field, joined by ",L,", and the joined text gets
        ' one more CollapseRepeats pass.
        formattedPowerMode = formattedPowerMode & ",L," & tempTitle
        formattedPowerMode = CollapseRepeats(formattedPowerMode)
        dataPacket = ""
        ' Each of these five lines wraps one value between fragments placed around two copies of
        ' the port index. The order is title, reply info, power mode, status, channel ID, and the
        ' fragment IDs are specific to this builder.
        dataPacket = dataPacket & StringTable.StringTable.GetString(144030) & portIndex & StringTable.StringTable.GetString(144048) & chanTitleMeas & StringTable.StringTable.GetString(144054) & portIndex & StringTable.StringTable.GetString(144074)
        dataPacket = dataPacket & StringTable.StringTable.GetString(144080) & portIndex & StringTable.StringTable.GetString(144092) & formattedChanTitleMeas & StringTable.StringTable.GetString(144098) & portIndex & StringTable.StringTable.GetString(144112)
        dataPacket = dataPacket & StringTable.StringTable.GetString(144118) & portIndex & StringTable.StringTable.GetString(144132) & formattedPowerMode & StringTable.StringTable.GetString(144138) & portIndex & StringTable.StringTable.GetString(144154)
        dataPacket = dataPacket & StringTable.StringTable.GetString(144160) & portIndex & StringTable.StringTable.GetString(144176) & formattedPowerStatus & StringTable.StringTable.GetString(144182) & portIndex & StringTable.StringTable.GetString(144200)
        dataPacket = dataPacket & StringTable.StringTable.GetString(144206) & portIndex & StringTable.StringTable.GetString(144220) & chanID & StringTable.StringTable.GetString(144226) & portIndex & StringTable.StringTable.GetString(144242)
        dataPacket = dataPacket & StringTable.StringTable.GetString(144248)
        ' LastResult is shared session state, so anything reading it after this call sees this
        ' builder's entry.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(144320)
        Return dataPacket
    End Function

    ''' <summary>
    ''' Same pipeline as the standard builder, but PDOUT is the status, CHANTITLE up to FREQUENCY is
    ''' the second field, and ERROR is the third. Unlike the standard builder, no channel title is
    ''' appended to the third field.
    ''' </summary>
    Private Function BuildAlternateMessage(ByVal portIndex As Integer, ByVal str As String) As String
        Dim dataPacket As String
        Dim formattedChanTitleMeas As String = ""
        Dim formattedPowerStatus As String = ""
        Dim formattedPowerMode As String = ""
        Dim chanTitleMeas As String = ""
        Dim chanID As String = ""
        Dim powerStatus As String = ""
        Dim tempTitle As String = ""
        Dim powerMode As String = ""
        Dim collPos As Integer = 0
        Dim foundTEC As Boolean = False
        ClassifyMessage(str, chanID, chanTitleMeas)
        ' A V13 marker sets the title to TLV, but a PDOUT value that parses to zero still replaces
        ' it below.
        If (str.IndexOf("V13") >= 0) Then chanTitleMeas = "TLV"
        TryExtractBetween(str, "PDOUT=", "REPLYINFO", formattedPowerStatus)
        If (formattedPowerStatus.Equals("")) Then TryExtractBetween(str, "PDOUT=", "L", formattedPowerStatus)
        formattedPowerStatus = SanitizeResponse(formattedPowerStatus)
        formattedPowerStatus = TrimUnwantedEdges(formattedPowerStatus).Replace("PDOUT=", "")
        formattedPowerStatus = CollapseRepeats(formattedPowerStatus).Trim()
        If (ParseIntegerOrZero(formattedPowerStatus) = 0) Then chanTitleMeas = StringTable.StringTable.GetString(144416)
        TryExtractBetween(str, "CHANTITLE=", "FREQUENCY", formattedChanTitleMeas)
        If (formattedChanTitleMeas.Equals("")) Then TryExtractBetween(str, "CHANTITLE=", "L", formattedChanTitleMeas)
        formattedChanTitleMeas = SanitizeResponse(formattedChanTitleMeas)
        formattedChanTitleMeas = CollapseRepeats(formattedChanTitleMeas)
        formattedChanTitleMeas = TrimUnwantedEdges(formattedChanTitleMeas)
        ' ERROR tries three end keys in turn, LASERREADY, then "L", then CHID, each only while the
        ' value is still empty.
        TryExtractBetween(str, "ERROR=", "LASERREADY", formattedPowerMode)
        If (formattedPowerMode.Equals("")) Then TryExtractBetween(str, "ERROR=", "L", formattedPowerMode)
        If (formattedPowerMode.Equals("")) Then TryExtractBetween(str, "ERROR=", "CHID", formattedPowerMode)
        formattedPowerMode = formattedPowerMode.Replace(StringTable.StringTable.GetString(144594), StringTable.StringTable.GetString(144600))
        formattedPowerMode = SanitizeResponse(formattedPowerMode)
        formattedPowerMode = CollapseRepeats(formattedPowerMode).Trim()
        ' Neighbouring keys that the extraction may have swept in are removed. Sanitizing and
        ' collapsing then run a second time on the shortened text before the prefix is trimmed.
        formattedPowerMode = formattedPowerMode.Replace("ERROR=", "").Replace("LASERREADY=", "").Replace("REPLYINFO=", "").Replace("CHID=", "").Replace("LASTCOMMAND=PDOUT", "")
        formattedPowerMode = SanitizeResponse(formattedPowerMode)
        formattedPowerMode = CollapseRepeats(formattedPowerMode).Trim()
        formattedPowerMode = TrimResponsePrefix(formattedPowerMode).Trim()
        dataPacket = ""
        dataPacket = dataPacket & StringTable.StringTable.GetString(144720) & portIndex & StringTable.StringTable.GetString(144738) & chanTitleMeas & StringTable.StringTable.GetString(144744) & portIndex & StringTable.StringTable.GetString(144764)
        dataPacket = dataPacket & StringTable.StringTable.GetString(144770) & portIndex & StringTable.StringTable.GetString(144782) & formattedChanTitleMeas & StringTable.StringTable.GetString(144788) & portIndex & StringTable.StringTable.GetString(144802)
        dataPacket = dataPacket & StringTable.StringTable.GetString(144808) & portIndex & StringTable.StringTable.GetString(144822) & formattedPowerMode & StringTable.StringTable.GetString(144828) & portIndex & StringTable.StringTable.GetString(144844)
        dataPacket = dataPacket & StringTable.StringTable.GetString(144850) & portIndex & StringTable.StringTable.GetString(144866) & formattedPowerStatus & StringTable.StringTable.GetString(144872) & portIndex & StringTable.StringTable.GetString(144890)
        dataPacket = dataPacket & StringTable.StringTable.GetString(144896) & portIndex & StringTable.StringTable.GetString(144910) & chanID & StringTable.StringTable.GetString(144916) & portIndex & StringTable.StringTable.GetString(144932)
        dataPacket = dataPacket & StringTable.StringTable.GetString(144938)
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(145010)
        Return dataPacket
    End Function

    ''' <summary>
    ''' Reads switch fields: SWSTAT is the status, SWPOSITION is compared against it, CHANTITLE up
    ''' to FEEDBACK is the second field, and FEEDBACK is the third. No zero-status test changes the
    ''' title here.
    ''' </summary>
    Private Function BuildExtendedMessage(ByVal portIndex As Integer, ByVal str As String) As String
        Dim dataPacket As String
        Dim formattedChanTitleMeas As String = ""
        Dim formattedPowerStatus As String = ""
        Dim formattedPowerMode As String = ""
        Dim chanTitleMeas As String = ""
        Dim chanID As String = ""
        Dim powerStatus As String = ""
        Dim tempTitle As String = ""
        Dim powerMode As String = ""
        Dim collPos As Integer = 0
        Dim foundTEC As Boolean = False
        ClassifyMessage(str, chanID, chanTitleMeas)
        ' LSW sets both title and ID. OSW34 is checked afterwards and changes only the title, so a
        ' reply holding both markers ends with title SWHW and ID LSW.
        If (str.IndexOf("LSW") >= 0) Then
            chanTitleMeas = "LSWHW"
            chanID = "LSW"
        End If
        If (str.IndexOf("OSW34") >= 0) Then chanTitleMeas = "SWHW"
        ' SWSTAT tries SWPOSITION, then CHID, then "L" as end keys, each only while the value is
        ' still empty.
        TryExtractBetween(str, "SWSTAT=", "SWPOSITION", formattedPowerStatus)
        If (formattedPowerStatus.Equals("")) Then TryExtractBetween(str, "SWSTAT=", "CHID", formattedPowerStatus)
        If (formattedPowerStatus.Equals("")) Then TryExtractBetween(str, "SWSTAT=", "L", formattedPowerStatus)
        formattedPowerStatus = SanitizeResponse(formattedPowerStatus)
        formattedPowerStatus = TrimUnwantedEdges(formattedPowerStatus).Replace("SWSTAT=", "")
        formattedPowerStatus = CollapseRepeats(formattedPowerStatus).Trim()
        ' The position is read with one extraction and no fallback. It gets the same cleanup as
        ' the status so the two can be compared as equal strings.
        TryExtractBetween(str, "SWPOSITION=", "SWSTAT", powerStatus)
        powerStatus = SanitizeResponse(powerStatus)
        powerStatus = TrimUnwantedEdges(powerStatus).Replace("SWSTAT=", "")
        powerStatus = CollapseRepeats(powerStatus).Trim()
        ' Equal cleaned position and status set the title to UHS, overriding the LSW and OSW34
        ' markers.
        If (powerStatus.Equals(formattedPowerStatus)) Then chanTitleMeas = "UHS"
        ' CHANTITLE has no fallback end key, so it keeps whatever the single extraction gives.
        TryExtractBetween(str, "CHANTITLE=", "FEEDBACK", formattedChanTitleMeas)
        formattedChanTitleMeas = SanitizeResponse(formattedChanTitleMeas)
        formattedChanTitleMeas = CollapseRepeats(formattedChanTitleMeas)
        formattedChanTitleMeas = TrimUnwantedEdges(formattedChanTitleMeas)
        TryExtractBetween(str, "FEEDBACK=", "ERROR", formattedPowerMode)
        If (formattedPowerMode.Equals("")) Then TryExtractBetween(str, "FEEDBACK=", "CHID", formattedPowerMode)
        ' The SWPERMITTED= key is replaced by a string-table fragment before cleanup.
        formattedPowerMode = formattedPowerMode.Replace("SWPERMITTED=", StringTable.StringTable.GetString(145250))
        formattedPowerMode = SanitizeResponse(formattedPowerMode)
        formattedPowerMode = CollapseRepeats(formattedPowerMode).Trim()
        formattedPowerMode = TrimResponsePrefix(formattedPowerMode).Trim()
        dataPacket = ""
        dataPacket = dataPacket & StringTable.StringTable.GetString(145256) & portIndex & StringTable.StringTable.GetString(145274) & chanTitleMeas & StringTable.StringTable.GetString(145280) & portIndex & StringTable.StringTable.GetString(145300)
        dataPacket = dataPacket & StringTable.StringTable.GetString(145306) & portIndex & StringTable.StringTable.GetString(145318) & formattedChanTitleMeas & StringTable.StringTable.GetString(145324) & portIndex & StringTable.StringTable.GetString(145338)
        dataPacket = dataPacket & StringTable.StringTable.GetString(145344) & portIndex & StringTable.StringTable.GetString(145358) & formattedPowerMode & StringTable.StringTable.GetString(145364) & portIndex & StringTable.StringTable.GetString(145380)
        dataPacket = dataPacket & StringTable.StringTable.GetString(145386) & portIndex & StringTable.StringTable.GetString(145402) & formattedPowerStatus & StringTable.StringTable.GetString(145408) & portIndex & StringTable.StringTable.GetString(145426)
        dataPacket = dataPacket & StringTable.StringTable.GetString(145432) & portIndex & StringTable.StringTable.GetString(145446) & chanID & StringTable.StringTable.GetString(145452) & portIndex & StringTable.StringTable.GetString(145468)
        dataPacket = dataPacket & StringTable.StringTable.GetString(145474)
        ' As in the other builders, LastResult is overwritten with this builder's own string-table
        ' entry.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(145546)
        Return dataPacket
    End Function

    ''' <summary>
    ''' Passes port and reply unchanged to BuildPrimaryRecord and returns its result.
    ''' </summary>
    Private Function BuildMessage(ByVal portIndex As Integer, ByVal str As String) As String
        Return BuildPrimaryRecord(portIndex, str)
    End Function

End Class
End Namespace

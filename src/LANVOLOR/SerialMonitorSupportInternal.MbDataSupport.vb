' Turns one raw line of serial monitor text into a tagged result string for one numbered monitor
' control, in two variants. ParseDeviceInfo walks the line forward marker by marker, cutting it
' after each match so every later search sees only the remaining text, and pulls a display text, a
' jumper/status part, a speed part and a value part from between marker pairs. ParseStatusInfo
' searches the whole line for each part instead and picks its header and footer from the markers
' the line contains. Both pass each part through the shared cleanup helpers and wrap every field
' with the control index. A missing marker or a too-short part ends the call early with a fixed
' table string, and only a complete result writes Monitoring.SessionState.LastResult.
Imports System.Runtime.CompilerServices

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal



#Region "MB DATA SUPPORT"

    ''' <summary>
    ''' Each marker must be found after the previous one, and the method returns a different table
    ''' string at the first one missing, so the order of the lookups below must be kept. NoInlining
    ''' keeps this method as its own frame instead of being merged into its callers.
    ''' </summary>
    <MethodImplAttribute(MethodImplOptions.NoInlining)>
    Private Function ParseDeviceInfo(
                        CurrentSerialMonitorControlIndex As Integer,
                        CurrentEthernetLine As String
                       ) As String
        Dim JUMPER_STATUS_PART As String = ""
        Dim ME_DATA_To_DISPLAY_STR As String = ""
        Dim SPEED_STATUS_PART As String = ""
        Dim ME_CYCLE_STR As String = ""
        Dim ME_OPERATION_STR As String = ""
        Dim FAULT_STATUS_PART As String = ""
        Dim KEY_STR As String = ""
        Dim ALARM_PART As String = ""
        Dim ME_V_PART As String = ""

        '' get index of key from serial monitor string
        '' this index is real begin of serial monitor data
        Dim index As Integer = 0
        ''
        index = CurrentEthernetLine.IndexOf(StringTable.GetString(113768))
        '' ##### check Boundary
        If ((0 > index)) Then
            ' Without the start key the line holds no usable data, so the fixed string is returned
            ' and LastResult is left as it was.
            Return StringTable.GetString(113780)
        End If
        ''
        CurrentEthernetLine = CurrentEthernetLine.Substring(index)

        ' The display text comes from the first marker pair. If the pair is absent the variable
        ' stays empty and the steps below then work on an empty string.
        TryExtractBetween(CurrentEthernetLine,
                          StringTable.GetString(113824), StringTable.GetString(113840),
                          ME_DATA_To_DISPLAY_STR)

        Dim ME_LEFT_PART As String = ""
        Dim ME_RIGHT_PART As String = ""
        ' The display text is split around a center key only when the key sits after position 0.
        ' Example: with the key at index 7 of a 20-character text, the left part is characters 0
        ' to 6 and the right part is 7 to 19, key included. The left part wins unless it sanitizes
        ' down to empty.
        index = ME_DATA_To_DISPLAY_STR.IndexOf(StringTable.GetString(113860))
        '' ### check Boundary
        If ((0 < index)) Then
            ''  get part only before key
            ME_LEFT_PART = ME_DATA_To_DISPLAY_STR.Substring(0, index)
            ME_RIGHT_PART = ME_DATA_To_DISPLAY_STR.Substring(index)
            ME_LEFT_PART = SanitizeResponse(ME_LEFT_PART)
            ME_RIGHT_PART = SanitizeResponse(ME_RIGHT_PART)
            '' if no data before center key
            If (ME_LEFT_PART.Equals("")) Then
                ME_DATA_To_DISPLAY_STR = ME_RIGHT_PART
            Else
                ME_DATA_To_DISPLAY_STR = ME_LEFT_PART
            End If

        End If
        ''
        ME_DATA_To_DISPLAY_STR = ME_DATA_To_DISPLAY_STR.Replace(StringTable.GetString(113880), "").Replace(StringTable.GetString(113886), StringTable.GetString(113892)).Trim()
        ''
        ME_DATA_To_DISPLAY_STR = SanitizeResponse(ME_DATA_To_DISPLAY_STR)
        ' The repeat collapse and the prefix trim run on already sanitized text. Each is followed
        ' by Trim so that no edge spaces reach the result.
        ME_DATA_To_DISPLAY_STR = CollapseRepeats(ME_DATA_To_DISPLAY_STR).Trim()
        ME_DATA_To_DISPLAY_STR = TrimResponsePrefix(ME_DATA_To_DISPLAY_STR).Trim()
        ''
        index = CurrentEthernetLine.IndexOf(StringTable.GetString(113898))
        ''
        If (0 > index) Then
            Return StringTable.GetString(113914)
        End If

        ' From here on the line is cut at each marker found, keeping the marker itself, so the
        ' next IndexOf searches only from that point forward.
        CurrentEthernetLine = CurrentEthernetLine.Substring(index)
        ''
        index = CurrentEthernetLine.IndexOf(StringTable.GetString(113958))
        ''
        If (0 > index) Then
            Return StringTable.GetString(113964)
        End If

        ' Starting one past the match drops the character found there, so the extraction below
        ' begins after it.
        CurrentEthernetLine = CurrentEthernetLine.Substring(index + 1)
        ''
        TryExtractBetween(CurrentEthernetLine,
                          StringTable.GetString(114008), StringTable.GetString(114024),
                          JUMPER_STATUS_PART)
        ''
        JUMPER_STATUS_PART = SanitizeResponse(JUMPER_STATUS_PART)
        ''
        JUMPER_STATUS_PART = TrimUnwantedEdges(JUMPER_STATUS_PART)
        ''
        index = CurrentEthernetLine.IndexOf(StringTable.GetString(114030))
        ''
        If (0 > index) Then
            Return StringTable.GetString(114046)
        End If

        CurrentEthernetLine = CurrentEthernetLine.Substring(index)
        ''
        index = CurrentEthernetLine.IndexOf(StringTable.GetString(114090))
        ''
        If (0 > index) Then
            Return StringTable.GetString(114096)
        End If

        CurrentEthernetLine = CurrentEthernetLine.Substring(index + 1)
        ''
        TryExtractBetween(CurrentEthernetLine,
                          StringTable.GetString(114140), StringTable.GetString(114160),
                          SPEED_STATUS_PART)
        ''
        index = SPEED_STATUS_PART.LastIndexOf(StringTable.GetString(114166))
        ' LastIndexOf keeps only the text from the final occurrence onward. For example, with
        ' matches at 2 and 9, the part is cut to start at 9. With no match the part is left whole.
        If (0 <= index) Then
            SPEED_STATUS_PART = SPEED_STATUS_PART.Substring(index)
            SPEED_STATUS_PART = SPEED_STATUS_PART.Replace(StringTable.GetString(114180), "")
        End If
        SPEED_STATUS_PART = SanitizeResponse(SPEED_STATUS_PART)
        ''
        SPEED_STATUS_PART = TrimUnwantedEdges(SPEED_STATUS_PART).Replace(StringTable.GetString(114194), "")
        SPEED_STATUS_PART = CollapseRepeats(SPEED_STATUS_PART).Trim()
        ''
        index = CurrentEthernetLine.IndexOf(StringTable.GetString(114200))
        ''
        If (0 > index) Then
            Return StringTable.GetString(114220)
        End If

        CurrentEthernetLine = CurrentEthernetLine.Substring(index)
        ''
        index = CurrentEthernetLine.IndexOf(StringTable.GetString(114264))
        ''
        If (0 > index) Then
            Return StringTable.GetString(114280)
        End If

        CurrentEthernetLine = CurrentEthernetLine.Substring(index)
        ''
        index = CurrentEthernetLine.IndexOf(StringTable.GetString(114324))
        ''
        If (0 > index) Then
            Return StringTable.GetString(114330)
        End If

        CurrentEthernetLine = CurrentEthernetLine.Substring(index + 1)
        ''
        TryExtractBetween(CurrentEthernetLine,
                          StringTable.GetString(114374), StringTable.GetString(114390),
                          ME_V_PART)
        ' If the first marker pair yields nothing, a second pair is tried on the same remaining
        ' line. An empty value part does not stop the method.
        If (ME_V_PART.Equals("")) Then
            TryExtractBetween(CurrentEthernetLine,
                              StringTable.GetString(114398), StringTable.GetString(114414),
                              ME_V_PART)
        End If
        ME_V_PART = SanitizeResponse(ME_V_PART)
        ME_V_PART = CollapseRepeats(ME_V_PART)
        ''
        ME_DATA_To_DISPLAY_STR = ME_DATA_To_DISPLAY_STR & StringTable.GetString(114422) & ME_V_PART
        ' The value part is appended to the display text after a separator, and the joined text
        ' goes through CollapseRepeats once more.
        ME_DATA_To_DISPLAY_STR = CollapseRepeats(ME_DATA_To_DISPLAY_STR)
        ''
        If (ME_V_PART.IndexOf(StringTable.GetString(114428)) >= 0) Then
            ' The cycle text depends on which marker the value part contains. The first check wins
            ' when both are present, and the Else branch gives a default.
            ME_CYCLE_STR = StringTable.GetString(114436)
        ElseIf (ME_V_PART.IndexOf(StringTable.GetString(114442)) >= 0) Then
            ME_CYCLE_STR = StringTable.GetString(114450)
        Else
            ME_CYCLE_STR = StringTable.GetString(114456)
        End If
        ''
        If (ME_V_PART.IndexOf(StringTable.GetString(114462)) >= 0) Or
                (ME_V_PART.IndexOf(StringTable.GetString(114470)) >= 0) Then
            ME_OPERATION_STR = StringTable.GetString(114478)
        Else
            ME_OPERATION_STR = StringTable.GetString(114484)
        End If
        ''
        If (ME_V_PART.IndexOf(StringTable.GetString(114490)) >= 0) Then
            ' This marker overrides both the operation choice and the cycle choice made above,
            ' whatever they were.
            ME_OPERATION_STR = StringTable.GetString(114510)
            ME_CYCLE_STR = StringTable.GetString(114516)
        End If
        ''
        Dim MB_STR As String = ""
        ' Each segment places one field between two copies of the control index. For example,
        ' index 3 writes 3 before and after the field. The field order is operation,
        ' jumper/status, display, speed, cycle.
        MB_STR = MB_STR & StringTable.GetString(114522) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(114540) &
                    ME_OPERATION_STR & StringTable.GetString(114546) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(114566)
        MB_STR = MB_STR & StringTable.GetString(114572) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(114584) &
                    JUMPER_STATUS_PART & StringTable.GetString(114590) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(114604)
        MB_STR = MB_STR & StringTable.GetString(114610) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(114624) &
                    ME_DATA_To_DISPLAY_STR & StringTable.GetString(114630) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(114646)
        MB_STR = MB_STR & StringTable.GetString(114652) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(114668) &
                    SPEED_STATUS_PART & StringTable.GetString(114674) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(114692)
        MB_STR = MB_STR & StringTable.GetString(114698) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(114712) &
                    ME_CYCLE_STR & StringTable.GetString(114718) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(114734)
        ' The closing constant ends the result. LastResult below is written only on this path,
        ' never on an early return.
        MB_STR = MB_STR & StringTable.GetString(114740)
        ''
        Monitoring.SessionState.LastResult = StringTable.GetString(114812)
        ''
        Return MB_STR
        ''
    End Function

    ''' <summary>
    ''' Unlike ParseDeviceInfo, every extraction here searches the whole line, so the parts may
    ''' appear in any order. Failure is decided only by the length check near the end.
    ''' </summary>
    <MethodImplAttribute(MethodImplOptions.NoInlining)>
    Private Function ParseStatusInfo(
                        CurrentSerialMonitorControlIndex As Integer,
                        CurrentEthernetLine As String
                       ) As String
        Dim M2 As Integer

        Dim ME_DATA_To_DISPLAY_STR As String = ""
        Dim JUMPER_STATUS_PART As String = ""
        Dim ME_V_PART As String = ""

        Dim ME_DATA_To_DISPLAY_STR_HEADER As String = ""
        Dim ME_DATA_To_DISPLAY_STR_FOOTER As String = ""

        Dim FAULT_STATUS_PART As String = ""
        Dim KEY_STR As String = ""
        Dim ALARM_PART As String = ""
        Dim FC_4x As String = ""

        Dim M0 As Integer = 0

        ''
        ClassifyMessage(CurrentEthernetLine, ME_DATA_To_DISPLAY_STR_HEADER, ME_DATA_To_DISPLAY_STR_FOOTER)
        ''

        If (CurrentEthernetLine.IndexOf(StringTable.GetString(114822)) >= 0) Then
            ''
            ME_DATA_To_DISPLAY_STR_HEADER = StringTable.GetString(114830)

        ElseIf (CurrentEthernetLine.IndexOf(StringTable.GetString(114836)) >= 0) Then
            ''
            ME_DATA_To_DISPLAY_STR_HEADER = StringTable.GetString(114844)
        Else
            ' The header falls back to this value when neither header marker occurs. The first
            ' marker takes priority when both do.
            ME_DATA_To_DISPLAY_STR_HEADER = StringTable.GetString(114850)
        End If
        ''
        If (CurrentEthernetLine.IndexOf(StringTable.GetString(114856)) >= 0) Or
                (CurrentEthernetLine.IndexOf(StringTable.GetString(114864)) >= 0) Then
            ' The footer is chosen the same way, and either of the two markers selects this value.
            ME_DATA_To_DISPLAY_STR_FOOTER = StringTable.GetString(114872)
        Else
            ME_DATA_To_DISPLAY_STR_FOOTER = StringTable.GetString(114878)
        End If
        ''
        If (CurrentEthernetLine.IndexOf(StringTable.GetString(114884)) >= 0) Then
            ' This check and the ones after it run once the defaults are set, and each can
            ' override them. When several markers match, the later check wins, and the last check
            ' sets both header and footer.
            ME_DATA_To_DISPLAY_STR_HEADER = StringTable.GetString(114896)
        End If
        ''
        If (CurrentEthernetLine.IndexOf(StringTable.GetString(114902)) >= 0) Then
            ME_DATA_To_DISPLAY_STR_FOOTER = StringTable.GetString(114912)
        End If
        ''
        If (CurrentEthernetLine.IndexOf(StringTable.GetString(114918)) >= 0) Then
            ME_DATA_To_DISPLAY_STR_FOOTER = StringTable.GetString(114930)
        End If
        ''
        If (CurrentEthernetLine.IndexOf(StringTable.GetString(114936)) >= 0) Then
            ME_DATA_To_DISPLAY_STR_HEADER = StringTable.GetString(114948)
        End If
        ''
        If (CurrentEthernetLine.IndexOf(StringTable.GetString(114954)) >= 0) Then
            ME_DATA_To_DISPLAY_STR_HEADER = StringTable.GetString(114972)
            ME_DATA_To_DISPLAY_STR_FOOTER = StringTable.GetString(114978)
        End If

        ''
        TryExtractBetween(CurrentEthernetLine,
                          StringTable.GetString(114984), StringTable.GetString(114996),
                          ME_V_PART)
        ' This fallback marker pair is tried only when the first pair leaves the value part empty.
        If (ME_V_PART.Equals("")) Then
            TryExtractBetween(CurrentEthernetLine,
                              StringTable.GetString(115002), StringTable.GetString(115010),
                              ME_V_PART)
        End If
        ME_V_PART = SanitizeResponse(ME_V_PART)
        ME_V_PART = TrimUnwantedEdges(ME_V_PART).Replace(StringTable.GetString(115016), "")
        ME_V_PART = CollapseRepeats(ME_V_PART).Trim()

        ''
        TryExtractBetween(CurrentEthernetLine,
                          StringTable.GetString(115022), StringTable.GetString(115036),
                          ME_DATA_To_DISPLAY_STR)
        ME_DATA_To_DISPLAY_STR = SanitizeResponse(ME_DATA_To_DISPLAY_STR)
        ME_DATA_To_DISPLAY_STR = TrimUnwantedEdges(ME_DATA_To_DISPLAY_STR)

        '' find jumper+status only
        TryExtractBetween(CurrentEthernetLine,
                          StringTable.GetString(115042), StringTable.GetString(115054),
                          JUMPER_STATUS_PART)
        ' The jumper/status part uses the same fallback scheme, with a second marker pair tried
        ' only when the first gives an empty result.
        If (JUMPER_STATUS_PART.Equals("")) Then
            TryExtractBetween(CurrentEthernetLine,
                              StringTable.GetString(115070), StringTable.GetString(115082),
                              JUMPER_STATUS_PART)
        End If
        JUMPER_STATUS_PART = JUMPER_STATUS_PART.Replace(StringTable.GetString(115088), "").Replace(StringTable.GetString(115094), StringTable.GetString(115100)).Trim()
        JUMPER_STATUS_PART = SanitizeResponse(JUMPER_STATUS_PART)
        JUMPER_STATUS_PART = CollapseRepeats(JUMPER_STATUS_PART).Trim()

        ' This applies only when the part starts with the marker. Replace then acts on every
        ' occurrence in the part, not just at its start, and the collapse runs again afterwards.
        If (JUMPER_STATUS_PART.StartsWith(StringTable.GetString(115106))) Then
            JUMPER_STATUS_PART = JUMPER_STATUS_PART.Replace(StringTable.GetString(115116), StringTable.GetString(115126))
            JUMPER_STATUS_PART = CollapseRepeats(JUMPER_STATUS_PART).Trim()
        End If

        M0 = JUMPER_STATUS_PART.IndexOf(StringTable.GetString(115138))

        M2 = JUMPER_STATUS_PART.IndexOf(StringTable.GetString(115144))

        ' The replacement runs only when the second marker is found, the first sits after position
        ' 0, and the second comes before the first. Example: M2 = 3 with M0 = 10 applies it. M0 =
        ' 0, M0 = -1 or M2 = -1 each skip it.
        If ((0 <= M2)) Then
            If ((0 < M0)) And (M2 < M0) Then
                JUMPER_STATUS_PART = JUMPER_STATUS_PART.Replace(StringTable.GetString(115150), StringTable.GetString(115156))
                JUMPER_STATUS_PART = CollapseRepeats(JUMPER_STATUS_PART).Trim()
            End If
        End If
        JUMPER_STATUS_PART = TrimResponsePrefix(JUMPER_STATUS_PART).Trim()

        ''
        If ((ME_DATA_To_DISPLAY_STR.Length < 5)) Or
                ((JUMPER_STATUS_PART.Length < 8)) Then
            ' This is reached when the display text is shorter than 5 characters or the
            ' jumper/status part is shorter than 8, for example a 4-character display text. The
            ' fixed string is returned and LastResult is left unchanged.
            Return StringTable.GetString(115162)
        End If
        ''
        Dim MB_STR As String = ""
        ' The fields are written in the order footer, display, jumper/status, value, header. Each
        ' one is wrapped with two copies of the control index, as in ParseDeviceInfo.
        MB_STR = MB_STR & StringTable.GetString(115236) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(115254) &
                    ME_DATA_To_DISPLAY_STR_FOOTER & StringTable.GetString(115260) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(115280)
        MB_STR = MB_STR & StringTable.GetString(115286) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(115298) &
                    ME_DATA_To_DISPLAY_STR & StringTable.GetString(115304) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(115318)
        MB_STR = MB_STR & StringTable.GetString(115324) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(115338) &
                    JUMPER_STATUS_PART & StringTable.GetString(115344) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(115360)
        MB_STR = MB_STR & StringTable.GetString(115366) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(115382) &
                    ME_V_PART & StringTable.GetString(115388) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(115406)
        MB_STR = MB_STR & StringTable.GetString(115412) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(115426) &
                    ME_DATA_To_DISPLAY_STR_HEADER & StringTable.GetString(115432) &
                    CStr(CurrentSerialMonitorControlIndex) & StringTable.GetString(115448)
        ' The closing constant ends the result, and LastResult is set only after a part pair has
        ' passed the length check.
        MB_STR = MB_STR & StringTable.GetString(115454)
        ''
        Monitoring.SessionState.LastResult = StringTable.GetString(115526)
        ''
        Return MB_STR
        ''
    End Function


#End Region



End Class
End Namespace

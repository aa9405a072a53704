' Turns a raw response text into a tagged, multi-section report for one serial number, with three
' builders for three kinds of response. Each builder finds fields by start and end markers looked
' up in StringTable.HvPHXslaSw0, tries other marker pairs when the first finds nothing, and runs
' every field through the same cleanup helpers. It then wraps each field in opening and closing
' fragments that carry the serial number. A builder returns a fixed table string instead of a
' report when a required header or all key fields are missing. Only the path that builds a report
' writes Monitoring.SessionState.LastResult, so that shared value changes only when a report is
' built.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Rejects the response when it contains any of five marker strings, then reads three fields
    ''' from the text that follows a header. Each early return hands back its own table string and
    ''' leaves session state untouched.
    ''' </summary>
    Private Function BuildErrorReport(ByVal uintSn As Integer, ByVal command As String) As String
        Dim header1 As Integer = 0
        Dim rawData, rawInfo As String
        Dim l0Start As String = ""
        rawData = ""
        rawInfo = ""

        ' The checks run in order, so when several markers are present the first match decides
        ' which string is returned.
        If (command.IndexOf(StringTable.HvPHXslaSw0(53420)) > 0) Then
            Return StringTable.HvPHXslaSw0(53430)
        End If
        If (command.IndexOf(StringTable.HvPHXslaSw0(53480)) > 0) Then
            Return StringTable.HvPHXslaSw0(53504)
        End If
        If (command.IndexOf(StringTable.HvPHXslaSw0(53554)) > 0) Then
            Return StringTable.HvPHXslaSw0(53570)
        End If
        If (command.IndexOf(StringTable.HvPHXslaSw0(53624)) > 0) Then
            Return StringTable.HvPHXslaSw0(53634)
        End If
        If (command.IndexOf(StringTable.HvPHXslaSw0(53696)) > 0) Then
            Return StringTable.HvPHXslaSw0(53704)
        End If

        ' IndexOf yields -1 when the header is absent, which returns a table string. Otherwise the
        ' text is cut to start at the header, so every later extraction ignores anything before
        ' it.
        header1 = command.IndexOf(StringTable.HvPHXslaSw0(53752))
        If (header1 < 0) Then
            Return StringTable.HvPHXslaSw0(53764)
        End If
        command = command.Substring(header1)

        ' When the first marker pair yields nothing, or its result contains a particular table
        ' fragment, the second pair is tried and its result replaces the first.
        TryExtractBetween(command, StringTable.HvPHXslaSw0(53808), StringTable.HvPHXslaSw0(53820), rawData)
        If (rawData.Equals("") Or rawData.IndexOf(StringTable.HvPHXslaSw0(53832)) >= 0) Then
            TryExtractBetween(command, StringTable.HvPHXslaSw0(53838), StringTable.HvPHXslaSw0(53850), rawData)
        End If
        If (rawData.Equals("")) Then Return StringTable.HvPHXslaSw0(53856)
        ' The cleanup order differs per field: rawData has its response prefix trimmed last, while
        ' l0Start and rawInfo go through TrimUnwantedEdges before CollapseRepeats.
        rawData = rawData.Replace(StringTable.HvPHXslaSw0(53910), "").Replace(StringTable.HvPHXslaSw0(53916), StringTable.HvPHXslaSw0(53922)).Trim
        rawData = SanitizeResponse(rawData)
        rawData = CollapseRepeats(rawData)
        rawData = TrimResponsePrefix(rawData)

        TryExtractBetween(command, StringTable.HvPHXslaSw0(53928), StringTable.HvPHXslaSw0(53940), l0Start)
        l0Start = SanitizeResponse(l0Start)
        l0Start = TrimUnwantedEdges(l0Start)
        l0Start = CollapseRepeats(l0Start)

        ' Three marker pairs are tried in turn; each later pair runs only when every earlier one
        ' left rawInfo empty.
        TryExtractBetween(command, StringTable.HvPHXslaSw0(53946), StringTable.HvPHXslaSw0(53966), rawInfo)
        If (rawInfo.Equals("")) Then TryExtractBetween(command, StringTable.HvPHXslaSw0(53972), StringTable.HvPHXslaSw0(54000), rawInfo)
        If (rawInfo.Equals("")) Then TryExtractBetween(command, StringTable.HvPHXslaSw0(54006), StringTable.HvPHXslaSw0(54034), rawInfo)
        rawInfo = SanitizeResponse(rawInfo)
        rawInfo = TrimUnwantedEdges(rawInfo)
        rawInfo = CollapseRepeats(rawInfo)

        Dim stResult As String = ""
        ' rawInfo alone is not enough for a report; at least one of l0Start or rawData must be
        ' non-empty. Empty sections still appear in the output as tags with nothing between them.
        If (l0Start.Equals("") And rawData.Equals("")) Then
            stResult = StringTable.HvPHXslaSw0(54040)
            Return stResult
        End If

        ' Each section is built as an opening fragment, the serial number, a fragment, the value,
        ' a closing fragment, the serial number again and a final fragment. For uintSn 7, "7"
        ' therefore appears on both sides of every value.
        stResult = stResult & StringTable.HvPHXslaSw0(54084) & CStr(uintSn) & StringTable.HvPHXslaSw0(54096) & l0Start & StringTable.HvPHXslaSw0(54102) & CStr(uintSn) & StringTable.HvPHXslaSw0(54116)
        stResult = stResult & StringTable.HvPHXslaSw0(54122) & CStr(uintSn) & StringTable.HvPHXslaSw0(54136) & rawData & StringTable.HvPHXslaSw0(54142) & CStr(uintSn) & StringTable.HvPHXslaSw0(54158)
        stResult = stResult & StringTable.HvPHXslaSw0(54164) & CStr(uintSn) & StringTable.HvPHXslaSw0(54180) & rawInfo & StringTable.HvPHXslaSw0(54186) & CStr(uintSn) & StringTable.HvPHXslaSw0(54204)
        stResult += StringTable.HvPHXslaSw0(54210)

        ' Set only after a report is built, so a reader of LastResult sees it change only on this
        ' path.
        Monitoring.SessionState.LastResult = StringTable.HvPHXslaSw0(54256)
        Return stResult
    End Function

    ''' <summary>
    ''' Needs no header, unlike the other two builders: it collapses repeats over the whole response
    ''' and searches all of it for four values plus two flags.
    ''' </summary>
    Private Function BuildSensorReport(ByVal uintSn As Integer, ByVal command As String) As String
        Dim raw_data, modeFlag, modelFlag, hWinColor As String
        Dim raw_info As String = ""
        raw_data = ""
        hWinColor = ""
        modeFlag = ""
        modelFlag = ""

        Dim r300_command As String = ""
        r300_command = ""

        r300_command = CollapseRepeats(command)

        ' Either of two markers selects the ExtractSegment route. The fragment removed next
        ' applies to raw_data whichever route produced it.
        If (r300_command.IndexOf(StringTable.HvPHXslaSw0(54266)) >= 0 Or r300_command.IndexOf(StringTable.HvPHXslaSw0(54274)) >= 0) Then
            raw_data = ExtractSegment(r300_command, StringTable.HvPHXslaSw0(54284))
        End If

        raw_data = raw_data.Replace(StringTable.HvPHXslaSw0(54294), "")
        If (raw_data.Equals("")) Then
            TryExtractBetween(r300_command, StringTable.HvPHXslaSw0(54300), StringTable.HvPHXslaSw0(54314), raw_data)
        End If
        If (raw_data.Equals("")) Then
            TryExtractBetween(r300_command, StringTable.HvPHXslaSw0(54330), StringTable.HvPHXslaSw0(54344), raw_data)
        End If
        raw_data = SanitizeResponse(raw_data)
        raw_data = CollapseRepeats(raw_data)

        ' This replacement runs after raw_data is taken, so raw_data is read from the unreplaced
        ' text while raw_info, hWinColor and both flags see the replaced text. Moving it changes
        ' what those searches can match.
        r300_command = r300_command.Replace(StringTable.HvPHXslaSw0(54356), StringTable.HvPHXslaSw0(54368))

        ' The first marker pair takes priority over the second. The between-markers search is only
        ' a fallback when neither segment route yields a value.
        If (r300_command.IndexOf(StringTable.HvPHXslaSw0(54376)) >= 0 Or r300_command.IndexOf(StringTable.HvPHXslaSw0(54384)) >= 0) Then
            raw_info = ExtractSegment(r300_command, StringTable.HvPHXslaSw0(54394))
            raw_info = TrimUnwantedEdges(raw_info)
        ElseIf (r300_command.IndexOf(StringTable.HvPHXslaSw0(54404)) >= 0 Or r300_command.IndexOf(StringTable.HvPHXslaSw0(54414)) >= 0) Then
            raw_info = ExtractSegment(r300_command, StringTable.HvPHXslaSw0(54428))
            raw_info = TrimUnwantedEdges(raw_info)
        End If
        If (raw_info.Equals("")) Then
            TryExtractBetween(r300_command, StringTable.HvPHXslaSw0(54442), StringTable.HvPHXslaSw0(54454), raw_info)
        End If
        raw_info = TrimUnwantedEdges(raw_info)
        ' Substring(1, 3) reads the characters at indexes 1 to 3, so the length must exceed 3 to
        ' stay in range. On a match the character at index 0 is dropped, turning a 6-character
        ' value into 5.
        If (raw_info.Length > 3) Then
            If (raw_info.Substring(1, 3).Equals(StringTable.HvPHXslaSw0(54464))) Then raw_info = raw_info.Substring(1)
        End If

        If (r300_command.IndexOf(StringTable.HvPHXslaSw0(54474)) >= 0 Or r300_command.IndexOf(StringTable.HvPHXslaSw0(54486)) >= 0) Then
            hWinColor = ExtractSegment(r300_command, StringTable.HvPHXslaSw0(54504))
            hWinColor = TrimUnwantedEdges(hWinColor)
        ElseIf (r300_command.IndexOf(StringTable.HvPHXslaSw0(54522)) >= 0 Or r300_command.IndexOf(StringTable.HvPHXslaSw0(54530)) >= 0) Then
            hWinColor = ExtractSegment(r300_command, StringTable.HvPHXslaSw0(54540))
            hWinColor = TrimUnwantedEdges(hWinColor)
        End If
        If (hWinColor.Equals("")) Then
            TryExtractBetween(r300_command, StringTable.HvPHXslaSw0(54550), StringTable.HvPHXslaSw0(54564), hWinColor)
        End If
        hWinColor = TrimUnwantedEdges(hWinColor)

        ' Both flags start at defaults, and later checks overwrite earlier ones. When the markers
        ' for both modelFlag checks are present, the second check's value wins; the same holds for
        ' modeFlag.
        modeFlag = StringTable.HvPHXslaSw0(54570)
        modelFlag = StringTable.HvPHXslaSw0(54576)
        If (r300_command.IndexOf(StringTable.HvPHXslaSw0(54582)) >= 0) Then modelFlag = StringTable.HvPHXslaSw0(54590)
        If (r300_command.IndexOf(StringTable.HvPHXslaSw0(54596)) >= 0 Or r300_command.IndexOf(StringTable.HvPHXslaSw0(54608)) >= 0) Then modelFlag = StringTable.HvPHXslaSw0(54620)
        If (r300_command.IndexOf(StringTable.HvPHXslaSw0(54626)) >= 0) Then modeFlag = StringTable.HvPHXslaSw0(54634)
        If (r300_command.IndexOf(StringTable.HvPHXslaSw0(54640)) >= 0) Then modeFlag = StringTable.HvPHXslaSw0(54650)

        Dim stCmdResult As String = ""
        ' hWinColor and the flags never count toward this test, so a response holding only those
        ' gets the table's failure string.
        If (raw_info.Equals("") And raw_data.Equals("")) Then
            stCmdResult = StringTable.HvPHXslaSw0(54656)
            Return stCmdResult
        End If

        ' Five sections are emitted in this fixed order, each wrapped with the serial number on
        ' both sides as in the other builders.
        stCmdResult = stCmdResult & StringTable.HvPHXslaSw0(54700) & CStr(uintSn) & StringTable.HvPHXslaSw0(54718) & modelFlag & StringTable.HvPHXslaSw0(54724) & CStr(uintSn) & StringTable.HvPHXslaSw0(54744)
        stCmdResult = stCmdResult & StringTable.HvPHXslaSw0(54750) & CStr(uintSn) & StringTable.HvPHXslaSw0(54762) & raw_info & StringTable.HvPHXslaSw0(54768) & CStr(uintSn) & StringTable.HvPHXslaSw0(54782)
        stCmdResult = stCmdResult & StringTable.HvPHXslaSw0(54788) & CStr(uintSn) & StringTable.HvPHXslaSw0(54802) & raw_data & StringTable.HvPHXslaSw0(54808) & CStr(uintSn) & StringTable.HvPHXslaSw0(54824)
        stCmdResult = stCmdResult & StringTable.HvPHXslaSw0(54830) & CStr(uintSn) & StringTable.HvPHXslaSw0(54846) & hWinColor & StringTable.HvPHXslaSw0(54852) & CStr(uintSn) & StringTable.HvPHXslaSw0(54870)
        stCmdResult = stCmdResult & StringTable.HvPHXslaSw0(54876) & CStr(uintSn) & StringTable.HvPHXslaSw0(54890) & modeFlag & StringTable.HvPHXslaSw0(54896) & CStr(uintSn) & StringTable.HvPHXslaSw0(54912)
        stCmdResult += StringTable.HvPHXslaSw0(54918)

        Monitoring.SessionState.LastResult = StringTable.HvPHXslaSw0(54968)
        Return stCmdResult
    End Function


    ''' <summary>
    ''' Requires a header like BuildErrorReport but has no empty-field check, so once the header is
    ''' found it always returns a three-section report, possibly with empty sections.
    ''' </summary>
    Private Function BuildRawDataReport(ByVal uintSn As Integer, ByVal command As String) As String
        Dim h_raw_data, raw_info As String
        Dim raw_data As String = ""
        h_raw_data = ""
        raw_info = ""

        Dim header As Integer = 0
        header = command.IndexOf(StringTable.HvPHXslaSw0(54978))
        If (header < 0) Then
            Return StringTable.HvPHXslaSw0(54994)
        End If
        ' Cutting at the header limits all three extractions to text from the header onward.
        command = command.Substring(header)

        TryExtractBetween(command, StringTable.HvPHXslaSw0(55038), StringTable.HvPHXslaSw0(55054), raw_data)
        raw_data = SanitizeResponse(raw_data)
        raw_data = TrimUnwantedEdges(raw_data)
        raw_data = CollapseRepeats(raw_data)

        ' The second marker pair is used only when the first leaves h_raw_data empty. h_raw_data
        ' then follows the same cleanup order as rawData in BuildErrorReport.
        TryExtractBetween(command, StringTable.HvPHXslaSw0(55060), StringTable.HvPHXslaSw0(55076), h_raw_data)
        If (h_raw_data.Equals("")) Then TryExtractBetween(command, StringTable.HvPHXslaSw0(55092), StringTable.HvPHXslaSw0(55108), h_raw_data)
        h_raw_data = SanitizeResponse(h_raw_data)
        h_raw_data = CollapseRepeats(h_raw_data)
        h_raw_data = TrimResponsePrefix(h_raw_data)

        TryExtractBetween(command, StringTable.HvPHXslaSw0(55114), StringTable.HvPHXslaSw0(55126), raw_info)
        If (raw_info.Equals("")) Then TryExtractBetween(command, StringTable.HvPHXslaSw0(55132), StringTable.HvPHXslaSw0(55144), raw_info)
        raw_info = SanitizeResponse(raw_info)
        raw_info = TrimUnwantedEdges(raw_info)
        ' A final Trim runs after CollapseRepeats, so whitespace left at the edges by the earlier
        ' steps is removed from raw_info only.
        raw_info = CollapseRepeats(raw_info).Trim

        Dim result As String = ""
        result = result & StringTable.HvPHXslaSw0(55168) & CStr(uintSn) & StringTable.HvPHXslaSw0(55180) & raw_data & StringTable.HvPHXslaSw0(55186) & CStr(uintSn) & StringTable.HvPHXslaSw0(55200)
        result = result & StringTable.HvPHXslaSw0(55206) & CStr(uintSn) & StringTable.HvPHXslaSw0(55220) & h_raw_data & StringTable.HvPHXslaSw0(55226) & CStr(uintSn) & StringTable.HvPHXslaSw0(55242)
        result = result & StringTable.HvPHXslaSw0(55248) & CStr(uintSn) & StringTable.HvPHXslaSw0(55264) & raw_info & StringTable.HvPHXslaSw0(55270) & CStr(uintSn) & StringTable.HvPHXslaSw0(55288)
        result += StringTable.HvPHXslaSw0(55294)

        ' Reached on every call that finds the header, unlike the other builders, whose
        ' empty-field checks can return first.
        Monitoring.SessionState.LastResult = StringTable.HvPHXslaSw0(55362)
        Return result
    End Function

End Class
End Namespace

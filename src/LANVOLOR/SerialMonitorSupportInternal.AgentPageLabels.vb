' Turns a block of captured text into one concatenated string of per-line label updates. Fields
' are cut out of the input between markers from the string table, then cleaned by a repeated chain
' of Replace removals, SanitizeResponse and CollapseRepeats, with TrimUnwantedEdges on some
' fields. admin_squads_list is reused for three extractions in turn, so each block must finish
' with it before the next TryExtractBetween writes to it. The method reads the class's
' _collectedOutput field and, on its normal path, writes Monitoring.SessionState.LastResult.
Option Strict Off
Option Explicit On

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' buddy_line is inserted twice into each of the five segments of the result, and temps is only
    ''' read.
    ''' </summary>
    Private Function BuildAgentLabelUpdates(ByVal buddy_line As Integer, ByVal temps As String) As String

        Dim f As Integer

        Dim result As String
        Dim dp_number As String
        Dim dial_prefix As String
        Dim temp_value_true As String = ""
        Dim dial_dialog As String = ""
        Dim admin_groups_list As String = ""
        Dim list_prefix As String = ""
        Dim sql_calls_queue_options_rec_count As String = ""
        Dim admin_squads_list As String = ""


        ' Short-circuit: when the collected output holds one marker and temps holds another, a
        ' fixed table string is returned before any extraction runs, so LastResult is not updated
        ' on this path.
        If _collectedOutput.IndexOf(StringTable.GetString(38046)) >= 0 Then
            f = temps.IndexOf(StringTable.GetString(38102))
            If f >= 0 Then
                Return StringTable.GetString(38136)
            End If
        End If


        ' This field is the only one besides admin_groups_list that also goes through
        ' TrimUnwantedEdges, and it feeds the second segment of the result.
        TryExtractBetween(temps, StringTable.GetString(38216), StringTable.GetString(38244), temp_value_true)
        temp_value_true = SanitizeResponse(temp_value_true)
        temp_value_true = TrimUnwantedEdges(temp_value_true)
        temp_value_true = CollapseRepeats(temp_value_true)

        dp_number = ""
        dial_prefix = ""
        ' The prefix and the number are extracted separately, and each gets one substitution and
        ' three removals before they are merged, after which the merged text gets the same kind of
        ' removals again.
        TryExtractBetween(temps, StringTable.GetString(38250), StringTable.GetString(38286), dial_prefix)
        TryExtractBetween(temps, StringTable.GetString(38294), StringTable.GetString(38320), dp_number)
        dial_prefix = dial_prefix.Replace(StringTable.GetString(38328), StringTable.GetString(38336))
        dp_number = dp_number.Replace(StringTable.GetString(38342), StringTable.GetString(38350))

        dial_prefix = dial_prefix.Replace(StringTable.GetString(38356), "")
        dial_prefix = dial_prefix.Replace(StringTable.GetString(38364), "")
        dial_prefix = dial_prefix.Replace(StringTable.GetString(38372), "")
        dial_prefix = SanitizeResponse(dial_prefix)
        dial_prefix = CollapseRepeats(dial_prefix)
        dp_number = dp_number.Replace(StringTable.GetString(38378), "")
        dp_number = dp_number.Replace(StringTable.GetString(38386), "")
        dp_number = dp_number.Replace(StringTable.GetString(38394), "")
        dp_number = SanitizeResponse(dp_number)
        dp_number = CollapseRepeats(dp_number)


        ' MergeUniqueLines combines the number with the prefix, and the merged text is cleaned
        ' again before more parts are appended to it.
        dial_dialog = MergeUniqueLines(dp_number, dial_prefix)

        dial_dialog = dial_dialog.Replace(StringTable.GetString(38400), "")
        dial_dialog = dial_dialog.Replace(StringTable.GetString(38408), "")
        dial_dialog = dial_dialog.Replace(StringTable.GetString(38416), "")

        dial_dialog = SanitizeResponse(dial_dialog)
        dial_dialog = CollapseRepeats(dial_dialog)


        TryExtractBetween(temps, StringTable.GetString(38422), StringTable.GetString(38462), admin_squads_list)
        admin_squads_list = admin_squads_list.Replace(StringTable.GetString(38470), "")
        admin_squads_list = admin_squads_list.Replace(StringTable.GetString(38478), "")
        admin_squads_list = admin_squads_list.Replace(StringTable.GetString(38486), "")
        admin_squads_list = SanitizeResponse(admin_squads_list)
        admin_squads_list = CollapseRepeats(admin_squads_list)

        ' dial_dialog grows by a separator plus the cleaned admin_squads_list, and CollapseRepeats
        ' is rerun on the whole string after each append, not just on the new part.
        dial_dialog = dial_dialog & StringTable.GetString(38492) & admin_squads_list

        dial_dialog = CollapseRepeats(dial_dialog)

        TryExtractBetween(temps, StringTable.GetString(38498), StringTable.GetString(38522), admin_squads_list)

        ' Fallback for an empty extraction: take everything from a marker to the end of temps, and
        ' if that tail lacks a second marker, try another pair of delimiters instead. Because the
        ' test is f > 0, a marker at index zero does not trigger the tail copy.
        If admin_squads_list.Equals("") Then
            f = temps.IndexOf(StringTable.GetString(38530))
            If f > 0 Then
                admin_squads_list = temps.Substring(f)
                If admin_squads_list.IndexOf(StringTable.GetString(38554)) < 0 Then
                    TryExtractBetween(temps, StringTable.GetString(38562), StringTable.GetString(38586), admin_squads_list)
                End If
            End If
        End If
        admin_squads_list = admin_squads_list.Replace(StringTable.GetString(38592), "")
        admin_squads_list = admin_squads_list.Replace(StringTable.GetString(38600), "")
        admin_squads_list = admin_squads_list.Replace(StringTable.GetString(38608), "")
        admin_squads_list = SanitizeResponse(admin_squads_list)
        admin_squads_list = CollapseRepeats(admin_squads_list)


        dial_dialog = dial_dialog & StringTable.GetString(38614) & admin_squads_list

        dial_dialog = CollapseRepeats(dial_dialog)

        ' admin_groups_list is trimmed last, after repeats are collapsed, and becomes the value of
        ' the fourth segment.
        TryExtractBetween(temps, StringTable.GetString(38620), StringTable.GetString(38642), admin_groups_list)
        admin_groups_list = admin_groups_list.Replace(StringTable.GetString(38648), "")
        admin_groups_list = admin_groups_list.Replace(StringTable.GetString(38656), "")
        admin_groups_list = admin_groups_list.Replace(StringTable.GetString(38664), "")
        admin_groups_list = SanitizeResponse(admin_groups_list)
        admin_groups_list = CollapseRepeats(admin_groups_list)
        admin_groups_list = TrimUnwantedEdges(admin_groups_list)

        ' This third use of admin_squads_list is never appended to dial_dialog; it only decides
        ' the two flag values below.
        TryExtractBetween(temps, StringTable.GetString(38670), StringTable.GetString(38700), admin_squads_list)
        admin_squads_list = admin_squads_list.Replace(StringTable.GetString(38708), "")
        admin_squads_list = admin_squads_list.Replace(StringTable.GetString(38716), "")
        admin_squads_list = admin_squads_list.Replace(StringTable.GetString(38724), "")
        admin_squads_list = SanitizeResponse(admin_squads_list)
        admin_squads_list = CollapseRepeats(admin_squads_list)


        ' Each flag is one of two fixed table strings, chosen by whether the last extraction
        ' contains a given marker.
        If admin_squads_list.IndexOf(StringTable.GetString(38730)) >= 0 Then
            sql_calls_queue_options_rec_count = StringTable.GetString(38738)
        Else
            sql_calls_queue_options_rec_count = StringTable.GetString(38744)
        End If


        If admin_squads_list.IndexOf(StringTable.GetString(38750)) >= 0 Then
            list_prefix = StringTable.GetString(38758)
        Else
            list_prefix = StringTable.GetString(38764)
        End If


        ' All five segments share one shape: prefix, buddy_line, value, middle text, buddy_line,
        ' suffix. With buddy_line 3, the text 3 appears twice in each. The values, in order, are
        ' the first flag, temp_value_true, dial_dialog, admin_groups_list and list_prefix, and a
        ' closing string follows them.
        result = ""
        result = result & StringTable.GetString(38770) & buddy_line & StringTable.GetString(38788) & sql_calls_queue_options_rec_count & StringTable.GetString(38794) & buddy_line & StringTable.GetString(38814)
        result = result & StringTable.GetString(38820) & buddy_line & StringTable.GetString(38832) & temp_value_true & StringTable.GetString(38838) & buddy_line & StringTable.GetString(38852)
        result = result & StringTable.GetString(38858) & buddy_line & StringTable.GetString(38872) & dial_dialog & StringTable.GetString(38878) & buddy_line & StringTable.GetString(38894)
        result = result & StringTable.GetString(38900) & buddy_line & StringTable.GetString(38916) & admin_groups_list & StringTable.GetString(38922) & buddy_line & StringTable.GetString(38940)
        result = result & StringTable.GetString(38946) & buddy_line & StringTable.GetString(38960) & list_prefix & StringTable.GetString(38966) & buddy_line & StringTable.GetString(38982)
        result += StringTable.GetString(38988)


        ' LastResult gets a fixed table string here, so only a call that passes the early check at
        ' the top changes it.
        Monitoring.SessionState.LastResult = StringTable.GetString(39058)
        Return result


    End Function


End Class

End Namespace

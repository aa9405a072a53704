' Turns one raw reply into a numbered report entry, in three layouts that depend on which of the
' three private methods is called. Each method pulls fields out of the reply by trying marker
' pairs with TryExtractBetween. It falls back to other pairs while the result is still empty, then
' passes each field through SanitizeResponse and CollapseRepeats and trims it. ParseDeviceEntry
' and ParseAlternateEntry first narrow the reply step by step to the text after required markers,
' and they return a fixed text when one is absent. Each method writes
' Monitoring.SessionState.LastResult only when it reaches the end and builds the entry, so an
' early return leaves that shared value as it was.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Builds one numbered report entry from message reply. It returns a fixed text instead when a
    ''' required marker is missing.
    ''' </summary>
    Private Function ParseDeviceEntry(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim title As String = ""
        Dim model As String = ""
        Dim secondDevice As String = ""
        Dim q As String = ""
        Dim x As String = ""
        Dim z As String = ""
        Dim i As Integer = 0
        ' q is not assigned anywhere else in this method, so its value in the output is whatever
        ' this call leaves in it. x is reassigned on both branches of the comparison below, so
        ' nothing this call puts in x reaches the entry.
        ClassifyMessage(reply, q, x)
        TryExtractBetween(reply, StringTable.StringTable.GetString(223926), StringTable.StringTable.GetString(223940), secondDevice)
        secondDevice = SanitizeResponse(secondDevice)
        secondDevice = CollapseRepeats(secondDevice).Trim
        ' The blank test runs after cleanup, so a value that cleans down to nothing also sends the
        ' code to the second marker pair. The second pair's result then replaces the first without
        ' a further check.
        If secondDevice.Equals("") Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(223946), StringTable.StringTable.GetString(223964), secondDevice)
            secondDevice = SanitizeResponse(secondDevice)
            secondDevice = CollapseRepeats(secondDevice).Trim
        End If
        Dim j As String = ""
        TryExtractBetween(reply, StringTable.StringTable.GetString(223970), StringTable.StringTable.GetString(223984), j)
        j = SanitizeResponse(j)
        j = CollapseRepeats(j).Trim
        ' secondDevice and j went through the same cleanup, so formatting alone does not change the
        ' result. Two empty values count as equal.
        If secondDevice.Equals(j) Then
            x = StringTable.StringTable.GetString(223990)
        Else
            x = StringTable.StringTable.GetString(223996)
        End If
        ' The reply is cut so that it starts at a section marker. If the first marker is missing,
        ' the second must be present and the third must follow it, or a fixed text is returned.
        ' For example, with the second marker at 40 and the third at 12 in the shortened text, the
        ' cut below leaves the original reply from position 52.
        i = reply.IndexOf(StringTable.StringTable.GetString(224002))
        If i < 0 Then
            i = reply.IndexOf(StringTable.StringTable.GetString(224022))
            If i < 0 Then Return StringTable.StringTable.GetString(224034)
            reply = reply.Substring(i)
            i = reply.IndexOf(StringTable.StringTable.GetString(224078))
            If i < 0 Then Return StringTable.StringTable.GetString(224092)
        End If
        reply = reply.Substring(i)
        ' The section ends at the first end marker if it is present, otherwise at the second. When
        ' neither occurs, the reply keeps everything after the start cut.
        i = reply.IndexOf(StringTable.StringTable.GetString(224136))
        If i < 0 Then
            i = reply.IndexOf(StringTable.StringTable.GetString(224148))
            If i >= 0 Then
                reply = reply.Substring(0, i)
            End If
        Else
            reply = reply.Substring(0, i)
        End If
        ' The four marker pairs are tried in order, and a later pair runs only while model is
        ' still empty, so the first pair that yields text decides model.
        TryExtractBetween(reply, StringTable.StringTable.GetString(224166), StringTable.StringTable.GetString(224186), model)
        If model.Equals("") Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(224200), StringTable.StringTable.GetString(224210), model)
            If model.Equals("") Then
                TryExtractBetween(reply, StringTable.StringTable.GetString(224224), StringTable.StringTable.GetString(224232), model)
                If model.Equals("") Then
                    TryExtractBetween(reply, StringTable.StringTable.GetString(224246), StringTable.StringTable.GetString(224254), model)
                End If
            End If
        End If
        ' Two substrings are stripped before SanitizeResponse runs, so they are matched in their
        ' raw form.
        model = model.Replace(StringTable.StringTable.GetString(224268), "").Replace(StringTable.StringTable.GetString(224274), "").Trim
        model = SanitizeResponse(model)
        model = CollapseRepeats(model).Trim
        ' The title is searched only inside the section kept above, not in the whole reply. If
        ' both title markers are missing, the method ends with a fixed text and LastResult is not
        ' updated.
        i = reply.IndexOf(StringTable.StringTable.GetString(224280))
        If i < 0 Then
            i = reply.IndexOf(StringTable.StringTable.GetString(224294))
            If i < 0 Then Return StringTable.StringTable.GetString(224308)
        End If
        ' The cut starts five characters past where the found marker begins, so those five
        ' positions are not searched for the title markers below.
        reply = reply.Substring(i + 5)
        TryExtractBetween(reply, StringTable.StringTable.GetString(224352), StringTable.StringTable.GetString(224372), title)
        If title.Equals("") Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(224378), StringTable.StringTable.GetString(224388), title)
            If title.Equals("") Then
                TryExtractBetween(reply, StringTable.StringTable.GetString(224394), StringTable.StringTable.GetString(224402), title)
                If title.Equals("") Then
                    TryExtractBetween(reply, StringTable.StringTable.GetString(224416), StringTable.StringTable.GetString(224424), title)
                End If
            End If
        End If
        ' Unlike model, where both substrings are removed, the title has one substring removed and
        ' another replaced by a separate text.
        title = title.Replace(StringTable.StringTable.GetString(224438), "").Replace(StringTable.StringTable.GetString(224444), StringTable.StringTable.GetString(224450)).Trim
        title = SanitizeResponse(title)
        title = CollapseRepeats(title).Trim

        Dim str As String = ""
        ' Every field is tagged with the entry number entryNo on both sides, so all fields of one
        ' entry share the same entryNo. The fields come out in the order x, title, model,
        ' secondDevice, q.
        str += StringTable.StringTable.GetString(224456) + entryNo.ToString + StringTable.StringTable.GetString(224474) + x + StringTable.StringTable.GetString(224480) + entryNo.ToString + StringTable.StringTable.GetString(224500)
        str += StringTable.StringTable.GetString(224506) + entryNo.ToString + StringTable.StringTable.GetString(224518) + title + StringTable.StringTable.GetString(224524) + entryNo.ToString + StringTable.StringTable.GetString(224538)
        str += StringTable.StringTable.GetString(224544) + entryNo.ToString + StringTable.StringTable.GetString(224558) + model + StringTable.StringTable.GetString(224564) + entryNo.ToString + StringTable.StringTable.GetString(224580)
        str += StringTable.StringTable.GetString(224586) + entryNo.ToString + StringTable.StringTable.GetString(224602) + secondDevice + StringTable.StringTable.GetString(224608) + entryNo.ToString + StringTable.StringTable.GetString(224626)
        str += StringTable.StringTable.GetString(224632) + entryNo.ToString + StringTable.StringTable.GetString(224646) + q + StringTable.StringTable.GetString(224652) + entryNo.ToString + StringTable.StringTable.GetString(224668)
        str += StringTable.StringTable.GetString(224674)
        ' This line runs only on the full path, so the three early returns above leave LastResult
        ' unchanged.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(224738)
        Return str
    End Function
    ''' <summary>
    ''' Builds a three-field entry (title, model, secondDevice) and returns a fixed text as soon as
    ''' one of its section markers is missing.
    ''' </summary>
    Private Function ParseAlternateEntry(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim title As String = ""
        Dim model As String = ""
        Dim secondDevice As String = ""
        Dim q As String = ""
        Dim x As String = ""
        Dim z As String = ""
        Dim i As Integer = 0
        ' The three sections must appear in order. Each search runs on the text left by the
        ' previous cut, and Substring(i) keeps the found marker at the start, so each search
        ' begins at the previous marker rather than after it. A marker that occurs only before the
        ' previous one counts as missing.
        i = reply.IndexOf(StringTable.StringTable.GetString(224748))
        If i < 0 Then Return StringTable.StringTable.GetString(224772)
        reply = reply.Substring(i)

        ' model is read from the text starting at the first marker, and the second pair is tried
        ' only when the first yields nothing.
        TryExtractBetween(reply, StringTable.StringTable.GetString(224816), StringTable.StringTable.GetString(224832), model)
        If model.Equals("") Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(224848), StringTable.StringTable.GetString(224864), model)
        End If
        model = model.Replace(StringTable.StringTable.GetString(224870), "").Replace(StringTable.StringTable.GetString(224876), "").Trim
        model = SanitizeResponse(model)
        model = CollapseRepeats(model).Trim

        'jetzt fuer Titel und Text
        i = reply.IndexOf(StringTable.StringTable.GetString(224882))
        If i < 0 Then Return StringTable.StringTable.GetString(224898)
        reply = reply.Substring(i)
        ' The title has a single marker pair with no fallback, so whatever it yields is used as is
        ' and the entry is still built.
        TryExtractBetween(reply, StringTable.StringTable.GetString(224942), StringTable.StringTable.GetString(224958), title)
        title = title.Replace(StringTable.StringTable.GetString(224964), "").Replace(StringTable.StringTable.GetString(224970), StringTable.StringTable.GetString(224976)).Trim
        title = SanitizeResponse(title)
        title = CollapseRepeats(title).Trim

        i = reply.IndexOf(StringTable.StringTable.GetString(224982))
        If i < 0 Then Return StringTable.StringTable.GetString(224996)
        reply = reply.Substring(i)
        TryExtractBetween(reply, StringTable.StringTable.GetString(225040), StringTable.StringTable.GetString(225050), secondDevice)
        secondDevice = SanitizeResponse(secondDevice)
        ' Here the replacements run after SanitizeResponse, while for model and title they run
        ' before it. Swapping the order can change what gets matched.
        secondDevice = secondDevice.Replace(StringTable.StringTable.GetString(225056), "").Replace(StringTable.StringTable.GetString(225062), "").Trim
        secondDevice = CollapseRepeats(secondDevice).Trim

        Dim str As String = ""
        ' Only three fields are written, in the order title, model, secondDevice, each tagged with
        ' entryNo on both sides. x and q are not part of this layout.
        str += StringTable.StringTable.GetString(225068) + entryNo.ToString + StringTable.StringTable.GetString(225080) + title + StringTable.StringTable.GetString(225086) + entryNo.ToString + StringTable.StringTable.GetString(225100)
        str += StringTable.StringTable.GetString(225106) + entryNo.ToString + StringTable.StringTable.GetString(225120) + model + StringTable.StringTable.GetString(225126) + entryNo.ToString + StringTable.StringTable.GetString(225142)
        str += StringTable.StringTable.GetString(225148) + entryNo.ToString + StringTable.StringTable.GetString(225164) + secondDevice + StringTable.StringTable.GetString(225170) + entryNo.ToString + StringTable.StringTable.GetString(225188)
        str += StringTable.StringTable.GetString(225194)
        ' As in ParseDeviceEntry, LastResult changes only when all three markers were found.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(225266)
        Return str
    End Function
    ''' <summary>
    ''' Builds a five-field entry from the whole reply without narrowing it first. There is no early
    ''' return, so every call produces an entry and updates LastResult even when no marker matches.
    ''' </summary>
    Private Function ParseSummaryEntry(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim title As String = ""
        Dim model As String = ""
        Dim secondDevice As String = ""
        Dim q As String = ""
        Dim x As String = ""
        Dim z As String = ""
        Dim i As Integer = 0
        TryExtractBetween(reply, StringTable.StringTable.GetString(225276), StringTable.StringTable.GetString(225292), title)
        If title.Equals("") Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(225302), StringTable.StringTable.GetString(225318), title)
        End If
        ' The extracted title is cut at the first occurrence of this substring. For instance, if
        ' it occurs at index 8, only the first eight characters are kept. If it does not occur,
        ' the title stays whole.
        i = title.IndexOf(StringTable.StringTable.GetString(225324))

        If i >= 0 Then
            title = title.Substring(0, i)
        End If
        title = title.Replace(StringTable.StringTable.GetString(225334), "").Replace(StringTable.StringTable.GetString(225340), StringTable.StringTable.GetString(225346)).Trim
        title = SanitizeResponse(title)
        title = CollapseRepeats(title).Trim

        ' The panel model for mnet, or the device for spsv3.
        TryExtractBetween(reply, StringTable.StringTable.GetString(225352), StringTable.StringTable.GetString(225364), model)
        If model.Equals("") Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(225372), StringTable.StringTable.GetString(225384), model)
        End If
        model = model.Replace(StringTable.StringTable.GetString(225390), "").Replace(StringTable.StringTable.GetString(225396), "").Trim
        model = SanitizeResponse(model)
        model = CollapseRepeats(model).Trim

        ' secondDevice is sought in the whole reply, independent of where the title and model were
        ' found.
        TryExtractBetween(reply, StringTable.StringTable.GetString(225402), StringTable.StringTable.GetString(225418), secondDevice)
        secondDevice = SanitizeResponse(secondDevice)
        secondDevice = secondDevice.Replace(StringTable.StringTable.GetString(225424), "").Replace(StringTable.StringTable.GetString(225430), "").Trim
        secondDevice = CollapseRepeats(secondDevice).Trim
        ' Only secondDevice gets this extra edge trimming, and it happens before the blank check
        ' below.
        secondDevice = TrimUnwantedEdges(secondDevice)
        ' x gets a value only when secondDevice is blank after this substring is removed. Otherwise
        ' x stays empty in the output.
        If secondDevice.Replace(StringTable.StringTable.GetString(225436), "").Trim.Equals("") Then
            x = StringTable.StringTable.GetString(225442)
        End If

        ' The three checks run in order and each one that matches overwrites q, so the last
        ' matching marker wins. A reply holding the first and third markers gets the third value,
        ' and with none of them q stays empty.
        If reply.IndexOf(StringTable.StringTable.GetString(225448)) >= 0 Then q = StringTable.StringTable.GetString(225456)
        If reply.IndexOf(StringTable.StringTable.GetString(225462)) >= 0 Then q = StringTable.StringTable.GetString(225470)
        If reply.IndexOf(StringTable.StringTable.GetString(225476)) >= 0 Then q = StringTable.StringTable.GetString(225492)

        Dim str As String = ""
        ' The fields follow the same order as in ParseDeviceEntry, but the surrounding texts come
        ' from their own string table entries.
        str += StringTable.StringTable.GetString(225498) + entryNo.ToString + StringTable.StringTable.GetString(225516) + x + StringTable.StringTable.GetString(225522) + entryNo.ToString + StringTable.StringTable.GetString(225542)
        str += StringTable.StringTable.GetString(225548) + entryNo.ToString + StringTable.StringTable.GetString(225560) + title + StringTable.StringTable.GetString(225566) + entryNo.ToString + StringTable.StringTable.GetString(225580)
        str += StringTable.StringTable.GetString(225586) + entryNo.ToString + StringTable.StringTable.GetString(225600) + model + StringTable.StringTable.GetString(225606) + entryNo.ToString + StringTable.StringTable.GetString(225622)
        str += StringTable.StringTable.GetString(225628) + entryNo.ToString + StringTable.StringTable.GetString(225644) + secondDevice + StringTable.StringTable.GetString(225650) + entryNo.ToString + StringTable.StringTable.GetString(225668)
        str += StringTable.StringTable.GetString(225674) + entryNo.ToString + StringTable.StringTable.GetString(225688) + q + StringTable.StringTable.GetString(225694) + entryNo.ToString + StringTable.StringTable.GetString(225710)
        str += StringTable.StringTable.GetString(225716)
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(225788)
        Return str
    End Function
End Class
End Namespace

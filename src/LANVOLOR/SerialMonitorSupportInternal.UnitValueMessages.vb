' Two parsers turn one message string into a single formatted result. They pull a value, a unit
' category, a unit, a second value and an explanation out of it, using start and end markers from
' ResourceStrings.StringTable. Each piece goes through the same shared cleaners (SanitizeResponse,
' CollapseRepeats, TrimUnwantedEdges, TrimResponsePrefix) and is then joined into segments tagged
' with msgIndex. ParseStoredResponse has more early exits, one of which checks the
' _collectedOutput field. Only a run that reaches the end sets Monitoring.SessionState.LastResult.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    Private Function ParseResponse(ByVal msgIndex As Integer, ByVal strMsg As String) As String
        Dim W_Erkl, T_Erkl, F_Unit, T_Einheit, W_Zusatz, F_Einheit, F_Wert, ReturnString As String
        Dim T_Wert As String = ""
        Dim m As Int32, flg As Boolean
        W_Erkl = ""
        F_Wert = ""
        F_Unit = ""
        F_Einheit = ""
        T_Einheit = ""
        Dim TTS_Unit As String = ""
        T_Erkl = ""
        W_Zusatz = ""
        m = 0
        flg = False
        ' A message containing this marker short-circuits to a fixed string: no extraction runs
        ' and LastResult is not touched.
        If strMsg.IndexOf(ResourceStrings.StringTable.GetString(128408)) >= 0 Then
            Return ResourceStrings.StringTable.GetString(128420)
        End If

        ' ClassifyMessage gets first say over F_Unit and F_Einheit. The three marker checks below
        ' overwrite it, and if several markers are present the last matching block wins.
        ClassifyMessage(strMsg, F_Unit, F_Einheit)
        If (strMsg.IndexOf(ResourceStrings.StringTable.GetString(128470)) >= 0) Then
            F_Einheit = ResourceStrings.StringTable.GetString(128490)
            F_Unit = ResourceStrings.StringTable.GetString(128496)
        End If
        If (strMsg.IndexOf(ResourceStrings.StringTable.GetString(128502)) >= 0) Then
            F_Einheit = ResourceStrings.StringTable.GetString(128522)
            F_Unit = ResourceStrings.StringTable.GetString(128528)
        End If
        If (strMsg.IndexOf(ResourceStrings.StringTable.GetString(128534)) >= 0) Then
            F_Einheit = ResourceStrings.StringTable.GetString(128556)
            F_Unit = ResourceStrings.StringTable.GetString(128562)
        End If

        ' Relies on F_Wert staying empty when the first marker pair is not found, since emptiness
        ' is what triggers the fallback pair.
        TryExtractBetween(strMsg, ResourceStrings.StringTable.GetString(128568), ResourceStrings.StringTable.GetString(128580), F_Wert)
        If F_Wert.Equals("") Then
            TryExtractBetween(strMsg, ResourceStrings.StringTable.GetString(128586), ResourceStrings.StringTable.GetString(128598), F_Wert)
            F_Wert = F_Wert.Replace(ResourceStrings.StringTable.GetString(128604), "")
        End If
        F_Wert = SanitizeResponse(F_Wert)
        F_Wert = TrimUnwantedEdges(F_Wert).Replace(ResourceStrings.StringTable.GetString(128610), "")
        F_Wert = CollapseRepeats(F_Wert).Trim
        ' This must stay after the marker overrides above. When the cleaned value parses to zero
        ' through ParseIntegerOrZero, the unit category is forced to a fixed entry whatever was
        ' chosen earlier.
        If ParseIntegerOrZero(F_Wert) = 0 Then F_Einheit = ResourceStrings.StringTable.GetString(128616)

        ' The second value is still taken from the whole message, because the message is only
        ' shortened below.
        TryExtractBetween(strMsg, ResourceStrings.StringTable.GetString(128622), ResourceStrings.StringTable.GetString(128638), T_Wert)
        T_Wert = SanitizeResponse(T_Wert)
        T_Wert = CollapseRepeats(T_Wert)
        T_Wert = TrimUnwantedEdges(T_Wert)

        ' The cut has to come after the value extractions. From here on, the explanation and
        ' supplement are searched only from the marker onward, so earlier text with the same
        ' delimiters is ignored; with no marker the full message is kept.
        m = strMsg.IndexOf(ResourceStrings.StringTable.GetString(128644))
        If 0 <= m Then strMsg = strMsg.Substring(m)

        TryExtractBetween(strMsg, ResourceStrings.StringTable.GetString(128660), ResourceStrings.StringTable.GetString(128674), W_Erkl)
        W_Erkl = W_Erkl.Replace(ResourceStrings.StringTable.GetString(128684), "")
        W_Erkl = W_Erkl.Replace(ResourceStrings.StringTable.GetString(128698), ResourceStrings.StringTable.GetString(128712))
        ' The chained removals and the final Trim run before the cleaners, so the cleaners never
        ' see these fragments.
        W_Erkl = W_Erkl.Replace(ResourceStrings.StringTable.GetString(128718), "").Replace(ResourceStrings.StringTable.GetString(128724), "").Trim
        W_Erkl = SanitizeResponse(W_Erkl)
        W_Erkl = CollapseRepeats(W_Erkl).Trim
        W_Erkl = TrimResponsePrefix(W_Erkl).Trim
        W_Erkl = CollapseRepeats(W_Erkl)

        TryExtractBetween(strMsg, ResourceStrings.StringTable.GetString(128730), ResourceStrings.StringTable.GetString(128746), W_Zusatz)
        ' Up to five delimiter pairs are tried in order, and the first one that yields non-empty
        ' text stops the chain.
        If W_Zusatz.Equals("") Then TryExtractBetween(strMsg, ResourceStrings.StringTable.GetString(128760), ResourceStrings.StringTable.GetString(128776), W_Zusatz)
        If W_Zusatz.Equals("") Then TryExtractBetween(strMsg, ResourceStrings.StringTable.GetString(128790), ResourceStrings.StringTable.GetString(128806), W_Zusatz)
        If W_Zusatz.Equals("") Then TryExtractBetween(strMsg, ResourceStrings.StringTable.GetString(128826), ResourceStrings.StringTable.GetString(128842), W_Zusatz)
        If W_Zusatz.Equals("") Then TryExtractBetween(strMsg, ResourceStrings.StringTable.GetString(128852), ResourceStrings.StringTable.GetString(128868), W_Zusatz)
        W_Zusatz = SanitizeResponse(W_Zusatz)
        W_Zusatz = CollapseRepeats(W_Zusatz)
        m = W_Zusatz.IndexOf(ResourceStrings.StringTable.GetString(128876))
        ' When the marker is found, the supplement keeps only the text starting nine characters
        ' past where the marker begins.
        If 0 <= m Then W_Zusatz = W_Zusatz.Substring(m + 9)
        ' An empty supplement adds nothing, so the separator appears only when there is
        ' supplementary text.
        If Not W_Zusatz.Equals("") Then
            W_Erkl = W_Erkl + ResourceStrings.StringTable.GetString(128898) + W_Zusatz
            W_Erkl = CollapseRepeats(W_Erkl)
        End If

        ReturnString = ""
        ' Each of the five segments embeds msgIndex twice around one field, in a fixed order: unit
        ' category, second value, explanation, value, unit. With msgIndex 3, every segment carries
        ' "3" in both places.
        ReturnString += ResourceStrings.StringTable.GetString(128904) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(128922) + F_Einheit + ResourceStrings.StringTable.GetString(128928) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(128948)
        ReturnString += ResourceStrings.StringTable.GetString(128954) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(128966) + T_Wert + ResourceStrings.StringTable.GetString(128972) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(128986)
        ReturnString += ResourceStrings.StringTable.GetString(128992) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(129006) + W_Erkl + ResourceStrings.StringTable.GetString(129012) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(129028)
        ReturnString += ResourceStrings.StringTable.GetString(129034) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(129050) + F_Wert + ResourceStrings.StringTable.GetString(129056) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(129074)
        ReturnString += ResourceStrings.StringTable.GetString(129080) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(129094) + F_Unit + ResourceStrings.StringTable.GetString(129100) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(129116)
        ReturnString += ResourceStrings.StringTable.GetString(129122)
        ' This is shared session state, set to a fixed entry only on a completed parse.
        Monitoring.SessionState.LastResult = ResourceStrings.StringTable.GetString(129194)
        Return ReturnString
    End Function

    Private Function ParseStoredResponse(ByVal msgIndex As Integer, ByVal strMsg As String) As String
        Dim W_Erkl, T_Erkl, F_Unit, T_Einheit, W_Zusatz, F_Einheit, F_Wert, ReturnString As String
        Dim T_Wert As String = ""
        Dim m As Int32, flg As Boolean
        W_Erkl = ""
        F_Wert = ""
        F_Unit = ""
        F_Einheit = ""
        T_Einheit = ""
        Dim TTS_Unit As String = ""
        T_Erkl = ""
        W_Zusatz = ""
        m = 0
        flg = False
        ' This check looks at the accumulated _collectedOutput field, not the current message, so
        ' earlier output can make every later call return this fixed string.
        If _collectedOutput.IndexOf(ResourceStrings.StringTable.GetString(129204)) >= 0 Then
            Return ResourceStrings.StringTable.GetString(129264)
        End If
        If strMsg.IndexOf(ResourceStrings.StringTable.GetString(129348)) >= 0 Then
            Return ResourceStrings.StringTable.GetString(129364)
        End If
        If strMsg.IndexOf(ResourceStrings.StringTable.GetString(129414)) >= 0 Then
            Return ResourceStrings.StringTable.GetString(129438)
        End If

        ' Of the five overrides, only the last one also replaces F_Unit. The others change only
        ' the unit category, and later matches overwrite earlier ones.
        ClassifyMessage(strMsg, F_Unit, F_Einheit)
        If (strMsg.IndexOf(ResourceStrings.StringTable.GetString(129494)) >= 0) Then F_Einheit = ResourceStrings.StringTable.GetString(129510)
        If (strMsg.IndexOf(ResourceStrings.StringTable.GetString(129516)) >= 0) Then F_Einheit = ResourceStrings.StringTable.GetString(129534)
        If (strMsg.IndexOf(ResourceStrings.StringTable.GetString(129540)) >= 0) Then F_Einheit = ResourceStrings.StringTable.GetString(129552)
        If (strMsg.IndexOf(ResourceStrings.StringTable.GetString(129558)) >= 0) Then F_Einheit = ResourceStrings.StringTable.GetString(129570)
        If (strMsg.IndexOf(ResourceStrings.StringTable.GetString(129576)) >= 0) Then
            F_Einheit = ResourceStrings.StringTable.GetString(129588)
            F_Unit = ResourceStrings.StringTable.GetString(129594)
        End If

        ' There is no fallback delimiter pair here, unlike ParseResponse. If these markers are
        ' missing, F_Wert stays empty into the zero check below.
        TryExtractBetween(strMsg, ResourceStrings.StringTable.GetString(129600), ResourceStrings.StringTable.GetString(129608), F_Wert)
        F_Wert = SanitizeResponse(F_Wert)
        F_Wert = TrimUnwantedEdges(F_Wert).Replace(ResourceStrings.StringTable.GetString(129614), "")
        F_Wert = CollapseRepeats(F_Wert).Trim
        ' Like the check in ParseResponse, this must follow the marker overrides, or a zero value
        ' would lose its forced category.
        If ParseIntegerOrZero(F_Wert) = 0 Then F_Einheit = ResourceStrings.StringTable.GetString(129620)

        TryExtractBetween(strMsg, ResourceStrings.StringTable.GetString(129626), ResourceStrings.StringTable.GetString(129642), T_Wert)
        T_Wert = SanitizeResponse(T_Wert)
        T_Wert = CollapseRepeats(T_Wert)
        T_Wert = TrimUnwantedEdges(T_Wert)

        ' Here the explanation is searched over the whole message, because this method does not
        ' cut the message at a marker first.
        TryExtractBetween(strMsg, ResourceStrings.StringTable.GetString(129648), ResourceStrings.StringTable.GetString(129668), W_Erkl)
        ' With no explanation text there is nothing worth formatting, so a fixed string is
        ' returned and LastResult is left unchanged.
        If W_Erkl.Equals("") Then Return ResourceStrings.StringTable.GetString(129678)
        W_Erkl = W_Erkl.Replace(ResourceStrings.StringTable.GetString(129730), "").Replace(ResourceStrings.StringTable.GetString(129736), "").Trim
        W_Erkl = W_Erkl.Replace(ResourceStrings.StringTable.GetString(129742), "")
        W_Erkl = W_Erkl.Replace(ResourceStrings.StringTable.GetString(129758), "")
        W_Erkl = SanitizeResponse(W_Erkl)
        W_Erkl = CollapseRepeats(W_Erkl).Trim
        W_Erkl = TrimResponsePrefix(W_Erkl).Trim

        TryExtractBetween(strMsg, ResourceStrings.StringTable.GetString(129766), ResourceStrings.StringTable.GetString(129780), W_Zusatz)
        ' The supplement has seven fragments removed before cleaning, so that they cannot reach
        ' the length and marker checks below.
        W_Zusatz = W_Zusatz.Replace(ResourceStrings.StringTable.GetString(129790), "").Replace(ResourceStrings.StringTable.GetString(129796), "").Trim
        W_Zusatz = W_Zusatz.Replace(ResourceStrings.StringTable.GetString(129802), "")
        W_Zusatz = W_Zusatz.Replace(ResourceStrings.StringTable.GetString(129818), "")
        W_Zusatz = W_Zusatz.Replace(ResourceStrings.StringTable.GetString(129826), "")
        W_Zusatz = W_Zusatz.Replace(ResourceStrings.StringTable.GetString(129862), "")
        W_Zusatz = W_Zusatz.Replace(ResourceStrings.StringTable.GetString(129906), "")
        W_Zusatz = SanitizeResponse(W_Zusatz)
        W_Zusatz = CollapseRepeats(W_Zusatz)
        ' The separator and supplement are appended even when the supplement is empty, so the
        ' separator's length counts in the check that follows.
        W_Erkl = W_Erkl + ResourceStrings.StringTable.GetString(129922) + W_Zusatz
        W_Erkl = CollapseRepeats(W_Erkl)

        ' Texts of three characters or fewer after collapsing are rejected: a 3-character result
        ' returns the fixed string, while 4 characters go on.
        If W_Erkl.Length <= 3 Then Return ResourceStrings.StringTable.GetString(129928)
        ' A marker anywhere in the combined explanation also rejects the message, including a
        ' marker that came from the supplement.
        If W_Erkl.IndexOf(ResourceStrings.StringTable.GetString(129974)) >= 0 Then Return ResourceStrings.StringTable.GetString(129988)

        ReturnString = ""
        ' The segment layout mirrors ParseResponse but uses its own resource entries, so changes
        ' to one format do not carry over to the other.
        ReturnString += ResourceStrings.StringTable.GetString(130056) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(130074) + F_Einheit + ResourceStrings.StringTable.GetString(130080) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(130100)
        ReturnString += ResourceStrings.StringTable.GetString(130106) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(130118) + T_Wert + ResourceStrings.StringTable.GetString(130124) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(130138)
        ReturnString += ResourceStrings.StringTable.GetString(130144) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(130158) + W_Erkl + ResourceStrings.StringTable.GetString(130164) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(130180)
        ReturnString += ResourceStrings.StringTable.GetString(130186) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(130202) + F_Wert + ResourceStrings.StringTable.GetString(130208) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(130226)
        ReturnString += ResourceStrings.StringTable.GetString(130232) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(130246) + F_Unit + ResourceStrings.StringTable.GetString(130252) + CStr(msgIndex) + ResourceStrings.StringTable.GetString(130268)
        ReturnString += ResourceStrings.StringTable.GetString(130274)
        ' LastResult is written only on this success path, since every early return above leaves
        ' it as it was.
        Monitoring.SessionState.LastResult = ResourceStrings.StringTable.GetString(130346)
        Return ReturnString
    End Function

End Class
End Namespace

' Turns a raw device response into a block of tagged fields numbered by a caller-supplied index,
' with one parser for each of two response layouts. Each parser pulls fields from text between
' start and end markers using TryExtractBetween, cleans them with SanitizeResponse,
' CollapseRepeats and related helpers, and joins them between fixed fragments that embed the
' index. Both return a fixed fallback string early when a required anchor marker is absent. Both
' set Monitoring.SessionState.LastResult only on the full-parse path, so that state shows whether
' parsing reached the end.
Namespace LANVOLOR
    Partial Public Class SerialMonitorSupportInternal

#Region "Mfg"

        ''' <summary>
        ''' Builds four fields (indicator, value, detail, mode) for the first layout, reading the
        ''' mode before the response is cut at the anchor.
        ''' </summary>
        Private Function ParseFirstFormat(ByVal index As Integer, ByVal response As String) As String
            Dim pos As Integer
            Dim detailText, indicator, modeText, result As String
            Dim valueText As String = ""
            detailText = ""
            modeText = ""
            indicator = ""
            pos = 0

            ' The mode is taken from the whole response, before the substring below, so a mode
            ' that comes before the anchor is still found; moving this lower would lose it.
            TryExtractBetween(response, StringTable.StringTable.GetString(60022), StringTable.StringTable.GetString(60034), modeText)
            modeText = SanitizeResponse(modeText)
            modeText = CollapseRepeats(modeText)

            ' The indicator has two possible values, chosen by an exact, case-sensitive match of
            ' the cleaned mode; an empty mode falls to the Else branch.
            If modeText.Equals(StringTable.StringTable.GetString(60040)) Then
                indicator = StringTable.StringTable.GetString(60046)
            Else
                indicator = StringTable.StringTable.GetString(60052)
            End If

            pos = response.IndexOf(StringTable.StringTable.GetString(60058))
            ' On a missing anchor the mode and indicator already computed are discarded, and
            ' session state is left untouched.
            If pos < 0 Then Return StringTable.StringTable.GetString(60078)

            ' From here on, every marker search sees only the text from the anchor onward, so
            ' markers earlier in the response are ignored.
            response = response.Substring(pos)

            ' The value tries three marker pairs in order and falls back only when the trimmed
            ' capture is empty; for example, a whitespace-only first capture trims to "" and the
            ' second pair is tried.
            TryExtractBetween(response, StringTable.StringTable.GetString(60122), StringTable.StringTable.GetString(60140), valueText)
            valueText = SanitizeResponse(valueText)
            valueText = TrimUnwantedEdges(valueText)
            valueText = valueText.Trim()
            If valueText.Equals("") Then
                TryExtractBetween(response, StringTable.StringTable.GetString(60146), StringTable.StringTable.GetString(60164), valueText)
                valueText = SanitizeResponse(valueText)
                valueText = TrimUnwantedEdges(valueText)
                valueText = valueText.Trim()
                If valueText.Equals("") Then
                    TryExtractBetween(response, StringTable.StringTable.GetString(60170), StringTable.StringTable.GetString(60188), valueText)
                    valueText = SanitizeResponse(valueText)
                    valueText = TrimUnwantedEdges(valueText)
                    valueText = valueText.Trim()
                End If
            End If
            ' The cleanup runs again after the fallback chain, and CollapseRepeats is added, which
            ' none of the chain steps applies.
            valueText = SanitizeResponse(valueText)
            valueText = TrimUnwantedEdges(valueText)
            valueText = CollapseRepeats(valueText)

            ' The detail also falls back through three marker pairs, but the emptiness checks are
            ' not trimmed, so a whitespace-only capture ends the chain.
            TryExtractBetween(response, StringTable.StringTable.GetString(60194), StringTable.StringTable.GetString(60208), detailText)
            If detailText.Equals("") Then TryExtractBetween(response, StringTable.StringTable.GetString(60218), StringTable.StringTable.GetString(60228), detailText)
            If detailText.Equals("") Then TryExtractBetween(response, StringTable.StringTable.GetString(60238), StringTable.StringTable.GetString(60256), detailText)

            ' If a terminator marker appears, only the text before it is kept; the fixed
            ' replacements then run before the shared cleanup.
            pos = detailText.IndexOf(StringTable.StringTable.GetString(60262))
            If pos >= 0 Then detailText = detailText.Substring(0, pos)
            detailText = detailText.Replace(StringTable.StringTable.GetString(60268), "")
            detailText = detailText.Replace(StringTable.StringTable.GetString(60280), StringTable.StringTable.GetString(60286))
            detailText = detailText.Replace(StringTable.StringTable.GetString(60292), "").Replace(StringTable.StringTable.GetString(60298), StringTable.StringTable.GetString(60304)).Trim()
            detailText = SanitizeResponse(detailText)
            detailText = CollapseRepeats(detailText)

            result = ""
            ' Each field sits between an opening and a closing fragment, and each fragment carries
            ' the index. With index 3, "3" appears eight times, twice per field, and a final
            ' closing fragment follows the four fields.
            result = result & StringTable.StringTable.GetString(60310) & CStr(index) & StringTable.StringTable.GetString(60328) & indicator & StringTable.StringTable.GetString(60334) & CStr(index) & StringTable.StringTable.GetString(60354)
            result = result & StringTable.StringTable.GetString(60360) & CStr(index) & StringTable.StringTable.GetString(60372) & valueText & StringTable.StringTable.GetString(60378) & CStr(index) & StringTable.StringTable.GetString(60392)
            result = result & StringTable.StringTable.GetString(60398) & CStr(index) & StringTable.StringTable.GetString(60412) & detailText & StringTable.StringTable.GetString(60418) & CStr(index) & StringTable.StringTable.GetString(60434)
            result = result & StringTable.StringTable.GetString(60440) & CStr(index) & StringTable.StringTable.GetString(60456) & modeText & StringTable.StringTable.GetString(60462) & CStr(index) & StringTable.StringTable.GetString(60480)
            result &= StringTable.StringTable.GetString(60486)

            ' Reached only after every field is built, unlike the early return above.
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(60536)
            Return result
        End Function

        ''' <summary>
        ''' Builds five fields for the second layout, adding a category; ClassifyMessage seeds the
        ''' category and indicator, and later checks may override them.
        ''' </summary>
        Private Function ParseSecondFormat2(ByVal index As Integer, ByVal response As String) As String
            Dim pos As Integer
            Dim detailText, category, indicator, modeText, result As String
            Dim valueText As String = ""
            detailText = ""
            modeText = ""
            category = ""
            indicator = ""
            Dim extraText As String = ""
            pos = 0

            ' Classification sees the full response, and so does the category override on the next
            ' line, because both run before the cut at the anchor.
            ClassifyMessage(response, category, indicator)

            If response.IndexOf(StringTable.StringTable.GetString(60546)) >= 0 Then category = StringTable.StringTable.GetString(60558)

            pos = response.IndexOf(StringTable.StringTable.GetString(60564))
            If pos < 0 Then Return StringTable.StringTable.GetString(60582)

            ' After this cut, the value, detail, extra and mode markers are searched only from the
            ' anchor onward.
            response = response.Substring(pos)

            TryExtractBetween(response, StringTable.StringTable.GetString(60626), StringTable.StringTable.GetString(60644), valueText)
            valueText = SanitizeResponse(valueText)
            valueText = CollapseRepeats(valueText)

            TryExtractBetween(response, StringTable.StringTable.GetString(60650), StringTable.StringTable.GetString(60668), detailText)
            detailText = detailText.Replace(StringTable.StringTable.GetString(60674), "").Replace(StringTable.StringTable.GetString(60680), StringTable.StringTable.GetString(60686)).Trim()
            detailText = SanitizeResponse(detailText)
            detailText = CollapseRepeats(detailText)

            ' Two optional segments are each appended to the detail with a separator, but only
            ' when they are non-empty after cleanup; extraText is reused for both.
            TryExtractBetween(response, StringTable.StringTable.GetString(60692), StringTable.StringTable.GetString(60710), extraText)
            extraText = extraText.Replace(StringTable.StringTable.GetString(60716), "").Replace(StringTable.StringTable.GetString(60722), StringTable.StringTable.GetString(60728)).Trim()
            extraText = SanitizeResponse(extraText)
            extraText = CollapseRepeats(extraText)
            If Not extraText.Equals("") Then
                detailText = detailText & StringTable.StringTable.GetString(60734) & extraText
                detailText = CollapseRepeats(detailText)
            End If

            TryExtractBetween(response, StringTable.StringTable.GetString(60740), StringTable.StringTable.GetString(60754), extraText)
            extraText = extraText.Replace(StringTable.StringTable.GetString(60760), "").Replace(StringTable.StringTable.GetString(60766), StringTable.StringTable.GetString(60772)).Trim()
            extraText = SanitizeResponse(extraText)
            extraText = CollapseRepeats(extraText)
            If Not extraText.Equals("") Then
                detailText = detailText & StringTable.StringTable.GetString(60778) & extraText
                detailText = CollapseRepeats(detailText)
            End If

            ' The prefix trim runs after both extras are joined, so it acts on the start of the
            ' combined detail.
            detailText = TrimResponsePrefix(detailText)

            TryExtractBetween(response, StringTable.StringTable.GetString(60784), StringTable.StringTable.GetString(60800), modeText)
            modeText = SanitizeResponse(modeText)
            modeText = CollapseRepeats(modeText)
            ' This runs after ClassifyMessage, so a matching mode replaces the indicator that
            ' classification chose; any other mode leaves it as it was.
            If modeText.Equals(StringTable.StringTable.GetString(60806)) Then indicator = StringTable.StringTable.GetString(60812)

            result = ""
            ' The same wrapping as the first parser applies, with a fifth category field, so the
            ' index appears ten times before the closing fragment.
            result = result & StringTable.StringTable.GetString(60818) & CStr(index) & StringTable.StringTable.GetString(60836) & indicator & StringTable.StringTable.GetString(60842) & CStr(index) & StringTable.StringTable.GetString(60862)
            result = result & StringTable.StringTable.GetString(60868) & CStr(index) & StringTable.StringTable.GetString(60880) & valueText & StringTable.StringTable.GetString(60886) & CStr(index) & StringTable.StringTable.GetString(60900)
            result = result & StringTable.StringTable.GetString(60906) & CStr(index) & StringTable.StringTable.GetString(60920) & detailText & StringTable.StringTable.GetString(60926) & CStr(index) & StringTable.StringTable.GetString(60942)
            result = result & StringTable.StringTable.GetString(60948) & CStr(index) & StringTable.StringTable.GetString(60964) & modeText & StringTable.StringTable.GetString(60970) & CStr(index) & StringTable.StringTable.GetString(60988)
            result = result & StringTable.StringTable.GetString(60994) & CStr(index) & StringTable.StringTable.GetString(61008) & category & StringTable.StringTable.GetString(61014) & CStr(index) & StringTable.StringTable.GetString(61030)
            result &= StringTable.StringTable.GetString(61036)

            ' Set only on this full-parse path; the early anchor failure leaves it unchanged.
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(61084)
            Return result
        End Function

#End Region

    End Class
End Namespace

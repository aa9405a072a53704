' Turns one raw status message into five HTML rows keyed by recordNumber, or into a fixed string
' when the message matches an early marker test. ExtractStatusRecord runs as one pass over the
' text. It narrows the message, sets responsible and extExecutor from marker tests, then carves
' the answer out and repeatedly passes it through SanitizeResponse and CollapseRepeats. The tail
' held in answerNomer, an optional specific part and an executor part are then appended to the
' answer. Monitoring.SessionState.LastResult is set only on the path that builds the full HTML.
Imports System.Text
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Every early Return leaves Monitoring.SessionState.LastResult untouched. Only the final HTML
    ''' path assigns it.
    ''' </summary>
    Private Function ExtractStatusRecord(ByVal recordNumber As Integer, ByVal content As String) As String
        Dim htmResponsible As String = ""
        Dim answer As String = ""
        Dim responsible As String = ""
        Dim extExecutor As String = ""
        Dim answerNomer As String = ""
        Dim vpDeviation As String = ""
        Dim c As Integer = 0
        Dim tmp00 As String = ""
        Dim specificS As String = ""
        ' The fixed result is returned only when at least one of the first two markers is present,
        ' and neither later marker is found once its companion substring has been removed. Both
        ' inner tests must fail before the method returns.
        If content.IndexOf(StringTable.GetString(39068)) >= 0 Or content.IndexOf(StringTable.GetString(39082)) >= 0 Then
            If content.Replace(StringTable.GetString(39094), "").IndexOf(StringTable.GetString(39100)) < 0 Then
                If content.Replace(StringTable.GetString(39116), "").IndexOf(StringTable.GetString(39122)) < 0 Then
                    Return StringTable.GetString(39140)
                End If
            End If
        End If

        ' These tests run in order and the first hit wins. The pair test returns only when both of
        ' its markers occur.
        If content.IndexOf(StringTable.GetString(39190)) >= 0 Then Return StringTable.GetString(39212)
        If content.IndexOf(StringTable.GetString(39274)) >= 0 Then Return StringTable.GetString(39294)
        If content.IndexOf(StringTable.GetString(39354)) >= 0 And content.IndexOf(StringTable.GetString(39366)) >= 0 Then Return StringTable.GetString(39374)
        If content.IndexOf(StringTable.GetString(39432)) >= 0 Then Return StringTable.GetString(39448)


        ' Content is cut to start at this marker. Every later search of content, including the
        ' responsible-party, deviation and executor extractions, then sees only the narrowed text.
        c = content.IndexOf(StringTable.GetString(39496))
        If c >= 0 Then
            content = content.Substring(c)
        End If
        ' The marker tests below run after ClassifyMessage. Any match overwrites extExecutor and
        ' responsible. Because the tests run in sequence, the last matching marker decides each
        ' value.
        ClassifyMessage(content, extExecutor, responsible)
        c = content.IndexOf(StringTable.GetString(39506))
        If c >= 0 Then
            responsible = StringTable.GetString(39518)
        End If
        c = content.IndexOf(StringTable.GetString(39524))
        If c >= 0 Then
            extExecutor = StringTable.GetString(39536)
        End If
        c = content.IndexOf(StringTable.GetString(39542))
        If c >= 0 Then
            extExecutor = StringTable.GetString(39554)
        End If
        c = content.IndexOf(StringTable.GetString(39560))
        If c >= 0 Then
            extExecutor = StringTable.GetString(39586)
            responsible = StringTable.GetString(39592)
        End If
        c = content.IndexOf(StringTable.GetString(39598))
        If c >= 0 Then
            extExecutor = StringTable.GetString(39624)
            responsible = StringTable.GetString(39630)
        End If
        If content.IndexOf(StringTable.GetString(39636)) >= 0 Then
            responsible = StringTable.GetString(39666)
            extExecutor = StringTable.GetString(39672)
        End If

        ' If the extraction finds nothing, answer keeps its empty initial value and the later
        ' searches simply fail.
        TryExtractBetween(content, StringTable.GetString(39678), StringTable.GetString(39694), answer)

        answerNomer = ""
        c = answer.IndexOf(StringTable.GetString(39706))
        ' Splitting happens only when the first index of one marker equals the last index of the
        ' other. The comparison uses VB's non-short-circuit And.
        If c >= 0 And c = answer.LastIndexOf(StringTable.GetString(39716)) Then
            tmp00 = answer.Substring(c)
            ' If the tail contains either excluded marker, it is discarded and answer stays whole.
            ' Otherwise answer is cut before the tail and the tail becomes answerNomer.
            If tmp00.IndexOf(StringTable.GetString(39726)) >= 0 Or tmp00.IndexOf(StringTable.GetString(39740)) >= 0 Then
                tmp00 = ""
            Else
                answer = answer.Substring(0, c)
            End If
            answerNomer = tmp00
            answerNomer = SanitizeResponse(answerNomer)
            c = answerNomer.IndexOf(StringTable.GetString(39752))
            If c >= 0 Then
                answerNomer = answerNomer.Substring(0, c)
            End If
        End If
        answer = SanitizeResponse(answer)

        ' Each search cuts answer at the first hit of its marker. Order matters, because an
        ' earlier cut can remove a later marker.
        c = answer.IndexOf(StringTable.GetString(39768))
        If c >= 0 Then answer = answer.Substring(0, c)
        c = answer.IndexOf(StringTable.GetString(39784))
        If c >= 0 Then answer = answer.Substring(0, c)
        c = answer.IndexOf(StringTable.GetString(39796))
        If c >= 0 Then answer = answer.Substring(0, c)
        c = answer.IndexOf(StringTable.GetString(39806))
        If c >= 0 Then answer = answer.Substring(0, c)
        c = answer.IndexOf(StringTable.GetString(39822))
        ' Unlike its neighbours, this step keeps the text from the marker onward, removes a
        ' substring and trims the result.
        If c >= 0 Then answer = answer.Substring(c).Replace(StringTable.GetString(39838), "").Trim
        c = answer.IndexOf(StringTable.GetString(39854))
        If c >= 0 Then answer = answer.Substring(0, c)
        answer = answer.Replace(StringTable.GetString(39870), "").Replace(StringTable.GetString(39876), "").Trim
        answer = SanitizeResponse(answer)
        Dim timeS As String = ""
        Dim dateS As String = ""
        Dim dateDone As Boolean = False
        Dim c1 As Integer = answer.IndexOf(StringTable.GetString(39882))
        Dim c2 As Integer = answer.IndexOf(StringTable.GetString(39896))
        ' The time/date split runs only when both markers occur. The later marker's text runs to
        ' the end of answer, and the earlier part is taken between markers. For example, with
        ' c1=30 and c2=10, timeS is extracted between markers and dateS is answer from index 30
        ' on.
        If c1 >= 0 And c2 >= 0 Then
            If c1 > c2 Then
                TryExtractBetween(answer, StringTable.GetString(39908), StringTable.GetString(39920), timeS)
                dateS = answer.Substring(c1).Replace(StringTable.GetString(39934), "")
            Else
                TryExtractBetween(answer, StringTable.GetString(39948), StringTable.GetString(39962), dateS)
                timeS = answer.Substring(c2).Replace(StringTable.GetString(39974), "")
            End If
            timeS = timeS.Trim
            dateS = dateS.Trim
            dateDone = True
            Dim s1 As String = ""
            Dim s2 As String = ""
            ' The test uses > 0, so a marker at index 0 is ignored. s2 begins one character past
            ' the second marker's position.
            If timeS.IndexOf(StringTable.GetString(39986)) > 0 Then
                c = timeS.IndexOf(StringTable.GetString(39992))
                s1 = timeS.Substring(0, c)
                c = timeS.IndexOf(StringTable.GetString(39998))
                If c >= 0 Then s2 = timeS.Substring(c + 1)
                timeS = s1 & StringTable.GetString(40004) & s2
                timeS = CollapseRepeats(timeS)
            End If
            timeS = CollapseRepeats(timeS)
            timeS = timeS.Replace(StringTable.GetString(40014), StringTable.GetString(40024))
            timeS = CollapseRepeats(timeS)
            c = timeS.IndexOf(StringTable.GetString(40030))
            ' Four characters are skipped from the marker's start.
            If c >= 0 Then timeS = timeS.Substring(c + 4).Trim
            ' The rebuilt time and date replace answer entirely. That is why the dateDone branch
            ' below is skipped.
            answer = MergeUniqueLines(timeS, dateS)
        End If
        c = answer.IndexOf(StringTable.GetString(40042))
        If c >= 0 Then answer = answer.Substring(c + 4).Trim
        Dim s11 As String = ""
        Dim s22 As String = ""
        ' This runs the same split-and-rejoin as the time handling, but on the whole answer, and
        ' only when no time/date pair was found.
        If dateDone = False Then
            If answer.IndexOf(StringTable.GetString(40054)) > 0 Then
                c = answer.IndexOf(StringTable.GetString(40060))
                s11 = answer.Substring(0, c)
                c = answer.IndexOf(StringTable.GetString(40066))
                If c >= 0 Then s22 = answer.Substring(c + 1)
                answer = s11 & StringTable.GetString(40072) & s22
                answer = CollapseRepeats(answer)
            End If
            answer = CollapseRepeats(answer)
            answer = answer.Replace(StringTable.GetString(40082), StringTable.GetString(40092))
        End If
        answer = CollapseRepeats(answer)
        ' When answerNomer is empty, IndexOf("") returns 0, so nothing is appended.
        If answer.IndexOf(answerNomer) < 0 Then
            answer += StringTable.GetString(40098) & answerNomer
            answer = CollapseRepeats(answer)
        End If
        ' An empty answer ends processing with a fixed string before any HTML is built.
        If answer.Equals("") Then Return StringTable.GetString(40104)
        TryExtractBetween(content, StringTable.GetString(40160), StringTable.GetString(40172), htmResponsible)
        htmResponsible = SanitizeResponse(htmResponsible)
        htmResponsible = TrimUnwantedEdges(htmResponsible)
        htmResponsible = CollapseRepeats(htmResponsible)

        TryExtractBetween(content, StringTable.GetString(40178), StringTable.GetString(40188), vpDeviation)
        ' The default is applied before sanitizing, so it goes through the same cleanup as
        ' extracted text.
        If vpDeviation.Equals("") Then vpDeviation = StringTable.GetString(40194)
        vpDeviation = SanitizeResponse(vpDeviation)
        vpDeviation = CollapseRepeats(vpDeviation)
        vpDeviation = TrimUnwantedEdges(vpDeviation)

        'exec
        Dim execS As String = ""
        ' execS stays empty when the marker is absent. The separator at the end is still appended
        ' either way.
        c = content.IndexOf(StringTable.GetString(40200))
        If c >= 0 Then
            TryExtractBetween(content, StringTable.GetString(40216), StringTable.GetString(40232), execS)
            execS = SanitizeResponse(execS)
            execS = execS.Replace(StringTable.GetString(40248), StringTable.GetString(40254))
            execS = CollapseRepeats(execS)
        End If

        ' Content is narrowed three times in turn, each step needing the previous marker. This
        ' happens after all other extractions from content, so their results are unaffected.
        c = content.IndexOf(StringTable.GetString(40260))
        If c >= 0 Then
            content = content.Substring(c)

            c = content.IndexOf(StringTable.GetString(40272))
            If c >= 0 Then
                content = content.Substring(c)
                c = content.IndexOf(StringTable.GetString(40288))
                If c >= 0 Then
                    content = content.Substring(c + 1)
                    tmp00 = StringTable.GetString(40294)
                    ' Prefixing tmp00 makes the extraction start right at the beginning of the
                    ' narrowed content.
                    TryExtractBetween(tmp00 & content, tmp00, StringTable.GetString(40308), specificS)
                    ' specificS is cut at the first hit of each of three markers, in turn.
                    c = specificS.IndexOf(StringTable.GetString(40324))
                    If c >= 0 Then
                        specificS = specificS.Substring(0, c)
                    End If
                    c = specificS.IndexOf(StringTable.GetString(40332))
                    If c >= 0 Then
                        specificS = specificS.Substring(0, c)
                    End If
                    c = specificS.IndexOf(StringTable.GetString(40344))
                    If c >= 0 Then
                        specificS = specificS.Substring(0, c)
                    End If
                    specificS = SanitizeResponse(specificS)
                    specificS = specificS.Replace(StringTable.GetString(40352), StringTable.GetString(40358))
                    specificS = CollapseRepeats(specificS)
                    answer += StringTable.GetString(40364) & specificS
                    answer = CollapseRepeats(answer)
                End If
            End If
        End If

        answer += StringTable.GetString(40370) & execS
        answer = CollapseRepeats(answer)
        answer = answer.Replace(StringTable.GetString(40376), StringTable.GetString(40382))

        Dim html As String = ""
        ' Five rows are built in a fixed order: responsible, htmResponsible, answer, vpDeviation,
        ' extExecutor. Each row inserts recordNumber twice, converted to text by &.
        html = StringTable.GetString(40388) & recordNumber & StringTable.GetString(40406) & responsible & StringTable.GetString(40412) & recordNumber & StringTable.GetString(40432)
        html += StringTable.GetString(40438) & recordNumber & StringTable.GetString(40450) & htmResponsible & StringTable.GetString(40456) & recordNumber & StringTable.GetString(40470)
        html += StringTable.GetString(40476) & recordNumber & StringTable.GetString(40490) & answer & StringTable.GetString(40496) & recordNumber & StringTable.GetString(40512)
        html += StringTable.GetString(40518) & recordNumber & StringTable.GetString(40534) & vpDeviation & StringTable.GetString(40540) & recordNumber & StringTable.GetString(40558)
        html += StringTable.GetString(40564) & recordNumber & StringTable.GetString(40578) & extExecutor & StringTable.GetString(40584) & recordNumber & StringTable.GetString(40600)
        html += StringTable.GetString(40606)
        ' LastResult is set only here, after the HTML is complete.
        Monitoring.SessionState.LastResult = StringTable.GetString(40670)
        Return html
    End Function


End Class
End Namespace

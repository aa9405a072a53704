' Three parsers turn one captured reply into HTML-like table rows for record entryNo, each using
' its own set of markers. Each crops reply to a start marker and pulls fields out by IndexOf
' searches or TryExtractBetween. It then cleans every field through some mix of SanitizeResponse,
' TrimUnwantedEdges, CollapseRepeats and TrimResponsePrefix, and concatenates fixed fragments
' around the values and entryNo. A parser that returns early gives back a fixed string and leaves
' the shared Monitoring.SessionState.LastResult as it was. A parse that reaches the end closes the
' rows with a final fragment and sets LastResult.
Imports System.Text
Imports System.Windows.Forms
Imports System.IO
Imports System.XML.XPath
Imports Excel = Microsoft.Office.Interop.Excel


Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

        ''' <summary>
        ''' Builds status table rows for record entryNo from the captured text in reply. A missing
        ''' marker returns one fixed string at once, and LastResult is then left unchanged.
        ''' </summary>
        Private Function ParseRecordA(ByVal entryNo As Integer, ByVal reply As String) As String
            Dim rtn As String
            Dim part_description_1 As String = ""
            Dim icmState As String = ""
            Dim icmDescription As String = ""
            Dim preciseState As String = ""
            Dim deviceTypeInfo As String = ""
            Dim state As String = ""
            Dim StripMarks As String = ""
            Dim versionCode As String = ""
            ' ctr is reused for every marker position; IndexOf gives -1 when the marker is absent,
            ' which is the early-return test throughout.
            Dim ctr As Integer = 0

            ctr = reply.IndexOf(StringTable.StringTable.GetString(83086))
            If ctr < 0 Then
                Return StringTable.StringTable.GetString(83096)
            End If
            ' Cuts reply to begin at the start marker, keeping the marker, so the later searches
            ' ignore anything captured before it.
            reply = reply.Substring(ctr)

            ' The extracted description goes through sanitizing, edge trimming, fragment removal
            ' and repeat collapsing. The cleaned text is both compared below and written into the
            ' last row.
            TryExtractBetween(reply, StringTable.StringTable.GetString(83140), StringTable.StringTable.GetString(83150), icmDescription)
            icmDescription = SanitizeResponse(icmDescription)
            icmDescription = TrimUnwantedEdges(icmDescription).Replace(StringTable.StringTable.GetString(83156), "")

            icmDescription = CollapseRepeats(icmDescription).Trim

            ' String.Equals here is an exact, case-sensitive match. Any other text, including an
            ' empty description, picks the alternative state.
            If icmDescription.Equals(StringTable.StringTable.GetString(83162)) Then
                state = StringTable.StringTable.GetString(83168)
            Else
                state = StringTable.StringTable.GetString(83174)
            End If

            ctr = reply.IndexOf(StringTable.StringTable.GetString(83180))
            If ctr < 0 Then
                Return StringTable.StringTable.GetString(83190)
            End If
            ' Steps one character past where the marker begins, so the following search cannot
            ' match this same occurrence. For example, ctr = 5 makes reply start at the old index
            ' 6.
            reply = reply.Substring(ctr + 1)

            ctr = reply.IndexOf(StringTable.StringTable.GetString(83234))
            If ctr < 0 Then
                Return StringTable.StringTable.GetString(83240)
            End If

            ' Same one-character step past the second marker. The state text that follows is read
            ' from here.
            reply = reply.Substring(ctr + 1)

            ' reply is not advanced here, so the next search for a marker starts from this same
            ' point.
            ctr = reply.IndexOf(StringTable.StringTable.GetString(83284))  'test the beginning of the next marker

            If ctr < 0 Then
                Return StringTable.StringTable.GetString(83290)
            End If


            ' preciseState is everything from the current position up to the next marker. If that
            ' marker sits at position 0, it is empty.
            preciseState = reply.Substring(0, ctr)
            preciseState = SanitizeResponse(preciseState)
            ctr = reply.IndexOf(StringTable.StringTable.GetString(83334))
            If ctr < 0 Then
                Return StringTable.StringTable.GetString(83340)
            End If
            reply = reply.Substring(ctr + 1)


            ' When the first captured state contains this fragment, it is discarded and replaced
            ' by the text of the following segment. That needs two more markers, and either one
            ' missing ends the parse.
            If preciseState.IndexOf(StringTable.StringTable.GetString(83384)) >= 0 Then
                ctr = reply.IndexOf(StringTable.StringTable.GetString(83392))
                If ctr < 0 Then
                    Return StringTable.StringTable.GetString(83398)
                End If
                preciseState = reply.Substring(0, ctr)
                preciseState = SanitizeResponse(preciseState)

                ctr = reply.IndexOf(StringTable.StringTable.GetString(83442))
                If ctr < 0 Then
                    Return StringTable.StringTable.GetString(83448)
                End If
                reply = reply.Substring(ctr + 1)

            End If

            ' Unlike the other checks, a marker at position 0 also returns early, so the version
            ' code is never taken from an empty span. For ctr = 4, it is the first four
            ' characters.
            ctr = reply.IndexOf(StringTable.StringTable.GetString(83492))
            If ctr <= 0 Then
                Return StringTable.StringTable.GetString(83498)
            End If
            versionCode = reply.Substring(0, ctr)
            ' versionCode keeps the raw span. StripMarks is the cleaned copy that goes into the
            ' table.
            StripMarks = versionCode
            StripMarks = SanitizeResponse(StripMarks)

            StripMarks = TrimUnwantedEdges(StripMarks)
            StripMarks = CollapseRepeats(StripMarks)

            ' The fragment removal and replacement run before sanitizing, and TrimResponsePrefix
            ' runs last on the collapsed text.
            preciseState = preciseState.Replace(StringTable.StringTable.GetString(83542), "").Replace(StringTable.StringTable.GetString(83548), StringTable.StringTable.GetString(83554)).Trim
            preciseState = SanitizeResponse(preciseState)
            preciseState = CollapseRepeats(preciseState).Trim
            preciseState = TrimResponsePrefix(preciseState)

            rtn = ""
            ' Every cell embeds entryNo, which keeps each row's identifiers distinct when several
            ' records share one table.
            rtn = rtn & StringTable.StringTable.GetString(83560) & entryNo & StringTable.StringTable.GetString(83578) & state & StringTable.StringTable.GetString(83584) & entryNo & StringTable.StringTable.GetString(83604)
            ' The rows follow a fixed order: state, cleaned version code, precise state, then
            ' description.
            rtn = rtn & StringTable.StringTable.GetString(83610) & entryNo & StringTable.StringTable.GetString(83622) & StripMarks & StringTable.StringTable.GetString(83628) & entryNo & StringTable.StringTable.GetString(83642)
            rtn = rtn & StringTable.StringTable.GetString(83648) & entryNo & StringTable.StringTable.GetString(83662) & preciseState & StringTable.StringTable.GetString(83668) & entryNo & StringTable.StringTable.GetString(83684)
            rtn = rtn & StringTable.StringTable.GetString(83690) & entryNo & StringTable.StringTable.GetString(83706) & icmDescription & StringTable.StringTable.GetString(83712) & entryNo & StringTable.StringTable.GetString(83730)

            ' The closing fragment is appended once, after all rows.
            rtn = rtn & StringTable.StringTable.GetString(83736)
            ' LastResult is reached only after every marker above was found.
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(83808)

            Return rtn
        End Function

        ''' <summary>
        ''' Builds rows for record entryNo from reply. Only the first marker can end the parse
        ''' early. Any field not found further on is simply carried into its cell.
        ''' </summary>
        Private Function ParseRecordB(ByVal entryNo As Integer, ByVal reply As String) As String
            Dim rtn As String
            Dim part_number_1 As String = ""
            Dim part_description_1 As String = ""
            Dim icmState As String = ""
            Dim icmDescription As String = ""
            Dim preciseState As String = ""
            Dim state As String = ""
            Dim tmpstr As String = ""
            Dim pLen As String = ""
            Dim ctr As Integer = 0

            ctr = reply.IndexOf(StringTable.StringTable.GetString(83818))
            If ctr < 0 Then
                Return StringTable.StringTable.GetString(83830)
            End If
            ' reply is never advanced after this crop. Every TryExtractBetween call below searches
            ' the same cropped text, so the fields can appear in any order.
            reply = reply.Substring(ctr)

            TryExtractBetween(reply, StringTable.StringTable.GetString(83874), StringTable.StringTable.GetString(83888), icmDescription)
            icmDescription = SanitizeResponse(icmDescription)
            icmDescription = icmDescription.Replace(StringTable.StringTable.GetString(83894), "").Replace(StringTable.StringTable.GetString(83900), "").Trim
            icmDescription = CollapseRepeats(icmDescription).Trim

            ' The fallback test runs on the cleaned value. Text that cleans down to nothing
            ' therefore also triggers the second extraction.
            If icmDescription.Equals("") Then

                'try the format that shows the file # earlier
                TryExtractBetween(reply, StringTable.StringTable.GetString(83906), StringTable.StringTable.GetString(83924), icmDescription)
                icmDescription = SanitizeResponse(icmDescription)
                icmDescription = icmDescription.Replace(StringTable.StringTable.GetString(83930), "").Replace(StringTable.StringTable.GetString(83936), "").Trim
                icmDescription = CollapseRepeats(icmDescription).Trim
            End If

            Dim Status As String
            Status = ""
            ' Status is only used for the comparison below and is never written into a row.
            TryExtractBetween(reply, StringTable.StringTable.GetString(83942), StringTable.StringTable.GetString(83956), Status)
            Status = SanitizeResponse(Status)
            Status = Status.Replace(StringTable.StringTable.GetString(83962), "").Replace(StringTable.StringTable.GetString(83968), "").Trim
            Status = CollapseRepeats(Status).Trim
            ' Two empty strings are equal. When neither field is found, the first state string is
            ' chosen.
            If icmDescription.Equals(Status) Then
                state = StringTable.StringTable.GetString(83974)
            Else
                state = StringTable.StringTable.GetString(83980)
            End If

            TryExtractBetween(reply, StringTable.StringTable.GetString(83986), StringTable.StringTable.GetString(84006), preciseState)
            preciseState = SanitizeResponse(preciseState)
            preciseState = TrimUnwantedEdges(preciseState)
            preciseState = CollapseRepeats(preciseState)

            TryExtractBetween(reply, StringTable.StringTable.GetString(84012), StringTable.StringTable.GetString(84032), icmState)
            ' This fallback tests the raw extraction, before any cleaning, unlike the description
            ' fallback above.
            If icmState.Equals("") Then
                TryExtractBetween(reply, StringTable.StringTable.GetString(84052), StringTable.StringTable.GetString(84072), icmState)
            End If

            ' Removal and replacement come first, then sanitizing and collapsing, and the prefix
            ' trim comes last.
            icmState = icmState.Replace(StringTable.StringTable.GetString(84078), "").Replace(StringTable.StringTable.GetString(84084), StringTable.StringTable.GetString(84090)).Trim
            icmState = SanitizeResponse(icmState)
            icmState = CollapseRepeats(icmState).Trim
            icmState = TrimResponsePrefix(icmState)

            rtn = ""
            ' The rows are state, precise state, ICM state and description, each cell carrying
            ' entryNo.
            rtn = rtn & StringTable.StringTable.GetString(84096) & entryNo & StringTable.StringTable.GetString(84114) & state & StringTable.StringTable.GetString(84120) & entryNo & StringTable.StringTable.GetString(84140)
            rtn = rtn & StringTable.StringTable.GetString(84146) & entryNo & StringTable.StringTable.GetString(84158) & preciseState & StringTable.StringTable.GetString(84164) & entryNo & StringTable.StringTable.GetString(84178)
            rtn = rtn & StringTable.StringTable.GetString(84184) & entryNo & StringTable.StringTable.GetString(84198) & icmState & StringTable.StringTable.GetString(84204) & entryNo & StringTable.StringTable.GetString(84220)
            rtn = rtn & StringTable.StringTable.GetString(84226) & entryNo & StringTable.StringTable.GetString(84242) & icmDescription & StringTable.StringTable.GetString(84248) & entryNo & StringTable.StringTable.GetString(84266)
            rtn = rtn & StringTable.StringTable.GetString(84272)

            ' LastResult is set on every path past the first marker, since no later step returns
            ' early.
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(84344)

            Return rtn
        End Function

        ''' <summary>
        ''' Builds five rows for record entryNo from reply. A message carrying the skip marker
        ''' returns before anything is parsed, and LastResult is then left unchanged.
        ''' </summary>
        Private Function ParseRecordC(ByVal entryNo As Integer, ByVal reply As String) As String
            Dim rtn As String
            Dim part_description_1 As String = ""
            Dim icmState1 As String = ""
            Dim icmState2 As String = ""

            Dim tmpstr As String = ""
            Dim icmDescription As String = ""
            Dim preciseState As String = ""
            Dim status As String = ""
            Dim pLen As String = ""
            Dim part_number_1 As String = ""
            Dim ctr As Integer = 0
            Dim ctr2 As Integer = 0

            ' All of reply is searched before any cropping, so the skip marker counts even when it
            ' appears ahead of the start marker.
            If reply.IndexOf(StringTable.StringTable.GetString(84378)) >= 0 Then 'skip this message
                Return StringTable.StringTable.GetString(84388)
            End If

            ' The start marker is searched for only after the skip test. A reply holding both
            ' markers is skipped.
            ctr = reply.IndexOf(StringTable.StringTable.GetString(84438))
            If ctr < 0 Then
                Return StringTable.StringTable.GetString(84452)
            End If
            reply = reply.Substring(ctr)

            ' icmState1 later receives the description, when one is found, joined by a separator
            ' fragment.
            TryExtractBetween(reply, StringTable.StringTable.GetString(84496), StringTable.StringTable.GetString(84510), icmState1)
            icmState1 = SanitizeResponse(icmState1)
            icmState1 = TrimUnwantedEdges(icmState1)
            icmState1 = CollapseRepeats(icmState1)


            TryExtractBetween(reply, StringTable.StringTable.GetString(84516), StringTable.StringTable.GetString(84530), part_description_1)
            ' The second marker pair is tried only when the first extraction leaves the field
            ' empty.
            If part_description_1.Equals("") Then
                TryExtractBetween(reply, StringTable.StringTable.GetString(84544), StringTable.StringTable.GetString(84558), part_description_1)
            End If

            ' The test is greater than 0, so a match at position 0 does not trigger the
            ' renumbering loop.
            If part_description_1.IndexOf(StringTable.StringTable.GetString(84564)) > 0 Then
                ' For each number from 1 to 30, one pattern built around that number is rewritten
                ' to another built around the same number. For example, ctr2 = 12 rewrites only
                ' the forms around 12. Numbers above 30 are left as they are.
                For ctr2 = 1 To 30
                    part_description_1 = part_description_1.Replace(StringTable.StringTable.GetString(84570) & ctr2 & StringTable.StringTable.GetString(84576), StringTable.StringTable.GetString(84582) & ctr2 & StringTable.StringTable.GetString(84588))
                Next
            End If
            part_description_1 = part_description_1.Replace(StringTable.StringTable.GetString(84594), "").Replace(StringTable.StringTable.GetString(84600), "").Trim
            part_description_1 = SanitizeResponse(part_description_1)
            part_description_1 = CollapseRepeats(part_description_1).Trim
            part_description_1 = TrimResponsePrefix(part_description_1)

            TryExtractBetween(reply, StringTable.StringTable.GetString(84606), StringTable.StringTable.GetString(84620), icmDescription)
            If icmDescription.Equals("") Then
                TryExtractBetween(reply, StringTable.StringTable.GetString(84634), StringTable.StringTable.GetString(84648), icmDescription)
            End If
            If Not icmDescription.Equals("") Then
                ' ctr > 0 is required, so a line end at position 0 leaves the description
                ' uncropped.
                ctr = icmDescription.IndexOf(StringTable.StringTable.GetString(84664)) 'crop at end of line
                If ctr > 0 Then
                    icmDescription = icmDescription.Substring(0, ctr)
                End If
                icmDescription = SanitizeResponse(icmDescription)
                icmDescription = CollapseRepeats(icmDescription).Trim
                ' The description is merged into the first state cell rather than given its own
                ' row. The merged text is collapsed once more afterwards.
                icmState1 = icmState1 & StringTable.StringTable.GetString(84680) & icmDescription
                icmState1 = CollapseRepeats(icmState1)
            End If

            TryExtractBetween(reply, StringTable.StringTable.GetString(84686), StringTable.StringTable.GetString(84696), preciseState)
            If preciseState.Equals("") Then
                TryExtractBetween(reply, StringTable.StringTable.GetString(84702), StringTable.StringTable.GetString(84710), preciseState)
            End If

            ' This cleaning applies whichever marker pair produced preciseState, including when
            ' both produced nothing.
            preciseState = SanitizeResponse(preciseState)
            preciseState = TrimUnwantedEdges(preciseState).Replace(StringTable.StringTable.GetString(84716), "")
            preciseState = CollapseRepeats(preciseState).Trim

            ' An exact match selects one ICM state. Anything else, including empty, selects the
            ' other.
            If preciseState.Equals(StringTable.StringTable.GetString(84722)) Then
                icmState2 = StringTable.StringTable.GetString(84728)
            Else
                icmState2 = StringTable.StringTable.GetString(84734)
            End If

            ' A marker anywhere in the cropped reply overrides the choice just made from
            ' preciseState.
            ctr = reply.IndexOf(StringTable.StringTable.GetString(84740))
            If ctr >= 0 Then
                icmState2 = StringTable.StringTable.GetString(84754)
            End If
            ' Either marker is enough, and it is searched for anywhere in the cropped reply.
            If reply.IndexOf(StringTable.StringTable.GetString(84760)) >= 0 Or reply.IndexOf(StringTable.StringTable.GetString(84778)) >= 0 Then
                status = StringTable.StringTable.GetString(84790)
            Else
                status = StringTable.StringTable.GetString(84796)
            End If

            rtn = ""
            ' The rows are written in a fixed order, and each cell embeds entryNo.
            rtn = rtn & StringTable.StringTable.GetString(84802) & entryNo & StringTable.StringTable.GetString(84820) & icmState2 & StringTable.StringTable.GetString(84826) & entryNo & StringTable.StringTable.GetString(84846)
            ' The five rows hold the derived ICM state, the first state with description, the part
            ' description, the precise state and the status.
            rtn = rtn & StringTable.StringTable.GetString(84852) & entryNo & StringTable.StringTable.GetString(84864) & icmState1 & StringTable.StringTable.GetString(84870) & entryNo & StringTable.StringTable.GetString(84884)
            rtn = rtn & StringTable.StringTable.GetString(84890) & entryNo & StringTable.StringTable.GetString(84904) & part_description_1 & StringTable.StringTable.GetString(84910) & entryNo & StringTable.StringTable.GetString(84926)
            rtn = rtn & StringTable.StringTable.GetString(84932) & entryNo & StringTable.StringTable.GetString(84948) & preciseState & StringTable.StringTable.GetString(84954) & entryNo & StringTable.StringTable.GetString(84972)
            rtn = rtn & StringTable.StringTable.GetString(84978) & entryNo & StringTable.StringTable.GetString(84992) & status & StringTable.StringTable.GetString(84998) & entryNo & StringTable.StringTable.GetString(85014)
            ' The closing fragment follows the last row.
            rtn = rtn & StringTable.StringTable.GetString(85020)
            ' LastResult is set on every path that passed both the skip test and the start marker.
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(85092)
            Return rtn
        End Function

    End Class
End Namespace

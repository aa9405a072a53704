' Turns one received text line into a numbered report string, in three variants that follow the
' same steps. ClassifyMessage fills category and status from the line. Fragments are then cut out
' between pairs of table-supplied markers with TryExtractBetween, and each fragment is cleaned by
' the shared SanitizeResponse, CollapseRepeats, TrimUnwantedEdges and TrimResponsePrefix helpers.
' The cleaned values are joined into rows keyed by entryNo. Every path that builds a report also
' writes a fixed table string to Monitoring.SessionState.LastResult, which is the only shared
' state these methods touch.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Text
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Math
Imports System.Drawing.Printing
Imports System.Data
Imports System.Data.SqlClient
Imports CefSharp
Imports CefSharp.WinForms


Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    Inherits System.Object

    ''' <summary>
    ''' Builds the six-row report: status, detail, merged text, combined text, count and category.
    ''' The merged row also carries two stamp fragments joined together.
    ''' </summary>
    Private Function BuildPrimaryReport3(ByVal entryNo As Integer, ByVal line As String) As String
        Dim mergedText As String = ""
        Dim primaryText As String
        Dim combinedText As String
        Dim secondaryText As String
        Dim category As String = ""
        Dim stampText As String = ""
        Dim status As String = ""
        Dim countText As String = ""
        Dim report As String
        Dim detailText As String = ""
        Dim stampTail As String = ""

        ' Runs first so that the count check below, and only that check, can override the status
        ' it sets.
        ClassifyMessage(line, category, status)
        TryExtractBetween(line, StringTable.GetString(123584), StringTable.GetString(123600), countText)
        countText = SanitizeResponse(countText)
        countText = TrimUnwantedEdges(countText).Replace(StringTable.GetString(123606), "")
        countText = CollapseRepeats(countText).Trim()
        ' A count that cleans down to something ParseIntegerOrZero reads as 0 replaces the
        ' classified status with a fixed table string, while category keeps its classified value.
        If ParseIntegerOrZero(countText) = 0 Then
            status = StringTable.GetString(123612)
        End If

        secondaryText = ""
        primaryText = ""
        ' Three marker pairs are tried in order, and the first one that yields a non-empty
        ' fragment wins. A later pair is consulted only while primaryText is still empty.
        TryExtractBetween(line, StringTable.GetString(123618), StringTable.GetString(123642), primaryText)
        If primaryText.Equals("") Then
            TryExtractBetween(line, StringTable.GetString(123660), StringTable.GetString(123684), primaryText)
        End If
        If primaryText.Equals("") Then
            TryExtractBetween(line, StringTable.GetString(123700), StringTable.GetString(123724), primaryText)
        End If
        primaryText = primaryText.Replace(StringTable.GetString(123730), "").Replace(StringTable.GetString(123736), "").Trim()
        primaryText = primaryText.Replace(StringTable.GetString(123742), "")
        primaryText = SanitizeResponse(primaryText)
        primaryText = CollapseRepeats(primaryText).Trim()

        secondaryText = secondaryText.Replace(StringTable.GetString(123750), "").Replace(StringTable.GetString(123756), "").Trim()
        secondaryText = secondaryText.Replace(StringTable.GetString(123762), "")
        secondaryText = SanitizeResponse(secondaryText)
        secondaryText = CollapseRepeats(secondaryText).Trim()

        ' MergeUniqueLines combines the two cleaned texts before a further round of cleanup.
        ' TrimResponsePrefix runs last, after CollapseRepeats has already normalised the text.
        mergedText = MergeUniqueLines(primaryText, secondaryText)
        mergedText = mergedText.Replace(StringTable.GetString(123770), "").Replace(StringTable.GetString(123776), "").Trim()
        mergedText = mergedText.Replace(StringTable.GetString(123782), "")
        mergedText = SanitizeResponse(mergedText)
        mergedText = CollapseRepeats(mergedText).Trim()
        mergedText = TrimResponsePrefix(mergedText).Trim()

        combinedText = ""
        ' When the primary text is empty, the secondary text is used alone. Otherwise the two are
        ' wrapped with separator pieces, and the same table strings are then stripped and
        ' sanitised again.
        If primaryText.Equals("") Then
            combinedText = secondaryText
        Else
            combinedText = primaryText & StringTable.GetString(123790) & secondaryText & StringTable.GetString(123796)
        End If
        combinedText = combinedText.Replace(StringTable.GetString(123802), "").Trim()
        combinedText = combinedText.Replace(StringTable.GetString(123810), "").Replace(StringTable.GetString(123816), "").Trim()
        combinedText = combinedText.Replace(StringTable.GetString(123822), "")
        combinedText = SanitizeResponse(combinedText)

        ' The detail text is cleaned in the order sanitise, collapse, trim edges, unlike the
        ' count, which is edge-trimmed before it is collapsed.
        TryExtractBetween(line, StringTable.GetString(123830), StringTable.GetString(123852), detailText)
        detailText = SanitizeResponse(detailText)
        detailText = CollapseRepeats(detailText)
        detailText = TrimUnwantedEdges(detailText)

        TryExtractBetween(line, StringTable.GetString(123858), StringTable.GetString(123870), stampText)
        TryExtractBetween(line, StringTable.GetString(123882), StringTable.GetString(123894), stampTail)
        ' The separator is always inserted, so the stamp carries it even when one or both
        ' extracted pieces are empty, before CollapseRepeats runs.
        stampText = stampText & StringTable.GetString(123904) & stampTail
        stampText = SanitizeResponse(stampText)
        stampText = CollapseRepeats(stampText)

        ' The stamp is appended after all of mergedText's cleanup, so TrimResponsePrefix never
        ' sees the stamp portion.
        mergedText = mergedText & StringTable.GetString(123910) & stampText
        mergedText = CollapseRepeats(mergedText)

        report = ""
        ' Each row places entryNo twice around its value, giving numbered rows for status, detail,
        ' merged text, combined text, count and category, followed by a closing piece.
        report = report & StringTable.GetString(123916) & entryNo & StringTable.GetString(123934) & status & StringTable.GetString(123940) & entryNo & StringTable.GetString(123960)
        report = report & StringTable.GetString(123966) & entryNo & StringTable.GetString(123978) & detailText & StringTable.GetString(123984) & entryNo & StringTable.GetString(123998)
        report = report & StringTable.GetString(124004) & entryNo & StringTable.GetString(124018) & mergedText & StringTable.GetString(124024) & entryNo & StringTable.GetString(124040)
        report = report & StringTable.GetString(124046) & entryNo & StringTable.GetString(124068) & combinedText & StringTable.GetString(124074) & entryNo & StringTable.GetString(124098)
        report = report & StringTable.GetString(124104) & entryNo & StringTable.GetString(124120) & countText & StringTable.GetString(124126) & entryNo & StringTable.GetString(124144)
        report = report & StringTable.GetString(124150) & entryNo & StringTable.GetString(124164) & category & StringTable.GetString(124170) & entryNo & StringTable.GetString(124186)
        report &= StringTable.GetString(124192)

        ' LastResult is set only after the report string is fully built.
        Monitoring.SessionState.LastResult = StringTable.GetString(124264)
        Return report
    End Function

    ''' <summary>
    ''' Produces a five-row report with no combined-text row. It returns a fixed table string
    ''' instead of a report when the anchor marker is missing from the line.
    ''' </summary>
    Private Function BuildSecondaryReport(ByVal entryNo As Integer, ByVal line As String) As String
        Dim position As Integer = 0
        Dim mergedText As String = ""
        Dim countText As String = ""
        Dim category As String = ""
        Dim status As String = ""
        Dim report As String
        Dim detailText As String = ""

        ClassifyMessage(line, category, status)
        TryExtractBetween(line, StringTable.GetString(124274), StringTable.GetString(124294), countText)
        ' A second marker pair is tried only when the first pair yields no count.
        If countText.Equals("") Then
            TryExtractBetween(line, StringTable.GetString(124300), StringTable.GetString(124320), countText)
        End If
        countText = SanitizeResponse(countText)
        countText = TrimUnwantedEdges(countText).Replace(StringTable.GetString(124326), "")
        countText = CollapseRepeats(countText).Trim()
        If ParseIntegerOrZero(countText) = 0 Then
            status = StringTable.GetString(124332)
        End If

        ' The count and classification above are taken from the whole line. Everything after this
        ' point reads only the part of the line that follows the anchor.
        position = line.IndexOf(StringTable.GetString(124338))
        If position < 0 Then
            ' On this early return no report is built and LastResult keeps its previous value.
            Return StringTable.GetString(124358)
        Else
            ' The cut skips two characters from where the marker starts. For example, a marker
            ' found at index 10 leaves line.Substring(12), so the extractions below ignore
            ' everything before index 12.
            line = line.Substring(position + 2)
            TryExtractBetween(line, StringTable.GetString(124402), StringTable.GetString(124412), mergedText)
            mergedText = mergedText.Replace(StringTable.GetString(124424), "").Replace(StringTable.GetString(124430), "").Trim()
            mergedText = mergedText.Replace(StringTable.GetString(124436), "")
            mergedText = SanitizeResponse(mergedText)
            mergedText = CollapseRepeats(mergedText).Trim()
            mergedText = TrimResponsePrefix(mergedText).Trim()

            TryExtractBetween(line, StringTable.GetString(124444), StringTable.GetString(124456), detailText)
            ' The prefix is added only to a non-empty detail, so a missing detail stays empty
            ' rather than becoming the prefix alone.
            If Not detailText.Equals("") Then
                detailText = StringTable.GetString(124472) & detailText
            End If
            detailText = SanitizeResponse(detailText)
            detailText = CollapseRepeats(detailText)
            detailText = TrimUnwantedEdges(detailText)

            mergedText = CollapseRepeats(mergedText)

            report = ""
            ' The rows use the same layout as the other variants but draw on their own table
            ' entries. With five rows, entryNo appears ten times in the result.
            report = report & StringTable.GetString(124478) & entryNo & StringTable.GetString(124496) & status & StringTable.GetString(124502) & entryNo & StringTable.GetString(124522)
            report = report & StringTable.GetString(124528) & entryNo & StringTable.GetString(124540) & detailText & StringTable.GetString(124546) & entryNo & StringTable.GetString(124560)
            report = report & StringTable.GetString(124566) & entryNo & StringTable.GetString(124580) & mergedText & StringTable.GetString(124586) & entryNo & StringTable.GetString(124602)
            report = report & StringTable.GetString(124608) & entryNo & StringTable.GetString(124624) & countText & StringTable.GetString(124630) & entryNo & StringTable.GetString(124648)
            report = report & StringTable.GetString(124654) & entryNo & StringTable.GetString(124668) & category & StringTable.GetString(124674) & entryNo & StringTable.GetString(124690)
            report &= StringTable.GetString(124696)

            Monitoring.SessionState.LastResult = StringTable.GetString(124768)
            Return report
        End If
    End Function

    ''' <summary>
    ''' Extended six-row variant. Its merged text is taken from a progressively narrowed copy of the
    ''' line and can be split into head and tail parts before merging, with a stamp appended
    ''' afterwards.
    ''' </summary>
    Private Function BuildExtendedReport3(ByVal entryNo As Integer, ByVal line As String) As String
        Dim position As Integer = 0
        Dim mergedText As String = ""
        Dim headText As String = ""
        Dim tailText As String = ""
        Dim category As String = ""
        Dim stampText As String = ""
        Dim status As String = ""
        Dim countText As String = ""
        Dim report As String
        Dim detailText As String = ""

        ClassifyMessage(line, category, status)
        ' When this marker is present anywhere in the line, it overrides both values set by
        ' ClassifyMessage. A zero count below still wins for status, because that check runs
        ' later.
        If line.IndexOf(StringTable.GetString(124778)) >= 0 Then
            status = StringTable.GetString(124794)
            category = StringTable.GetString(124800)
        End If

        TryExtractBetween(line, StringTable.GetString(124806), StringTable.GetString(124822), countText)
        If countText.Equals("") Then
            TryExtractBetween(line, StringTable.GetString(124828), StringTable.GetString(124840), countText)
        End If
        ' This piece is removed before sanitising, and another table piece is removed after the
        ' edges are trimmed.
        countText = countText.Replace(StringTable.GetString(124846), "")
        countText = SanitizeResponse(countText)
        countText = TrimUnwantedEdges(countText).Replace(StringTable.GetString(124852), "")
        countText = CollapseRepeats(countText).Trim()
        If ParseIntegerOrZero(countText) = 0 Then
            status = StringTable.GetString(124858)
        End If

        ' The detail is extracted before any narrowing, so it is searched for in the complete
        ' line.
        TryExtractBetween(line, StringTable.GetString(124864), StringTable.GetString(124880), detailText)
        detailText = SanitizeResponse(detailText)
        detailText = CollapseRepeats(detailText)
        detailText = TrimUnwantedEdges(detailText)

        ' Each narrowing uses position > 0, so a marker at index 0 leaves the line unchanged,
        ' which gives the same text. A missing marker (-1) also leaves it unchanged, so every
        ' later search still runs.
        position = line.IndexOf(StringTable.GetString(124886))
        If position > 0 Then
            line = line.Substring(position)
        End If
        TryExtractBetween(line, StringTable.GetString(124900), StringTable.GetString(124932), stampText)
        stampText = SanitizeResponse(stampText)
        stampText = CollapseRepeats(stampText).Trim()

        ' These searches run on the already narrowed line, so their order matters. The stamp is
        ' read before this narrowing and the merged text after it.
        position = line.IndexOf(StringTable.GetString(124980))
        If position > 0 Then
            line = line.Substring(position)
        End If
        position = line.IndexOf(StringTable.GetString(124994))
        If position > 0 Then
            ' The +1 drops the first character at the found position. For example, a marker at
            ' index 4 turns "abcdXefg" into "efg".
            line = line.Substring(position + 1)
        End If

        TryExtractBetween(line, StringTable.GetString(125000), StringTable.GetString(125008), mergedText)
        ' If the split marker is absent, mergedText keeps the whole extracted fragment and skips
        ' the head/tail handling.
        position = mergedText.IndexOf(StringTable.GetString(125024))
        If position >= 0 Then
            headText = mergedText.Substring(0, position)
            ' The tail begins at the split marker, and this Replace strips a table piece from it.
            ' The head is everything before the marker.
            tailText = mergedText.Substring(position).Replace(StringTable.GetString(125038), "")
            headText = headText.Replace(StringTable.GetString(125052), "").Replace(StringTable.GetString(125058), "").Trim()
            headText = SanitizeResponse(headText)
            headText = CollapseRepeats(headText).Trim()
            tailText = tailText.Replace(StringTable.GetString(125064), "").Replace(StringTable.GetString(125070), "").Trim()
            tailText = SanitizeResponse(tailText)
            tailText = CollapseRepeats(tailText).Trim()
            ' Each half is cleaned separately before MergeUniqueLines joins them.
            mergedText = MergeUniqueLines(headText, tailText)
        End If

        mergedText = mergedText.Replace(StringTable.GetString(125076), "").Replace(StringTable.GetString(125082), "").Trim()
        mergedText = SanitizeResponse(mergedText)
        mergedText = CollapseRepeats(mergedText).Trim()
        mergedText = TrimResponsePrefix(mergedText).Trim()
        mergedText = CollapseRepeats(mergedText)
        ' As in the primary variant, the stamp is attached only after TrimResponsePrefix, with a
        ' separator that is always present. A final CollapseRepeats then runs over the joined
        ' text.
        mergedText = mergedText & StringTable.GetString(125088) & stampText
        mergedText = CollapseRepeats(mergedText)

        report = ""
        report = report & StringTable.GetString(125094) & entryNo & StringTable.GetString(125112) & status & StringTable.GetString(125118) & entryNo & StringTable.GetString(125138)
        report = report & StringTable.GetString(125144) & entryNo & StringTable.GetString(125156) & detailText & StringTable.GetString(125162) & entryNo & StringTable.GetString(125176)
        report = report & StringTable.GetString(125182) & entryNo & StringTable.GetString(125196) & mergedText & StringTable.GetString(125202) & entryNo & StringTable.GetString(125218)
        report = report & StringTable.GetString(125224) & entryNo & StringTable.GetString(125240) & countText & StringTable.GetString(125246) & entryNo & StringTable.GetString(125264)
        report = report & StringTable.GetString(125270) & entryNo & StringTable.GetString(125284) & category & StringTable.GetString(125290) & entryNo & StringTable.GetString(125306)
        report &= StringTable.GetString(125312)

        ' LastResult is written on the only return path of this variant, so every call overwrites
        ' it.
        Monitoring.SessionState.LastResult = StringTable.GetString(125384)
        Return report
    End Function

End Class
End Namespace

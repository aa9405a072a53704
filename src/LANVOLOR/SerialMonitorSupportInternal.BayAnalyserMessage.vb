' Turns one block of text for a bay into a result string of five fields, each wrapped in
' bay-numbered text from StringTable. BuildBayAnalyserMessage picks one of five layouts by which
' marker strings occur in the input. It cuts values out between start and end markers with
' TryExtractBetween and passes each through SanitizeResponse, plus CollapseRepeats or
' TrimUnwantedEdges. When a marker pair yields nothing it tries further pairs in a fixed order,
' and in the last layout it can instead add up numbers read from up to 20 lines. It reads and
' appends to the instance field _collectedOutput, which persists between calls, and writes
' Monitoring.SessionState.LastResult on success.
#Region "Imports"

Imports System.IO.Ports

Imports System.Security.Cryptography
Imports Microsoft.Office.Interop
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports System.Text

#End Region ' Imports

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

#Region "Action Functions"

    ''' <summary>
    ''' Returns either the assembled five-field string or one of several fixed StringTable strings
    ''' when the input is rejected. BayNo is only written into the wrapping text and is never used
    ''' to look anything up. DataStr is a working copy that is cut shorter as each field is
    ''' consumed, so the order of the extraction steps matters.
    ''' </summary>
    Private Function BuildBayAnalyserMessage(ByVal BayNo As Integer, ByVal InputData As String) As String

        ' NumPeaksStr, Rtnstr, pStr, ABContainer and DXStr start empty, so a field that the chosen
        ' layout never assigns, such as ABContainer in the second layout, is emitted as empty text
        ' between its wrappers.
        Dim NumPeaksStr As String = ""

        Dim Rtnstr As String = ""
        Dim DXStr As String = ""
        Dim UnknownId As String

        Dim PosI As Integer = 0
        Dim StartPosI As Integer

        Dim pStr As String = ""

        ' MethodStr keeps this default unless the marker test just below, or the one near the end
        ' of the last layout, replaces it.
        Dim MethodStr As String = StringTable.StringTable.GetString(231622)

        Dim DataStr As String = InputData
        Dim ABContainer As String = ""

        Dim B1 As Integer

        ' Both DXStr tests always run, so when both markers are present the assignment on the next
        ' test wins.
        If DataStr.IndexOf(StringTable.StringTable.GetString(231628)) >= 0 Then DXStr = StringTable.StringTable.GetString(231640)

        If DataStr.IndexOf(StringTable.StringTable.GetString(231646)) >= 0 Then DXStr = StringTable.StringTable.GetString(231660)

        ' Or evaluates both searches, and either marker alone switches MethodStr.
        If DataStr.IndexOf(StringTable.StringTable.GetString(231666)) >= 0 Or DataStr.IndexOf(StringTable.StringTable.GetString(231676)) >= 0 Then MethodStr = StringTable.StringTable.GetString(231686)

        ' A match rejects the whole input before any field is parsed, discarding the DXStr and
        ' MethodStr values just set and leaving LastResult untouched.
        If DataStr.IndexOf(StringTable.StringTable.GetString(231692)) >= 0 Then Return StringTable.StringTable.GetString(231702)

        ' NumPeaksStr is read before the layout is chosen, and it ends up appended to pStr
        ' whatever layout follows. StartPosI is only a found/not-found test, because
        ' TryExtractBetween searches the whole of DataStr.
        StartPosI = DataStr.IndexOf(StringTable.StringTable.GetString(231752))
        If 0 <= StartPosI Then
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(231764), StringTable.StringTable.GetString(231776), NumPeaksStr)
            ' The second marker pair is tried only when the first produced exactly empty text.
            If NumPeaksStr.Equals("") = True Then Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(231784), StringTable.StringTable.GetString(231796), NumPeaksStr)
            ' Cuts NumPeaksStr at the first of two strings in turn. For example, a match at index
            ' 4 keeps characters 0 to 3, and the second search then runs on that shorter text.
            PosI = NumPeaksStr.IndexOf(StringTable.StringTable.GetString(231802))
            If PosI >= 0 Then NumPeaksStr = NumPeaksStr.Substring(0, PosI)
            PosI = NumPeaksStr.IndexOf(StringTable.StringTable.GetString(231818))
            If PosI >= 0 Then NumPeaksStr = NumPeaksStr.Substring(0, PosI)
        Else
            ' The fallback marker set is used only when the first one is absent, and if neither is
            ' present NumPeaksStr stays empty.
            StartPosI = DataStr.IndexOf(StringTable.StringTable.GetString(231830))
            If 0 <= StartPosI Then Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(231848), StringTable.StringTable.GetString(231866), NumPeaksStr)
        End If

        ' Cleaning runs even on empty text, so NumPeaksStr always goes through the same path
        ' before it is appended to pStr.
        NumPeaksStr = SanitizeResponse(NumPeaksStr)
        NumPeaksStr = CollapseRepeats(NumPeaksStr)

        ' The layouts are tested in this order and only the first whose marker occurs in DataStr
        ' is parsed, so text carrying markers of several layouts is handled as the earliest one.
        If DataStr.IndexOf(StringTable.StringTable.GetString(231872)) >= 0 Then

            UnknownId = StringTable.StringTable.GetString(231894)
            ' The text is appended only when it is not already present, so repeated calls leave a
            ' single copy in _collectedOutput.
            If _collectedOutput.IndexOf(UnknownId) < 0 Then _collectedOutput += UnknownId

            ' DataStr is cut to what follows the match, advancing by the length of a StringTable
            ' string, so the later searches only see text after this point.
            PosI = DataStr.IndexOf(StringTable.StringTable.GetString(231934))
            DataStr = DataStr.Substring(PosI + StringTable.StringTable.GetString(231956).Length)
            ' Rtnstr comes from the first start/end pair after the cut. Two substrings are then
            ' removed and the result is trimmed and cleaned.
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(231978), StringTable.StringTable.GetString(231984), Rtnstr)
            Rtnstr = Rtnstr.Replace(StringTable.StringTable.GetString(231990), "").Replace(StringTable.StringTable.GetString(231996), "").Trim
            Rtnstr = SanitizeResponse(Rtnstr)
            Rtnstr = CollapseRepeats(Rtnstr)

            ' Advances DataStr two characters past the next match, so the pStr and ABContainer
            ' searches start after the Rtnstr area.
            PosI = DataStr.IndexOf(StringTable.StringTable.GetString(232002))
            DataStr = DataStr.Substring(PosI + 2)
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232008), StringTable.StringTable.GetString(232014), pStr)
            ' On a match, pStr keeps only the text one character beyond it. With no match, pStr is
            ' left whole.
            PosI = pStr.IndexOf(StringTable.StringTable.GetString(232026))
            If 0 <= PosI Then pStr = pStr.Substring(PosI + 1)
            pStr = pStr.Replace(StringTable.StringTable.GetString(232032), "").Replace(StringTable.StringTable.GetString(232038), "").Trim
            pStr = SanitizeResponse(pStr)
            pStr = CollapseRepeats(pStr)

            ' ABContainer can come from up to three marker pairs. The second pair runs only if the
            ' first gave nothing, and its result gets its own Replace and Trim before the shared
            ' cleaning.
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232044), StringTable.StringTable.GetString(232058), ABContainer)
            If ABContainer.Equals("") = True Then
                Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232064), StringTable.StringTable.GetString(232074), ABContainer)
                ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(232080), "").Replace(StringTable.StringTable.GetString(232086), "").Trim
            End If
            ABContainer = SanitizeResponse(ABContainer)
            ABContainer = TrimUnwantedEdges(ABContainer)

            ' The test runs after TrimUnwantedEdges, so a value that the trimming reduces to empty
            ' also triggers the third pair.
            If ABContainer.Equals("") = True Then
                Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232092), StringTable.StringTable.GetString(232106), ABContainer)
                ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(232112), "").Replace(StringTable.StringTable.GetString(232118), "").Trim
                ABContainer = SanitizeResponse(ABContainer)
                ABContainer = TrimUnwantedEdges(ABContainer)
            End If

        ElseIf DataStr.IndexOf(StringTable.StringTable.GetString(232124)) >= 0 Then

            ' The second layout repeats the cut-and-extract steps of the first for Rtnstr and
            ' pStr. It neither touches _collectedOutput nor sets ABContainer.
            PosI = DataStr.IndexOf(StringTable.StringTable.GetString(232138))
            DataStr = DataStr.Substring(PosI + StringTable.StringTable.GetString(232152).Length)
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232166), StringTable.StringTable.GetString(232172), Rtnstr)
            Rtnstr = Rtnstr.Replace(StringTable.StringTable.GetString(232178), "").Replace(StringTable.StringTable.GetString(232184), "").Trim
            Rtnstr = SanitizeResponse(Rtnstr)
            Rtnstr = CollapseRepeats(Rtnstr)
            PosI = DataStr.IndexOf(StringTable.StringTable.GetString(232190))
            DataStr = DataStr.Substring(PosI + 2)
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232196), StringTable.StringTable.GetString(232202), pStr)
            pStr = pStr.Replace(StringTable.StringTable.GetString(232208), "").Replace(StringTable.StringTable.GetString(232214), "").Trim
            pStr = SanitizeResponse(pStr)
            pStr = CollapseRepeats(pStr)

        ElseIf DataStr.IndexOf(StringTable.StringTable.GetString(232220)) >= 0 Then

            ' Unlike the first two layouts, the cut keeps the matched text at the front of DataStr
            ' instead of skipping past it.
            PosI = DataStr.IndexOf(StringTable.StringTable.GetString(232232))
            DataStr = DataStr.Substring(PosI)
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232244), StringTable.StringTable.GetString(232250), Rtnstr)
            Rtnstr = Rtnstr.Replace(StringTable.StringTable.GetString(232256), "").Replace(StringTable.StringTable.GetString(232262), "").Trim
            Rtnstr = SanitizeResponse(Rtnstr)
            Rtnstr = CollapseRepeats(Rtnstr)
            PosI = DataStr.IndexOf(StringTable.StringTable.GetString(232268))
            DataStr = DataStr.Substring(PosI + 2)
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232274), StringTable.StringTable.GetString(232280), pStr)
            ' The fallback pair runs only when the first pair returned exactly empty text.
            If pStr.Equals("") Then Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232290), StringTable.StringTable.GetString(232296), pStr)

            pStr = pStr.Replace(StringTable.StringTable.GetString(232302), "").Replace(StringTable.StringTable.GetString(232308), "").Trim
            ' pStr is truncated before the match only when the match lies after the first
            ' character. A match at index 0 leaves pStr whole, while a match at index 5 keeps
            ' characters 0 to 4.
            PosI = pStr.IndexOf(StringTable.StringTable.GetString(232314))
            If 0 < PosI Then pStr = pStr.Substring(0, PosI)
            pStr = SanitizeResponse(pStr)
            pStr = CollapseRepeats(pStr)
            ' ABContainer uses the same three-pair fallback as the first layout.
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232324), StringTable.StringTable.GetString(232338), ABContainer)

            If ABContainer.Equals("") Then
                Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232344), StringTable.StringTable.GetString(232354), ABContainer)
                ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(232360), "").Replace(StringTable.StringTable.GetString(232366), "").Trim
            End If
            ABContainer = SanitizeResponse(ABContainer)
            ABContainer = TrimUnwantedEdges(ABContainer)
            If ABContainer.Equals("") Then
                Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232372), StringTable.StringTable.GetString(232386), ABContainer)
                ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(232392), "").Replace(StringTable.StringTable.GetString(232398), "").Trim
                ABContainer = SanitizeResponse(ABContainer)
                ABContainer = TrimUnwantedEdges(ABContainer)
            End If
            ' This final removal and cleaning applies to whichever pair supplied ABContainer,
            ' including the first pair, whose value got no Replace of its own.
            ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(232404), "").Replace(StringTable.StringTable.GetString(232410), "").Trim
            ABContainer = SanitizeResponse(ABContainer)
            ABContainer = TrimUnwantedEdges(ABContainer)

        ElseIf DataStr.IndexOf(StringTable.StringTable.GetString(232416)) >= 0 Then

            ' The fourth layout mirrors the third but tries four pairs for ABContainer: two
            ' fallbacks before cleaning and one after.
            PosI = DataStr.IndexOf(StringTable.StringTable.GetString(232430))
            DataStr = DataStr.Substring(PosI)
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232444), StringTable.StringTable.GetString(232450), Rtnstr)
            Rtnstr = Rtnstr.Replace(StringTable.StringTable.GetString(232456), "").Replace(StringTable.StringTable.GetString(232462), "").Trim
            Rtnstr = SanitizeResponse(Rtnstr)
            Rtnstr = CollapseRepeats(Rtnstr)
            PosI = DataStr.IndexOf(StringTable.StringTable.GetString(232468))
            DataStr = DataStr.Substring(PosI + 2)
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232474), StringTable.StringTable.GetString(232480), pStr)

            If pStr.Equals("") Then Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232490), StringTable.StringTable.GetString(232496), pStr)

            pStr = pStr.Replace(StringTable.StringTable.GetString(232502), "").Replace(StringTable.StringTable.GetString(232508), "").Trim
            PosI = pStr.IndexOf(StringTable.StringTable.GetString(232514))
            If 0 < PosI Then pStr = pStr.Substring(0, PosI)
            pStr = SanitizeResponse(pStr)
            pStr = CollapseRepeats(pStr)
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232524), StringTable.StringTable.GetString(232538), ABContainer)

            If ABContainer.Equals("") = True Then
                Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232544), StringTable.StringTable.GetString(232558), ABContainer)
                ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(232564), "").Replace(StringTable.StringTable.GetString(232570), "").Trim
            End If
            ' Each fallback tests the current value, so this third pair runs only when both
            ' earlier pairs came out empty after their Replace and Trim.
            If ABContainer.Equals("") = True Then
                Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232576), StringTable.StringTable.GetString(232586), ABContainer)
                ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(232592), "").Replace(StringTable.StringTable.GetString(232598), "").Trim
            End If
            ABContainer = SanitizeResponse(ABContainer)
            ABContainer = TrimUnwantedEdges(ABContainer)

            ' This test follows TrimUnwantedEdges, so a value trimmed down to empty still reaches
            ' the last pair.
            If ABContainer.Equals("") = True Then
                Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232604), StringTable.StringTable.GetString(232618), ABContainer)
                ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(232624), "").Replace(StringTable.StringTable.GetString(232630), "").Trim
                ABContainer = SanitizeResponse(ABContainer)
                ABContainer = TrimUnwantedEdges(ABContainer)
            End If
            ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(232636), "").Replace(StringTable.StringTable.GetString(232642), "").Trim
            ABContainer = SanitizeResponse(ABContainer)
            ABContainer = TrimUnwantedEdges(ABContainer)

        ElseIf DataStr.IndexOf(StringTable.StringTable.GetString(232648)) >= 0 Then

            ' The fifth layout may split Rtnstr and tries three pairs for ABContainer before
            ' computing a total from lines of text. It can also override MethodStr and DXStr
            ' afterwards.
            PosI = DataStr.IndexOf(StringTable.StringTable.GetString(232660))
            DataStr = DataStr.Substring(PosI)
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232672), StringTable.StringTable.GetString(232678), Rtnstr)
            ' The split puts the text before the match in RtnPStr1 and the text from the match
            ' onward in RtnPStr2. After cleaning, the earlier part wins unless it is empty. With
            ' no match, Rtnstr is used unsplit.
            PosI = Rtnstr.IndexOf(StringTable.StringTable.GetString(232684))
            If 0 <= PosI Then                                        ' both retention times can be detected
                Dim RtnPStr1 As String = Rtnstr.Substring(0, PosI)
                Dim RtnPStr2 As String = Rtnstr.Substring(PosI)
                RtnPStr1 = SanitizeResponse(RtnPStr1)
                RtnPStr2 = SanitizeResponse(RtnPStr2)
                RtnPStr1 = TrimUnwantedEdges(RtnPStr1)
                RtnPStr2 = TrimUnwantedEdges(RtnPStr2)
                If RtnPStr1.Equals("") = True Then
                    Rtnstr = RtnPStr2
                Else
                    Rtnstr = RtnPStr1
                End If
            End If
            Rtnstr = Rtnstr.Replace(StringTable.StringTable.GetString(232690), "").Replace(StringTable.StringTable.GetString(232696), "").Trim
            Rtnstr = SanitizeResponse(Rtnstr)
            Rtnstr = CollapseRepeats(Rtnstr)

            ' As in the other layouts, DataStr moves two characters past this match before pStr is
            ' searched.
            PosI = DataStr.IndexOf(StringTable.StringTable.GetString(232702))
            DataStr = DataStr.Substring(PosI + 2)

            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232708), StringTable.StringTable.GetString(232714), pStr)
            If pStr.Equals("") Then Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232724), StringTable.StringTable.GetString(232730), pStr)

            pStr = pStr.Replace(StringTable.StringTable.GetString(232736), "").Replace(StringTable.StringTable.GetString(232742), "").Trim
            ' This truncation only happens when the match lies beyond index 0.
            PosI = pStr.IndexOf(StringTable.StringTable.GetString(232748))
            If 0 < PosI Then pStr = pStr.Substring(0, PosI)
            ' These two extra removals from pStr happen only in this layout.
            pStr = pStr.Replace(StringTable.StringTable.GetString(232758), "")
            pStr = pStr.Replace(StringTable.StringTable.GetString(232774), "")
            pStr = SanitizeResponse(pStr)
            pStr = CollapseRepeats(pStr)

            ' Up to three marker pairs are tried, each only while ABContainer is still empty,
            ' before falling back to the computed total.
            Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232782), StringTable.StringTable.GetString(232796), ABContainer)

            If ABContainer.Equals("") = True Then
                Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232802), StringTable.StringTable.GetString(232816), ABContainer)
                ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(232822), "").Replace(StringTable.StringTable.GetString(232828), "").Trim
            End If
            If ABContainer.Equals("") = True Then
                Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232834), StringTable.StringTable.GetString(232848), ABContainer)
                ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(232854), "").Replace(StringTable.StringTable.GetString(232860), "").Trim
            End If
            If ABContainer.Equals("") = True Then
                Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(232866), StringTable.StringTable.GetString(232876), ABContainer)
                ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(232882), "").Replace(StringTable.StringTable.GetString(232888), "").Trim
            End If

            ' When every pair came out empty, ABContainer is computed as a sum over lines of
            ' DataStr instead.
            If ABContainer.Equals("") Then

                Dim MarkerId As String = StringTable.StringTable.GetString(232894)
                ' _collectedOutput persists across calls, so what earlier calls appended can end
                ' the method here with a fixed string, leaving LastResult unchanged.
                If _collectedOutput.IndexOf(MarkerId) >= 0 Then Return StringTable.StringTable.GetString(232934)

                Dim AccumulatedTotal As Integer = 0
                ' DataStr must contain two markers in order, and each missing one gives its own
                ' fixed return. Afterwards DataStr starts one character past the second match.
                B1 = DataStr.IndexOf(StringTable.StringTable.GetString(233020))
                If B1 < 0 Then Return StringTable.StringTable.GetString(233030)
                DataStr = DataStr.Substring(B1)
                B1 = DataStr.IndexOf(StringTable.StringTable.GetString(233074))
                If B1 < 0 Then Return StringTable.StringTable.GetString(233080)
                DataStr = DataStr.Substring(B1 + 1)

                Dim ABCn1 As String
                Dim ABCn2 As String
                Dim ABCLine As String = ""
                Dim GotCompoundName As Boolean = False
                Dim cFactor As Integer
                ' Each pass takes one line up to the delimiter and advances DataStr one character
                ' past it. The loop stops early when no delimiter remains, so trailing text
                ' without one is never read.
                For idx = 1 To 20 'Try 20 lines of text
                    B1 = DataStr.IndexOf(StringTable.StringTable.GetString(233124))
                    If B1 < 0 Then Exit For
                    ABCn1 = DataStr.Substring(0, B1)
                    DataStr = DataStr.Substring(B1 + 1)
                    ' The first such line seen while nothing has accumulated sets GotCompoundName
                    ' and is then parsed normally. One seen after a total exists, with the flag
                    ' still false, is skipped. Once the flag is set, these lines are no longer
                    ' singled out.
                    If (ABCn1.IndexOf(StringTable.StringTable.GetString(233130)) >= 0 Or ABCn1.IndexOf(StringTable.StringTable.GetString(233142)) >= 0) And Not GotCompoundName Then
                        If AccumulatedTotal <= 0 Then
                            GotCompoundName = True
                        Else
                            Continue For
                        End If
                    End If

                    ' Each line is split at its last separator. A blank line without one is
                    ' skipped, while a non-blank line without one ends the loop.
                    ABCn1 = SanitizeResponse(ABCn1).Trim
                    B1 = ABCn1.LastIndexOf(StringTable.StringTable.GetString(233154))
                    If B1 < 0 Then
                        If ABCn1.Trim.Equals("") Then
                            Continue For
                        Else
                            Exit For
                        End If
                    End If

                    ' The text from the last separator onward is parsed with a StringTable prefix
                    ' prepended. cFactor starts at 1 so that a large value counts once.
                    ABCLine = ABCn1.Substring(B1)
                    ABCLine = SanitizeResponse(ABCLine).Replace(StringTable.StringTable.GetString(233160), "").Trim
                    cFactor = 1
                    ' Any exception during parsing counts as 0, which then acts as a multiplier of
                    ' zero.
                    Try
                        PosI = ParseIntegerOrZero(StringTable.StringTable.GetString(233166) + ABCLine)
                    Catch ex As Exception
                        PosI = 0
                    End Try

                    ' A value under 50 becomes the multiplier for the number before it, and 50 or
                    ' more is itself the amount. For example, a last token of 3 with 200 before it
                    ' adds 600, and a last token of 120 adds 120. Exactly 50 is neither a
                    ' multiplier nor added.
                    If PosI < 50 Then
                        cFactor = PosI
                        ABCn1 = ABCn1.Substring(0, B1).Trim
                        ' The preceding number is the text after the last separator in the rest of
                        ' the line. Without a separator, the chain of cases below decides.
                        B1 = ABCn1.LastIndexOf(StringTable.StringTable.GetString(233172))
                        If B1 < 0 Then
                            If ABCn1.IndexOf(StringTable.StringTable.GetString(233178)) >= 0 Then
                                ' The fixed values 2000 and 1500 count only once a total exists,
                                ' and as a first contribution they become 0. With cFactor 2 and an
                                ' existing total, this line adds 4000.
                                If AccumulatedTotal <= 0 Then PosI = 0 Else PosI = 2000
                            ElseIf ABCn1.IndexOf(StringTable.StringTable.GetString(233192)) >= 0 Then
                                If AccumulatedTotal <= 0 Then PosI = 0 Else PosI = 1500
                            ElseIf idx > 1 Then
                                ' From the second line on, the whole remainder is parsed. If
                                ' TrimUnwantedEdges would change it, the value is taken as 0, so
                                ' only text with nothing to trim counts.
                                ABCLine = SanitizeResponse(ABCn1).Replace(StringTable.StringTable.GetString(233202), "").Trim
                                ABCLine = ABCLine.Replace(StringTable.StringTable.GetString(233208), "").Trim
                                ABCn2 = TrimUnwantedEdges(ABCLine)
                                If Not ABCn2.Equals(ABCLine) Then PosI = 0 Else PosI = ParseIntegerOrZero(StringTable.StringTable.GetString(233214) + ABCLine)
                            ElseIf DataStr.IndexOf(StringTable.StringTable.GetString(233220)) >= 0 Then
                                ' On the first line the remainder is parsed only when the marker
                                ' lies beyond index 1 in the unread DataStr, and it counts as 0
                                ' otherwise.
                                If DataStr.IndexOf(StringTable.StringTable.GetString(233220)) > 1 Then
                                    ABCLine = SanitizeResponse(ABCn1).Replace(StringTable.StringTable.GetString(233236), "").Trim
                                    ABCLine = ABCLine.Replace(StringTable.StringTable.GetString(233242), "").Trim
                                    ABCn2 = TrimUnwantedEdges(ABCLine)
                                    If Not ABCn2.Equals(ABCLine) Then PosI = 0 Else PosI = ParseIntegerOrZero(StringTable.StringTable.GetString(233248) + ABCLine)
                                Else
                                    PosI = 0
                                End If
                            Else
                                ' On the first line, if the marker is missing from the rest of
                                ' DataStr, the whole loop ends.
                                Exit For
                            End If
                        Else
                            ' The same rule applies as above: the value is taken as 0 whenever
                            ' TrimUnwantedEdges would alter the text.
                            ABCLine = ABCn1.Substring(B1)
                            ABCLine = SanitizeResponse(ABCLine).Replace(StringTable.StringTable.GetString(233254), "").Trim
                            ABCLine = ABCLine.Replace(StringTable.StringTable.GetString(233260), "").Trim
                            ABCn2 = TrimUnwantedEdges(ABCLine)
                            If Not ABCn2.Equals(ABCLine) Then PosI = 0 Else PosI = ParseIntegerOrZero(StringTable.StringTable.GetString(233266) + ABCLine)
                        End If
                    End If

                    ' Only values above 50 contribute, multiplied by cFactor, so a zero multiplier
                    ' adds nothing.
                    If PosI > 50 Then
                        AccumulatedTotal += PosI * cFactor
                    End If

                Next
                ' With nothing added, the total is written as "0" rather than left empty.
                ABContainer = AccumulatedTotal.ToString
            End If

            ABContainer = SanitizeResponse(ABContainer)
            ABContainer = TrimUnwantedEdges(ABContainer)

            ' The last pair is a fallback for when ABContainer is still empty after cleaning.
            If ABContainer.Equals("") Then
                Call TryExtractBetween(DataStr, StringTable.StringTable.GetString(233272), StringTable.StringTable.GetString(233286), ABContainer)
                ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(233292), "").Replace(StringTable.StringTable.GetString(233298), "").Trim
                ABContainer = SanitizeResponse(ABContainer)
                ABContainer = TrimUnwantedEdges(ABContainer)
            End If
            ABContainer = ABContainer.Replace(StringTable.StringTable.GetString(233304), "").Replace(StringTable.StringTable.GetString(233310), "").Trim
            ABContainer = SanitizeResponse(ABContainer)
            ABContainer = TrimUnwantedEdges(ABContainer)

            ' These tests run on the cut-down DataStr, so only markers after the consumed text
            ' count. They override the values set at the top, and for DXStr the second test wins
            ' when both markers match.
            If DataStr.IndexOf(StringTable.StringTable.GetString(233316)) >= 0 Then MethodStr = StringTable.StringTable.GetString(233324)
            If DataStr.IndexOf(StringTable.StringTable.GetString(233330)) >= 0 Then DXStr = StringTable.StringTable.GetString(233338)
            If DataStr.IndexOf(StringTable.StringTable.GetString(233344)) >= 0 Then DXStr = StringTable.StringTable.GetString(233354)

        Else
            ' Input with no layout marker returns a fixed string without parsing anything or
            ' touching LastResult.
            Return StringTable.StringTable.GetString(233360)

        End If

        ' NumPeaksStr is joined to pStr with a StringTable separator for every layout, even when
        ' either is empty, and CollapseRepeats then runs on the joined text.
        pStr = pStr + StringTable.StringTable.GetString(233404) + NumPeaksStr
        pStr = CollapseRepeats(pStr)

        Dim RtnString As String = ""

        ' Each of the five fields, in the order MethodStr, Rtnstr, pStr, ABContainer, DXStr, is
        ' wrapped in opening and closing StringTable text with BayNo written into both.
        RtnString = RtnString & StringTable.StringTable.GetString(233410) & BayNo & StringTable.StringTable.GetString(233428) & MethodStr & StringTable.StringTable.GetString(233434) & BayNo & StringTable.StringTable.GetString(233454)
        RtnString = RtnString & StringTable.StringTable.GetString(233460) & BayNo & StringTable.StringTable.GetString(233472) & Rtnstr & StringTable.StringTable.GetString(233478) & BayNo & StringTable.StringTable.GetString(233492)
        RtnString = RtnString & StringTable.StringTable.GetString(233498) & BayNo & StringTable.StringTable.GetString(233512) & pStr & StringTable.StringTable.GetString(233518) & BayNo & StringTable.StringTable.GetString(233534)
        RtnString = RtnString & StringTable.StringTable.GetString(233540) & BayNo & StringTable.StringTable.GetString(233556) & ABContainer & StringTable.StringTable.GetString(233562) & BayNo & StringTable.StringTable.GetString(233580)
        RtnString = RtnString & StringTable.StringTable.GetString(233586) & BayNo & StringTable.StringTable.GetString(233600) & DXStr & StringTable.StringTable.GetString(233606) & BayNo & StringTable.StringTable.GetString(233622)
        ' A single closing string ends the whole message after the five fields.
        RtnString += StringTable.StringTable.GetString(233628)

        ' LastResult is written only on this path, so every early return leaves its previous value
        ' in place.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(233682)

        Return RtnString

    End Function

#End Region ' ' Action Function

End Class
End Namespace

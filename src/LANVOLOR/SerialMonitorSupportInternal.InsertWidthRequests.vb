' Three private builders turn a raw serial-monitor text block into a request string for one order
' ID. Each one passes empty Width and Weight locals to ClassifyMessage, then cuts the insert
' width, operator ID and a tension/weight text out of the block with TryExtractBetween between
' fixed markers. It cleans each value with the same helpers (SanitizeResponse, TrimUnwantedEdges,
' CollapseRepeats, TrimResponsePrefix) and joins string-table fragments around each value, with
' the order ID repeated in every segment. The builders differ only in their markers, their unit
' overrides and whether operator-change text is appended. On success each one writes a fixed entry
' to Monitoring.SessionState.LastResult; if no insert width is found it returns an error text
' instead and leaves that state alone.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    ''' <summary>
    ''' Unlike the other two builders, this one can force lb/in units, reads the insert width
    ''' between WEIGHT and a WIDTH SPI or WIDTH SPF marker, and builds the tension text by merging
    ''' two separate extractions.
    ''' </summary>
    Private Function BuildExtendedRequest(ByVal inputOrderId As Integer, ByVal messageBlock As String) As String
        Dim Employee_Id As String = ""
        Dim Operator_Id As String = ""
        Dim Operator_Name As String = ""
        Dim IsOperatorChange As String = ""
        Dim TensionWeight As String = ""
        Dim SpiralData As String = ""
        Dim InsertWidth As String = ""
        Dim idx As Integer = 0
        Dim HeaderFound As Boolean = False

        Dim Width As String = ""
        Dim Weight As String = ""
        ' Width and Weight hold whatever ClassifyMessage leaves in them; the steps below can
        ' replace either unit before they are written into the request.
        ClassifyMessage(messageBlock, Width, Weight)

        ' When the block contains this string-table marker, the units become lb and in, whatever
        ' ClassifyMessage chose.
        If messageBlock.IndexOf(StringTable.StringTable.GetString(132962)) >= 0 Then
            Weight = "lb"
            Width = "in"
        End If
        ' An empty result means this marker pair gave nothing, so the SPF pair is tried next.
        TryExtractBetween(messageBlock, "WEIGHT", "WIDTH SPI", InsertWidth)
        If InsertWidth.Equals("") Then
            TryExtractBetween(messageBlock, "WEIGHT", "WIDTH SPF", InsertWidth)
            If InsertWidth.Equals("") Then
                ' A missing insert width ends the build here with an error text rather than an
                ' exception, so callers must tell this text apart from a real request.
                Return "<BuildExtendedRequest> INSERT WIDTH CANNOT BE EXTRACTED. EXITING"
            End If
            ' Only the SPF fallback strips a leading "TPF " tag; the SPI path keeps its text as
            ' extracted.
            InsertWidth = InsertWidth.Replace("TPF ", "")
        End If
        ' The width is cleaned in this order: sanitize, trim the edges and drop "SPI", then
        ' collapse repeats and trim whitespace.
        InsertWidth = SanitizeResponse(InsertWidth)
        InsertWidth = TrimUnwantedEdges(InsertWidth).Replace("SPI", "")
        InsertWidth = CollapseRepeats(InsertWidth).Trim
        ' Whenever ParseIntegerOrZero returns 0 for the cleaned width, the weight unit becomes kg.
        ' This overrides both ClassifyMessage and the lb override above; a nonzero result leaves
        ' the unit as it was.
        If ParseIntegerOrZero(InsertWidth) = 0 Then
            Weight = "kg"
        End If
        ' The first pair ends at BATCH COUNTER; if that gives nothing, a second pair without the
        ' colon, ending at Setup Data, is tried.
        TryExtractBetween(messageBlock, "OP_ID:", "BATCH COUNTER", Operator_Id)
        If Operator_Id.Equals("") Then
            TryExtractBetween(messageBlock, "OP_ID", "Setup Data", Operator_Id)
        End If
        ' For the operator ID, repeats are collapsed before the edges are trimmed, the reverse of
        ' the order used for the insert width.
        Operator_Id = SanitizeResponse(Operator_Id)
        Operator_Id = CollapseRepeats(Operator_Id)
        Operator_Id = TrimUnwantedEdges(Operator_Id)

        Dim WordAfterWeight As String = ""
        Dim WordAfterWidth As String = ""

        ' The tension text is gathered from two windows: one after "WEIGHT " up to " IN ", and one
        ' after "WIDTH " up to " IN,SI". Either may come back empty.
        TryExtractBetween(messageBlock, "WEIGHT ", " IN ", WordAfterWeight)
        TryExtractBetween(messageBlock, "WIDTH ", " IN,SI", WordAfterWidth)

        ' The TPF, TPI and SPF tags are removed from each piece before the two pieces are merged.
        WordAfterWeight = WordAfterWeight.Replace("TPF ", "").Replace("TPI ", "").Trim
        WordAfterWeight = WordAfterWeight.Replace("SPF ", "")
        WordAfterWeight = SanitizeResponse(WordAfterWeight)
        WordAfterWeight = CollapseRepeats(WordAfterWeight).Trim

        WordAfterWidth = WordAfterWidth.Replace("TPF ", "").Replace("TPI ", "").Trim
        WordAfterWidth = WordAfterWidth.Replace("SPF ", "")
        WordAfterWidth = SanitizeResponse(WordAfterWidth)
        WordAfterWidth = CollapseRepeats(WordAfterWidth).Trim

        ' MergeUniqueLines joins the two pieces, and the same tag stripping and cleanup run again
        ' on the merged text, followed by TrimResponsePrefix.
        TensionWeight = MergeUniqueLines(WordAfterWeight, WordAfterWidth)
        TensionWeight = TensionWeight.Replace("TPF ", "").Replace("TPI ", "").Trim
        TensionWeight = TensionWeight.Replace("SPF ", "")
        TensionWeight = SanitizeResponse(TensionWeight)
        TensionWeight = CollapseRepeats(TensionWeight).Trim
        TensionWeight = TrimResponsePrefix(TensionWeight).Trim
        ' The text between "OPERATOR:" and "WEIGHT " is appended to the tension value after a
        ' string-table separator. Repeats are collapsed once more afterwards, because the join can
        ' create new ones.
        TryExtractBetween(messageBlock, "OPERATOR:", "WEIGHT ", IsOperatorChange)
        IsOperatorChange = SanitizeResponse(IsOperatorChange)
        IsOperatorChange = CollapseRepeats(IsOperatorChange)
        TensionWeight = TensionWeight + StringTable.StringTable.GetString(133290) + IsOperatorChange
        TensionWeight = CollapseRepeats(TensionWeight)

        Dim msg As String = ""
        ' The output has five value segments in a fixed order: weight unit, operator ID, tension
        ' text, insert width and width unit. Each value sits between two fragments that both carry
        ' the order ID, so order 7 places "7" ten times. The values go in unchanged, so reordering
        ' these lines changes the request layout.
        msg = msg + StringTable.StringTable.GetString(133296) + CStr(inputOrderId) + StringTable.StringTable.GetString(133314) + Weight + StringTable.StringTable.GetString(133320) + CStr(inputOrderId) + StringTable.StringTable.GetString(133340)
        msg = msg + StringTable.StringTable.GetString(133346) + CStr(inputOrderId) + StringTable.StringTable.GetString(133358) + Operator_Id + StringTable.StringTable.GetString(133364) + CStr(inputOrderId) + StringTable.StringTable.GetString(133378)
        msg = msg + StringTable.StringTable.GetString(133384) + CStr(inputOrderId) + StringTable.StringTable.GetString(133398) + TensionWeight + StringTable.StringTable.GetString(133404) + CStr(inputOrderId) + StringTable.StringTable.GetString(133420)
        msg = msg + StringTable.StringTable.GetString(133426) + CStr(inputOrderId) + StringTable.StringTable.GetString(133442) + InsertWidth + StringTable.StringTable.GetString(133448) + CStr(inputOrderId) + StringTable.StringTable.GetString(133466)
        msg = msg + StringTable.StringTable.GetString(133472) + CStr(inputOrderId) + StringTable.StringTable.GetString(133486) + Width + StringTable.StringTable.GetString(133492) + CStr(inputOrderId) + StringTable.StringTable.GetString(133508)
        ' The closing fragment is appended once after all five segments.
        msg = msg + StringTable.StringTable.GetString(133514)

        ' LastResult is set only on this success path, after the request string is complete.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(133586)

        Return msg
    End Function ' BuildExtendedRequest

    ''' <summary>
    ''' Same steps as BuildAlternateRequest, but with upper-case markers, no lb/in override and no
    ''' operator-change text appended to the tension value.
    ''' </summary>
    Private Function BuildRequest(ByVal inputOrderId As Integer, ByVal messageBlock As String) As String
        Dim Employee_Id As String = ""
        Dim Operator_Id As String = ""
        Dim Operator_Name As String = ""
        Dim IsOperatorChange As String = ""
        Dim TensionWeight As String = ""
        Dim SpiralData As String = ""
        Dim InsertWidth As String = ""
        Dim idx As Integer = 0
        Dim HeaderFound As Boolean = False

        Dim Width As String = ""
        Dim Weight As String = ""
        ClassifyMessage(messageBlock, Width, Weight)

        ' If the "inches" end marker gives nothing, the shorter "inch" marker is tried before the
        ' build gives up.
        TryExtractBetween(messageBlock, "INSERT WIDTH:", "inches", InsertWidth)
        If InsertWidth.Equals("") Then
            TryExtractBetween(messageBlock, "INSERT WIDTH:", "inch", InsertWidth)
            If InsertWidth.Equals("") Then
                Return "<BuildRequest> INSERT WIDTH CANNOT BE EXTRACTED. EXITING"
            End If
        End If
        InsertWidth = SanitizeResponse(InsertWidth)
        InsertWidth = TrimUnwantedEdges(InsertWidth).Replace("SPI", "")
        InsertWidth = CollapseRepeats(InsertWidth).Trim
        ' As in the other builders, a width for which ParseIntegerOrZero returns 0 switches the
        ' weight unit to kg.
        If ParseIntegerOrZero(InsertWidth) = 0 Then
            Weight = "kg"
        End If
        ' The end marker "TimeOPERATOR START TIME:" must match the block exactly; if it does not,
        ' the operator ID is cleaned from whatever TryExtractBetween returned.
        TryExtractBetween(messageBlock, "OPERATOR ID:", "TimeOPERATOR START TIME:", Operator_Id)
        Operator_Id = SanitizeResponse(Operator_Id)
        Operator_Id = CollapseRepeats(Operator_Id)
        Operator_Id = TrimUnwantedEdges(Operator_Id)
        ' The tension text ends at "inches,Setup Data". The unit words and a string-table entry
        ' are removed before the shared cleanup runs.
        TryExtractBetween(messageBlock, "WEIGHT:", "inches,Setup Data", TensionWeight)
        TensionWeight = TensionWeight.Replace("centipoise", "").Replace("xlPaperB4", "").Trim
        TensionWeight = TensionWeight.Replace(StringTable.StringTable.GetString(133764), "")
        TensionWeight = SanitizeResponse(TensionWeight)
        TensionWeight = CollapseRepeats(TensionWeight).Trim
        TensionWeight = TrimResponsePrefix(TensionWeight).Trim
        Dim msg As String = ""
        ' The segments and order-ID placement match BuildExtendedRequest, but the fragments come
        ' from this method's own string-table entries.
        msg = msg + StringTable.StringTable.GetString(133772) + CStr(inputOrderId) + StringTable.StringTable.GetString(133790) + Weight + StringTable.StringTable.GetString(133796) + CStr(inputOrderId) + StringTable.StringTable.GetString(133816)
        msg = msg + StringTable.StringTable.GetString(133822) + CStr(inputOrderId) + StringTable.StringTable.GetString(133834) + Operator_Id + StringTable.StringTable.GetString(133840) + CStr(inputOrderId) + StringTable.StringTable.GetString(133854)
        msg = msg + StringTable.StringTable.GetString(133860) + CStr(inputOrderId) + StringTable.StringTable.GetString(133874) + TensionWeight + StringTable.StringTable.GetString(133880) + CStr(inputOrderId) + StringTable.StringTable.GetString(133896)
        msg = msg + StringTable.StringTable.GetString(133902) + CStr(inputOrderId) + StringTable.StringTable.GetString(133918) + InsertWidth + StringTable.StringTable.GetString(133924) + CStr(inputOrderId) + StringTable.StringTable.GetString(133942)
        msg = msg + StringTable.StringTable.GetString(133948) + CStr(inputOrderId) + StringTable.StringTable.GetString(133962) + Width + StringTable.StringTable.GetString(133968) + CStr(inputOrderId) + StringTable.StringTable.GetString(133984)
        msg = msg + StringTable.StringTable.GetString(133990)

        ' Each builder writes its own string-table entry here, so LastResult shows which builder
        ' last succeeded.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(134062)

        Return msg
    End Function ' BuildRequest

    ''' <summary>
    ''' Mirrors BuildRequest with mixed-case markers such as "Operator ID:" and "Weight :", and
    ''' appends setup-change text to the tension value as BuildExtendedRequest does.
    ''' </summary>
    Private Function BuildAlternateRequest(ByVal inputOrderId As Integer, ByVal messageBlock As String) As String
        Dim Employee_Id As String = ""
        Dim Operator_Id As String = ""
        Dim Operator_Name As String = ""
        Dim IsOperatorChange As String = ""
        Dim TensionWeight As String = ""
        Dim SpiralData As String = ""
        Dim InsertWidth As String = ""
        Dim idx As Integer = 0
        Dim HeaderFound As Boolean = False

        Dim Width As String = ""
        Dim Weight As String = ""
        ClassifyMessage(messageBlock, Width, Weight)

        TryExtractBetween(messageBlock, "INSERT WIDTH:", "inches", InsertWidth)
        If InsertWidth.Equals("") Then
            TryExtractBetween(messageBlock, "INSERT WIDTH:", "inch", InsertWidth)
            If InsertWidth.Equals("") Then
                Return "<BuildAlternateRequest> INSERT WIDTH CANNOT BE EXTRACTED. EXITING"
            End If
        End If
        InsertWidth = SanitizeResponse(InsertWidth)
        InsertWidth = TrimUnwantedEdges(InsertWidth).Replace("SPI", "")
        InsertWidth = CollapseRepeats(InsertWidth).Trim
        If ParseIntegerOrZero(InsertWidth) = 0 Then
            Weight = "kg"
        End If
        ' This pair differs from BuildRequest only in letter case, so a block written in upper
        ' case gives nothing here.
        TryExtractBetween(messageBlock, "Operator ID:", "TimeOperator Start Time:", Operator_Id)
        Operator_Id = SanitizeResponse(Operator_Id)
        Operator_Id = CollapseRepeats(Operator_Id)
        Operator_Id = TrimUnwantedEdges(Operator_Id)
        ' The tension window runs from "Weight :" up to "inches DATE", and then gets the same
        ' removals and cleanup as in BuildRequest.
        TryExtractBetween(messageBlock, "Weight :", "inches DATE", TensionWeight)
        TensionWeight = TensionWeight.Replace("centipoise", "").Replace("xlPaperB4", "").Trim
        TensionWeight = TensionWeight.Replace(StringTable.StringTable.GetString(134232), "")
        TensionWeight = SanitizeResponse(TensionWeight)
        TensionWeight = CollapseRepeats(TensionWeight).Trim
        TensionWeight = TrimResponsePrefix(TensionWeight).Trim
        ' The text after "Setup Data Change to " up to "Weight :" is appended after a string-table
        ' separator, and repeats are collapsed again after the join.
        TryExtractBetween(messageBlock, "Setup Data Change to ", "Weight :", IsOperatorChange)
        IsOperatorChange = SanitizeResponse(IsOperatorChange)
        IsOperatorChange = CollapseRepeats(IsOperatorChange)
        TensionWeight = TensionWeight + StringTable.StringTable.GetString(134272) + IsOperatorChange
        TensionWeight = CollapseRepeats(TensionWeight)
        Dim msg As String = ""
        ' Five segments are built in the same order as in the other builders, with this method's
        ' own fragments.
        msg = msg + StringTable.StringTable.GetString(134278) + CStr(inputOrderId) + StringTable.StringTable.GetString(134296) + Weight + StringTable.StringTable.GetString(134302) + CStr(inputOrderId) + StringTable.StringTable.GetString(134322)
        msg = msg + StringTable.StringTable.GetString(134328) + CStr(inputOrderId) + StringTable.StringTable.GetString(134340) + Operator_Id + StringTable.StringTable.GetString(134346) + CStr(inputOrderId) + StringTable.StringTable.GetString(134360)
        msg = msg + StringTable.StringTable.GetString(134366) + CStr(inputOrderId) + StringTable.StringTable.GetString(134380) + TensionWeight + StringTable.StringTable.GetString(134386) + CStr(inputOrderId) + StringTable.StringTable.GetString(134402)
        msg = msg + StringTable.StringTable.GetString(134408) + CStr(inputOrderId) + StringTable.StringTable.GetString(134424) + InsertWidth + StringTable.StringTable.GetString(134430) + CStr(inputOrderId) + StringTable.StringTable.GetString(134448)
        msg = msg + StringTable.StringTable.GetString(134454) + CStr(inputOrderId) + StringTable.StringTable.GetString(134468) + Width + StringTable.StringTable.GetString(134474) + CStr(inputOrderId) + StringTable.StringTable.GetString(134490)
        msg = msg + StringTable.StringTable.GetString(134496)

        ' LastResult is updated only after a request has been built successfully.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(134568)

        Return msg
    End Function ' BuildAlternateRequest

End Class
End Namespace

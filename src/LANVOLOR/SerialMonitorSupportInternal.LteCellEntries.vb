' Turns text responses from a serial device into one delimited string per response, or into a
' negative number string when the response can't be used. Each output field is wrapped as
' "LCELL_ARG_STRING_<index>_" + value + "_LCELL_ARG_STRING_<index>_", and the string ends with one
' extra "LCELL_ARG_STRING_". Values are pulled with TryExtractBetween, which reads text between a
' key and a terminator, and each value is then passed through SanitizeResponse and
' CollapseRepeats. On every successful path, Monitoring.SessionState.LastResult is set to
' "SUCCESS" just before the return; early negative returns leave it as it was.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    ''' <summary>
    ''' Returns "-2" for "ERROR:", "-1" for "ACK:" or a case-insensitive "not valid", and "-5" when
    ''' "EUTRA=" is absent. Otherwise it returns five fields in this order: band, PCI, priority
    ''' joined with the TA array id, EARFCN, and area.
    ''' </summary>
    Private Function ParseCellEntry(index As Integer, response As String) As String
        Dim position As Integer
        Dim dashPosition As Integer
        Dim ResultCommand As String = ""
        Dim ResultArea As String = ""
        Dim ResultBand As String = ""
        Dim ResultEarfcn As String = ""
        Dim ResultPCI As String = ""
        Dim ResultPriority As String = ""
        Dim ResultTAProfileID As String = ""
        ' "ERROR:" is tested first, so a response holding both "ERROR:" and "ACK:" yields "-2".
        If response.IndexOf("ERROR:") >= 0 Then
            Return "-2"
        ElseIf response.IndexOf("ACK:") >= 0 Then
            Return "-1"
        ElseIf response.ToLower.IndexOf("not valid") >= 0 Then
            Return "-1"
        End If
        ' ResultArea and ResultBand get no value in this function except through this call and the
        ' "NULL" override further down.
        ClassifyMessage(response, ResultArea, ResultBand)
        position = 0
        position = response.IndexOf("EUTRA=")
        If (position < 0) Then
            Return "-5"
        End If
        ' Cutting at "EUTRA=" means PCI, Priority and the other keys are looked up only in the
        ' text from that point on, not earlier in the response.
        response = response.Substring(position)
        Call TryExtractBetween(response, "PCI=", ",", ResultPCI)
        ResultPCI = SanitizeResponse(ResultPCI)
        ResultPCI = CollapseRepeats(ResultPCI)
        Call TryExtractBetween(response, "Priority=", ",", ResultPriority)
        ResultPriority = ResultPriority.Replace("dBm", "").Trim
        ResultPriority = SanitizeResponse(ResultPriority)
        ResultPriority = CollapseRepeats(ResultPriority)
        position = ResultPriority.IndexOf(".")
        dashPosition = ResultPriority.IndexOf("-")
        ' The priority is rebuilt only when a "." comes before a "-". For "12.5-7", position is 2
        ' and dashPosition is 4, giving "12" + "-" + "7" = "12-7". With no dash, dashPosition is
        ' -1 and the test fails.
        If (position > 0 And position < dashPosition) Then
            ' ResultTAProfileID only holds the original text here; the extraction a few lines down
            ' overwrites it.
            ResultTAProfileID = ResultPriority
            ResultPriority = ResultTAProfileID.Substring(0, position) + "-" + ResultTAProfileID.Substring(dashPosition + 1)
            ResultPriority = CollapseRepeats(ResultPriority).Trim
        End If
        ResultPriority = TrimResponsePrefix(ResultPriority)
        ' This value ends at "&", not at a comma like the other keys.
        Call TryExtractBetween(response, "TA_Array_ID=", "&", ResultTAProfileID)
        ResultTAProfileID = ResultTAProfileID.Replace("dB", "").Replace("dBm", "").Trim
        ResultTAProfileID = SanitizeResponse(ResultTAProfileID)
        ResultTAProfileID = CollapseRepeats(ResultTAProfileID)
        ' The priority field carries two values separated by "|", for example "12-7|3".
        ResultPriority = ResultPriority + "|" + ResultTAProfileID
        ResultPriority = CollapseRepeats(ResultPriority)
        Call TryExtractBetween(response, "EARFCN=", ",", ResultEarfcn)
        ResultEarfcn = SanitizeResponse(ResultEarfcn)
        ResultEarfcn = CollapseRepeats(ResultEarfcn)
        If ResultEarfcn.Equals("") Then
            ' This fallback key is read only when "EARFCN=" gave nothing after cleaning.
            Call TryExtractBetween(response, "N1,", ",", ResultEarfcn)
            ResultEarfcn = SanitizeResponse(ResultEarfcn)
            ResultEarfcn = CollapseRepeats(ResultEarfcn)
        End If
        ' Keeps only the text before the first underscore, so "1850_2" becomes "1850". The test
        ' uses position > 0, so a value that starts with "_" is not cut.
        position = ResultEarfcn.IndexOf("_")
        If (position > 0) Then
            ResultEarfcn = ResultEarfcn.Substring(0, position).Trim
        End If
        ' An EARFCN that is empty, or made only of underscores, forces the band field to "NULL".
        If ResultEarfcn.Replace("_", "").Equals("") Then
            ResultBand = "NULL"
        End If
        ResultCommand = ""
        ' For index 3, the band field reads "LCELL_ARG_STRING_3_<band>_LCELL_ARG_STRING_3_".
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultBand + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultPCI + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultPriority + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultEarfcn + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultArea + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_"

        Monitoring.SessionState.LastResult = "SUCCESS"
        Return ResultCommand
    End Function
    ''' <summary>
    ''' Has no error-text checks and searches the whole response. It returns the fields EARFCN, PCI,
    ''' TAC and match status, or "-6" when the PCI ends up as "LTEID".
    ''' </summary>
    Private Function FormatSummary(index As Integer, response As String) As String
        Dim position As Integer
        Dim ResultEarfcn As String = ""
        Dim ResultPCI As String = ""
        Dim ResultCommand As String = ""
        Dim ResultMatch As String = ""
        Dim ResultTac As String = ""
        position = 0
        Call TryExtractBetween(response, "PCI=", ",", ResultPCI)
        ResultPCI = ResultPCI.Replace("dB", "").Replace("dBm", "").Trim
        ResultPCI = SanitizeResponse(ResultPCI)
        ResultPCI = CollapseRepeats(ResultPCI)
        position = ResultPCI.IndexOf("ID")
        If position >= 0 Then
            ' After this replace no "ID" is left, so the "LTEID" check below can only trigger when
            ' the PCI came from the fallback key.
            ResultPCI = ResultPCI.Replace("ID", "LTE")
        End If
        If ResultPCI.Equals("") Then
            ' The fallback value does not get the "ID" to "LTE" replacement.
            Call TryExtractBetween(response, "EUTRA:PCI=,", ",", ResultPCI)
            ResultPCI = ResultPCI.Replace("dB", "").Replace("dBm", "").Trim
            ResultPCI = SanitizeResponse(ResultPCI)
            ResultPCI = CollapseRepeats(ResultPCI)
        End If
        If ResultPCI.Equals("LTEID") Then
            Return "-6"
        End If
        ResultPCI = TrimResponsePrefix(ResultPCI)
        Call TryExtractBetween(response, "EARFCN=", ",", ResultEarfcn)
        ResultEarfcn = SanitizeResponse(ResultEarfcn)
        ResultEarfcn = CollapseRepeats(ResultEarfcn)
        Call TryExtractBetween(response, "TAC=", ",", ResultTac)
        ResultTac = SanitizeResponse(ResultTac)
        ResultTac = CollapseRepeats(ResultTac)

        ' Any response without "No Match", including one with neither phrase, is reported as
        ' "Match".
        If response.IndexOf("No Match") >= 0 Then
            ResultMatch = "No Match"

        Else
            ResultMatch = "Match"

        End If
        ResultCommand = ""
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultEarfcn + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultPCI + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultTac + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultMatch + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_"
        Monitoring.SessionState.LastResult = "SUCCESS"
        Return ResultCommand
    End Function

    ''' <summary>
    ''' Returns "-5" when "EARFCN=" is absent. It returns "-3" when the EARFCN value is "-1" and "No
    ''' Service" appears in the text after the cut. Otherwise it returns five fields, with the
    ''' system id, EARFCN and PCI in the second to fourth places.
    ''' </summary>
    Private Function ParseStatus(index As Integer, response As String) As String
        Dim position As Integer
        Dim ResultEarfcn As String = ""
        Dim ResultPCI As String = ""
        Dim ResultCommand As String = ""
        Dim ResultNumLTE As String = ""
        Dim ResultMatch As String = ""
        Dim ResultSystemId As String = ""
        position = 0
        position = response.IndexOf("EARFCN=")
        If (position < 0) Then
            Return "-5"
        End If
        ' Later keys are searched only from "EARFCN=" onward, so a "PCI=" that appears before it
        ' is ignored.
        response = response.Substring(position)
        Call TryExtractBetween(response, "EARFCN=", ",", ResultEarfcn)
        ResultEarfcn = ResultEarfcn.Replace("dB", "").Replace("dBm", "").Trim
        ResultEarfcn = SanitizeResponse(ResultEarfcn)
        ResultEarfcn = CollapseRepeats(ResultEarfcn)
        If ResultEarfcn.Equals("-1") Then
            position = response.IndexOf("No Service")
            If (position >= 0) Then
                Return "-3"
            End If
        End If
        ' The fallback keys are tried in order: "N1," first, and "N1CM," only if that also gives
        ' nothing.
        If ResultEarfcn.Equals("") Then
            Call TryExtractBetween(response, "N1,", ",", ResultEarfcn)
            If ResultEarfcn.Equals("") Then
                Call TryExtractBetween(response, "N1CM,", ",", ResultEarfcn)
            End If
        End If
        ' Cleaning is repeated here so the value is treated the same way whichever of the three
        ' keys supplied it.
        ResultEarfcn = ResultEarfcn.Replace("dB", "").Replace("dBm", "").Trim
        ResultEarfcn = SanitizeResponse(ResultEarfcn)
        ResultEarfcn = CollapseRepeats(ResultEarfcn)
        ResultEarfcn = TrimResponsePrefix(ResultEarfcn)
        Call TryExtractBetween(response, "PCI=", ",", ResultPCI)
        ResultPCI = SanitizeResponse(ResultPCI)
        ResultPCI = TrimUnwantedEdges(ResultPCI)
        ResultPCI = CollapseRepeats(ResultPCI)

        ' The system id runs up to "RSSI=" rather than to a comma, so any commas inside it stay in
        ' the value until SanitizeResponse runs.
        Call TryExtractBetween(response, "SystDBID=", "RSSI=", ResultSystemId)
        ResultSystemId = SanitizeResponse(ResultSystemId)
        ResultSystemId = TrimUnwantedEdges(ResultSystemId)
        ResultSystemId = CollapseRepeats(ResultSystemId)
        ResultCommand = ""
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultNumLTE + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultSystemId + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultEarfcn + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultPCI + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_" + CStr(index) + "_" + ResultMatch + "_LCELL_ARG_STRING_" + CStr(index) + "_"
        ResultCommand = ResultCommand + "LCELL_ARG_STRING_"
        Monitoring.SessionState.LastResult = "SUCCESS"
        Return ResultCommand
    End Function
End Class
End Namespace

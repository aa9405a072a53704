' Turns a raw serial response string into a block of script text made of "return<cid>.setX(value,
' '<cid>');" calls joined with no separators. Each function pulls fields out by text markers
' through TryExtractBetween and cleans them with SanitizeResponse and CollapseRepeats. It then
' derives flag values by comparing fields, clears Monitoring.SessionState.LastResult and returns
' the block. The entry and count forms need an anchor character and search only from it onward,
' while the status form searches the whole string and falls back through alternative markers.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Needs an '@' in s; without one it returns a parse-error message rather than script text and
    ''' leaves LastResult as it was.
    ''' </summary>
    Private Function FormatEntryReport(ByVal cid As Integer, ByVal s As String) As String
        Dim ret, dispUnitS, mode, dispSetG, probModeS, probRTemp, probDTemp As String
        Dim probSetVal, compState As String
        Dim i As Integer

        dispUnitS = ""
        dispSetG = ""
        mode = ""
        probModeS = ""
        probRTemp = ""
        probDTemp = ""
        probSetVal = ""

        i = 0
        i = s.IndexOf("@")
        If i < 0 Then
            '' useless string
            Return "Parse error : no '@'"
        End If

        '' shorten the string
        s = s.Substring(i)
        ' Since s now begins at '@', only a period after the anchor counts: any period gives "-",
        ' otherwise a single space, and this is what setTemperatureRefrigRight receives.
        If s.IndexOf(".") >= 0 Then
            probRTemp = "-"
        Else
            probRTemp = " "
        End If

        '' mode state
        TryExtractBetween(s, ":ON=", ";", mode)
        ' "Menu" and carriage returns are stripped before sanitizing, so they cannot survive into
        ' the setModeID argument.
        mode = mode.Replace("Menu", "").Replace(vbCr, "").Trim()
        mode = SanitizeResponse(mode)
        mode = CollapseRepeats(mode)

        '' disp unit
        TryExtractBetween(s, "FD=", "_STAT=", dispUnitS)
        ' "_WH" becomes two spaces and a 5, so "24_WH" reads "24  5" before CollapseRepeats runs.
        dispUnitS = dispUnitS.Replace("_WH", "  5")
        dispUnitS = SanitizeResponse(dispUnitS)
        dispUnitS = CollapseRepeats(dispUnitS)

        '' FL RefSet
        TryExtractBetween(s, "FEA=", "_SHOW=", probSetVal)
        probSetVal = SanitizeResponse(probSetVal)
        probSetVal = CollapseRepeats(probSetVal)

        '' comp opration stat
        compState = ""
        TryExtractBetween(s, "CNC_FAN=", ";NO_INT1=", compState)
        compState = SanitizeResponse(compState)
        ' "_Off" is removed and the value trimmed, so compState never starts with a space and can
        ' never equal " 1".
        compState = compState.Replace("_Off", "").Replace(vbCr, "").Trim()
        compState = CollapseRepeats(compState).Trim()

        ' Ordinal comparison: a set value equal to the fan value gives 1, a set value of exactly "
        ' 1" gives 5, anything else gives 3; for example "4" and "4" give 1.
        If probSetVal.Equals(compState) Then
            probModeS = "1"
        ElseIf probSetVal.Equals(" 1") Then
            probModeS = "5"
        Else
            probModeS = "3"
        End If

        ret = ""
        ' cid is joined straight after "return", so cid 7 gives "return7.setOnOff(1, '7');".
        ret = ret & "return" & cid & ".setOnOff(" & probModeS & ", '" & cid & "');" ' - on/off state
        ret = ret & "return" & cid & ".setTemperature(" & dispUnitS & ", '" & cid & "');" ' - main temp
        ret = ret & "return" & cid & ".setModeID(" & mode & ", '" & cid & "');" ' - operation state(power mode /refresh/forzen/smart... cooling)
        ret = ret & "return" & cid & ".setTemperatureSet(" & probSetVal & ", '" & cid & "');" ' - set temp
        ret = ret & "return" & cid & ".setTemperatureRefrigRight(" & probRTemp & ", '" & cid & "');" ' - refrig temp(average temp)
        ret &= ""

        ' LastResult is cleared only on the success path, after the whole block is built.
        Monitoring.SessionState.LastResult = ""
        Return ret
    End Function

    Private Function FormatStatusReport(ByVal cid As Integer, ByVal s As String) As String
        Dim ret, dispUnitS, mode, dispSetG, probModeS, compState As String
        Dim probRTemp, probDTemp As String
        Dim i As Integer

        dispUnitS = ""
        dispSetG = ""
        mode = ""
        probModeS = ""
        probRTemp = ""
        probDTemp = ""
        compState = ""

        i = 0

        '' use probModemS to store hexstring
        TryExtractBetween(s, "3,,N,,,,,", vbCr, probModeS)
        If probModeS.Equals("") Then
            TryExtractBetween(s, "3,,,,,,,", vbCr, probModeS)
        End If

        probModeS = SanitizeResponse(probModeS)
        probModeS = CollapseRepeats(probModeS)
        probModeS = TrimUnwantedEdges(probModeS)

        '' disp unit
        TryExtractBetween(s, "FP=", "_", dispUnitS)
        If dispUnitS.Equals("ON") OrElse dispUnitS.Equals("S") Then
            TryExtractBetween(s, "FP=" & dispUnitS & "_", "_", dispUnitS)
        End If
        dispUnitS = dispUnitS.Replace("ON_", "")
        dispUnitS = dispUnitS.Replace("S_", "")
        dispUnitS = SanitizeResponse(dispUnitS)
        dispUnitS = CollapseRepeats(dispUnitS)

        ' Fallbacks run from the longest comma run to the shortest, because a shorter run also
        ' matches at the start of a longer one and would leave extra commas in mode.
        TryExtractBetween(s, "FEB=", "_SHOW=", mode)
        If mode.Equals("") Then
            TryExtractBetween(s, "1,,,,,,,,,,,,,,,,", vbCr, mode)
        End If
        If mode.Equals("") Then
            TryExtractBetween(s, "1,,,,,,,,,,,,,,,", vbCr, mode)
        End If
        If mode.Equals("") Then
            TryExtractBetween(s, "1,,,,,,,,,,,,,,", vbCr, mode)
        End If
        If mode.Equals("") Then
            TryExtractBetween(s, "1,,,,,,,,,,,,", vbCr, mode)
        End If

        ' Underscores become spaces before "Closed" is removed and the result trimmed.
        mode = mode.Replace("_", " ")

        mode = mode.Replace(vbCr, "").Replace("Closed", "").Trim()


        mode = SanitizeResponse(mode)
        mode = CollapseRepeats(mode)

        ' Only a cleaned value of exactly "ON_NOMAL" gives 3; the same probModeS is also passed on
        ' as the set temperature.
        If probModeS.Equals("ON_NOMAL") Then
            compState = "3"
        Else
            compState = "1"
        End If

        ''  add ice
        If s.IndexOf("AUX") >= 0 Then
            probDTemp = "1"
        Else
            probDTemp = "0"
        End If

        ret = ""
        ret = ret & "return" & cid & ".setOnOff(" & compState & ", '" & cid & "');" ' - on/off state
        ret = ret & "return" & cid & ".setTemperature(" & dispUnitS & ", '" & cid & "');" ' - main temp
        ret = ret & "return" & cid & ".setModeID(" & mode & ", '" & cid & "');" ' - operation state(power mode /refresh/forzen/smart... cooling)
        ret = ret & "return" & cid & ".setTemperatureSet(" & probModeS & ", '" & cid & "');" ' - set temp
        ret = ret & "return" & cid & ".setTemperatureRefrigRight(" & probDTemp & ", '" & cid & "');" ' - refrig temp(average temp)
        ret &= ""

        Monitoring.SessionState.LastResult = ""
        Return ret
    End Function

    ''' <summary>
    ''' Needs a '+' and returns an empty string without it; it emits four setter calls and no refrig
    ''' call.
    ''' </summary>
    Private Function FormatCountReport(ByVal cid As Integer, ByVal s As String) As String
        Dim ret, dispUnitS, mode, dispSetG, probModeS, probRTemp, probDTemp As String
        Dim probSetVal, compState As String
        Dim i As Integer

        dispUnitS = ""
        dispSetG = ""
        mode = ""
        probModeS = ""
        probRTemp = ""
        probDTemp = ""
        probSetVal = ""

        i = 0
        i = s.IndexOf("+")
        If i < 0 Then
            '' useless string
            Return ""
        End If

        '' shorten the string
        s = s.Substring(i)
        If s.IndexOf(".") >= 0 Then
            probRTemp = "-"
        Else
            probRTemp = " "
        End If

        TryExtractBetween(s, "FEA=", "_SHOW=", probSetVal)
        probSetVal = SanitizeResponse(probSetVal)
        probSetVal = CollapseRepeats(probSetVal)

        ''  Ice on/off
        compState = ""
        ' The markers include the "Cfan_" and "ILCNT_" prefixes, so compState excludes them and
        ' needs no "_Off" stripping.
        TryExtractBetween(s, "CNC_FAN=Cfan_", ";NO_INT1=ILCNT_", compState)
        compState = SanitizeResponse(compState)
        compState = CollapseRepeats(compState).Trim()

        If probSetVal.Equals(compState) Then
            probModeS = "1"
        ElseIf probSetVal.Equals(" 1") Then
            probModeS = "5"
        Else
            probModeS = "3"
        End If

        '' disp unit
        TryExtractBetween(s, "FD=", "_STAT=", dispUnitS)
        ' CRLF pairs are removed before the "_WH" replacement, so a line break cannot split the
        ' value.
        dispUnitS = dispUnitS.Replace(vbCrLf, "")
        dispUnitS = dispUnitS.Replace("_WH", "  5")
        dispUnitS = SanitizeResponse(dispUnitS)
        dispUnitS = CollapseRepeats(dispUnitS)

        '' mode state
        TryExtractBetween(s, ":DString=", ";CSet=", mode)
        ' "ON_" and "S_" prefixes are dropped from the text between ":DString=" and ";CSet=", as
        ' done for dispUnitS in the status form.
        mode = mode.Replace("ON_", "")
        mode = mode.Replace("S_", "")
        mode = mode.Replace("Menu", "").Replace(vbCr, "").Trim()
        mode = SanitizeResponse(mode)
        mode = CollapseRepeats(mode)

        ret = ""
        ret = ret & "return" & cid & ".setOnOff(" & probModeS & ", '" & cid & "');" ' - on/off state
        ret = ret & "return" & cid & ".setTemperature(" & dispUnitS & ", '" & cid & "');" ' - main temp
        ret = ret & "return" & cid & ".setModeID(" & mode & ", '" & cid & "');" ' - operation state(power mode /refresh/forzen/smart... cooling)
        ret = ret & "return" & cid & ".setTemperatureSet(" & probSetVal & ", '" & cid & "');" ' - set temp
        ret &= ""

        Monitoring.SessionState.LastResult = ""
        Return ret
    End Function

End Class
End Namespace

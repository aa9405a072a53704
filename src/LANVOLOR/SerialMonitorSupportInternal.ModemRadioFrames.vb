' Turns raw modem text replies into five-row report fragments, with one function for GSM-style
' replies and one for replies that name a radio technology. Both follow the same path.
' ClassifyMessage gives the starting signal and error labels, and literal markers found in the
' reply then override them. TryExtractBetween pulls out the text between pairs of markers, and a
' chain of helpers (SanitizeResponse, CollapseRepeats, TrimUnwantedEdges, TrimResponsePrefix)
' cleans each piece. Each row is joined from StringTable pieces with entryNo inserted twice. Both
' functions end by writing a fixed StringTable value to the shared
' Monitoring.SessionState.LastResult.
Namespace LANVOLOR
    Partial Public Class SerialMonitorSupportInternal
        ''' <summary>
        ''' Builds the HTML report fragment for a GSM-style response. entryNo is written into every
        ''' row, and reply is the raw response text. The session's last result is recorded before
        ''' returning.
        ''' </summary>
        Private Function BuildGsmReport(ByVal entryNo As Integer, ByVal reply As String) As String


            Dim result As String = ""
            Dim bHasError As Boolean = False

            Dim nPos As Integer = 0

            Dim srch As String = ""

            Dim sError As String = ""
            Dim sFault As String = ""
            Dim sStatus As String = ""
            Dim sSignal As String = ""
            Dim gin As String = ""

            Dim ss As String = reply
            Dim s0 As String = ""
            Dim s1 As String = ""
            Dim result1 As String = ""

            ' ClassifyMessage receives sError and sSignal before any marker test, so every later
            ' assignment in this function overrides whatever it leaves there.
            Call ClassifyMessage(reply, sError, sSignal)

            'GSM Error
            '    |Signal -67dBm|xx|
            '|Fault **Status|Error|Vbatt=3982mV|STAT=UNDEF|SIM=READY|PIN=READY|FN=FULL|RX=0|TX=0|S=SIM302|V=3_1192B01SIM302M32|Res:6
            '|SMS Out Of Service
            If (reply.IndexOf("Fault **Status|Error") >= 0) Then
                ' This override is not final: the zero-status check further down can still replace
                ' "Error" with "Empty Response".
                sSignal = "Error"
                sError = "Fault"
            End If

            'Ublox Error
            ' |Cell=36cA976|Rscp=7|EcN0=52|MCC=310410|SYS=5200|SB=600|ns=0|
            '   |Fault ***ERROR>4:3|xx|
            '   |Battery Voltage Fail
            ' |Cell=36cA976|Rscp=7|EcN0=52|MCC=310410|SYS=5200|SB=600|ns=0|
            '   |Fault ***ERROR<4:2|xx|
            '   |Battery Voltage Fail
            TryExtractBetween(reply, "|Cell=", "SB=", sStatus)
            ' This is a fallback for a reply whose cell block has no leading pipe. It runs only
            ' when the first extraction left sStatus empty.
            If (sStatus.Equals("")) Then TryExtractBetween(reply, "Cell=", "SB=", sStatus)
            sStatus = sStatus.Replace("|", "")
            sStatus = SanitizeResponse(sStatus)
            ' Every "00" pair is removed, not only padding. For example, "1000" loses both pairs
            ' and becomes "1", and "100" becomes "1".
            sStatus = TrimUnwantedEdges(sStatus).Replace("00", "")
            sStatus = CollapseRepeats(sStatus).Trim()

            ' This runs after the fault-marker override, so a status that ParseIntegerOrZero reads
            ' as 0 wins over the "Error" label set above.
            If ParseIntegerOrZero(sStatus) = 0 Then sSignal = "Empty Response"

            ' The status was read from the full response above. Only the fault and search text
            ' below use the part from "GSM Error" onward. A match at position 0 leaves reply
            ' unchanged.
            nPos = reply.IndexOf("GSM Error")
            If (0 < nPos) Then reply = reply.Substring(nPos)

            'example: |Fault| Cell=323aF61|Rscp=4|EcN0=69|MCC=222010|SYS=2000|SB=890|ns=1|
            '  Fault |Cell=323aF61|Rscp=4|EcN0=69|MCC=222010|SYS=2000|SB=890|ns=1|
            TryExtractBetween(reply, "Fault", "Cell=", sFault)
            ' Pipes and the word "disconnected" are removed before cleanup. CollapseRepeats runs
            ' both before and after TrimResponsePrefix, so the prefix check sees collapsed text
            ' and its output is collapsed again.
            sFault = sFault.Replace("|", "").Replace("disconnected", "").Trim()
            sFault = SanitizeResponse(sFault)
            sFault = CollapseRepeats(sFault).Trim()
            sFault = TrimResponsePrefix(sFault).Trim()
            sFault = CollapseRepeats(sFault)

            ' This reads from the already truncated reply. The text between "Error |" and the next
            ' "Fault" fills the second report row.
            TryExtractBetween(reply, "Error |", "Fault", srch)
            srch = SanitizeResponse(srch)
            srch = CollapseRepeats(srch)
            srch = TrimUnwantedEdges(srch)

            result = ""
            ' Each of the five rows follows the same pattern: an opening piece, entryNo, a piece,
            ' the value, a piece, entryNo, and a closing piece. The row order is signal, search
            ' text, fault, status, error.
            result = result & StringTable.GetString(125560) & entryNo & StringTable.GetString(125578) & sSignal & StringTable.GetString(125584) & entryNo & StringTable.GetString(125604)
            result = result & StringTable.GetString(125610) & entryNo & StringTable.GetString(125622) & srch & StringTable.GetString(125628) & entryNo & StringTable.GetString(125642)
            result = result & StringTable.GetString(125648) & entryNo & StringTable.GetString(125662) & sFault & StringTable.GetString(125668) & entryNo & StringTable.GetString(125684)
            result = result & StringTable.GetString(125690) & entryNo & StringTable.GetString(125706) & sStatus & StringTable.GetString(125712) & entryNo & StringTable.GetString(125730)
            result = result & StringTable.GetString(125736) & entryNo & StringTable.GetString(125750) & sError & StringTable.GetString(125756) & entryNo & StringTable.GetString(125772)
            ' This final table piece is appended once, after all five rows.
            result &= StringTable.GetString(125778)

            ' LastResult gets a fixed table value whatever was parsed, so callers reading session
            ' state cannot tell from it which fields were found.
            Monitoring.SessionState.LastResult = StringTable.GetString(125850)

            Return result
        End Function

        ''' <summary>
        ''' Builds the HTML report fragment for a multi-technology response. Radio type, modem
        ''' version, fault text, cell status and error state each get a row keyed by entryNo.
        ''' </summary>
        Private Function BuildMultiRadioReport(ByVal entryNo As Integer, ByVal reply As String) As String


            Dim result As String = ""
            Dim bHasError As Boolean = False

            Dim nPos As Integer = 0

            Dim sError As String = ""
            Dim sFault As String = ""
            Dim sAltFault As String = ""
            Dim sLteFault As String = ""
            Dim sFullFault As String = ""
            Dim sStatus As String = ""
            Dim sDetail As String = ""
            Dim sSignal As String = ""
            Dim sModemVersion As String = ""
            Dim sInjectTech As String = ""

            Dim ss As String = reply
            Dim s0 As String = ""
            Dim s1 As String = ""

            sInjectTech = "LTE"
            Call ClassifyMessage(reply, sError, sSignal)

            ' The technology checks run in order and the last match wins. A reply with both
            ' "|LTE@" and "|WCDMA@" ends as WCDMA with error "Fault".
            If (reply.IndexOf("|LTE@") >= 0) Then
                sSignal = "LTE"
                sError = "Fault"
            End If

            If (reply.IndexOf("Error GSM|") >= 0) Then
                sSignal = "GSM"
                sError = "Error"
            End If

            ' Only the signal label changes here. A reply with both "Error GSM|" and "Error GPRS|"
            ' ends as GPRS while keeping the error "Error".
            If (reply.IndexOf("Error GPRS|") >= 0) Then sSignal = "GPRS"

            If (reply.IndexOf("|EDGE@") >= 0) Then
                sSignal = "EDGE"
                sError = "Fault"
            End If

            If (reply.IndexOf("|WCDMA@") >= 0) Then
                sSignal = "WCDMA"
                sError = "Fault"
            End If

            ' The LTE fault text is tried with the longer marker first. Only the fallback form has
            ' its pipes stripped at this point.
            TryExtractBetween(reply, "Fault ***LTE>4:1", "|Cell=", sLteFault)
            If (sLteFault.Equals("")) Then
                TryExtractBetween(reply, "Fault *LTE:", "|Cell=", sLteFault)
                sLteFault = sLteFault.Replace("|", "").Trim()
            End If
            TryExtractBetween(reply, StringTable.GetString(126068), StringTable.GetString(126084), sAltFault)
            If (sAltFault.Equals("")) Then
                TryExtractBetween(reply, StringTable.GetString(126096), StringTable.GetString(126108), sAltFault)
                sAltFault = sAltFault.Replace(StringTable.GetString(126114), "").Trim()
            End If
            sAltFault = sAltFault.Replace(StringTable.GetString(126120), "").Replace(StringTable.GetString(126126), "").Trim()
            sAltFault = SanitizeResponse(sAltFault)
            sAltFault = CollapseRepeats(sAltFault).Trim()
            sLteFault = sLteFault.Replace(StringTable.GetString(126132), "").Replace(StringTable.GetString(126138), "").Trim()
            sLteFault = SanitizeResponse(sLteFault)
            sLteFault = CollapseRepeats(sLteFault).Trim()
            ' The alternate fault text is passed first and the LTE fault text second. The merged
            ' result then goes through the same cleanup chain used for the GSM fault.
            sFault = MergeUniqueLines(sAltFault, sLteFault)
            sFault = sFault.Replace(StringTable.GetString(126144), "").Replace(StringTable.GetString(126150), "").Trim()
            sFault = SanitizeResponse(sFault)
            sFault = CollapseRepeats(sFault).Trim()
            sFault = TrimResponsePrefix(sFault).Trim()
            sFault = CollapseRepeats(sFault)

            ' The status is extracted and cleaned exactly as in BuildGsmReport, including the
            ' fallback without a pipe and the removal of every "00".
            TryExtractBetween(reply, "|Cell=", "SB=", sStatus)
            If (sStatus.Equals("")) Then TryExtractBetween(reply, "Cell=", "SB=", sStatus)
            TryExtractBetween(reply, StringTable.GetString(126192), StringTable.GetString(126204), sDetail)
            sStatus = sStatus.Replace("|", "")
            sStatus = SanitizeResponse(sStatus)
            sStatus = TrimUnwantedEdges(sStatus).Replace("00", "")
            sStatus = CollapseRepeats(sStatus).Trim()

            ' A status read as 0 resets the row to "GSM", overriding any technology label matched
            ' above. sError keeps its value.
            If ParseIntegerOrZero(sStatus) = 0 Then sSignal = "GSM"

            ' The modem version is the text after the version marker, up to the next pipe.
            TryExtractBetween(reply, "ME Version >Rigado:", "|", sModemVersion)
            sModemVersion = SanitizeResponse(sModemVersion)
            sModemVersion = CollapseRepeats(sModemVersion)
            sModemVersion = TrimUnwantedEdges(sModemVersion)

            TryExtractBetween(reply, "L)>4:", ">Rigado", sFullFault)
            ' The fallback uses a looser start marker and an end marker with a trailing colon. It
            ' applies only when the first pattern yielded nothing.
            If (sFullFault.Equals("")) Then TryExtractBetween(reply, ")>4:", ">Rigado:", sFullFault)
            sFullFault = SanitizeResponse(sFullFault)
            sFullFault = CollapseRepeats(sFullFault)
            nPos = sFullFault.IndexOf(StringTable.GetString(126294))
            ' The text is cut at the first occurrence of the table marker. A match at position 0
            ' empties sFullFault, which then skips the append below.
            If (0 <= nPos) Then sFullFault = sFullFault.Substring(0, nPos)
            If (Not sFullFault.Equals("")) Then
                ' The full fault is appended after a table separator only when some text remains.
                ' Repeats are then collapsed again across the joined text.
                sFault = sFault & StringTable.GetString(126316) & sFullFault
                sFault = CollapseRepeats(sFault)
            End If

            result = ""
            ' The rows are radio type, modem version, fault, status and error, each built with
            ' entryNo twice, as in the GSM report.
            result = result & StringTable.GetString(126322) & entryNo & StringTable.GetString(126340) & sSignal & StringTable.GetString(126346) & entryNo & StringTable.GetString(126366)
            result = result & StringTable.GetString(126372) & entryNo & StringTable.GetString(126384) & sModemVersion & StringTable.GetString(126390) & entryNo & StringTable.GetString(126404)
            result = result & StringTable.GetString(126410) & entryNo & StringTable.GetString(126424) & sFault & StringTable.GetString(126430) & entryNo & StringTable.GetString(126446)
            result = result & StringTable.GetString(126452) & entryNo & StringTable.GetString(126468) & sStatus & StringTable.GetString(126474) & entryNo & StringTable.GetString(126492)
            result = result & StringTable.GetString(126498) & entryNo & StringTable.GetString(126512) & sError & StringTable.GetString(126518) & entryNo & StringTable.GetString(126534)
            result &= StringTable.GetString(126540)

            ' As in BuildGsmReport, LastResult receives a fixed table value whatever the outcome
            ' of parsing.
            Monitoring.SessionState.LastResult = StringTable.GetString(126612)

            Return result
        End Function

    End Class
End Namespace

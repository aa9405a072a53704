' Three private builders turn a raw serial monitor response into a tagged report, one per section
' header the response carries. Each finds its header, cuts the text to start there, and pulls out
' the tokens with the shared helpers TryExtractBetween, SanitizeResponse, TrimUnwantedEdges,
' CollapseRepeats and TrimResponsePrefix. It then wraps each token in tags numbered by ttipo and
' appends a fixed trailer from StringTable. Every builder returns "Not Found Model" when a
' required marker is missing. Only a completed report sets Monitoring.SessionState.LastResult to
' "*".
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
        Private Function BuildSerialReport(ByVal ttipo As Integer, ByVal tmsg As String) As String
            Dim NuovoMsg As String = ""
            Dim Fw As String = ""
            Dim sorg As String = ""
            Dim provd As String = ""
            Dim firmw As String = ""
            Dim lstr As String = ""
            Dim data As String = ""
            Dim p As Integer = 0


            p = 0
            ' Everything before the header is dropped, so later searches cannot match text from an
            ' earlier section.
            p = tmsg.IndexOf("SEZ        VENERE 3    LEAD")
            If p < 0 Then Return "Not Found Model"

            tmsg = tmsg.Substring(p)


            TryExtractBetween(tmsg, "SEZ        VENERE 3    LEAD", "FIRM", provd)
            ' If nothing was found between the header and "FIRM", the span up to "SER" is tried
            ' instead.
            If provd.Equals("") Then
                TryExtractBetween(tmsg, "SEZ        VENERE 3    LEAD", "SER", provd)
            End If
            provd = SanitizeResponse(provd)
            ' Every "2" character is removed from the value, not only a leading or trailing one.
            provd = TrimUnwantedEdges(provd).Replace("2", "")
            provd = CollapseRepeats(provd).Trim()

            TryExtractBetween(tmsg, "FIRM", "SER CH", Fw)
            Fw = SanitizeResponse(Fw)
            Fw = TrimUnwantedEdges(Fw)

            sorg = ""
            data = ""
            TryExtractBetween(tmsg, "SER CH", " ", sorg)
            ' The second lookup is anchored on "SER CH" plus the first token and a space, so data
            ' is the word after sorg.
            TryExtractBetween(tmsg, "SER CH" & sorg & " ", " ", data)
            sorg = sorg.Replace("/C", "")
            data = data.Replace("/C", "")
            ' The two words are swapped when sorg holds "ES" or "MF" and data holds "MA". For
            ' example, sorg "ES1" and data "MA2" give "MA2 ES1"; otherwise the result is "ES1
            ' MA2".
            If ((sorg.IndexOf("ES") >= 0 Or sorg.IndexOf("MF") >= 0)) And (data.IndexOf("MA") >= 0) Then
                firmw = data & " " & sorg
            Else
                firmw = sorg & " " & data
            End If
            firmw = firmw.Replace("S1A", "").Replace("MT-I", "ULDC").Trim()
            firmw = SanitizeResponse(firmw)
            firmw = CollapseRepeats(firmw).Trim()
            firmw = TrimResponsePrefix(firmw).Trim()
            lstr = ""
            ' The stp tag gets "DATA" when "DMC DATA" appears anywhere after the header, and stays
            ' empty otherwise.
            If tmsg.IndexOf("DMC DATA") >= 0 Then
                lstr = "DATA"
            End If
            NuovoMsg = ""
            ' The tag names carry ttipo, so ttipo 3 gives "<dev3>...</dev3>".
            NuovoMsg = NuovoMsg & "<dev" & ttipo & ">" & Fw & "</dev" & ttipo & ">"
            NuovoMsg = NuovoMsg & "<fir" & ttipo & ">" & firmw & "</fir" & ttipo & ">"
            NuovoMsg = NuovoMsg & "<rfw" & ttipo & ">" & provd & "</rfw" & ttipo & ">"
            NuovoMsg = NuovoMsg & "<stp" & ttipo & ">" & lstr & "</stp" & ttipo & ">"
            NuovoMsg = NuovoMsg & StringTable.GetString(178094)

            ' The early "Not Found Model" returns leave LastResult unchanged.
            Monitoring.SessionState.LastResult = "*"
            Return NuovoMsg
        End Function
        Private Function BuildLegacySerialReport(ByVal ttipo As Integer, ByVal tmsg As String) As String
            Dim NuovoMsg As String = ""
            Dim sorg As String = ""
            Dim provd As String = ""
            Dim data As String = ""
            Dim p As Integer = 0


            p = 0
            ' This search has no "LEAD", but the extraction below anchors on the longer header
            ' text that includes it.
            p = tmsg.IndexOf("SEZ         AZZURRA")
            If p < 0 Then Return "Not Found Model"

            tmsg = tmsg.Substring(p)


            TryExtractBetween(tmsg, "SEZ         AZZURRA     LEAD", " ", provd)
            provd = SanitizeResponse(provd)
            provd = TrimUnwantedEdges(provd).Replace(StringTable.GetString(178254), "")
            provd = CollapseRepeats(provd).Trim()

            ' tmsg is cut to start at the first "SER ". sorg is then the text before the first
            ' space in what remains.
            p = tmsg.IndexOf("SER ")
            If p < 0 Then Return "Not Found Model"
            tmsg = tmsg.Substring(p)
            p = tmsg.IndexOf(" ")
            If p < 0 Then Return "Not Found Model"

            sorg = tmsg.Substring(0, p)
            sorg = sorg.Replace("DMC DATA", "")
            sorg = SanitizeResponse(sorg)
            sorg = TrimUnwantedEdges(sorg)

            p = tmsg.IndexOf("COP")
            If p < 0 Then Return "Not Found Model"
            ' The first character of the "COP" match is dropped and "RB" is put in front, so the
            ' text now begins "RBOP".
            tmsg = tmsg.Substring(p + 1)
            tmsg = "RB" & tmsg

            TryExtractBetween(tmsg, "COP", "SER", data)
            If data.Equals("") Then TryExtractBetween(tmsg, "COP", "SP", data)

            data = data.Replace("COP", "").Replace("SER", "").Trim()
            data = SanitizeResponse(data)
            data = CollapseRepeats(data).Trim()
            ' Only the first word is kept, so "1.23 X" becomes "1.23".
            p = data.IndexOf(" ")
            If p >= 0 Then
                data = data.Substring(0, p).Trim()
            End If
            data = TrimResponsePrefix(data).Trim()

            NuovoMsg = ""
            NuovoMsg = NuovoMsg & "<dev" & ttipo & ">" & sorg & "</dev" & ttipo & ">"
            NuovoMsg = NuovoMsg & "<fir" & ttipo & ">" & data & "</fir" & ttipo & ">"
            NuovoMsg = NuovoMsg & "<rfw" & ttipo & ">" & provd & "</rfw" & ttipo & ">"
            NuovoMsg = NuovoMsg & StringTable.GetString(178630)

            Monitoring.SessionState.LastResult = "*"
            Return NuovoMsg
        End Function
        Private Function BuildExtendedSerialReport(ByVal ttipo As Integer, ByVal tmsg As String) As String
            Dim NuovoMsg As String = ""
            Dim Fw As String = ""
            Dim sorg As String = ""
            Dim provd As String = ""
            Dim lstr As String = ""
            Dim data As String = ""
            Dim prg As String = ""
            Dim p As Integer = 0

            p = 0

            ' Fw and lstr come from the full message before any cutting. Fw is only used in the
            ' trailer, and lstr can be replaced by "SS" further down.
            ClassifyMessage(tmsg, Fw, lstr)

            p = tmsg.IndexOf("SEZ         TITANIA")
            If p < 0 Then Return "Not Found Model"

            tmsg = tmsg.Substring(p)
            ' sez keeps the section from the header onward, because tmsg is shortened again below
            ' and the later program lookup needs the header.
            Dim sez As String = tmsg

            p = tmsg.IndexOf("SER ")
            If p < 0 Then Return "Not Found Model"
            ' Skipping one character leaves tmsg starting with "ER ", so the first word is "ER".
            ' The branch below then steps past it, which makes sorg the word after "SER ". For
            ' example, "SER AB12 ..." gives "AB12".
            tmsg = tmsg.Substring(p + 1)
            p = tmsg.IndexOf(" ")
            If p < 0 Then Return "Not Found Model"

            sorg = tmsg.Substring(0, p)
            If sorg.Equals("ER") Then
                p = tmsg.IndexOf(" ")
                If p < 0 Then Return "Not Found Model"
                tmsg = tmsg.Substring(p + 1)
                p = tmsg.IndexOf(" ")
                If p < 0 Then Return "Not Found Model"
                sorg = tmsg.Substring(0, p)
            End If
            ' A token of 28 or more characters is rejected as not a model.
            If sorg.Length >= 28 Then Return "Not Found Model"

            sorg = SanitizeResponse(sorg)
            sorg = TrimUnwantedEdges(sorg)

            p = tmsg.IndexOf(" ")
            If p < 0 Then Return "Not Found Model"

            tmsg = tmsg.Substring(p + 1)
            ' tmsg now begins just after sorg and its space, with "TI" put in front.
            tmsg = "TI" & tmsg

            TryExtractBetween(tmsg, "SER ", "SER", data)
            If data.Equals("") Then TryExtractBetween(tmsg, "SER ", "SP", data)

            ' Text from " XP5" onward is dropped.
            p = data.IndexOf(" XP5")
            If p >= 0 Then
                data = data.Substring(0, p)
            End If
            data = data.Replace("SER ", "").Replace("SP", "").Trim()
            data = SanitizeResponse(data)
            data = CollapseRepeats(data).Trim()
            data = TrimResponsePrefix(data).Trim()
            data = CleanDelimitedValue(data)


            TryExtractBetween(tmsg, "SP444", "SP", provd)
            provd = SanitizeResponse(provd)
            provd = TrimUnwantedEdges(provd).Replace(StringTable.GetString(179190), "")
            provd = CollapseRepeats(provd).Trim()

            ' When no "SER " is left in data, the text between the header and "11C" in sez is
            ' appended, if there is any.
            If data.IndexOf("SER ") < 0 Then
                TryExtractBetween(sez, "SEZ         TITANIA", "11C", prg)
                prg = SanitizeResponse(prg)
                prg = CollapseRepeats(prg)
                If Not prg.Equals("") Then
                    data = data & " " & prg
                    data = CollapseRepeats(data)
                End If
            Else
                data = data.Replace("SER ", "")
                data = CollapseRepeats(data)
            End If

            If tmsg.IndexOf("SS") >= 0 Then lstr = "SS"
            NuovoMsg = ""
            ' The fields go into different tags than in the other two builders: lstr goes in dev,
            ' sorg in fir, data in rfw and provd in stp.
            NuovoMsg = NuovoMsg & "<dev" & ttipo & ">" & lstr & "</dev" & ttipo & ">"
            NuovoMsg = NuovoMsg & "<fir" & ttipo & ">" & sorg & "</fir" & ttipo & ">"
            NuovoMsg = NuovoMsg & "<rfw" & ttipo & ">" & data & "</rfw" & ttipo & ">"
            NuovoMsg = NuovoMsg & "<stp" & ttipo & ">" & provd & "</stp" & ttipo & ">"
            ' Fw is embedded in the trailer between StringTable pieces, with ttipo repeated twice.
            NuovoMsg = NuovoMsg & StringTable.GetString(179434) & ttipo & StringTable.GetString(179448) & Fw & StringTable.GetString(179454) & ttipo & StringTable.GetString(179470)
            NuovoMsg = NuovoMsg & StringTable.GetString(179476)

            Monitoring.SessionState.LastResult = "*"
            Return NuovoMsg
        End Function
    End Class
End Namespace

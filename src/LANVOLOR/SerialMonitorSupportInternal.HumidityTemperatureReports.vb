' Builds a text report for device number devv from a raw serial read by finding anchor markers,
' cutting the hu, temp and one more field (pnss, or sTmp in the extended variant) out from between
' marker pairs, and joining them with the device number. Each marker is a LOP call. Each search
' works on the text left after the previous cut, so markers must appear in order. The extracted
' values go through the shared cleanup helpers in a fixed order before they are concatenated. A
' missing required anchor makes a method return its own LOP-produced string at once, without
' touching Monitoring.SessionState.LastResult. On success, a fixed LOP value is written to that
' shared property just before the report is returned.
Imports System.IO.Ports
Imports leadcalls3.leadcalls3
Imports System.Drawing.Text

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Requires two anchors in sequence and tries up to five marker pairs for hu. The first report
    ''' field here is sTmp, taken from the text at or after the second anchor.
    ''' </summary>
    Private Function ParseSerialReportExtended(ByVal devv As Integer, ByVal sReadIn As String) As String
        Dim sTmp As String
        Dim itmp As Integer
        Dim pnss, temp, hu, p, water As String
        Dim sText As String = ""
        pnss = ""
        sTmp = ""
        hu = ""
        temp = ""
        p = ""
        water = ""
        Dim HUMC As String = ""
        Dim APTC As String = ""
        Dim watertemp As String = ""
        itmp = 0
        ' When the anchor is at index 12, Substring(12) drops the first 12 characters. The next
        ' search then sees only text from the anchor onward, so a second-anchor match that appears
        ' earlier is ignored.
        itmp = sReadIn.IndexOf(LOP("5cF5"))
        If (itmp < 0) Then
            Return LOP("4xBaAg")
        End If

        sReadIn = sReadIn.Substring(itmp)
        itmp = sReadIn.IndexOf(LOP("y9ULk6"))
        ' Each early return gives a different LOP value, so a caller can tell which anchor was
        ' missing. LastResult is left as it was.
        If (itmp < 0) Then
            Return LOP("VlBxRm")
        End If
        sReadIn = sReadIn.Substring(itmp)
        ' sTmp goes through SanitizeResponse, TrimUnwantedEdges and CollapseRepeats in that order.
        ' It does not go through TrimResponsePrefix, which is applied only to hu.
        TryExtractBetween(sReadIn, LOP("LmiaIe"), LOP("Us37HA"), sTmp)
        sTmp = SanitizeResponse(sTmp)
        sTmp = TrimUnwantedEdges(sTmp)
        sTmp = CollapseRepeats(sTmp)
        TryExtractBetween(sReadIn, LOP("9VYRle"), LOP("lMSORa"), hu)

        ' The fallback pairs run only while hu is still empty. The first pair that yields text
        ' wins, and the pairs after it are skipped.
        If hu.Equals("") Then
            TryExtractBetween(sReadIn, LOP("7MI13R"), LOP("irUXmO"), hu)
        End If
        If hu.Equals("") Then
            TryExtractBetween(sReadIn, LOP("97s7VH"), LOP("vf1yHM"), hu)
        End If
        If hu.Equals("") Then
            TryExtractBetween(sReadIn, LOP("ZxsJ3z"), LOP("YYIot7"), hu)
        End If
        If hu.Equals("") Then
            TryExtractBetween(sReadIn, LOP("ZS4pfU"), LOP("iNbhhs"), hu)
        End If
        ' When hu contains a given marker, hu is cut off where a second marker starts and then
        ' trimmed. The four checks run one after another, so a later cut works on the result of an
        ' earlier one.
        If hu.IndexOf(LOP("E1IbJA")) >= 0 Then
            itmp = hu.IndexOf(LOP("S0DM6h"))
            hu = hu.Substring(0, itmp).Trim
        End If
        If hu.IndexOf(LOP("stjou5")) >= 0 Then
            itmp = hu.IndexOf(LOP("uQNRoI"))
            hu = hu.Substring(0, itmp).Trim
        End If
        If hu.IndexOf(LOP("5Pgrg3")) >= 0 Then
            itmp = hu.IndexOf(LOP("QQGKJd"))
            hu = hu.Substring(0, itmp).Trim
        End If
        If hu.IndexOf(LOP("69FCHp")) >= 0 Then
            itmp = hu.IndexOf(LOP("XknwFa"))
            hu = hu.Substring(0, itmp).Trim
        End If
        ' hu is cleaned only after all cuts, so the cleanup helpers see the shortened value.
        hu = SanitizeResponse(hu)
        hu = CollapseRepeats(hu)
        hu = TrimResponsePrefix(hu)

        TryExtractBetween(sReadIn, LOP("Dem3a2"), LOP("LeTG21"), temp)

        temp = SanitizeResponse(temp)
        ' A LOP-produced substring is removed after edge trimming and before CollapseRepeats. The
        ' final Trim then strips any whitespace the removal left behind.
        temp = TrimUnwantedEdges(temp).Replace(LOP("e4Kq5i"), "")
        temp = CollapseRepeats(temp).Trim
        If temp.Equals(LOP("EelDNg")) Then
            watertemp = LOP("xp8ZVy")
        Else
            watertemp = LOP("ytPuOR")
        End If
        sText = ""
        ' Each group is eight pieces: the text so far, a marker, devv, a marker, the value, a
        ' marker, devv, and a marker. With devv = 3, CStr gives "3", so it appears twice per group
        ' and six times in the report.
        Dim firstParts() As String = New String(7) {}
        firstParts(0) = sText
        firstParts(1) = LOP("b3TVRu")
        firstParts(2) = CStr(devv)
        firstParts(3) = LOP("GTitpF")
        firstParts(4) = sTmp
        firstParts(5) = LOP("d8PKvf")
        firstParts(6) = CStr(devv)
        firstParts(7) = LOP("Uiow5v")
        sText = String.Concat(firstParts)
        ' The hu group is appended after the first-field group, so the field order in the output
        ' is first field, hu, then temp.
        Dim humidityParts() As String = New String(7) {}
        humidityParts(0) = sText
        humidityParts(1) = LOP("wCkukL")
        humidityParts(2) = CStr(devv)
        humidityParts(3) = LOP("YoD8o0")
        humidityParts(4) = hu
        humidityParts(5) = LOP("32SA4f")
        humidityParts(6) = CStr(devv)
        humidityParts(7) = LOP("BXPJS0")
        sText = String.Concat(humidityParts)
        Dim temperatureParts() As String = New String(7) {}
        temperatureParts(0) = sText
        temperatureParts(1) = LOP("hON1eK")
        temperatureParts(2) = CStr(devv)
        temperatureParts(3) = LOP("57ylu8")
        temperatureParts(4) = temp
        temperatureParts(5) = LOP("ssa3DU")
        temperatureParts(6) = CStr(devv)
        temperatureParts(7) = LOP("BMVq0q")
        sText = String.Concat(temperatureParts)
        ' A closing LOP piece follows the three groups. It is appended only on the success path.
        sText &= LOP("l4yxn8")
        ' This shared property is set only when all anchors were found. A caller reading it after
        ' an early return sees the value from an earlier call.
        Monitoring.SessionState.LastResult = LOP("UPHOet")
        Return sText
    End Function
    ''' <summary>
    ''' Needs one anchor before the first field and a second one after it. Only two marker pairs are
    ''' tried for hu.
    ''' </summary>
    Private Function ParseSerialReportShort(ByVal devv As Integer, ByVal sReadIn As String) As String
        Dim itmp As Integer
        Dim pnss, temp, hu, p, water As String
        Dim sText As String = ""
        pnss = ""
        hu = ""
        temp = ""
        p = ""
        water = ""
        Dim HUMC As String = ""
        Dim APTC As String = ""
        Dim watertemp As String = ""
        itmp = 0
        itmp = sReadIn.IndexOf(LOP("fYhmVr"))
        If (itmp < 0) Then
            Return LOP("EZCk84")
        End If

        sReadIn = sReadIn.Substring(itmp)

        ' pnss is extracted before the second cut, while the text still starts at the first
        ' anchor. That lets pnss come from text the later cut throws away.
        TryExtractBetween(sReadIn, LOP("2sQuso"), LOP("huhZmN"), pnss)
        pnss = SanitizeResponse(pnss)
        pnss = TrimUnwantedEdges(pnss)
        pnss = CollapseRepeats(pnss)
        itmp = sReadIn.IndexOf(LOP("V1nVZL"))
        If (itmp < 0) Then
            Return LOP("YgrXX0")
        End If

        ' The +1 skips only the first character of the second anchor. If the anchor is at index 5
        ' of a 20-character string, 14 characters remain.
        sReadIn = sReadIn.Substring(itmp + 1)

        ' A LOP piece is put back in front of the cut text, so the hu and temp marker searches can
        ' match at its very start.
        sReadIn = LOP("hfctTr") & sReadIn
        TryExtractBetween(sReadIn, LOP("uNwW11"), LOP("pBuppl"), hu)

        If hu.Equals("") Then
            TryExtractBetween(sReadIn, LOP("sqwvXZ"), LOP("qo5srX"), hu)
        End If
        ' Cleanup happens whether or not either pair matched, so an empty hu is passed through the
        ' helpers unchanged in form.
        hu = SanitizeResponse(hu)
        hu = CollapseRepeats(hu)
        hu = TrimResponsePrefix(hu)
        TryExtractBetween(sReadIn, LOP("BYzBms"), LOP("6bPnud"), temp)
        temp = SanitizeResponse(temp)
        ' As in the extended variant, a LOP substring is removed from temp between edge trimming
        ' and collapsing.
        temp = TrimUnwantedEdges(temp).Replace(LOP("A3vKiE"), "")
        temp = CollapseRepeats(temp).Trim
        If temp.Equals(LOP("3OKxAY")) Then
            watertemp = LOP("Ct8vfW")
        Else
            watertemp = LOP("OK0F9s")
        End If
        sText = ""
        Dim firstParts() As String = New String(7) {}
        firstParts(0) = sText
        firstParts(1) = LOP("I6rOgR")
        firstParts(2) = CStr(devv)
        firstParts(3) = LOP("Eb8cEo")
        firstParts(4) = pnss
        firstParts(5) = LOP("iUwx1W")
        firstParts(6) = CStr(devv)
        firstParts(7) = LOP("rfYSZW")
        sText = String.Concat(firstParts)
        Dim humidityParts() As String = New String(7) {}
        humidityParts(0) = sText
        humidityParts(1) = LOP("T5AuUW")
        humidityParts(2) = CStr(devv)
        humidityParts(3) = LOP("LAH0X0")
        humidityParts(4) = hu
        humidityParts(5) = LOP("sffa8F")
        humidityParts(6) = CStr(devv)
        humidityParts(7) = LOP("CZF4kz")
        sText = String.Concat(humidityParts)
        Dim temperatureParts() As String = New String(7) {}
        temperatureParts(0) = sText
        temperatureParts(1) = LOP("oZwK57")
        temperatureParts(2) = CStr(devv)
        temperatureParts(3) = LOP("ok5Zi4")
        temperatureParts(4) = temp
        temperatureParts(5) = LOP("niFaxd")
        temperatureParts(6) = CStr(devv)
        temperatureParts(7) = LOP("dd7cip")
        sText = String.Concat(temperatureParts)
        sText &= LOP("kPS27B")
        Monitoring.SessionState.LastResult = LOP("1ELUfw")
        Return sText
    End Function
    ''' <summary>
    ''' Needs a single anchor. It reads hu, pnss and temp from the same remaining text, with
    ''' fallback pairs for hu and for pnss.
    ''' </summary>
    Private Function ParseSerialReportBasic(ByVal devv As Integer, ByVal sReadIn As String) As String
        Dim itmp As Integer
        Dim pnss, temp, hu, p, water As String
        Dim sText As String = ""
        pnss = ""
        hu = ""
        temp = ""
        p = ""
        water = ""
        Dim HUMC As String = ""
        Dim APTC As String = ""
        Dim watertemp As String = ""
        itmp = 0
        itmp = sReadIn.IndexOf(LOP("lELEkL"))
        If (itmp < 0) Then
            Return LOP("CA6Q1J")
        End If

        sReadIn = sReadIn.Substring(itmp)

        TryExtractBetween(sReadIn, LOP("nrpcgN"), LOP("5xJGdQ"), hu)

        ' The fallbacks are nested, so the third pair is tried only when both earlier pairs left
        ' hu empty.
        If hu.Equals("") Then
            TryExtractBetween(sReadIn, LOP("CPhZqq"), LOP("ERWvWL"), hu)
            If hu.Equals("") Then
                TryExtractBetween(sReadIn, LOP("2EH9PS"), LOP("GBIX7a"), hu)
            End If
        End If
        hu = SanitizeResponse(hu)
        hu = CollapseRepeats(hu)
        hu = TrimResponsePrefix(hu)
        ' pnss is searched in the same text as hu. The order of these extractions does not limit
        ' where each field may appear after the anchor.
        TryExtractBetween(sReadIn, LOP("UkSppv"), LOP("lfWg6O"), pnss)

        ' There is only one fallback pair for pnss. It runs only when the first pair produced an
        ' empty value.
        If pnss.Equals("") Then TryExtractBetween(sReadIn, LOP("WbL4p5"), LOP("J8aP3a"), pnss)
        pnss = SanitizeResponse(pnss)
        pnss = TrimUnwantedEdges(pnss)
        pnss = CollapseRepeats(pnss)
        TryExtractBetween(sReadIn, LOP("N7dKHh"), LOP("ykgyFO"), temp)

        temp = SanitizeResponse(temp)
        ' Unlike the extended and short variants, temp here has no substring removed after
        ' TrimUnwantedEdges.
        temp = TrimUnwantedEdges(temp)
        temp = CollapseRepeats(temp).Trim
        If temp.Equals(LOP("5yYyiC")) Then
            watertemp = LOP("P7lhok")
        Else
            watertemp = LOP("I1Aogh")
        End If
        sText = ""
        Dim firstParts() As String = New String(7) {}
        firstParts(0) = sText
        firstParts(1) = LOP("rVgasv")
        firstParts(2) = CStr(devv)
        firstParts(3) = LOP("o5q5WV")
        firstParts(4) = pnss
        firstParts(5) = LOP("E3JVWN")
        firstParts(6) = CStr(devv)
        firstParts(7) = LOP("JiIWNo")
        sText = String.Concat(firstParts)
        Dim humidityParts() As String = New String(7) {}
        humidityParts(0) = sText
        humidityParts(1) = LOP("xtRam6")
        humidityParts(2) = CStr(devv)
        humidityParts(3) = LOP("Jiia15")
        humidityParts(4) = hu
        humidityParts(5) = LOP("P9OLtV")
        humidityParts(6) = CStr(devv)
        humidityParts(7) = LOP("vQxPlV")
        sText = String.Concat(humidityParts)
        Dim temperatureParts() As String = New String(7) {}
        temperatureParts(0) = sText
        temperatureParts(1) = LOP("eTGgX0")
        temperatureParts(2) = CStr(devv)
        temperatureParts(3) = LOP("q1rqZB")
        temperatureParts(4) = temp
        temperatureParts(5) = LOP("T0ZhbX")
        temperatureParts(6) = CStr(devv)
        temperatureParts(7) = LOP("Ypsi8I")
        sText = String.Concat(temperatureParts)
        sText &= LOP("ZmvKed")
        Monitoring.SessionState.LastResult = LOP("9PNcTj")
        Return sText
    End Function
    ''' <summary>
    ''' Needs two anchors in sequence. Each field gets exactly one marker pair, with no fallbacks.
    ''' </summary>
    Private Function ParseSerialReportCompact(ByVal devv As Integer, ByVal sReadIn As String) As String
        Dim sTmp As String
        Dim itmp As Integer
        Dim pnss, temp, hu, p, water As String
        Dim sText As String = ""
        pnss = ""
        sTmp = ""
        hu = ""
        temp = ""
        p = ""
        water = ""
        Dim HUMC As String = ""
        Dim APTC As String = ""
        Dim watertemp As String = ""
        itmp = 0
        itmp = sReadIn.IndexOf(LOP("iKCL9M"))
        If (itmp < 0) Then
            Return LOP("URpk43")
        End If

        sReadIn = sReadIn.Substring(itmp)
        itmp = sReadIn.IndexOf(LOP("mgyN8X"))
        If (itmp < 0) Then
            Return LOP("YjtQaU")
        End If

        sReadIn = sReadIn.Substring(itmp)
        TryExtractBetween(sReadIn, LOP("7iyazv"), LOP("mOiitP"), hu)

        ' A LOP substring is removed from hu before cleanup, so the helpers never see it.
        hu = hu.Replace(LOP("6gtn5L"), "")

        hu = SanitizeResponse(hu)
        hu = CollapseRepeats(hu)
        hu = TrimResponsePrefix(hu)
        ' pnss and temp are both read from the text after the second anchor. Cleaning them matches
        ' the basic variant.
        TryExtractBetween(sReadIn, LOP("Itecce"), LOP("iPUSNW"), pnss)
        pnss = SanitizeResponse(pnss)
        pnss = TrimUnwantedEdges(pnss)
        pnss = CollapseRepeats(pnss)
        TryExtractBetween(sReadIn, LOP("kFa1fh"), LOP("xoqCyM"), temp)
        temp = SanitizeResponse(temp)
        temp = TrimUnwantedEdges(temp)
        temp = CollapseRepeats(temp).Trim
        If temp.Equals(LOP("sGs88t")) Then
            watertemp = LOP("O9HqTW")
        Else
            watertemp = LOP("ImPGYk")
        End If
        sText = ""
        Dim firstParts() As String = New String(7) {}
        firstParts(0) = sText
        firstParts(1) = LOP("WMiO2Z")
        firstParts(2) = CStr(devv)
        firstParts(3) = LOP("JqPr51")
        firstParts(4) = pnss
        firstParts(5) = LOP("5yBoAw")
        firstParts(6) = CStr(devv)
        firstParts(7) = LOP("6Z0Q94")
        sText = String.Concat(firstParts)
        Dim humidityParts() As String = New String(7) {}
        humidityParts(0) = sText
        humidityParts(1) = LOP("JKfrpj")
        humidityParts(2) = CStr(devv)
        humidityParts(3) = LOP("cRLNDe")
        humidityParts(4) = hu
        humidityParts(5) = LOP("99kmJM")
        humidityParts(6) = CStr(devv)
        humidityParts(7) = LOP("TDmATF")
        sText = String.Concat(humidityParts)
        Dim temperatureParts() As String = New String(7) {}
        temperatureParts(0) = sText
        temperatureParts(1) = LOP("uUCsnP")
        temperatureParts(2) = CStr(devv)
        temperatureParts(3) = LOP("Nd5crB")
        temperatureParts(4) = temp
        temperatureParts(5) = LOP("5zspAR")
        temperatureParts(6) = CStr(devv)
        temperatureParts(7) = LOP("sWOq6P")
        sText = String.Concat(temperatureParts)
        sText &= LOP("7hxIPK")
        ' This fixed value is written last, after the report string is complete, and then the
        ' report is returned.
        Monitoring.SessionState.LastResult = LOP("Pm8MzH")
        Return sText
    End Function
End Class
End Namespace

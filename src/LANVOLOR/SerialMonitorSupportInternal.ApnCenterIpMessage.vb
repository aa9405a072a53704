' Turns a device's reply text into a settings message holding an access point, a server IP segment
' and a centre IP, plus the apn and User values passed to ClassifyMessage. The reply is first
' reduced by CollapseRepeats and its line endings are normalised. Each value is then found with
' ExtractSegment on a marker string and cut down with TrimUnwantedEdges, trying several markers in
' turn. If any of the three searched values is empty, a fixed not-found string is returned.
' Otherwise the values are joined with table strings and entryNo, and
' Monitoring.SessionState.LastResult is set to "OK".
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    Private Function BuildApnSettingsMessage(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim accessPoint As String = ""
        Dim text As String = ""
        Dim apn As String = ""
        Dim User As String = ""
        Dim CenterIP As String = ""
        Dim strIP As String = ""
        Dim strResult As String = ""


        ' Repeats are collapsed before any search, so every marker lookup below runs on the
        ' reduced text.
        text = CollapseRepeats(reply)

        ' Each CRLF pair becomes a single CR here; the LF and doubled-CR cleanup further down
        ' changes only text, not strippedText.
        text = text.Replace(Chr(13) & Chr(10), Chr(13))


        ClassifyMessage(text, apn, User)

        ' strippedText is taken before the LF and doubled-CR cleanup below, so lookups in
        ' strippedText see the text as it was at this point.
        Dim strippedText As String = text.Replace("APN=", "")


        ' The Chinese marker also starts this lookup, but the segment is always extracted using
        ' the "IP=" key.
        If text.IndexOf("IP=") >= 0 Or text.IndexOf("中心端地址") >= 0 Then strIP = ExtractSegment(text, "IP=")

        ' This fallback runs only when the first lookup found nothing, and it reads the value
        ' after "%serverIPAdd:".
        If strIP.Equals("") And (text.IndexOf("%GPRS_Settings") >= 0 Or text.IndexOf("服务器IP地址") >= 0) Then strIP = ExtractSegment(text, "%serverIPAdd:")



        If strIP.IndexOf("CenterIP:") >= 0 Then
            strIP = strIP.Substring(strIP.IndexOf(":") + 1)
            strIP = CollapseRepeats(strIP)

        End If


        ' Only the label is removed; any port value that followed it stays in strIP.
        strIP = strIP.Replace("CenterPort:", "")



        ' LF becomes CR, and then CR pairs are merged, so "a" LF LF "b" becomes "a" CR CR "b" and
        ' then "a" CR "b".
        text = text.Replace(Chr(10), Chr(13))

        text = text.Replace(Chr(13) & Chr(13), Chr(13))

        ' Each branch below runs only while accessPoint is still empty, so the first match wins
        ' and their order sets the priority.
        accessPoint = ""


        If accessPoint.Equals("") And strippedText.IndexOf("APN=") >= 0 Then
            accessPoint = ExtractSegment(strippedText, "APN=")
            accessPoint = TrimUnwantedEdges(accessPoint)

        End If

        If accessPoint.Equals("") And strippedText.IndexOf("接入点") >= 0 Then
            accessPoint = ExtractSegment(strippedText, "接入点名称:")
            accessPoint = TrimUnwantedEdges(accessPoint)

        End If

        If accessPoint.Equals("") And strippedText.IndexOf("网络接入点") >= 0 Then
            accessPoint = ExtractSegment(strippedText, "网络接入点：")
            accessPoint = TrimUnwantedEdges(accessPoint)

        End If


        ' Any occurrence of "APN" in text qualifies here, so this catches layouts the keyed
        ' branches above did not.
        If accessPoint.Equals("") And (text.IndexOf("APN") >= 0 Or text.IndexOf("APNHardware") >= 0) Then
            accessPoint = ExtractSegment(text, "APN")
            accessPoint = TrimUnwantedEdges(accessPoint)

        End If


        If accessPoint.Equals("") And strippedText.IndexOf("%APN") >= 0 Then
            accessPoint = ExtractSegment(strippedText, "%APN:")
            accessPoint = TrimUnwantedEdges(accessPoint)

        End If

        If accessPoint.Equals("") And strippedText.IndexOf("APN:") >= 0 Then
            accessPoint = ExtractSegment(strippedText, "APN:")
            accessPoint = TrimUnwantedEdges(accessPoint)

        End If


        ' Extraction runs on an upper-cased copy of text, so the value comes back upper-cased; a
        ' second key is tried if the first gives nothing.
        If accessPoint.Equals("") And (strippedText.IndexOf(StringTable.StringTable.GetString(50066)) >= 0 Or text.IndexOf(StringTable.StringTable.GetString(50078)) >= 0) Then
            accessPoint = ExtractSegment(text.ToUpper(), StringTable.StringTable.GetString(50090))
            accessPoint = TrimUnwantedEdges(accessPoint)

            If accessPoint.Equals("") Then
                accessPoint = ExtractSegment(text.ToUpper(), StringTable.StringTable.GetString(50102))
                accessPoint = TrimUnwantedEdges(accessPoint)
            End If

        End If

        If accessPoint.Equals("") And (text.IndexOf(StringTable.StringTable.GetString(50114)) >= 0 Or text.IndexOf(StringTable.StringTable.GetString(50124)) >= 0) Then
            accessPoint = ExtractSegment(text, StringTable.StringTable.GetString(50138))
            accessPoint = TrimUnwantedEdges(accessPoint)

        End If

        If accessPoint.Equals("") And (text.IndexOf(StringTable.StringTable.GetString(50152)) >= 0 Or text.IndexOf(StringTable.StringTable.GetString(50160)) >= 0) Then
            accessPoint = ExtractSegment(text, StringTable.StringTable.GetString(50170))
            accessPoint = TrimUnwantedEdges(accessPoint)

        End If

        If accessPoint.Equals("") And (text.IndexOf(StringTable.StringTable.GetString(50180)) >= 0 Or text.IndexOf(StringTable.StringTable.GetString(50190)) >= 0) Then
            accessPoint = ExtractSegment(text.ToUpper(), StringTable.StringTable.GetString(50200))
            accessPoint = TrimUnwantedEdges(accessPoint)

        End If

        ' A leftover label is cut at the first colon; with no colon, IndexOf returns -1 and
        ' Substring(0) keeps the whole value.
        If accessPoint.IndexOf("APN") >= 0 Then
            accessPoint = accessPoint.Substring(accessPoint.IndexOf(":") + 1)
            accessPoint = CollapseRepeats(accessPoint)

        End If

        ' Values of three characters or fewer are left unchanged, because Substring(1, 3) needs at
        ' least four characters.
        If accessPoint.Length <= 3 Then

        Else

            ' One leading character is dropped when characters two to four read "CMW", so "XCMWAP"
            ' becomes "CMWAP".
            If accessPoint.Substring(1, 3).Equals("CMW") Then accessPoint = accessPoint.Substring(1)


        End If


        CenterIP = ""

        ' The first pass keys on a bare "IP" anywhere in the normalised text.
        If text.IndexOf("IP") >= 0 Or text.IndexOf("Center IP") >= 0 Then
            CenterIP = ExtractSegment(text, "IP")
            CenterIP = TrimUnwantedEdges(CenterIP)

        End If

        ' A result of three characters or fewer is treated as not found, so this retry keyed on
        ' "IP:" can replace it.
        If CenterIP.Length <= 3 And text.IndexOf("IP:") >= 0 Or text.IndexOf("供电IP:") >= 0 Then
            CenterIP = ExtractSegment(text, "IP:")
            CenterIP = TrimUnwantedEdges(CenterIP)

        End If

        ' The same short-result rule applies again, this time with the "CenterIP" key.
        If CenterIP.Length <= 3 And text.IndexOf("CenterIP:") >= 0 Or text.IndexOf("CenterIP1:") >= 0 Then
            CenterIP = ExtractSegment(text, "CenterIP")
            CenterIP = TrimUnwantedEdges(CenterIP)

        End If


        strResult = ""

        ' Only accessPoint, strIP and CenterIP are required; User and apn may be empty and still
        ' reach the output.
        If accessPoint.Equals("") Or strIP.Equals("") Or CenterIP.Equals("") Then

            strResult = "未找到IP"

            Return strResult
        End If


        ' Each field sits between table strings with entryNo inserted, in this order: User, access
        ' point, strIP, CenterIP, apn.
        strResult &= StringTable.StringTable.GetString(50444) & entryNo & StringTable.StringTable.GetString(50462) & User & StringTable.StringTable.GetString(50468) & entryNo & StringTable.StringTable.GetString(50488)
        strResult &= StringTable.StringTable.GetString(50494) & entryNo & StringTable.StringTable.GetString(50506) & accessPoint & StringTable.StringTable.GetString(50512) & entryNo & StringTable.StringTable.GetString(50526)
        strResult &= StringTable.StringTable.GetString(50532) & entryNo & StringTable.StringTable.GetString(50546) & strIP & StringTable.StringTable.GetString(50552) & entryNo & StringTable.StringTable.GetString(50568)
        strResult &= StringTable.StringTable.GetString(50574) & entryNo & StringTable.StringTable.GetString(50590) & CenterIP & StringTable.StringTable.GetString(50596) & entryNo & StringTable.StringTable.GetString(50614)
        strResult &= StringTable.StringTable.GetString(50620) & entryNo & StringTable.StringTable.GetString(50634) & apn & StringTable.StringTable.GetString(50640) & entryNo & StringTable.StringTable.GetString(50656)
        strResult &= StringTable.StringTable.GetString(50662)

        ' LastResult is written only on this success path; the not-found return above leaves it
        ' unchanged.
        Monitoring.SessionState.LastResult = "OK"

        Return strResult
    End Function


End Class
End Namespace

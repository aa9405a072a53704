Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Returns the settings message, or "未找到IP" when the access point, strIP or CenterIP is empty.
    ''' User and apn come from ClassifyMessage and are never checked.
    ''' </summary>
    Private Function BuildStatusMessage(ByVal ckey As Integer, ByVal s1 As String) As String
        Dim readrfinfo_1 As String = ""
        Dim tc As String = ""
        Dim apn As String = ""
        Dim User As String = ""
        Dim CenterIP As String = ""
        Dim strIP As String = ""
        Dim strResult As String = ""


        tc = CollapseRepeats(s1)

        ' Turns CRLF into a single CR so extracted segments end at one separator.
        tc = tc.Replace(Chr(13) & Chr(10), Chr(13))


        ClassifyMessage(tc, apn, User)

        ' e is taken before the LF and doubled-CR cleanup below, so lookups in e see the text as
        ' it was at this point.
        Dim e As String = tc.Replace("APN=", "")


        If tc.IndexOf("IP=") >= 0 Or tc.IndexOf("中心端地址") >= 0 Then strIP = ExtractSegment(tc, "IP=")

        If strIP.Equals("") And (tc.IndexOf("%GPRS_Settings") >= 0 Or tc.IndexOf("服务器IP地址") >= 0) Then strIP = ExtractSegment(tc, "%serverIPAdd:")



        If strIP.IndexOf("CenterIP:") >= 0 Then
            strIP = strIP.Substring(strIP.IndexOf(":") + 1)
            strIP = CollapseRepeats(strIP)

        End If


        ' Only the label is removed. Any port digits stay in strIP.
        strIP = strIP.Replace("CenterPort:", "")



        tc = tc.Replace(Chr(10), Chr(13))

        tc = tc.Replace(Chr(13) & Chr(13), Chr(13))

        ' Each branch below runs only while readrfinfo_1 is still empty, so the first match wins
        ' and their order sets the priority.
        readrfinfo_1 = ""


        If readrfinfo_1.Equals("") And e.IndexOf("APN=") >= 0 Then
            readrfinfo_1 = ExtractSegment(e, "APN=")
            readrfinfo_1 = TrimUnwantedEdges(readrfinfo_1)

        End If

        If readrfinfo_1.Equals("") And e.IndexOf("接入点") >= 0 Then
            readrfinfo_1 = ExtractSegment(e, "接入点名称:")
            readrfinfo_1 = TrimUnwantedEdges(readrfinfo_1)

        End If

        If readrfinfo_1.Equals("") And e.IndexOf("网络接入点") >= 0 Then
            readrfinfo_1 = ExtractSegment(e, "网络接入点：")
            readrfinfo_1 = TrimUnwantedEdges(readrfinfo_1)

        End If


        If readrfinfo_1.Equals("") And (tc.IndexOf("APN") >= 0 Or tc.IndexOf("APNHardware") >= 0) Then
            readrfinfo_1 = ExtractSegment(tc, "APN")
            readrfinfo_1 = TrimUnwantedEdges(readrfinfo_1)

        End If


        If readrfinfo_1.Equals("") And e.IndexOf("%APN") >= 0 Then
            readrfinfo_1 = ExtractSegment(e, "%APN:")
            readrfinfo_1 = TrimUnwantedEdges(readrfinfo_1)

        End If

        If readrfinfo_1.Equals("") And e.IndexOf("APN:") >= 0 Then
            readrfinfo_1 = ExtractSegment(e, "APN:")
            readrfinfo_1 = TrimUnwantedEdges(readrfinfo_1)

        End If


        If readrfinfo_1.Equals("") And (e.IndexOf(StringTable.StringTable.GetString(50066)) >= 0 Or tc.IndexOf(StringTable.StringTable.GetString(50078)) >= 0) Then
            ' The search runs on an uppercased copy, so a match here is returned in upper case.
            readrfinfo_1 = ExtractSegment(tc.ToUpper(), StringTable.StringTable.GetString(50090))
            readrfinfo_1 = TrimUnwantedEdges(readrfinfo_1)

            If readrfinfo_1.Equals("") Then
                readrfinfo_1 = ExtractSegment(tc.ToUpper(), StringTable.StringTable.GetString(50102))
                readrfinfo_1 = TrimUnwantedEdges(readrfinfo_1)
            End If

        End If

        If readrfinfo_1.Equals("") And (tc.IndexOf(StringTable.StringTable.GetString(50114)) >= 0 Or tc.IndexOf(StringTable.StringTable.GetString(50124)) >= 0) Then
            readrfinfo_1 = ExtractSegment(tc, StringTable.StringTable.GetString(50138))
            readrfinfo_1 = TrimUnwantedEdges(readrfinfo_1)

        End If

        If readrfinfo_1.Equals("") And (tc.IndexOf(StringTable.StringTable.GetString(50152)) >= 0 Or tc.IndexOf(StringTable.StringTable.GetString(50160)) >= 0) Then
            readrfinfo_1 = ExtractSegment(tc, StringTable.StringTable.GetString(50170))
            readrfinfo_1 = TrimUnwantedEdges(readrfinfo_1)

        End If

        If readrfinfo_1.Equals("") And (tc.IndexOf(StringTable.StringTable.GetString(50180)) >= 0 Or tc.IndexOf(StringTable.StringTable.GetString(50190)) >= 0) Then
            readrfinfo_1 = ExtractSegment(tc.ToUpper(), StringTable.StringTable.GetString(50200))
            readrfinfo_1 = TrimUnwantedEdges(readrfinfo_1)

        End If

        ' With no colon, IndexOf gives -1 and Substring(0) keeps the whole string.
        If readrfinfo_1.IndexOf("APN") >= 0 Then
            readrfinfo_1 = readrfinfo_1.Substring(readrfinfo_1.IndexOf(":") + 1)
            readrfinfo_1 = CollapseRepeats(readrfinfo_1)

        End If

        ' Substring(1, 3) needs at least 4 characters. For "xCMWAP" the result is "CMWAP".
        If readrfinfo_1.Length <= 3 Then

        Else

            If readrfinfo_1.Substring(1, 3).Equals("CMW") Then readrfinfo_1 = readrfinfo_1.Substring(1)


        End If


        CenterIP = ""

        If tc.IndexOf("IP") >= 0 Or tc.IndexOf("Center IP") >= 0 Then
            CenterIP = ExtractSegment(tc, "IP")
            CenterIP = TrimUnwantedEdges(CenterIP)

        End If

        ' And binds tighter than Or, so the second label alone forces this step even when CenterIP
        ' already has more than 3 characters.
        If CenterIP.Length <= 3 And tc.IndexOf("IP:") >= 0 Or tc.IndexOf("供电IP:") >= 0 Then
            CenterIP = ExtractSegment(tc, "IP:")
            CenterIP = TrimUnwantedEdges(CenterIP)

        End If

        If CenterIP.Length <= 3 And tc.IndexOf("CenterIP:") >= 0 Or tc.IndexOf("CenterIP1:") >= 0 Then
            CenterIP = ExtractSegment(tc, "CenterIP")
            CenterIP = TrimUnwantedEdges(CenterIP)

        End If


        strResult = ""

        If readrfinfo_1.Equals("") Or strIP.Equals("") Or CenterIP.Equals("") Then

            strResult = "未找到IP"

            Return strResult
        End If


        ' Each field sits between table strings with ckey inserted, in this order: User, access
        ' point, strIP, CenterIP, apn.
        strResult &= StringTable.StringTable.GetString(50444) & ckey & StringTable.StringTable.GetString(50462) & User & StringTable.StringTable.GetString(50468) & ckey & StringTable.StringTable.GetString(50488)
        strResult &= StringTable.StringTable.GetString(50494) & ckey & StringTable.StringTable.GetString(50506) & readrfinfo_1 & StringTable.StringTable.GetString(50512) & ckey & StringTable.StringTable.GetString(50526)
        strResult &= StringTable.StringTable.GetString(50532) & ckey & StringTable.StringTable.GetString(50546) & strIP & StringTable.StringTable.GetString(50552) & ckey & StringTable.StringTable.GetString(50568)
        strResult &= StringTable.StringTable.GetString(50574) & ckey & StringTable.StringTable.GetString(50590) & CenterIP & StringTable.StringTable.GetString(50596) & ckey & StringTable.StringTable.GetString(50614)
        strResult &= StringTable.StringTable.GetString(50620) & ckey & StringTable.StringTable.GetString(50634) & apn & StringTable.StringTable.GetString(50640) & ckey & StringTable.StringTable.GetString(50656)
        strResult &= StringTable.StringTable.GetString(50662)

        ' This is set only on the success path. The failure return leaves it unchanged.
        Monitoring.SessionState.LastResult = "OK"

        Return strResult
    End Function


End Class
End Namespace

' Builds one '#'-delimited record from the captured device text p, tagging each field with the
' index i. It reads a speed value and its unit, a count value (appInN), an application value
' (appInC) and a combined rate/switch value (rateC), each located between a start marker and an
' end marker. For most values several marker pairs are tried in turn, and a later pair is used
' only while the earlier ones have left the value empty, so the order of these blocks sets which
' layout wins. Each value is then passed through the same chain of helper calls. The function also
' writes "Surge" to Monitoring.SessionState.LastResult, which is state shared outside this class.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


    ''' <summary>
    ''' i is only echoed between fields of the record, and p is the whole text that is searched for
    ''' the marker pairs.
    ''' </summary>
    Private Function BuildDeviceRecord(ByVal i As Integer, ByVal p As String) As String
        Dim idx As Integer
        Dim appInC As String = ""
        Dim appInN As String = ""
        Dim rateC As String = ""
        Dim rateN As String = ""
        Dim speedC As String = ""
        Dim speedN As String = ""
        Dim switchN As String = ""
        Dim switchC As String = ""
        Dim speed As String = ""
        idx = 0

        ' find speedN and speed
        Call ClassifyMessage(p, speedN, speed)

        ' find speed(unit)
        If p.IndexOf("160-061:") >= 0 Then speed = "針/分"
        ' These checks run after ClassifyMessage, so they override its unit, and the last matching
        ' marker wins; the two "mH/min" markers also replace speedN with "960".
        If p.IndexOf("160-062:") >= 0 Then
            speed = "mH/min"
            speedN = "960"
        End If
        If p.IndexOf("160-063:") >= 0 Then
            speed = "mH/min"
            speedN = "960"
        End If

        ' find app in and rate
        Call TryExtractBetween(p, "240-060:サージ",
            "240-061.0:サージ  圧入設定回数", appInN)
        ' The shorter marker pair is tried only when the first pair found nothing.
        If appInN.Equals("") Then Call TryExtractBetween(p, "240-060:サ",
            "240-061:サ  圧入設定回数", appInN)
        appInN = SanitizeResponse(appInN)
        ' "Count" is removed after the edge trimming, so CollapseRepeats and Trim run last to tidy
        ' what the removal leaves behind.
        appInN = TrimUnwantedEdges(appInN).Replace("Count", "")
        appInN = CollapseRepeats(appInN).Trim

        Call TryExtractBetween(p, "ｻｰｼﾞ圧入設定", "ｻｰｼﾞ速度設定", appInC)
        ' "回" becomes "[" so that the later cut at the first "[" drops it and everything after it;
        ' for example "5回 ..." becomes "5[ ..." and then "5".
        appInC = appInC.Replace("適用中　： ", "").Replace("回", "[")
        appInC = appInC.Replace("・", "")
        appInC = SanitizeResponse(appInC)
        appInC = CollapseRepeats(appInC)
        appInC = TrimUnwantedEdges(appInC)

        ' Each fallback block below uses the same cleanup as the first and runs only while appInC
        ' is still empty.
        If appInC.Equals("") Then
            Call TryExtractBetween(p, "ｻｰｼﾞの圧入設定[[1-60秒",
                "ｻｰｼﾞの圧入設定[[1-60秒]  [内部No.302]",
                appInC)
            appInC = appInC.Replace("適用中　： ", "").Replace("回", "[")
            appInC = appInC.Replace("・", "")
            appInC = SanitizeResponse(appInC)
            appInC = CollapseRepeats(appInC)
            appInC = TrimUnwantedEdges(appInC)
        End If

        If appInC.Equals("") Then
            Call TryExtractBetween(p, "本体ｻｰｼﾞ圧入設定[[1-60秒",
                "本体ｻｰｼﾞ圧入設定[[1-60秒]  [内部No.302]",
                appInC)
            appInC = appInC.Replace("適用中　： ", "").Replace("回", "[")
            appInC = appInC.Replace("・", "")
            appInC = SanitizeResponse(appInC)
            appInC = CollapseRepeats(appInC)
            appInC = TrimUnwantedEdges(appInC)
        End If

        If appInC.Equals("") Then
            Call TryExtractBetween(p, "本体サージ速度設定[500-1800針/分",
                "本体サージ速度設定[500-1800針/分]  [内部No.305]",
                appInC)
            appInC = appInC.Replace("適用中　： ", "").Replace("回", "[")
            appInC = appInC.Replace("・", "")
            appInC = SanitizeResponse(appInC)
            appInC = CollapseRepeats(appInC)
            appInC = TrimUnwantedEdges(appInC)
        End If

        If appInC.Equals("") Then
            Call TryExtractBetween(p, "動作設定",
                "サージ時圧入速度設定",
                appInC)
            appInC = appInC.Replace("適用中　： ", "").Replace("回", "[")
            appInC = appInC.Replace("・", "")
            appInC = SanitizeResponse(appInC)
            appInC = CollapseRepeats(appInC)
            appInC = TrimUnwantedEdges(appInC)
        End If

        If appInC.Equals("") Then
            Call TryExtractBetween(p, "本体ｻｰｼﾞ電流設定[1-8保持",
                "ｻｰｼﾞ時低速電流設定  [内部No.347]",
                appInC)
            appInC = appInC.Replace("適用中　： ", "").Replace("回", "[")
            appInC = appInC.Replace("・", "")
            appInC = SanitizeResponse(appInC)
            appInC = CollapseRepeats(appInC)
            appInC = TrimUnwantedEdges(appInC)
        End If

        ' The cut is made only when idx is greater than zero, so a value that starts with the
        ' marker is kept whole rather than cut to empty; for example "30 適用中" becomes "30".
        idx = appInC.IndexOf("適")
        If 0 < idx Then
            appInC = appInC.Substring(0, idx).Trim
        End If

        idx = appInC.IndexOf("[")
        If 0 < idx Then
            appInC = appInC.Substring(0, idx).Trim
        End If

        ' The cleanup is run again because cutting at "適" or "[" can leave new edges or leftover
        ' text.
        appInC = appInC.Replace("適用中　： ", "").Replace("回", "[")
        appInC = appInC.Replace("・", "")
        appInC = SanitizeResponse(appInC)
        appInC = CollapseRepeats(appInC)
        appInC = TrimUnwantedEdges(appInC)


        Call TryExtractBetween(p, "ｻｰｼﾞ圧入ｵﾌｾｯﾄ[0-1000]",
            "ｻｰｼﾞ圧入ｵﾌｾｯﾄ[0-1000]  [内部No.338]",
            rateC)
        If rateC.Equals("") Then Call TryExtractBetween(p, "S圧入ｽｷｯﾌﾟ回数",
            "[内部No340]",
            rateC)
        ' The last two pairs have the same start marker and differ only in the unit text of the
        ' end marker.
        If rateC.Equals("") Then Call TryExtractBetween(p, "ｻｰｼﾞ時圧入速度低下ｽﾃｯﾌﾟ",
            "ｻｰｼﾞ時圧入速度低下ｽﾃｯﾌﾟ  [0-0.1mm/min単位]",
            rateC)
        If rateC.Equals("") Then Call TryExtractBetween(p, "ｻｰｼﾞ時圧入速度低下ｽﾃｯﾌﾟ",
            "ｻｰｼﾞ時圧入速度低下ｽﾃｯﾌﾟ  [0-0.1mm単位]",
            rateC)
        ' Full-width spaces are changed to ASCII spaces before the cleanup, so CollapseRepeats and
        ' Trim can act on them.
        rateC = rateC.Replace("　", " ")
        rateC = SanitizeResponse(rateC)
        rateC = CollapseRepeats(rateC).Trim
        rateC = TrimResponsePrefix(rateC).Trim


        ' The two sources are cleaned differently, and only the "120-010" branch appends rateN
        ' after a "/".
        Call TryExtractBetween(p, "120-010", "120-011", switchC)
        If switchC.Equals("") Then
            Call TryExtractBetween(p, "104-010", "104-011", switchC)
            switchC = switchC.Replace("・", " ")
            switchC = switchC.Replace("　", " ")
            switchC = SanitizeResponse(switchC)
            switchC = CollapseRepeats(switchC)
            ' A lone "-" is treated as no value.
            If switchC.Equals("-") Then switchC = ""
        Else
            idx = switchC.IndexOf("適用中")
            If idx >= 0 Then switchC = switchC.Substring(0, idx)
            switchC = SanitizeResponse(switchC)
            switchC = CollapseRepeats(switchC)
            If switchC.Equals("-") Then switchC = ""
            Call TryExtractBetween(p, "ｻｰｼﾞ時ｽﾃｯﾌﾟ圧入速度指示[0-5",
                "ｻｰｼﾞ時ｽﾃｯﾌﾟ圧入速度指示[0-5]  [内部No.350]",
                rateN)
            rateN = SanitizeResponse(rateN)
            rateN = CollapseRepeats(rateN)
            If rateN.Equals("-") Then rateN = ""
            ' When rateN is empty the result still ends in "/", for example "2/".
            switchC = switchC & "/" & rateN
        End If

        ' Both branches are cut at the first "[" and at "ND単位", whichever applies.
        idx = switchC.IndexOf("[")
        If idx >= 0 Then switchC = switchC.Substring(0, idx)
        idx = switchC.IndexOf("ND単位")
        If idx >= 0 Then switchC = switchC.Substring(0, idx)


        ' The parts are joined even when one side is empty, so the text can start or end with the
        ' " / " separator.
        rateC = rateC & " / " & switchC
        rateC = CollapseRepeats(rateC)

        idx = rateC.IndexOf("適用")
        If 0 < idx Then rateC = rateC.Substring(0, idx).Trim

        idx = rateC.IndexOf("[")
        If 0 < idx Then rateC = rateC.Substring(0, idx).Trim

        rateC = CollapseRepeats(rateC)

        Dim result As String = ""
        ' Field order after "//2#" is speed, appInC, rateC, appInN, speedN, each framed by "#i#";
        ' with i = 3 the record begins "//2#3#" followed by the speed and then "#3#[ソフト]#3#" and
        ' appInC.
        result = result & "//2#" & i & "#" & speed & "#" & i & "#"
        result = result & "[ソフト]#" & i & "#" & appInC & "#" & i & "#"
        result = result & "[ソフト]#" & i & "#" & rateC & "#" & i & "#"
        result = result & "[ソフト]#" & i & "#" & appInN & "#" & i & "#"
        result = result & "[ソフト]#" & i & "#" & speedN & "#" & i & "#"
        result = result & "[ソフト]##"

        ' LastResult is set only after the record is complete, just before the return.
        Monitoring.SessionState.LastResult = "Surge"
        Return result

    End Function

End Class
End Namespace

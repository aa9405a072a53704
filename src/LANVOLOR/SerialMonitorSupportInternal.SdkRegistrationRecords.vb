' Three builders turn one raw device reply into a record string made of bracketed fields and
' closed by ">>". Each first calls ClassifyMessage for a registration number and status code, then
' lets message tags found in the reply override them. Fields are cut out between marker pairs with
' TryExtractBetween and cleaned by the same helpers, in an order that differs per field. Each
' successful build overwrites Monitoring.SessionState.LastResult with a fixed marker, so that
' shared value names the last builder that finished.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


    ''' <summary>
    ''' PCB
    ''' 2017/11/07
    ''' P_SDK102＜検索＞
    ''' P_SDK107＜検索＞
    ''' </summary>
    Private Function BuildBasicReport(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim rethenID1 As String = ""

        '取得データ
        Dim fldt1 As String = ""

        '
        Dim keycode As String = ""
        Dim torokuName As String = ""
        Dim MSKvalu As String = ""
        Dim torokuNO As String = ""
        Dim flaguID As String = ""
        '

        Dim ientr As Integer = 0
        Dim hentr As Boolean = False

        Dim KengenID As String = ""
        Dim KengenID2 As String = ""

        ' ClassifyMessage runs first so that the tag checks below take precedence over the status
        ' and number it supplies.
        ClassifyMessage(reply, torokuNO, rethenID1)

        ' A P_SDK107 reply forces status 0C and number FFFF, whatever the classification produced.
        If (reply.IndexOf("P_SDK107") >= 0) Then
            rethenID1 = "0C"
            torokuNO = "FFFF"
        End If


        '
        ' 名称２ データ
        ' P_SDK112
        '
        If (reply.IndexOf("P_SDK112") >= 0) Then
            ' This check comes after the P_SDK107 one, so a reply holding both tags ends with
            ' status 03 and number FFFF.
            rethenID1 = "03"
        End If

        ' The name is the text between S= and E=; every "PX" is removed after edge trimming and
        ' before repeats are collapsed.
        TryExtractBetween(reply, "S=", "E=", torokuName)
        torokuName = SanitizeResponse(torokuName)
        torokuName = TrimUnwantedEdges(torokuName).Replace("PX", "")
        torokuName = CollapseRepeats(torokuName).Trim

        TryExtractBetween(reply, "C=", "F=", MSKvalu)
        MSKvalu = SanitizeResponse(MSKvalu)
        MSKvalu = CollapseRepeats(MSKvalu)
        MSKvalu = TrimUnwantedEdges(MSKvalu)

        ' The flag normally ends at ";;"; only when that yields an empty string is ">>" tried as
        ' the terminator.
        TryExtractBetween(reply, "F=", ";;", flaguID)
        If (flaguID.Equals("")) Then
            TryExtractBetween(reply, "F=", ">>", flaguID)
        End If
        ' Semicolons are stripped so that one left before either terminator does not reach the
        ' record.
        flaguID = flaguID.Replace(";", "")
        flaguID = SanitizeResponse(flaguID)
        flaguID = CollapseRepeats(flaguID).Trim
        flaguID = TrimResponsePrefix(flaguID).Trim

        Dim record As String = ""
        ' Each field is written as [entryNo,value,entryNo]. For example, entryNo=2 and status 0C
        ' give "[2,0C,2],".
        ' The last field has no comma and is followed by ">>".
        record = record & "[" & entryNo & "," & rethenID1 & "," & entryNo & "],"
        ' Field order here is status, mask, flag, name, number; BuildDetailedSdkReport puts the
        ' flag before the mask.
        record = record & "[" & entryNo & "," & MSKvalu & "," & entryNo & "],"
        record = record & "[" & entryNo & "," & flaguID & "," & entryNo & "],"
        record = record & "[" & entryNo & "," & torokuName & "," & entryNo & "],"
        record = record & "[" & entryNo & "," & torokuNO & "," & entryNo & "]"
        record = record & ">>"

        ' LastResult is only written once the record is complete.
        Monitoring.SessionState.LastResult = "⑦P_SDK102"

        Return record

    End Function

    ''' <summary>
    ''' PCB
    ''' 2017/11/07
    ''' P_SDK103＜検索＞
    ''' P_SDK108＜検索＞
    ''' </summary>
    Private Function BuildDetailedSdkReport(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim rethenID1 As String = ""

        '
        Dim torokuName As String = ""
        Dim MSKvalu As String = ""
        Dim torokuNO As String = ""
        Dim flaguID As String = ""
        '

        Dim ientr As Integer = 0
        Dim hentr As Boolean = False

        Dim KengenID As String = ""
        Dim KengenID2 As String = ""

        ClassifyMessage(reply, torokuNO, rethenID1)

        ' P_SDK108 sets 0C, but the name checks below can still replace it.
        If (reply.IndexOf("P_SDK108") >= 0) Then
            rethenID1 = "0C"
        End If

        TryExtractBetween(reply, "S=", "E=", torokuName)
        torokuName = SanitizeResponse(torokuName)
        torokuName = TrimUnwantedEdges(torokuName).Replace("PX", "")
        torokuName = CollapseRepeats(torokuName).Trim
        '
        ' 名称２ データ(取得)　0文字（付加）
        '
        Dim torokuM1 As String = ""
        TryExtractBetween(reply, "S2=", "E2=", torokuM1)

        ' The status is settled by the last rule that matches: name equals second name gives 00,
        ' primary name zero gives 02, P_SDK113 gives 0C. For example, names "0" and "0" first give
        ' 00, then 02.
        If (ParseIntegerOrZero(torokuName) = ParseIntegerOrZero(torokuM1)) Then
            rethenID1 = "00"
        End If
        If (ParseIntegerOrZero(torokuName) = 0) Then
            rethenID1 = "02"
        End If
        '
        If (reply.IndexOf("P_SDK113") >= 0) Then
            rethenID1 = "0C"
        End If


        ' The mask is tried from four marker pairs in turn, and the first non-empty result wins;
        ' the last two end at ">" rather than "F=".
        TryExtractBetween(reply, "C=", "F=", MSKvalu)
        If (MSKvalu.Equals("")) Then
            TryExtractBetween(reply, "CH=", "F=", MSKvalu)
        End If
        If (MSKvalu.Equals("")) Then
            TryExtractBetween(reply, "C2=", ">", MSKvalu)
        End If
        If (MSKvalu.Equals("")) Then
            TryExtractBetween(reply, "CH2=", ">", MSKvalu)
        End If

        MSKvalu = SanitizeResponse(MSKvalu)
        MSKvalu = CollapseRepeats(MSKvalu).Trim

        ' Unlike BuildBasicReport, the flag here has only the ";;" terminator and is edge-trimmed
        ' instead of prefix-trimmed.
        TryExtractBetween(reply, "F=", ";;", flaguID)
        flaguID = SanitizeResponse(flaguID)
        flaguID = CollapseRepeats(flaguID)
        flaguID = TrimUnwantedEdges(flaguID)


        Dim flaguID2 As String = ""
        TryExtractBetween(reply, "F2=", ";;", flaguID2)
        ' VB string literals have no escape sequences, so these remove the literal two-character
        ' texts backslash-F, backslash-r and backslash-f, not control characters.
        flaguID2 = flaguID2.Replace("\F", "")
        flaguID2 = flaguID2.Replace("\r", "")
        flaguID2 = flaguID2.Replace("\f", "")
        flaguID2 = SanitizeResponse(flaguID2)
        flaguID2 = CollapseRepeats(flaguID2)

        ' The second flag is joined to the mask with a space, and repeats are collapsed again
        ' across the joined text.
        MSKvalu = MSKvalu & " " & flaguID2
        MSKvalu = CollapseRepeats(MSKvalu)

        Dim record As String = ""
        record = record & "[" & entryNo & "," & rethenID1 & "," & entryNo & "],"
        record = record & "[" & entryNo & "," & flaguID & "," & entryNo & "],"
        record = record & "[" & entryNo & "," & MSKvalu & "," & entryNo & "],"
        record = record & "[" & entryNo & "," & torokuName & "," & entryNo & "],"
        record = record & "[" & entryNo & "," & torokuNO & "," & entryNo & "]"
        record = record & ">>"

        ' Like the other builders, this overwrites the marker left by whichever build ran before.
        Monitoring.SessionState.LastResult = "⑦P_SDK103"

        Return record

    End Function


    ''' <summary>
    ''' PCB
    ''' 2017/11/07
    ''' P_SDK101＜検索＞
    ''' P_SDK106＜検索＞
    ''' </summary>
    Private Function BuildExtendedReport(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim rethenID1 As String = ""

        '
        Dim torokuName As String = ""
        Dim MSKvalu As String = ""
        Dim torokuNO As String = ""
        Dim flaguID As String = ""
        Dim torokuM1 As String = ""
        Dim flaguID2 As String = ""
        '

        Dim hentr As Boolean = False

        Dim KengenID As String = ""

        Dim JoyMk As String
        Dim JoyMk2 As String
        Dim Joy As String
        Dim JoyRet As String = ""


        ClassifyMessage(reply, torokuNO, rethenID1)

        ' P_SDK106 sets number FFFF but, unlike P_SDK107, leaves the status from classification.
        If (reply.IndexOf("P_SDK106") >= 0) Then
            torokuNO = "FFFF"
        End If

        TryExtractBetween(reply, "S=", "E=", torokuName)
        torokuName = SanitizeResponse(torokuName)
        torokuName = TrimUnwantedEdges(torokuName).Replace("PX", "")
        torokuName = CollapseRepeats(torokuName).Trim


        '
        ' "000" -> "00"
        '
        If (ParseIntegerOrZero(torokuName) = 0) Then
            ' Here a name parsing to zero gives "00", unlike "02" in BuildDetailedSdkReport.
            rethenID1 = "00"
        End If

        Dim nr As Integer = 0

        ' A reply without J006 gets "SERV1" instead of a record, and LastResult is left unchanged.
        nr = reply.IndexOf("J006")
        If (nr < 0) Then
            Return ("SERV1")
        End If
        ' From here on, every extraction except the J00 mask sees only the text from J006 onward.
        ' F2= or S2= fields placed before it are not found.
        Dim fullReply As String = reply
        reply = reply.Substring(nr)

        Joy = ""
        JoyMk = ""

        ' The marker text comes from between J006 and W, with spaces, semicolons and question
        ' marks removed before sanitizing.
        TryExtractBetween(reply, "J006", "W", JoyMk)
        JoyMk = JoyMk.Replace(" ", "").Replace(";", "").Trim
        JoyMk = JoyMk.Replace("?", "")
        JoyMk = SanitizeResponse(JoyMk)
        JoyMk = CollapseRepeats(JoyMk).Trim

        Joy = Joy.Replace(" ", "").Replace(";", "").Trim
        Joy = Joy.Replace("?", "")
        Joy = SanitizeResponse(Joy)
        Joy = CollapseRepeats(Joy).Trim

        ' MergeUniqueLines combines the marker text with Joy, and the result is cleaned again and
        ' prefix-trimmed.
        JoyRet = MergeUniqueLines(JoyMk, Joy)
        JoyRet = JoyRet.Replace(" ", "").Replace("?", "").Trim
        JoyRet = JoyRet.Replace(";", "")
        JoyRet = SanitizeResponse(JoyRet)
        JoyRet = CollapseRepeats(JoyRet).Trim
        JoyRet = TrimResponsePrefix(JoyRet).Trim
        '
        ' only Joy dATA
        '
        JoyMk2 = ""
        ' With marker text "AB" and Joy empty, this gives "AB<Sp><Sp>"; with no marker text it is
        ' Joy alone.
        If (JoyMk.Equals("")) Then
            JoyMk2 = Joy
        Else
            JoyMk2 = JoyMk & "<Sp>" & Joy & "<Sp>"
        End If

        JoyMk2 = JoyMk2.Replace(" ", "").Trim
        JoyMk2 = JoyMk2.Replace("?", "").Replace(";", "").Trim
        JoyMk2 = JoyMk2.Replace(vbCrLf, "")
        JoyMk2 = SanitizeResponse(JoyMk2)

        ' The mask is searched in the full reply, so a J00 marker placed before J006 can still be
        ' found.
        TryExtractBetween(fullReply, "J00", "W", MSKvalu)
        MSKvalu = SanitizeResponse(MSKvalu)
        MSKvalu = CollapseRepeats(MSKvalu)
        MSKvalu = TrimUnwantedEdges(MSKvalu)

        TryExtractBetween(reply, "F2=", ";;", flaguID2)
        TryExtractBetween(reply, "S2=", "E2=", torokuM1)
        flaguID2 = flaguID2 & " " & torokuM1
        flaguID2 = SanitizeResponse(flaguID2)
        flaguID2 = CollapseRepeats(flaguID2)
        ' The second flag and second name are appended to the merged text and repeats are
        ' collapsed across it.
        JoyRet = JoyRet & " " & flaguID2
        JoyRet = CollapseRepeats(JoyRet)

        Dim record As String = ""
        ' This record has six fields, status, mask, merged text, marker text, name and number,
        ' against five in the other builders.
        record = record & "[" & entryNo & "," & rethenID1 & "," & entryNo & "],"
        record = record & "[" & entryNo & "," & MSKvalu & "," & entryNo & "],"
        record = record & "[" & entryNo & "," & JoyRet & "," & entryNo & "],"
        record = record & "[" & entryNo & "," & JoyMk2 & "," & entryNo & "],"
        record = record & "[" & entryNo & "," & torokuName & "," & entryNo & "],"
        record = record & "[" & entryNo & "," & torokuNO & "," & entryNo & "]"
        record = record & ">>"

        Monitoring.SessionState.LastResult = "⑦P_SDK101"

        Return record

    End Function

End Class
End Namespace

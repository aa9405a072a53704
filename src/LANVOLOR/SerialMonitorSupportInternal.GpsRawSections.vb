' Parses raw serial monitor text for three GPS response groups by finding fixed tag markers and
' building a colon-delimited record string for each group. Each function cuts the input at its
' first required marker, so later markers are only searched in the text after it. Each section is
' pulled out with TryExtractBetween or by walking commas, then passed through SanitizeResponse,
' TrimUnwantedEdges or TrimResponsePrefix, and CollapseRepeats. Each value is wrapped with
' dataFldsStartCtr on both sides. A missing required marker returns a single FND record with a
' negative code. On success, each function also overwrites the shared
' Monitoring.SessionState.LastResult with a fixed marker string.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Returns RAW sections for tags 5,18 and 5,11 and a PDS section for 5,16, then a success FND
    ''' record. The 5,16 marker must come after 5,11 in the text, or a -1 code labelled 7:16 is
    ''' returned.
    ''' </summary>
    Private Function ParseGps5Response(ByVal dataFldsStartCtr As Integer, ByVal strData As String) As String
        Dim matchStr As String = ""
        Dim matchStr2 As String = ""
        Dim strTemp1 As String = ""
        Dim strTemp2 As String = ""
        Dim strTemp3 As String = ""
        Dim strTemp4 As String = ""
        Dim strTemp5 As String = ""
        Dim strTemp6 As String = ""
        Dim retStr As String
        Dim fndIdx As Integer = 0

        fndIdx = strData.IndexOf("GPS,5,11,")

        If fndIdx < 0 Then Return "GGPS:FND:5:11:-1:"

        ' Dropping everything before the marker stops later searches from matching copies of the
        ' other tags that appear earlier.
        strData = strData.Substring(fndIdx)

        TryExtractBetween(strData, "GPS,5,11,", " ", strTemp2)

        strTemp2 = SanitizeResponse(strTemp2)
        strTemp2 = TrimUnwantedEdges(strTemp2).Replace("GPS,5,11,", "")
        strTemp2 = CollapseRepeats(strTemp2).Trim
        If (strTemp2.Equals("GPS")) Then
            strTemp3 = "F"
        Else
            strTemp3 = "F"
        End If


        ' This search covers only the text after the 5,11 marker, so a 5,16 line that comes before
        ' it is not seen.
        fndIdx = strData.IndexOf("GPS,5,16,")

        If fndIdx < 0 Then Return "GGPS:FND:7:16:-1:"

        strData = strData.Substring(fndIdx)

        TryExtractBetween(strData, "GPS,5,16,", " ", strTemp1)

        If strTemp1.Equals("") Then TryExtractBetween(strData, "GPS,5,16,", " ", strTemp1)

        strTemp1 = strTemp1.Replace("GPS,5,16,", "").Replace(vbCr, " ").Trim
        strTemp1 = SanitizeResponse(strTemp1)
        strTemp1 = CollapseRepeats(strTemp1).Trim
        strTemp1 = TrimResponsePrefix(strTemp1)

        ' No found check is made for 5,18, so the RAW 5:18 record is written whether or not that
        ' marker appears.
        TryExtractBetween(strData, "GPS,5,18,", vbCr, strTemp4)
        strTemp4 = SanitizeResponse(strTemp4)
        strTemp4 = TrimUnwantedEdges(strTemp4)
        strTemp4 = CollapseRepeats(strTemp4)

        retStr = ""

        ' Each record is a prefix, the counter, the value and the counter, each followed by a
        ' colon. With counter 3 and value X, this record reads GGPS:RAW:5:18:2:3:X:3:.
        retStr = retStr & "GGPS:RAW:5:18:2:" & dataFldsStartCtr & ":" & strTemp4 & ":" & dataFldsStartCtr & ":"

        retStr = retStr & "GGPS:PDS:7:16:4:" & dataFldsStartCtr & ":" & strTemp1 & ":" & dataFldsStartCtr & ":"

        retStr = retStr & "GGPS:RAW:5:11:2:" & dataFldsStartCtr & ":" & strTemp2 & ":" & dataFldsStartCtr & ":"

        retStr = retStr + "GGPS:FND:5:11:1:"


        ' This is set on every successful parse, while the not-found returns above leave it
        ' unchanged.
        Monitoring.SessionState.LastResult = "DCL|GGPS:MTCH:0:$GPS,5,18,4EGST1456569"
        Return retStr

    End Function
    ''' <summary>
    ''' Follows the same flow as ParseGps5Response, with tag 1,7 required and tags 1,0 and 1,2 found
    ''' only in the text after the 1,7 marker.
    ''' </summary>
    Private Function ParseGps1Response(ByVal dataFldsStartCtr As Integer, ByVal strData As String) As String
        Dim matchStr As String = ""
        Dim matchStr2 As String = ""
        Dim strTemp1 As String = ""
        Dim strTemp2 As String = ""
        Dim strTemp3 As String = ""
        Dim strTemp4 As String = ""
        Dim strTemp5 As String = ""
        Dim strTemp6 As String = ""
        Dim retStr As String
        Dim fndIdx As Integer = 0

        fndIdx = strData.IndexOf("GPS,1,7,")

        If fndIdx < 0 Then Return "GGPS:FND:1:7:-1:"

        strData = strData.Substring(fndIdx)

        TryExtractBetween(strData, "GPS,1,7,", " ", strTemp2)

        strTemp2 = SanitizeResponse(strTemp2)
        strTemp2 = TrimUnwantedEdges(strTemp2).Replace("GPS,1,7,", "")
        strTemp2 = CollapseRepeats(strTemp2).Trim
        If (strTemp2.Equals("GPS")) Then
            strTemp3 = "F"
        Else
            strTemp3 = "F"
        End If


        TryExtractBetween(strData, "GPS,1,0,", " ", strTemp1)
        If strTemp1.Equals("") Then TryExtractBetween(strData, "GPS,1,0,", " ", strTemp1)
        If strTemp1.Equals("") Then TryExtractBetween(strData, "GPS,1,0,", " ", strTemp1)
        If strTemp1.Equals("") Then TryExtractBetween(strData, "GPS,1,0,", " ", strTemp1)

        strTemp1 = strTemp1.Replace("GPS,1,0,", "").Replace(vbCr, " ").Trim
        strTemp1 = SanitizeResponse(strTemp1)
        strTemp1 = CollapseRepeats(strTemp1).Trim
        strTemp1 = TrimResponsePrefix(strTemp1)

        TryExtractBetween(strData, "GPS,1,2,", vbCr, strTemp4)
        strTemp4 = SanitizeResponse(strTemp4)
        strTemp4 = TrimUnwantedEdges(strTemp4)
        strTemp4 = CollapseRepeats(strTemp4)

        retStr = ""

        retStr = retStr & "GGPS:RAW:1:2:2:" & dataFldsStartCtr & ":" & strTemp4 & ":" & dataFldsStartCtr & ":"

        retStr = retStr & "GGPS:PDS:1:0:4:" & dataFldsStartCtr & ":" & strTemp1 & ":" & dataFldsStartCtr & ":"

        retStr = retStr & "GGPS:RAW:1:7:2:" & dataFldsStartCtr & ":" & strTemp2 & ":" & dataFldsStartCtr & ":"

        retStr = retStr + "GGPS:FND:1:7:1:"


        Monitoring.SessionState.LastResult = "DCL|GGPS:MTCH:0:$GPS,1,2,4EGST14565"
        Return retStr


    End Function

    ''' <summary>
    ''' Requires the $-prefixed 1,12 tag and reads the fields after it by walking commas rather than
    ''' extracting between two markers.
    ''' </summary>
    Private Function ParseGps12Response(ByVal dataFldsStartCtr As Integer, ByVal strData As String) As String
        Dim matchStr As String = ""
        Dim matchStr2 As String = ""
        Dim strTemp1 As String = ""
        Dim strTemp2 As String = ""
        Dim strTemp3 As String = ""
        Dim strTemp4 As String = ""
        Dim strTemp5 As String = ""
        Dim retStr As String
        Dim fndIdx As Integer = 0
        Dim strtemp7 As String = ""

        fndIdx = strData.IndexOf("$GPS,1,12,")
        If fndIdx < 0 Then Return "GGPS:FND:1:12:-1:"

        strData = strData.Substring(fndIdx)

        ' The text between the tag and the next $ becomes the RAW 1:12 value.
        TryExtractBetween(strData, "$GPS,1,12,", "$", strTemp2)
        If strTemp2.Equals("") Then TryExtractBetween(strData, "$GPS,1,12,", "$", strTemp2)

        strTemp2 = SanitizeResponse(strTemp2)
        strTemp2 = TrimUnwantedEdges(strTemp2)
        strTemp2 = CollapseRepeats(strTemp2)

        fndIdx = strData.IndexOf("$GPS,1,12,")
        If fndIdx < 0 Then Return "GGPS:FND:1:12:-1:"

        strData = strData.Substring(fndIdx)
        ' As an example, from "$GPS,1,12,A,B" the first comma follows $GPS, so strData becomes
        ' "1,12,A,B" and strTemp1 takes "1". Then strData becomes "12,A,B", strtemp7 takes "12",
        ' and strData becomes "A,B".
        fndIdx = strData.IndexOf(",")
        If fndIdx < 0 Then Return "GGPS:FND:1:12:-2:"
        strData = strData.Substring(fndIdx + 1)
        fndIdx = strData.IndexOf(",")
        If fndIdx < 0 Then Return "GGPS:FND:1:12:-5:"
        strTemp1 = strData.Substring(0, fndIdx)
        strTemp1 = SanitizeResponse(strTemp1)
        fndIdx = strData.IndexOf(",")
        If fndIdx < 0 Then Return "GGPS:FND:1:12:-3:"
        strData = strData.Substring(fndIdx + 1)

        fndIdx = strData.IndexOf(",")
        ' The test uses <= 0, so an empty field here also fails with code -4.
        If fndIdx <= 0 Then Return "GGPS:FND:1:12:-4:"
        strtemp7 = strData.Substring(0, fndIdx)
        strData = strData.Substring(fndIdx + 1)
        ' The GSTn, prefix is placed in front of the remaining text before the 1,7 and 1,2
        ' searches below run.
        strData = "GSTn," + strData

        TryExtractBetween(strData, "GPS,1,7,", ",", strtemp7)
        ' The PDS value joins the field taken by the comma walk and the 1,7 extraction, with a
        ' comma between them.
        strTemp1 = strTemp1 + "," + strtemp7
        strTemp1 = strTemp1.Replace("GPS,1,7,", "").Replace(vbCr, " ").Trim
        strTemp1 = SanitizeResponse(strTemp1)
        strTemp1 = CollapseRepeats(strTemp1).Trim
        strTemp1 = TrimResponsePrefix(strTemp1)

        TryExtractBetween(strData, "GPS,1,2,", vbCr, strTemp4)
        strTemp4 = SanitizeResponse(strTemp4)
        strTemp4 = TrimUnwantedEdges(strTemp4).Replace("GPS,1,2,", "")
        strTemp4 = CollapseRepeats(strTemp4).Trim
        If (strTemp4.Equals("GPS")) Then
            strTemp3 = "F"
        Else
            strTemp3 = "F"
        End If

        fndIdx = strData.IndexOf("GPS,1,1,")
        If fndIdx >= 0 Then
            strTemp3 = "F"
        Else
            strTemp3 = "F"
        End If

        retStr = ""

        ' The FLO record carries no tag pair, and strTemp3 reaches this point as F on every path.
        retStr = retStr & "GGPS:FLO:0:" & dataFldsStartCtr & ":" & strTemp3 & ":" & dataFldsStartCtr & ":"

        retStr = retStr & "GGPS:RAW:1:12:2:" & dataFldsStartCtr & ":" & strTemp2 & ":" & dataFldsStartCtr & ":"

        ' The PDS record is labelled 2:10, and the 1,2 value is written as RAW 1:9.
        retStr = retStr & "GGPS:PDS:2:10:4:" & dataFldsStartCtr & ":" & strTemp1 & ":" & dataFldsStartCtr & ":"

        retStr = retStr & "GGPS:RAW:1:9:2:" & dataFldsStartCtr & ":" & strTemp4 & ":" & dataFldsStartCtr & ":"

        retStr = retStr + "GGPS:FND:1:12:1:"


        Monitoring.SessionState.LastResult = "DCL|GGPS:MTCH:0:$GPS,1,12,"
        Return retStr


    End Function


End Class
End Namespace

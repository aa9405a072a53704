' Turns a text packet read from a serial port into a numbered, multi-line report. Each of the two
' functions moves forward through the input past a chain of markers: START, then AREA, then
' further labelled fields. Each extracted field goes through the same cleanup helpers, and each
' field becomes one report line. A missing required marker returns a fixed error message at once,
' and only a full pass writes the fixed value to Monitoring.SessionState.LastResult.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    Private Function ParseSerialPacket(ByVal index As Integer, ByVal data As String) As String
        Dim areaText As String
        Dim shellText As String
        Dim sizeLabel As String
        Dim weightLabel As String

        Dim modelText As String = ""
        Dim reserved1 As String = ""
        Dim pos As Integer
        Dim reserved2 As String
        Dim reserved3 As String
        Dim reserved4 As String
        Dim result As String = ""
        pos = 0
        areaText = ""
        shellText = ""
        sizeLabel = ""
        weightLabel = ""
        reserved2 = ""
        reserved3 = ""
        reserved4 = ""
        ''start.
        pos = data.IndexOf("START")
        If pos < 0 Then
            Return "Start号码提取异常，请检查串口数据。;"
        End If

        ' The markers must come in the order START, AREA, 产品, because data is cut to begin at each
        ' marker found, so later searches never look back before it.
        data = data.Substring(pos)
        Call TryExtractBetween(data, "子母:", "IMEI:", modelText)
        modelText = SanitizeResponse(modelText)
        modelText = TrimUnwantedEdges(modelText)
        ''area.
        pos = data.IndexOf("AREA:")
        If pos < 0 Then
            Return "AREA号码提取异常，APK01-1 -No. 155 FLAT:,G/F ,QiPan Street, RongGui Road, ShanCheng Area, Dalian,Liaoning."
        End If

        data = data.Substring(pos)
        ' A CRLF-ended line is tried first, with LF as the fallback, so either line ending yields
        ' the AREA value. The Chr(13) removal below clears a carriage return the LF fallback can
        ' leave behind.
        Call TryExtractBetween(data, "AREA:", vbCrLf, areaText)
        If areaText.Equals("") Then
            Call TryExtractBetween(data, "AREA:", Chr(10), areaText)
        End If
        areaText = areaText.Replace("AREA:", "").Replace(Chr(13), "").Trim
        areaText = SanitizeResponse(areaText)
        areaText = CollapseRepeats(areaText).Trim()
        areaText = TrimResponsePrefix(areaText).Trim()
        ''size.
        Call TryExtractBetween(data, "外壳:", "袋子:", shellText)
        shellText = SanitizeResponse(shellText)
        shellText = TrimUnwantedEdges(shellText).Replace("尺寸", "")
        shellText = CollapseRepeats(shellText).Trim()
        pos = data.IndexOf("产品:")

        If pos < 0 Then
            Return "产品号码提取异常，请检查串口数据；" + vbCrLf + ";"
        End If
        data = data.Substring(pos)
        ' The longer label 尺寸:长 is checked first. Plain 尺寸 counts only when it is absent, and if
        ' neither appears the label is empty.
        If data.IndexOf("尺寸:长") >= 0 Then
            sizeLabel = "尺寸:长"
        ElseIf data.IndexOf("尺寸") >= 0 Then
            sizeLabel = "尺寸"
        Else
            sizeLabel = ""
        End If

        ' Either marker sets the same label, so a packet that contains only WT: still reports 重量:.
        If data.IndexOf("重量") >= 0 Or data.IndexOf("WT:") >= 0 Then
            weightLabel = "重量:"
        Else
            weightLabel = ""
        End If

        result = ""
        ' Each line holds the index, a status tag, then the field followed by |--1 and the index.
        ' For index 3 with label 重量: this gives "3、【正常情况】 ___(重量:|--13)___". The whole result
        ' starts and ends with a line break.
        result = result & vbCrLf & index & "、【正常情况】 ___(" + weightLabel + "|--1" + index.ToString() + ")___"
        result = result & vbCrLf & index & "、【异常情况】 ___(" + modelText + "|--1" + index.ToString() + ")___"
        result = result & vbCrLf & index & "、【正常情况】 ___(" + areaText + "|--1" + index.ToString() + ")___"
        result = result & vbCrLf & index & "、【正常情况】 ___(" + shellText + "|--1" + index.ToString() + ")___"
        result = result & vbCrLf & index & "、【正常情况】 ___(" + sizeLabel + "|--1" + index.ToString() + ")___"
        result = result & vbCrLf
        ' This is set only on the success path, and every early return leaves LastResult
        ' unchanged.
        Monitoring.SessionState.LastResult = "123456"
        Return result
    End Function


    ''' <summary>
    ''' Follows the same cut-and-clean flow as ParseSerialPacket, but takes the START value as a
    ''' whole line and builds a three-line report.
    ''' </summary>
    Private Function ParseAlternatePacket(ByVal index As Integer, ByVal data As String) As String
        Dim startText As String
        Dim chipText As String
        Dim reserved5 As String
        Dim reserved6 As String

        Dim baseText As String = ""
        Dim reserved1 As String = ""
        Dim pos As Integer
        Dim reserved2 As String
        Dim reserved3 As String
        Dim reserved4 As String
        Dim result As String = ""
        pos = 0
        startText = ""
        chipText = ""
        reserved5 = ""
        reserved6 = ""
        reserved2 = ""
        reserved3 = ""
        reserved4 = ""
        ''start.
        pos = data.IndexOf("START:")
        If pos < 0 Then
            Return "Start号码提取异常，请检查串口数据。;"
        End If

        data = data.Substring(pos)
        Call TryExtractBetween(data, "START:", vbCrLf, startText)
        If startText.Equals("") Then
            Call TryExtractBetween(data, "START:", Chr(10), startText)
        End If
        startText = startText.Replace("START:", "").Replace(Chr(13), "").Trim
        startText = SanitizeResponse(startText)
        startText = CollapseRepeats(startText).Trim()
        startText = TrimResponsePrefix(startText).Trim()

        ''area.
        pos = data.IndexOf("AREA:")
        If pos < 0 Then
            Return "AREA号码提取异常，APK01-1 -No. 155 FLAT:,G/F ,QiPan Street, RongGui Road, ShanCheng Area, Dalian,Liaoning."
        End If

        data = data.Substring(pos)
        ' Everything up to and including the first comma after AREA is dropped. Without a comma
        ' the function stops here, and the base field is searched for only past that comma.
        pos = data.IndexOf(",")
        If pos < 0 Then
            Return "AREA号码提取异常(未发现底板位置)。"
        End If
        data = data.Substring(pos + 1)
        Call TryExtractBetween(data, "准:", Chr(10), baseText)
        baseText = SanitizeResponse(baseText)
        baseText = TrimUnwantedEdges(baseText)

        ''size.
        Call TryExtractBetween(data, "芯片:", "尺寸:", chipText)
        chipText = SanitizeResponse(chipText)
        chipText = TrimUnwantedEdges(chipText).Replace("尺寸", "")
        chipText = CollapseRepeats(chipText).Trim()

        result = ""
        result = result & vbCrLf & index & "、【正常情况】 ___(" + baseText + "|--1" + index.ToString() + ")___"
        result = result & vbCrLf & index & "、【异常情况】 ___(" + startText + "|--1" + index.ToString() + ")___"
        result = result & vbCrLf & index & "、【正常情况】 ___(" + chipText + "|--1" + index.ToString() + ")___"
        result = result & vbCrLf
        Monitoring.SessionState.LastResult = "123456"
        Return result

    End Function

End Class
End Namespace

' Parses captured serial-monitor text from syringe instruments into a text fragment of
' InstShear[row] property assignments, with one function per response layout. Each function cuts
' the raw text apart using marker strings and CR/LF positions. It cleans the pieces with
' SanitizeResponse and CollapseRepeats, maps one exact value to a fixed label, and then appends
' four eight-slot string arrays to build the fragment. When a marker is missing, the function
' returns a short message instead of the fragment. Only a pass that reaches the end sets
' Monitoring.SessionState.LastResult to "FOUND INSTR".
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

#Region "Monitors"
    ''' <summary>
    ''' In layout one, the model is the text before the first LF of the chr(3)-delimited block and
    ''' the mode is taken from its last line. The diameter is read after the third "SYRINGE DIA:"
    ''' label. iRow is used only as the bracket index in the output.
    ''' </summary>
    Private Function BuildReportFormatOne(ByVal iRow As Integer, ByVal sMonitorData As String) As String
        Dim sRet As String = String.Empty
        Dim sMode As String = String.Empty
        Dim sSyrType As String = String.Empty
        Dim sMode2 As String = String.Empty
        Dim sLastYValue As String = String.Empty
        Dim sDiameter As String = String.Empty
        Dim sData As String = String.Empty
        Dim nIndex As Integer = 0

        ' The text between the chr(3) markers lands in sData. If that text holds no LF, the
        ' monitor is treated as not having answered, and the message is returned in place of a
        ' fragment.
        TryExtractBetween(sMonitorData, chr(3), chr(3), sData)
        nIndex = sData.IndexOf(Chr(10))
        If (nIndex < 0) Then
            Return "MONITOR CPL DIDN'T RESPOND - CHECK POWER AND CABLES"
        End If

        sSyrType = sData.Substring(0, nIndex)
        sMode = sData.Substring(nIndex)
        nIndex = sMode.IndexOf(Chr(13) & Chr(10))
        If (0 <= nIndex) Then
            sMode = sMode.Substring(nIndex)
            nIndex = sMode.IndexOf(chr(13))
            If (0 <= nIndex) Then
                sMode = sMode.Substring(nIndex + 1)
            End If
        End If
        ' Any remaining control characters are stripped, and a "WR2" in the mode text is reported
        ' as "Raise Config".
        sMode = sMode.Replace(Chr(10), "").Replace(Chr(13), "").Replace(Chr(3), "")
        sMode = sMode.Replace(Chr(4), "").Replace("WR2", "Raise Config").Trim()
        sMode = SanitizeResponse(sMode)
        sMode = CollapseRepeats(sMode).Trim()
        sSyrType = SanitizeResponse(sSyrType)
        sSyrType = CollapseRepeats(sSyrType).Trim()

        ' The first two lines carrying "SYRINGE DIA:" are skipped whole, each through its CR.
        ' Either a missing label or a missing CR ends the parse with a message.
        nIndex = sMonitorData.IndexOf("SYRINGE DIA:")
        If (nIndex < 0) Then
            Return "DIDN'T FIND 'SYRINGE DIA:'"
        End If
        sMonitorData = sMonitorData.Substring(nIndex)
        nIndex = sMonitorData.IndexOf(chr(13))
        If (nIndex < 0) Then
            Return "DIDN'T FIND '<CR>'"
        End If
        sMonitorData = sMonitorData.Substring(nIndex + 1)
        nIndex = sMonitorData.IndexOf("SYRINGE DIA:")
        If (nIndex < 0) Then
            Return "DIDN'T FIND 'SYRINGE DIA:'"
        End If
        sMonitorData = sMonitorData.Substring(nIndex)
        nIndex = sMonitorData.IndexOf(chr(13))
        If (nIndex < 0) Then
            Return "DIDN'T FIND '<CR>'"
        End If
        sMonitorData = sMonitorData.Substring(nIndex + 1)
        ' The value is read from the next "SYRINGE DIA:" label after the two skipped lines, up to
        ' its CR.
        TryExtractBetween(sMonitorData, "SYRINGE DIA:", chr(13), sDiameter)
        sDiameter = SanitizeResponse(sDiameter)
        sDiameter = sDiameter.Replace(Chr(13), "").Replace(Chr(10), "").Trim()
        sDiameter = CollapseRepeats(sDiameter).Trim()

        ' The comparison is exact and ordinal, so "26.7" or "26.7000" falls through to "UNKNOWN".
        ' The diameter text itself is still reported unchanged in syBarrelSize.
        If sDiameter.Equals("26.700") Then
            sMode2 = "60ml Becton-Dickinson"
        Else
            sMode2 = "UNKNOWN"
        End If
        ' ReDim sArray(7) gives slots 0 to 7. Slot 0 carries the text built so far, so each block
        ' appends to it. Each appended line ends in " & _" plus CRLF. For iRow 2, the first piece
        ' is InstShear[2].syToolSize = "label" & _.
        Dim sInstForm As String = ""
        Dim sArray() As String
        ReDim sArray(7)
        sArray(0) = sInstForm
        sArray(1) = "InstShear["
        sArray(2) = CStr(iRow)
        sArray(3) = "].syToolSize = """
        sArray(4) = sMode2
        sArray(5) = """ & _" & Chr(13) & Chr(10) + "InstShear["
        sArray(6) = CStr(iRow)
        sArray(7) = "].syDiameter = "
        sInstForm = String.Concat(sArray)

        ReDim sArray(7)
        sArray(0) = sInstForm
        sArray(1) = "InstShear["
        sArray(2) = CStr(iRow)
        sArray(3) = "].syModel = """
        sArray(4) = sSyrType
        sArray(5) = """ & _" & Chr(13) & Chr(10) + "InstShear["
        sArray(6) = CStr(iRow)
        sArray(7) = "].syReady = """
        sInstForm = String.Concat(sArray)

        ReDim sArray(7)
        sArray(0) = sInstForm
        sArray(1) = "InstShear["
        sArray(2) = CStr(iRow)
        sArray(3) = "].syTopOffset = "
        ' Unlike the other values, the mode is inserted without surrounding quotes.
        sArray(4) = sMode
        sArray(5) = " & _" & Chr(13) & Chr(10) + "InstShear["
        sArray(6) = CStr(iRow)
        sArray(7) = "].syBotOffset = "
        sInstForm = String.Concat(sArray)

        ReDim sArray(7)
        sArray(0) = sInstForm
        sArray(1) = "InstShear["
        sArray(2) = CStr(iRow)
        sArray(3) = "].syBarrelSize = """
        sArray(4) = sDiameter
        sArray(5) = """ & _" & Chr(13) & Chr(10) + "InstShear["
        sArray(6) = CStr(iRow)
        sArray(7) = "].syStatus = """
        sInstForm = String.Concat(sArray)
        ' The fragment closes with syStatus set to "0", again followed by " & _" and CRLF.
        sInstForm = sInstForm & "0" & """ " & "& _" & Chr(13) & Chr(10)

        ' This line is reached only after every marker check has passed, so an early message
        ' return leaves LastResult untouched.
        Monitoring.SessionState.LastResult = "FOUND INSTR"

        Return sInstForm
    End Function

    ''' <summary>
    ''' Layout two anchors on a product marker. The model and the mode come from the text after that
    ''' marker, and the diameter from the first "DIA:" that follows it.
    ''' </summary>
    Private Function BuildReportFormatTwo(ByVal iRow As Integer, ByVal sMonitorData As String) As String
        Dim sRet As String = String.Empty
        Dim sMode As String = String.Empty
        Dim sSyrType As String = String.Empty
        Dim sMode2 As String = String.Empty
        Dim sLastYValue As String = String.Empty
        Dim sDiameter As String = String.Empty
        Dim sData As String = String.Empty
        Dim nIndex As Integer = 0

        ' The longer marker is tried first. The shorter one is the fallback, so the cut starts at
        ' whichever is found.
        nIndex = sMonitorData.IndexOf("3 PLASTIPAK")
        If (nIndex < 0) Then
            nIndex = sMonitorData.IndexOf("PLASTIPAK")
            If (nIndex < 0) Then
                Return "DIDN'T FIND '<LF>1)'"
            End If
        End If
        sMonitorData = sMonitorData.Substring(nIndex)

        ' The extracted text must still contain a CR. Text before it becomes the model, and the CR
        ' onward becomes the mode.
        TryExtractBetween(sMonitorData, "3 PLASTIPAK BD309653 ", chr(13), sData)
        nIndex = sData.IndexOf(Chr(13))
        If (nIndex < 0) Then
            Return "DIDN'T FIND '<CR>'"
        End If
        sSyrType = sData.Substring(0, nIndex)
        ' For example, "XYZ (3ML)" is cut to "XYZ". Text without "(3ML" is kept whole.
        If (sSyrType.IndexOf("(3ML") >= 0) Then
            sSyrType = sSyrType.Substring(0, sSyrType.IndexOf("(3ML")).Trim()
        End If

        sMode = sData.Substring(nIndex)
        ' Line breaks, asterisks and "RAISE CONFIG" are removed, and "WR2" is renamed to
        ' "SYRINGE".
        sMode = sMode.Replace(chr(13), "").Replace(chr(10), "").Replace("*", "")
        sMode = sMode.Replace("RAISE CONFIG", "").Replace("WR2", "SYRINGE").Trim()

        sMode = SanitizeResponse(sMode)
        sMode = CollapseRepeats(sMode).Trim()
        sSyrType = SanitizeResponse(sSyrType)
        sSyrType = CollapseRepeats(sSyrType).Trim()

        ' The search runs on text that already starts at the product marker, so any "DIA:" earlier
        ' in the capture is ignored.
        nIndex = sMonitorData.IndexOf("DIA:")
        If (nIndex < 0) Then
            Return "DIDN'T FIND 'DIAMETER:'"
        End If
        sMonitorData = sMonitorData.Substring(nIndex)
        TryExtractBetween(sMonitorData, "DIA:", chr(13), sDiameter)
        sDiameter = SanitizeResponse(sDiameter)
        sDiameter = sDiameter.Replace(Chr(13), "").Replace(Chr(10), "").Trim()
        sDiameter = CollapseRepeats(sDiameter).Trim()

        ' As in layout one, only this exact text selects the label. Every other diameter yields
        ' "UNKNOWN".
        If sDiameter.Equals("8.6610") Then
            sMode2 = "60ml Becton-Dickinson"
        Else
            sMode2 = "UNKNOWN"
        End If
        ' The output layout and field order match layout one.
        Dim sInstForm As String = ""
        Dim sArray() As String
        ReDim sArray(7)
        sArray(0) = sInstForm
        sArray(1) = "InstShear["
        sArray(2) = CStr(iRow)
        sArray(3) = "].syToolSize = """
        sArray(4) = sMode2
        sArray(5) = """ & _" & Chr(13) & Chr(10) + "InstShear["
        sArray(6) = CStr(iRow)
        sArray(7) = "].syDiameter = "
        sInstForm = String.Concat(sArray)

        ReDim sArray(7)
        sArray(0) = sInstForm
        sArray(1) = "InstShear["
        sArray(2) = CStr(iRow)
        sArray(3) = "].syModel = """
        sArray(4) = sSyrType
        sArray(5) = """ & _" & Chr(13) & Chr(10) + "InstShear["
        sArray(6) = CStr(iRow)
        sArray(7) = "].syReady = """
        sInstForm = String.Concat(sArray)

        ReDim sArray(7)
        sArray(0) = sInstForm
        sArray(1) = "InstShear["
        sArray(2) = CStr(iRow)
        sArray(3) = "].syTopOffset = "
        sArray(4) = sMode
        sArray(5) = " & _" & Chr(13) & Chr(10) + "InstShear["
        sArray(6) = CStr(iRow)
        sArray(7) = "].syBotOffset = "
        sInstForm = String.Concat(sArray)

        ReDim sArray(7)
        sArray(0) = sInstForm
        sArray(1) = "InstShear["
        sArray(2) = CStr(iRow)
        sArray(3) = "].syBarrelSize = """
        sArray(4) = sDiameter
        sArray(5) = """ & _" & Chr(13) & Chr(10) + "InstShear["
        sArray(6) = CStr(iRow)
        sArray(7) = "].syStatus = """
        sInstForm = String.Concat(sArray)
        sInstForm = sInstForm & "0" & """ " & "& _" & Chr(13) & Chr(10)

        Monitoring.SessionState.LastResult = "FOUND INSTR"

        Return sInstForm
    End Function

    ''' <summary>
    ''' In layout three, the model is the rest of the "WR2" line, the mode is built from the two
    ''' lines after it, and the barrel value is the text after "Chinese" in what remains.
    ''' </summary>
    Private Function BuildReportFormatThree(ByVal iRow As Integer, ByVal sMonitorData As String) As String
        Dim sRet As String = String.Empty
        Dim sMode As String = String.Empty
        Dim sSyrType As String = String.Empty
        Dim sMode2 As String = String.Empty
        Dim sLastYValue As String = String.Empty
        Dim sDiameter As String = String.Empty
        Dim sData As String = String.Empty
        Dim nIndex As Integer = 0

        nIndex = sMonitorData.IndexOf("WR2")
        If (nIndex < 0) Then
            Return "DIDN'T FIND '<LF><ENTER>'"
        End If
        sMonitorData = sMonitorData.Substring(nIndex)
        ' The text from "WR2" up to the next LF becomes the model. It is also passed through
        ' TrimUnwantedEdges.
        TryExtractBetween(sMonitorData, "WR2", ControlChars.Lf, sRet)
        sRet = SanitizeResponse(sRet)
        sRet = TrimUnwantedEdges(sRet)
        sRet = CollapseRepeats(sRet)
        ' The rest of the "WR2" line is dropped. The next two LF-terminated lines become sSection1
        ' and sSection2, and a missing LF for either one ends the parse.
        nIndex = sMonitorData.IndexOf(ControlChars.Lf)
        If (nIndex < 0) Then
            Return "DIDN'T FIND '<CR>'"
        End If
        sMonitorData = sMonitorData.Substring(nIndex + 1)
        nIndex = sMonitorData.IndexOf(ControlChars.Lf)
        Dim sSection1 As String
        Dim sSection2 As String
        Dim sSection3 As String
        If (nIndex < 0) Then
            Return "DIDN'T FIND '<CR>'"
        End If
        sSection1 = sMonitorData.Substring(0, nIndex)
        sMonitorData = sMonitorData.Substring(nIndex + 1)
        nIndex = sMonitorData.IndexOf(ControlChars.Lf)
        If (nIndex < 0) Then
            Return "DIDN'T FIND '<CR>'"
        End If
        sSection2 = sMonitorData.Substring(0, nIndex)
        sMonitorData = sMonitorData.Substring(nIndex + 1)
        sSection1 = SanitizeResponse(sSection1)
        sSection2 = SanitizeResponse(sSection2)
        ' A second line containing "REV" is discarded entirely. Otherwise it is cut before
        ' "RAISE", and "LAKE" is removed from it.
        If (sSection2.IndexOf("REV") >= 0) Then
            sSection2 = ""
        End If
        If (sSection2.IndexOf("RAISE") >= 0) Then
            sSection2 = sSection2.Substring(0, sSection2.IndexOf("RAISE"))
        End If
        sSection2 = sSection2.Replace("REV", "")
        sSection2 = sSection2.Replace("LAKE", "")
        sMode = sSection1.Trim() + sSection2.Trim()
        ' Longer forms are replaced before shorter ones. If "RAISE" went first, "RAISE CONFIG"
        ' would leave " CONFIG" behind. Any "REV" that remains turns into a line break.
        sMode = sMode.Replace("RAISE CONFIG", "").Replace("RAISE CON FIG", "").Replace("RAISE", "")
        sMode = sMode.Replace("RAIS", "").Replace("REV", ControlChars.Lf).Trim()
        sMode = SanitizeResponse(sMode)
        sMode = CollapseRepeats(sMode).Trim()
        ' The barrel text is taken from the lines after the two mode lines. "PLC" is then removed
        ' from it.
        TryExtractBetween(sMonitorData, "Chinese", ControlChars.Lf, sSyrType)
        If (sSyrType.Equals("")) Then
            TryExtractBetween(sMonitorData, "Chinese", ControlChars.Lf, sSyrType)
        End If
        sSyrType = SanitizeResponse(sSyrType)
        sSyrType = TrimUnwantedEdges(sSyrType)
        sSyrType = sSyrType.Replace("PLC", "").Trim()
        sSyrType = CollapseRepeats(sSyrType).Trim()

        ' Only this exact cleaned text selects the raise label. Any other value, including an
        ' empty one, gives "NO RAISE CONFIG".
        If sSyrType.Equals("05.22.2013") Then
            sLastYValue = "Raise Config - Chinese PLC"
        Else
            sLastYValue = "NO RAISE CONFIG"
        End If
        ' The slots follow layout one, but they carry different values: syToolSize takes the raise
        ' label, syModel the "WR2" text, and syBarrelSize the cleaned barrel text.
        Dim sInstForm As String = ""
        Dim sArray() As String
        ReDim sArray(7)
        sArray(0) = sInstForm
        sArray(1) = "InstShear["
        sArray(2) = CStr(iRow)
        sArray(3) = "].syToolSize = """
        sArray(4) = sLastYValue
        sArray(5) = """ & _" & ControlChars.CrLf + "InstShear["
        sArray(6) = CStr(iRow)
        sArray(7) = "].syDiameter = "
        sInstForm = String.Concat(sArray)

        ReDim sArray(7)
        sArray(0) = sInstForm
        sArray(1) = "InstShear["
        sArray(2) = CStr(iRow)
        sArray(3) = "].syModel = """
        sArray(4) = sRet
        sArray(5) = """ & _" & ControlChars.CrLf + "InstShear["
        sArray(6) = CStr(iRow)
        sArray(7) = "].syReady = """
        sInstForm = String.Concat(sArray)

        ReDim sArray(7)
        sArray(0) = sInstForm
        sArray(1) = "InstShear["
        sArray(2) = CStr(iRow)
        sArray(3) = "].syTopOffset = "
        sArray(4) = sMode
        sArray(5) = " & _" & ControlChars.CrLf + "InstShear["
        sArray(6) = CStr(iRow)
        sArray(7) = "].syBotOffset = "
        sInstForm = String.Concat(sArray)

        ReDim sArray(7)
        sArray(0) = sInstForm
        sArray(1) = "InstShear["
        sArray(2) = CStr(iRow)
        sArray(3) = "].syBarrelSize = """
        sArray(4) = sSyrType
        sArray(5) = """ & _" & ControlChars.CrLf + "InstShear["
        sArray(6) = CStr(iRow)
        sArray(7) = "].syStatus = """
        sInstForm = String.Concat(sArray)
        ' The same closing syStatus "0" line ends the fragment before LastResult is set on
        ' success.
        sInstForm = sInstForm & "0" + """ " + "& _" + ControlChars.CrLf

        Monitoring.SessionState.LastResult = "FOUND INSTR"

        Return sInstForm
    End Function

#End Region    '   Monitors


End Class
End Namespace

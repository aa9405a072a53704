' Four parsers turn a block of serial monitor text into an indexed result string, each matched to
' a different layout of vehicle gate record. Each one finds its anchor marker and drops the text
' before it. It then pulls labelled values with TryExtractBetween and runs each value through
' SanitizeResponse and CollapseRepeats; three of the parsers also pass the plate through
' TrimUnwantedEdges. Fields are joined in a fixed order, each wrapped by the index on both sides.
' A missing anchor or a rejected record returns "QQQ" and leaves
' Monitoring.SessionState.LastResult unchanged; a completed parse resets it before returning.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Reads the layout anchored at "Enter_Plate" and returns three fields: the plate, a second
    ''' plate value and the entry time.
    ''' </summary>
    Private Function ParseLeadingSection(ByVal iIndex As Integer, ByVal sData As String) As String

        Dim sPlate As String = ""
        Dim sDirector As String = ""
        Dim sTimeEnter As String = ""
        Dim sTimeExit As String = ""
        Dim sOwner As String = ""
        Dim sInspectStatus As String = ""
        Dim iPos As Integer = 0

        iPos = sData.IndexOf("Enter_Plate")
        If iPos < 0 Then Return "QQQ"
        ' Cutting at the first anchor means every later label search starts from there, so
        ' matching labels earlier in the buffer are ignored.
        sData = sData.Substring(iPos)

        TryExtractBetween(sData, "Enter_Plate : ", vbNewLine, sPlate)
        sPlate = sPlate.Replace(vbNewLine, "").Replace(vbCr, "").Trim
        sPlate = SanitizeResponse(sPlate)
        sPlate = CollapseRepeats(sPlate).Trim

        TryExtractBetween(sData, "Exit_Plate : ", vbNewLine, sDirector)
        ' When no Exit_Plate value is found, the rest of the line after the Enter_Time label is
        ' taken as the second value instead.
        If sDirector.Equals("") Then TryExtractBetween(sData, "Enter_Time", vbNewLine, sDirector)
        sDirector = sDirector.Replace(vbNewLine, "").Replace(vbCr, "").Trim
        sDirector = SanitizeResponse(sDirector)
        sDirector = CollapseRepeats(sDirector).Trim

        TryExtractBetween(sData, "Enter_Time :", vbNewLine, sTimeEnter)
        sTimeEnter = SanitizeResponse(sTimeEnter)
        sTimeEnter = sTimeEnter.Replace(vbNewLine, "").Replace(vbCr, "").Trim
        sTimeEnter = CollapseRepeats(sTimeEnter).Trim


        Dim strresult As String = ""
        ' The consumer depends on this order: plate, then second value, then time, each placed
        ' between two copies of iIndex.
        strresult = strresult & "" & iIndex & "" & sPlate & "" & iIndex & ""
        strresult = strresult & "" & iIndex & "" & sDirector & "" & iIndex & ""
        strresult = strresult & "" & iIndex & "" & sTimeEnter & "" & iIndex & ""
        strresult &= ""

        ' Reset only on success; the early "QQQ" return above skips it.
        Monitoring.SessionState.LastResult = ""
        Return strresult
    End Function

    ''' <summary>
    ''' Parses the "REGULAR ENTRY" layout, but first screens the whole buffer for status markers
    ''' that mean the record should be dropped.
    ''' </summary>
    Private Function ParseAlternateSection(ByVal iIndex As Integer, ByVal sData As String) As String

        Dim sPlate As String = ""
        Dim sDirector As String = ""
        Dim sTimeEnter As String = ""
        Dim sTimeExit As String = ""
        Dim sOwner As String = ""
        Dim sInspectStatus As String = ""
        Dim iPos As Integer = 0

        ' With this marker present, the rejection tests below are skipped. Otherwise "SOF NOT
        ' FOUND" rejects the record, and "NO GAT-PI" rejects it unless "PLATE ACQ-DIR NUM" also
        ' appears.
        If sData.IndexOf("WRONG CAR 14----") >= 0 Then

        Else
            If sData.IndexOf("SOF NOT FOUND") >= 0 Then Return "QQQ"
            If sData.IndexOf("NO GAT-PI") >= 0 Then
                If sData.IndexOf("PLATE ACQ-DIR NUM") >= 0 Then

                Else
                    Return "QQQ"
                End If
            End If
        End If

        iPos = sData.IndexOf("REGULAR ENTRY")
        If iPos < 0 Then Return "QQQ"
        sData = sData.Substring(iPos)

        TryExtractBetween(sData, "Entry_time :", vbNewLine, sTimeEnter)
        sTimeEnter = SanitizeResponse(sTimeEnter)
        sTimeEnter = sTimeEnter.Replace(vbNewLine, "").Replace(vbCr, "").Trim
        sTimeEnter = CollapseRepeats(sTimeEnter).Trim

        ' This label has a trailing space and the one used for the second value does not, so both
        ' extractions start at the same label.
        TryExtractBetween(sData, "Entry_main plate : ", vbNewLine, sPlate)
        sPlate = sPlate.Replace(vbNewLine, "").Replace(vbCr, "").Trim
        sPlate = SanitizeResponse(sPlate)
        sPlate = TrimUnwantedEdges(sPlate)
        sPlate = CollapseRepeats(sPlate).Trim

        TryExtractBetween(sData, "Entry_main plate :", vbNewLine, sDirector)
        If sDirector.Equals("") Then TryExtractBetween(sData, "Exit time", vbNewLine, sDirector)
        ' Trailing "--" annotations are cut off. For example, "ABC123   -- x" first loses anything
        ' from a carriage return onward, then the three-space check cuts at the space before "--",
        ' giving "ABC123  ", which the later Trim cleans.
        If sDirector.IndexOf(" --") >= 0 Then
            iPos = sDirector.IndexOf(vbCr)
            sDirector = sDirector.Substring(0, iPos)
        End If
        If sDirector.IndexOf("    --") >= 0 Then
            iPos = sDirector.IndexOf(" --")
            sDirector = sDirector.Substring(0, iPos)
        End If
        If sDirector.IndexOf("   --") >= 0 Then
            iPos = sDirector.IndexOf(" --")
            sDirector = sDirector.Substring(0, iPos)
        End If

        sDirector = SanitizeResponse(sDirector)
        sDirector = CollapseRepeats(sDirector).Trim

        ' A value made up only of the ignore-list phrase drops the whole record, while the phrase
        ' next to other text is kept.
        If sDirector.IndexOf("Object exist in ignor list") >= 0 Then
            If sDirector.Replace("Object exist in ignor list", "").Trim.Equals("") Then Return "QQQ"
        End If

        ' Status markers anywhere after the anchor become fixed text, and an absent marker leaves
        ' its field blank.
        If sData.IndexOf("RAN REVRESE") >= 0 Then
            sTimeExit = "reverse situation"
        Else
            sTimeExit = ""
        End If

        If sData.IndexOf("INSIDE VEHICLE") >= 0 Then
            sOwner = "Inside vehicle"
        Else
            sOwner = ""
        End If


        Dim strresult As String = ""
        ' Five fields are written here, with the owner flag first and the exit flag last, unlike
        ' the three-field output of the other parsers.
        strresult = strresult & "" & iIndex & "" & sOwner & "" & iIndex & ""
        strresult = strresult & "" & iIndex & "" & sPlate & "" & iIndex & ""
        strresult = strresult & "" & iIndex & "" & sDirector & "" & iIndex & ""
        strresult = strresult & "" & iIndex & "" & sTimeEnter & "" & iIndex & ""
        strresult = strresult & "" & iIndex & "" & sTimeExit & "" & iIndex & ""
        strresult &= ""

        Monitoring.SessionState.LastResult = ""
        Return strresult
    End Function

    ''' <summary>
    ''' Handles the "&lt; X_entry" layout. The plate stops at the carriage return, while the second
    ''' value reads up to the full line break.
    ''' </summary>
    Private Function ParseShortSection(ByVal iIndex As Integer, ByVal sData As String) As String

        Dim sPlate As String = ""
        Dim sDirector As String = ""
        Dim sTimeEnter As String = ""
        Dim sTimeExit As String = ""
        Dim sOwner As String = ""
        Dim sInspectStatus As String = ""
        Dim iPos As Integer = 0

        iPos = sData.IndexOf("< X_entry")
        If iPos < 0 Then Return "QQQ"
        sData = sData.Substring(iPos)

        TryExtractBetween(sData, "Plate_No_1 =", vbCr, sPlate)
        sPlate = sPlate.Replace(vbNewLine, "").Replace(vbCr, "").Trim
        sPlate = SanitizeResponse(sPlate)
        sPlate = TrimUnwantedEdges(sPlate)
        sPlate = CollapseRepeats(sPlate).Trim

        TryExtractBetween(sData, "Plate_No_1 =", vbNewLine, sDirector)
        If sDirector.Equals("") Then TryExtractBetween(sData, "X_exit", vbNewLine, sDirector)
        ' Cuts at the first "X_" so a following tag is dropped; for example, "AB12 X_exit" becomes
        ' "AB12 " and is then trimmed.
        If sDirector.IndexOf("X_") >= 0 Then
            iPos = sDirector.IndexOf("X_")
            sDirector = sDirector.Substring(0, iPos)
        End If
        sDirector = SanitizeResponse(sDirector)
        sDirector = CollapseRepeats(sDirector).Trim

        TryExtractBetween(sData, "Time_No =", vbNewLine, sTimeEnter)
        sTimeEnter = SanitizeResponse(sTimeEnter)
        sTimeEnter = sTimeEnter.Replace(vbNewLine, "").Replace(vbCr, "").Trim
        sTimeEnter = CollapseRepeats(sTimeEnter).Trim


        Dim strresult As String = ""
        strresult = strresult & "" & iIndex & "" & sPlate & "" & iIndex & ""
        strresult = strresult & "" & iIndex & "" & sDirector & "" & iIndex & ""
        strresult = strresult & "" & iIndex & "" & sTimeEnter & "" & iIndex & ""
        strresult &= ""

        Monitoring.SessionState.LastResult = ""
        Return strresult
    End Function

    ''' <summary>
    ''' Has the same shape as ParseShortSection but is anchored at "Supervisor_Enter_H", and its
    ''' plate label carries two trailing spaces.
    ''' </summary>
    Private Function ParseExtendedSection(ByVal iIndex As Integer, ByVal sData As String) As String

        Dim sPlate As String = ""
        Dim sDirector As String = ""
        Dim sTimeEnter As String = ""
        Dim sTimeExit As String = ""
        Dim sOwner As String = ""
        Dim sInspectStatus As String = ""
        Dim iPos As Integer = 0

        iPos = sData.IndexOf("Supervisor_Enter_H")
        If iPos < 0 Then Return "QQQ"
        sData = sData.Substring(iPos)

        TryExtractBetween(sData, "Plate_No_1 =  ", vbCr, sPlate)
        sPlate = sPlate.Replace(vbNewLine, "").Replace(vbCr, "").Trim
        sPlate = SanitizeResponse(sPlate)
        sPlate = TrimUnwantedEdges(sPlate)
        sPlate = CollapseRepeats(sPlate).Trim

        TryExtractBetween(sData, "Plate_No_1 =", vbNewLine, sDirector)
        ' Fallbacks run in order, first X_entry and then X_exit, each only when the previous
        ' attempt left the value empty.
        If sDirector.Equals("") Then TryExtractBetween(sData, "X_entry", vbNewLine, sDirector)
        If sDirector.Equals("") Then TryExtractBetween(sData, "X_exit", vbNewLine, sDirector)
        ' A fallback read may run into the next tag, so the text is cut at the first "X_" before
        ' cleanup.
        If sDirector.IndexOf("X_") >= 0 Then
            iPos = sDirector.IndexOf("X_")
            sDirector = sDirector.Substring(0, iPos)
        End If
        sDirector = sDirector.Replace(vbNewLine, "").Replace(vbCr, "").Trim
        sDirector = SanitizeResponse(sDirector)
        sDirector = CollapseRepeats(sDirector).Trim

        TryExtractBetween(sData, "Time_No =", vbNewLine, sTimeEnter)
        sTimeEnter = SanitizeResponse(sTimeEnter)
        sTimeEnter = sTimeEnter.Replace(vbNewLine, "").Replace(vbCr, "").Trim
        sTimeEnter = CollapseRepeats(sTimeEnter).Trim


        Dim strresult As String = ""
        strresult = strresult & "" & iIndex & "" & sPlate & "" & iIndex & ""
        strresult = strresult & "" & iIndex & "" & sDirector & "" & iIndex & ""
        strresult = strresult & "" & iIndex & "" & sTimeEnter & "" & iIndex & ""
        strresult &= ""

        Monitoring.SessionState.LastResult = ""
        Return strresult
    End Function
End Class
End Namespace

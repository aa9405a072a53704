' Turns exam-information text received on a serial port into a tab-delimited COMDATA report. Each
' builder finds its block tag and cuts the input there, so only labels after the tag are searched.
' It pulls labelled values with TryExtractBetween and passes each through SanitizeResponse,
' line-break removal and CollapseRepeats. It then emits one record per field, followed by a
' trailer marker. Both builders store the handled tag in Monitoring.SessionState.LastResult before
' returning. The other functions are cleaners for tab-separated values and lines, built on the
' same extraction helper.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    ''' <summary>
    ''' Returns "No MAC data" when the input has no "_EXAM_INFO" tag directly followed by a tab. A
    ''' "_EXAM_INFO_TOCS" block does not match that pattern, so it never reaches this builder and is
    ''' handled by BuildTocsExamInfoReport.
    ''' </summary>
    Private Function BuildExamInfoReport(ByVal ComPort As Integer, ByVal cmdRef As String) As String
        Dim EID As String = ""
        Dim Procedure_ As String = ""
        Dim Description As String = ""
        Dim temp As String = ""
        Dim Program As String = ""
        Dim q As Integer = 0
        q = cmdRef.IndexOf("_EXAM_INFO" & vbTab)
        If q < 0 Then
            Return "No MAC data"
        Else
            ' Dropping everything before the tag keeps labels that appear earlier in the input
            ' from being picked up.
            cmdRef = cmdRef.Substring(q)
            TryExtractBetween(cmdRef, "LocalID" & vbTab, vbCrLf, EID)
            EID = SanitizeResponse(EID)
            EID = EID.Replace(vbCr, "").Replace(vbLf, "").Trim
            EID = CollapseRepeats(EID).Trim
            TryExtractBetween(cmdRef, "Procedure" & vbTab, vbCrLf, Procedure_)
            If Procedure_.Equals("") Then
                TryExtractBetween(cmdRef, "Program" & vbTab, vbCrLf, Procedure_)
            End If
            ' The end delimiter is the CR LF pair, so a value containing a bare CR or LF could run
            ' on into later text. Cutting at the first one keeps only the first line.
            If Procedure_.IndexOf(vbCr) >= 0 Then
                Procedure_ = Procedure_.Substring(0, Procedure_.IndexOf(vbCr))
            End If
            If Procedure_.IndexOf(vbLf) >= 0 Then
                Procedure_ = Procedure_.Substring(0, Procedure_.IndexOf(vbLf))
            End If
            Procedure_ = SanitizeResponse(Procedure_)
            Procedure_ = Procedure_.Replace(vbCr, "").Replace(vbLf, "").Trim
            Procedure_ = CollapseRepeats(Procedure_).Trim
            ' A path-like value keeps only the text after the first slash, with underscores turned
            ' into spaces. For example, "GEN/LAP_CHOLE" becomes "LAP CHOLE".
            q = Procedure_.IndexOf("/")
            If q >= 0 Then
                Procedure_ = Procedure_.Substring(q + 1).Replace("_", " ")
                Procedure_ = CollapseRepeats(Procedure_).Trim
            End If
            Procedure_ = CleanDelimitedValue(Procedure_)
            Dim tmp1 As String = ""
            ' The category comes from the first of these labels that yields text. A category of
            ' "Doc" is treated as no category.
            TryExtractBetween(cmdRef, "LocalCategory" & vbTab, vbCrLf, tmp1)
            If tmp1.Equals("") Then
                TryExtractBetween(cmdRef, "Occupation" & vbTab, vbCrLf, tmp1)
            End If
            If tmp1.Equals("") Then
                TryExtractBetween(cmdRef, "Profession" & vbTab, vbCrLf, tmp1)
            End If
            If tmp1.Equals("") Then
                TryExtractBetween(cmdRef, "Occupation" & vbTab, vbCrLf, tmp1)
            End If
            tmp1 = SanitizeResponse(tmp1).Trim
            If tmp1.Equals("Doc") Then
                tmp1 = ""
            End If
            ' The category goes on a second line of the procedure value, so the PROCEDURE record
            ' spans two lines in the report. With no category, the value ends in a bare CR LF.
            Procedure_ = Procedure_ & vbCrLf & tmp1
            Procedure_ = CollapseRepeats(Procedure_)
            TryExtractBetween(cmdRef, "Description" & vbTab, vbCrLf, Description)
            If Description.Equals("") Then
                TryExtractBetween(cmdRef, "Comment" & vbTab, vbCrLf, Description)
            End If
            Description = SanitizeResponse(Description)
            Description = Description.Replace(vbCr, "").Replace(vbLf, "").Trim
            Description = CollapseRepeats(Description).Trim
            ' Equipment type is chosen by a substring search over the whole block from the tag
            ' onward. TOCS wins over SBN, and ESU is the default when neither appears.
            If cmdRef.IndexOf("TOCS") >= 0 Then
                temp = "TOCS"
            ElseIf cmdRef.IndexOf("SBN") >= 0 Or cmdRef.IndexOf("SBNC") >= 0 Then
                temp = "SBN"
            Else
                temp = "ESU"
            End If
            ' Because of the order of these checks, LAPAROSCOPY overrides LAPROTOMY when both
            ' appear. With neither present, PROGRAM is left empty.
            If cmdRef.IndexOf("LAPROTOMY") >= 0 Then
                Program = "LAPROTOMY"
            End If
            If cmdRef.IndexOf("LAPAROSCOPY") >= 0 Then
                Program = "LAPAROSCOPY"
            End If
            ' An empty or "Doc" description falls back through DeviceStr, CaseType and Prefix,
            ' then Comment again, stopping at the first label that yields text.
            If Description.Equals("") Or Description.Equals("Doc") Then
                TryExtractBetween(cmdRef, "DeviceStr" & vbTab, vbCrLf, Description)
                If Description.Equals("") Then
                    TryExtractBetween(cmdRef, "CaseType" & vbTab, vbCrLf, Description)
                End If
                If Description.Equals("") Then
                    TryExtractBetween(cmdRef, "Prefix" & vbTab, vbCrLf, Description)
                End If
                Description = SanitizeResponse(Description)
                Description = Description.Replace(vbCr, "").Replace(vbLf, "").Trim
                Description = CollapseRepeats(Description).Trim
                If Description.Equals("") Then
                    TryExtractBetween(cmdRef, "Comment" & vbTab, vbCrLf, Description)
                    Description = SanitizeResponse(Description)
                    Description = Description.Replace(vbCr, "").Replace(vbLf, "").Trim
                    Description = CollapseRepeats(Description).Trim
                End If
            End If
            Dim RetStr As String = ""
            ' Each record is COMDATA plus the port, then key, value and port, separated by tabs
            ' and ended by CR LF. For port 3 and ID A12, the second record reads COMDATA3,
            ' LocalID, A12, 3.
            RetStr = RetStr & "COMDATA" & ComPort & vbTab & "EQUIP_TYPE" &
                            vbTab & temp & vbTab & ComPort & vbCrLf
            RetStr = RetStr & "COMDATA" & ComPort & vbTab & "LocalID" &
                            vbTab & EID & vbTab & ComPort & vbCrLf
            RetStr = RetStr & "COMDATA" & ComPort & vbTab & "PROCEDURE" &
                            vbTab & Procedure_ & vbTab & ComPort & vbCrLf
            RetStr = RetStr & "COMDATA" & ComPort & vbTab & "DESCRIPTION" &
                            vbTab & Description & vbTab & ComPort & vbCrLf
            RetStr = RetStr & "COMDATA" & ComPort & vbTab & "PROGRAM" &
                            vbTab & Program & vbTab & ComPort & vbCrLf
            ' The trailer tells the receiver which command produced the data. SAVED_COM_DATA is
            ' used unless one of the two command tags appears in the block.
            If cmdRef.IndexOf("SINGLE_DOC") >= 0 Then
                RetStr = RetStr & "SINGLE_DOC-COMMAND-Ixratra Tecnologies"
            ElseIf cmdRef.IndexOf("get_cdc_info") >= 0 Then
                RetStr = RetStr & "GET_CDC_INFO-COMMAND-Ixratra Tecnologies"
            Else
                RetStr = RetStr & "SAVED_COM_DATA"
            End If
            Monitoring.SessionState.LastResult = "_EXAM_INFO"
            Return RetStr
        End If
    End Function

    ''' <summary>
    ''' Reads the text between "Procedu" and the next tab. If that text holds the console marker,
    ''' the whole label-and-value segment is removed from the line. Otherwise, for values containing
    ''' ESU, TOCS or SBN, the line is rebuilt from that value plus the fields after the second tab,
    ''' so "X", "Y", "Z" becomes value, tab, "Z". Lines with no tab come back unchanged.
    ''' </summary>
    Private Function CleanLine(ByVal input As String) As String
        Dim desc As String = ""
        Dim part1 As String = ""
        Dim part2 As String = ""
        TryExtractBetween(input, "Procedu", vbTab, desc)
        If desc.IndexOf("CXCM Console All -|- By Deployer") >= 0 Then
            Return CollapseRepeats(input.Replace("Procedu" & desc & vbTab, ""))
        Else
            If desc.IndexOf("ESU") >= 0 Or desc.IndexOf("TOCS") >= 0 Or desc.IndexOf("SBN") >= 0 Then
                Dim f As Integer = input.IndexOf(vbTab)
                If f >= 0 Then
                    part1 = input.Substring(0, f)
                    input = input.Substring(f + 1)
                    f = input.IndexOf(vbTab)
                    If f >= 0 Then
                        part2 = input.Substring(f + 1)
                    Else
                        part2 = input
                    End If
                    input = desc & vbTab & part2
                    input = CollapseRepeats(input).Trim
                End If
            End If
            Return input
        End If
    End Function

    ''' <summary>
    ''' Uses the text after a "Procedure" label when there is one, otherwise the whole input. That
    ''' text decides whether the value is reshaped: for ESU or TOCS, or a value ending in SBN, the
    ''' second tab-separated field is dropped. For example, "A", "B", "C" becomes "A", tab, "C".
    ''' With only one tab, part2 falls back to the remainder, so the fields stay as they were apart
    ''' from CollapseRepeats and trimming.
    ''' </summary>
    Private Function CleanDelimitedValue(ByVal input As String) As String
        Dim desc As String = ""
        Dim part1 As String = ""
        Dim part2 As String = ""
        TryExtractBetween(input, "Procedure" & vbTab, vbCrLf, desc)
        If desc.Equals("") Then
            desc = input
        End If
        desc = desc.Trim
        If desc.IndexOf("ESU") >= 0 Or desc.IndexOf("TOCS") >= 0 Or desc.EndsWith("SBN") Then
            Dim f As Integer = input.IndexOf(vbTab)
            If f >= 0 Then
                part1 = input.Substring(0, f)
                input = input.Substring(f + 1)
                f = input.IndexOf(vbTab)
                If f >= 0 Then
                    part2 = input.Substring(f + 1)
                Else
                    part2 = input
                End If
                input = part1 & vbTab & part2
                input = CollapseRepeats(input).Trim
            End If
        End If
        Return input
    End Function

    ''' <summary>
    ''' Removes a segment that begins with a CR and an asterisk and runs to the next tab, using
    ''' TryExtractBetween to find the enclosed text. The same text without a preceding CR is left in
    ''' place. Input with nothing found between asterisk and tab is returned as is.
    ''' </summary>
    Private Function RemoveEnclosedSection(ByVal s As String) As String
        Dim temp1 As String = ""
        TryExtractBetween(s, "*", vbTab, temp1)
        If temp1.Equals("") Then
            Return s
        End If
        s = s.Replace(Chr(13) & "*" & temp1 & vbTab, "")
        s = CollapseRepeats(s)
        Return s
    End Function

    ''' <summary>
    ''' Requires the "_EXAM_INFO_TOCS" tag and a "Procedure" label after it; if either is missing, a
    ''' one-line error string is returned instead of a report. Only PROCEDURE, LocalID and
    ''' DESCRIPTION records are emitted, in that order, with no equipment type or program.
    ''' </summary>
    Private Function BuildTocsExamInfoReport(ByVal ComPort As Integer, ByVal cmdRef As String) As String
        Dim EID As String = ""
        Dim Procedure_ As String = ""
        Dim Description As String = ""
        Dim q As Integer = 0
        q = cmdRef.IndexOf("_EXAM_INFO_TOCS" & vbTab)
        If q < 0 Then
            Return "No MAC data"
        Else
            cmdRef = cmdRef.Substring(q)
            TryExtractBetween(cmdRef, "Description" & vbTab, vbCrLf, Description)
            Description = SanitizeResponse(Description)
            Description = Description.Replace(vbCr, "").Replace(vbLf, "").Trim
            Description = CollapseRepeats(Description).Trim
            TryExtractBetween(cmdRef, "LocalID" & vbTab, vbCrLf, EID)
            EID = SanitizeResponse(EID)
            EID = EID.Replace(vbCr, "").Replace(vbLf, "").Trim
            EID = CollapseRepeats(EID).Trim
            q = cmdRef.IndexOf("Procedure" & vbTab)
            If q < 0 Then
                Return "No Procedure data"
            Else
                ' Description and LocalID were read before this second cut, so they may come from
                ' anywhere after the block tag. The procedure is read from the first Procedure
                ' label.
                cmdRef = cmdRef.Substring(q)
                TryExtractBetween(cmdRef, "Procedure" & vbTab, vbCrLf, Procedure_)
                Procedure_ = SanitizeResponse(Procedure_)
                Procedure_ = Procedure_.Replace(vbCr, "").Replace(vbLf, "").Trim
                Procedure_ = CollapseRepeats(Procedure_).Trim
                Dim RetStr As String = ""
                RetStr = RetStr & "COMDATA" & ComPort & vbTab & "PROCEDURE" &
                                vbTab & Procedure_ & vbTab & ComPort & vbCrLf
                RetStr = RetStr & "COMDATA" & ComPort & vbTab & "LocalID" &
                                vbTab & EID & vbTab & ComPort & vbCrLf
                RetStr = RetStr & "COMDATA" & ComPort & vbTab & "DESCRIPTION" &
                                vbTab & Description & vbTab & ComPort & vbCrLf
                RetStr = RetStr & "SAVED_COM_DATA"
                Monitoring.SessionState.LastResult = "_EXAM_INFO_TOCS"
                Return RetStr
            End If
        End If
    End Function

End Class
End Namespace

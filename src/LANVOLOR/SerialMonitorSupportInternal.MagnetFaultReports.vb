' Turns a raw text reply into a block of zone-numbered tags such as FAULT_CODE_3 and STATUS_3, and
' returns that block to the caller. ExtractStatusReport handles replies that carry magnet status
' and fault codes. ExtractDeviceReport handles replies whose fault data sits between
' BEGIN_FAULT_DATA and END_FAULT_DATA. Both pass each extracted piece through the class's cleanup
' helpers, return early with a short plain message when a marker decides the outcome, and
' overwrite Monitoring.SessionState.LastResult with a fixed header just before returning the tag
' block.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


    Private Function ExtractStatusReport(ByVal Zone As Integer, ByVal Reply As String) As String
        Dim i As Integer
        Dim LastFault As String
        Dim EndStr As String
        Dim FaultStr As String
        Dim StatusStr As String            'Returned status bits
        Dim MagStatus As String
        Dim FaultCode As String            'Can be "Alarm" too
        Dim RedundantFault As String
        Dim AdditionalInfo As String
        Dim LastPos As Integer
        Dim TempStr As String

        MagStatus = ""
        FaultStr = ""
        StatusStr = ""
        AdditionalInfo = ""
        FaultCode = ""
        RedundantFault = ""
        TempStr = ""

        ' Reads the S_MAG_STATUS text first and falls back to MAG_STATUS only when the first read
        ' comes back empty.
        TryExtractBetween(Reply, "+S_MAG_STATUS=", "!@!", TempStr)
        TempStr = CollapseRepeats(TempStr)
        If TempStr.Equals("") Then
            TryExtractBetween(Reply, "+MAG_STATUS=", "!@!", TempStr)
            TempStr = TempStr.Replace("DEGASSING Disabled", "")
        End If
        TempStr = CollapseRepeats(TempStr)


        ' A reply containing +FAULT_CODE=000 ends processing here with "No faults", before any
        ' other marker is checked.
        If Reply.IndexOf("+FAULT_CODE=000") >= 0 Then
            Return "No faults"
        End If

        ' Replies that carry the offline text skip both checks below. For any other reply, a True
        ' result from SerialMonitorSupport.BaeMinCheckConnected returns an empty string, and
        ' otherwise a RED Path reply returns the connection message.
        If Reply.IndexOf("OFFLINE Connect either") < 0 Then  'Dont do Fault from degass
            If SerialMonitorSupport.BaeMinCheckConnected() = True Then
                Return ""
            End If
            If Reply.IndexOf("RED Path") >= 0 Then
                Return "DEGASSING Requires Connection"
            End If
        End If


        ' Replies containing *UID are treated as alarms: the loop below then searches for "Alarm="
        ' instead of "FAULT_CODE=", and the redundant fault text stays empty.
        If Reply.IndexOf("*UID") >= 0 Then
            FaultCode = "Alarm"
            RedundantFault = ""
        Else
            FaultCode = "FAULT_CODE"

            TryExtractBetween(Reply, "+REDUNDANT_FAULT=", "!@!", RedundantFault)
            RedundantFault = RedundantFault.Trim
            ' Only text before an asterisk at position 1 or later is kept. An asterisk at position
            ' 0 leaves the text unchanged.
            LastPos = RedundantFault.IndexOf("*")
            If 0 < LastPos Then
                RedundantFault = RedundantFault.Substring(0, LastPos).Trim
            End If
        End If

        If Reply.IndexOf("+FAULT_") >= 0 Or Reply.IndexOf("+S_FAULT_") >= 0 Then
            AdditionalInfo = "FAULTS"
        Else
            AdditionalInfo = "CODES"        'just show code
        End If

        Reply = CleanXmlText(Reply)


        LastFault = Reply
        EndStr = ""
        i = 1
        ' Walks through up to 10 occurrences of FaultCode= and keeps a winner in EndStr. A longer
        ' candidate replaces the winner unless both are over 7 characters and their first 7
        ' characters differ. For example, with "ABCDEFG1" held, "ABCDEFG123" replaces it, but a
        ' 12-character "XYZ..." does not.
        Do
            LastPos = LastFault.IndexOf(FaultCode + "=")
            If LastPos < 0 Then Exit Do

            LastFault = LastFault.Substring(LastPos)
            TryExtractBetween(LastFault, FaultCode + "=", "!@!", FaultStr)
            If FaultStr.Equals("") Then
                TryExtractBetween(LastFault, "*" + FaultCode + "=", "!@!", FaultStr)
            End If
            FaultStr = FaultStr.Replace("=", "")
            FaultStr = FaultStr.Replace("*", "")
            ' These are literal backslash sequences in a VB string, not control characters.
            FaultStr = FaultStr.Replace("\r\n", Chr(10))
            FaultStr = SanitizeResponse(FaultStr)
            FaultStr = CollapseRepeats(FaultStr)
            FaultStr = RemoveNoiseTokens(FaultStr)
            FaultStr = TrimResponsePrefix(FaultStr)

            If FaultStr.Length > EndStr.Length Then
                If FaultStr.Length > 7 And EndStr.Length > 7 Then
                    If FaultStr.Substring(0, 7) <> EndStr.Substring(0, 7) Then
                        FaultStr = EndStr
                    End If
                End If
                EndStr = FaultStr
            End If

            ' Dropping one character moves the search past the current match, so the next IndexOf
            ' finds the following occurrence.
            LastFault = LastFault.Substring(1)
            i = i + 1
            If i > 10 Then Exit Do
        Loop
        FaultStr = EndStr

        If FaultStr.IndexOf("NO_FAULTS") >= 0 Then
            Return "No faults"
        End If

        ' Each cut keeps only the text before the first "*", "=", uppercase "E" or ">", applied in
        ' that order. "12 3E4" therefore becomes "12 3".
        LastPos = FaultStr.IndexOf("*")
        If 0 <= LastPos Then
            FaultStr = FaultStr.Substring(0, LastPos)
        End If
        LastPos = FaultStr.IndexOf("=")
        If 0 <= LastPos Then
            FaultStr = FaultStr.Substring(0, LastPos)
        End If
        LastPos = FaultStr.IndexOf("E")
        If 0 <= LastPos Then
            FaultStr = FaultStr.Substring(0, LastPos)
        End If
        LastPos = FaultStr.IndexOf(">")
        If 0 <= LastPos Then
            FaultStr = FaultStr.Substring(0, LastPos)
        End If

        FaultStr = FaultStr.Replace("\r", vbCr)
        FaultStr = FaultStr.Replace("\n", vbLf)

        EndStr = ""
        ' The recent fault text is read after a CR LF and, failing that, after a bare LF. Text
        ' longer than 100 characters is dropped, so only short entries get appended to the fault
        ' string.
        TryExtractBetween(Reply, "RECENT_FAULT=" + vbCr + vbLf, HEADER_TERMINATOR, EndStr)
        If EndStr.Equals("") Then
            TryExtractBetween(Reply, "RECENT_FAULT=" + vbLf, HEADER_TERMINATOR, EndStr)
        End If
        EndStr = EndStr.Replace("=", "")
        EndStr = EndStr.Replace(vbLf, "")
        EndStr = SanitizeResponse(EndStr)
        EndStr = CollapseRepeats(EndStr)
        If EndStr.Length > 100 Then
            EndStr = ""
        End If
        FaultStr = FaultStr + vbCr + EndStr
        FaultStr = CollapseRepeats(FaultStr)

        TryExtractBetween(Reply, "RECENT_MAG=" + vbCr + vbLf, HEADER_TERMINATOR, MagStatus)
        MagStatus = MagStatus.Replace("=", "")
        MagStatus = SanitizeResponse(MagStatus)
        MagStatus = TrimUnwantedEdges(MagStatus)
        MagStatus = CollapseRepeats(MagStatus)

        ' Status bits are read up to MAG_STATUS first. The fallback reads up to HEADER_TERMINATOR,
        ' and when that result is longer than 8 characters it reads again up to END_HEADER.
        TryExtractBetween(Reply, "STATUS=" & vbCr & vbLf, "MAG_STATUS", StatusStr)
        If StatusStr.Equals("") Then
            TryExtractBetween(Reply, "STATUS=" & vbCr & vbLf, HEADER_TERMINATOR, StatusStr)
            StatusStr = StatusStr.Replace("MAG_STATUS", "").Trim
            If StatusStr.Length > 8 Then
                TryExtractBetween(Reply, "STATUS=" & vbCr & vbLf, "END_HEADER", StatusStr)
                StatusStr = StatusStr.Replace("MAG_STATUS", "").Trim
            End If
        End If
        StatusStr = StatusStr.Replace("STATUS=", "")
        StatusStr = SanitizeResponse(StatusStr)
        StatusStr = TrimUnwantedEdges(StatusStr)
        If Not RedundantFault.Equals("") Then
            FaultStr = (FaultStr + vbCr + vbLf + RedundantFault).Trim
        End If

        Dim CodeStr As String

        CodeStr = ""
        ' The tags carry the zone number, so several zone reports can sit side by side in one
        ' combined document. DETAILS reads FAULTS when a +FAULT_ or +S_FAULT_ marker was present
        ' and CODES otherwise.
        CodeStr = CodeStr & "<MESSAGE_TYPE_" & CStr(Zone) & ">" & FaultCode & "</MESSAGE_TYPE_" & CStr(Zone) & ">" & vbCr & vbLf
        CodeStr = CodeStr & "<S_MAG_STATUS_" & CStr(Zone) & ">" & MagStatus & "</S_MAG_STATUS_" & CStr(Zone) & ">" & vbCr & vbLf
        CodeStr = CodeStr & "<FAULT_CODE_" & CStr(Zone) & ">" & FaultStr & "</FAULT_CODE_" & CStr(Zone) & ">" & vbCr & vbLf
        CodeStr = CodeStr & "<STATUS_" & CStr(Zone) & ">" & StatusStr & "</STATUS_" & CStr(Zone) & ">" & vbCr & vbLf
        CodeStr = CodeStr & "<DETAILS_" & CStr(Zone) & ">" & AdditionalInfo & "</DETAILS_" & CStr(Zone) & ">" & vbCr & vbLf
        CodeStr = CodeStr & vbCr & vbLf
        ' The shared last result is replaced with a fixed event header on every call that reaches
        ' this point. The zone tags are returned separately and are not stored here.
        Monitoring.SessionState.LastResult = vbCr & vbLf & "# UIS Event 0x2504" & vbCr & vbLf & _
                                "<event type=""9251"" status=""0x00000a"">" & vbCr & vbLf & _
                                "<title>Magnet Movement</title>" & vbCr & vbLf & _
                                "<details sev=""alert"">" & vbCr & vbLf & _
                                "<class>ZONE</class>" & vbCr & vbLf & _
                                "<MESSAGE_TYPE></MESSAGE_TYPE>" & vbCr & vbLf & _
                                "<MESSAGE_ID></MESSAGE_ID>" & vbCr & vbLf
        Return CodeStr

    End Function


    Private Function ExtractDeviceReport(ByVal Zone As Integer, ByVal Reply As String) As String

        Dim i As Integer
        Dim HeaderStr As String
        Dim FaultStr As String            'Returned fault string
        Dim StatusStr As String            'Returned status bits
        Dim CycleStr As String            'Returned cycle bits
        Dim CodeStr As String
        Dim FaultCode As String
        Dim TempStatus As String
        FaultStr = ""
        CycleStr = ""
        StatusStr = ""
        FaultCode = ""
        HeaderStr = ""

        ' Start at the beginning of the fault string.
        i = Reply.IndexOf("BEGIN_FAULT_DATA")
        ' A reply without BEGIN_FAULT_DATA counts as fault-free. A missing marker further on
        ' returns "EOM" instead.
        If i < 0 Then
            Return "No faults"
        End If

        'TRY TO GET CURRENT FAULTS
        Reply = Reply.Substring(i)

        ' Verify that we have an end marker for fault data.
        i = Reply.IndexOf("END_FAULT_DATA")
        If i < 0 Then
            Return "EOM"
        End If

        'TRY TO GET RECENT FAULTS TOO
        Reply = Reply.Substring(0, i + "END_FAULT_DATA".Length)

        ' The reply was cut just after END_FAULT_DATA, so every search from here on looks only up
        ' to that marker.
        TryExtractBetween(Reply, "+FAULT_STATUS=", ";", StatusStr)
        StatusStr = SanitizeResponse(StatusStr)
        StatusStr = TrimUnwantedEdges(StatusStr)
        If StatusStr.Equals("") Then
            TryExtractBetween(Reply, "FAULT_STATUS=", ";", StatusStr)
            StatusStr = SanitizeResponse(StatusStr)
            StatusStr = TrimUnwantedEdges(StatusStr)
        End If
        TempStatus = ""
        TryExtractBetween(Reply, "+TEMP_STATUS=", ";", TempStatus)
        TempStatus = SanitizeResponse(TempStatus)
        TempStatus = TrimUnwantedEdges(TempStatus)

        ' When the fault status matches the temperature status, including when both are empty, the
        ' report is typed FAULT_HW_STATUS.
        If StatusStr.Equals(TempStatus) Then
            FaultCode = "FAULT_HW_STATUS"
        Else
            FaultCode = "FAULT_CODE"
        End If

        i = Reply.IndexOf("NON_REDUNDANT_FAULTS=")
        If i < 0 Then
            Return "EOM"
        End If

        Reply = Reply.Substring(i)

        ' Reply now begins with NON_REDUNDANT_FAULTS=, so this search matches inside that same
        ' marker at offset 4.
        i = Reply.IndexOf("REDUNDANT_FAULTS=")
        If i < 0 Then
            Return "EOM"
        End If

        Reply = Reply.Substring(i)

        i = Reply.IndexOf("FAULT_CODES=")
        If i < 0 Then
            Return "EOM"
        End If

        ' Skipping 3 characters past the match leaves "LT_CODES=...", so the extraction below
        ' stops only at a later FAULT_CODES= in the remaining text.
        Reply = Reply.Substring(i + 3)

        HeaderStr = "FAULT_DATA::"

        ' Prefixing HeaderStr guarantees the start marker sits at position 0. The extracted text
        ' therefore begins at the start of Reply.
        TryExtractBetween(HeaderStr & Reply, HeaderStr, "FAULT_CODES=", CycleStr)
        CycleStr = SanitizeResponse(CycleStr)
        CycleStr = CollapseRepeats(CycleStr)
        CycleStr = TrimResponsePrefix(CycleStr)
        i = Reply.IndexOf("SYSTEM_CONFIG=")
        If i < 0 Then
            Return "EOM"
        End If
        ' Fault text is taken from just past the start of the SYSTEM_CONFIG= match up to
        ' END_FAULT_DATA, which Reply always still ends with.
        Reply = Reply.Substring(i + 3)

        TryExtractBetween(HeaderStr & Reply, HeaderStr, "END_FAULT_DATA", FaultStr)      'Returns the first one in the string
        FaultStr = SanitizeResponse(FaultStr)
        FaultStr = TrimUnwantedEdges(FaultStr)
        FaultStr = CollapseRepeats(FaultStr)

        CodeStr = ""
        CodeStr = CodeStr & "<MESSAGE_TYPE_" & CStr(Zone) & ">" & FaultCode & "</MESSAGE_TYPE_" & CStr(Zone) & ">" & vbCr & vbLf
        CodeStr = CodeStr & "<FAULT_CODE_" & CStr(Zone) & ">" & FaultStr & "</FAULT_CODE_" & CStr(Zone) & ">" & vbCr & vbLf
        CodeStr = CodeStr & "<CYCLE_" & CStr(Zone) & ">" & CycleStr & "</CYCLE_" & CStr(Zone) & ">" & vbCr & vbLf
        CodeStr = CodeStr & "<STATUS_" & CStr(Zone) & ">" & StatusStr & "</STATUS_" & CStr(Zone) & ">" & vbCr & vbLf
        CodeStr = CodeStr & vbCr & vbLf
        ' As in the status report, the shared last result is overwritten with a fixed interface
        ' header while the tag block is returned to the caller.
        Monitoring.SessionState.LastResult = vbCr & vbLf & "# LANVOLOR_INTERFACE" & vbCr & vbLf

        Return CodeStr
    End Function


End Class
End Namespace

' Turns a raw modem text reply into one text block of labelled fields for destination iDst. Both
' functions first pass the whole reply to ClassifyMessage. They then cut fields out by searching
' for marker text and clean each field with the shared SanitizeResponse, CollapseRepeats and
' TrimUnwantedEdges helpers. Finally they join the fields with StringTable pieces and iDst.
' ParseReceivedSms returns a numbered error text as soon as a marker is missing, while
' ParseStatusReply has no early return and falls back to empty strings or markers. Both set
' Monitoring.SessionState.LastResult to "OK" only on their final path.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Moves sResp forward past each marker in turn: "USER", then "FROM:+1", then "SMS:", then
    ''' "TEXT" and "OK". Each missing marker returns its own numbered error text, so the number
    ''' shows which step failed. LastResult is left unchanged on those returns.
    ''' </summary>
    Private Function ParseReceivedSms(ByVal iDst As Integer, ByVal sResp As String) As String '' RESP OCS 
        Dim bIsOk As Boolean = False
        Dim iNameStartIndex As Integer = 0
        Dim sSmsFullMessage, sUser, sMsg, sTemp As String
        Dim s_line2 As String = ""
        Dim s_caller_phone As String = ""
        Dim s_sms_phone As String = ""
        Dim s_timestamp As String = ""
        Dim sNewValue As String = ""
        Dim parts() As String
        Dim s_mdtm As String = ""
        sSmsFullMessage = ""
        sUser = ""
        s_mdtm = ""
        sTemp = ""
        s_timestamp = ""
        s_line2 = ""
        s_caller_phone = ""
        ' Runs on the untouched reply, before the substring cuts below shorten sResp.
        ClassifyMessage(sResp, s_line2, s_caller_phone)
        ' The timestamp is the text between the first blank line (two CRLFs) and the next one.
        TryExtractBetween(sResp, vbCrLf + vbCrLf, vbCrLf + vbCrLf, s_timestamp)
        s_timestamp = SanitizeResponse(s_timestamp)
        s_timestamp = TrimUnwantedEdges(s_timestamp).Replace(vbCrLf, "")
        s_timestamp = CollapseRepeats(s_timestamp).Trim()
        ' When ParseIntegerOrZero turns the cleaned timestamp into 0, the caller phone value is
        ' replaced with a marker, so the first output field flags the missing date.
        If 0 = ParseIntegerOrZero(s_timestamp) Then
            s_caller_phone = "no date yr"
        End If
        iNameStartIndex = sResp.IndexOf("USER")
        If iNameStartIndex < 0 Then
            Return ("ERROR 1.  SMS: Smstext")
        End If
        sResp = sResp.Substring(iNameStartIndex)
        iNameStartIndex = sResp.IndexOf("FROM:+1")
        If iNameStartIndex < 0 Then
            Return ("ERROR 2.  SMS: Smstext")
        End If
        ' Substring from index + 1 drops only the first character of the marker, so sResp now
        ' starts at "ROM:+1"; the later searches still find the markers after it.
        sResp = sResp.Substring(iNameStartIndex + 1)
        iNameStartIndex = sResp.IndexOf("SMS:")
        If iNameStartIndex < 0 Then
            Return ("ERROR 3.  SMS: Smstext")
        End If
        ' Holds the text from the current cut point up to the first "SMS:".
        sSmsFullMessage = sResp.Substring(0, iNameStartIndex)
        sSmsFullMessage = SanitizeResponse(sSmsFullMessage)
        ' When that text holds "TEXT", it is kept in sUser with "TEXT" and two spaces removed.
        ' sSmsFullMessage is then replaced by the span after "SMS:" up to "ERROR:". Otherwise
        ' sUser stays empty.
        If 0 <= sSmsFullMessage.IndexOf("TEXT") Then
            ' Grab the data
            sUser = sSmsFullMessage.Replace("TEXT  ", "")
            iNameStartIndex = sResp.IndexOf("SMS:")
            If iNameStartIndex < 0 Then
                Return ("ERROR 3a.  SMS: Smstext")
            End If
            sResp = sResp.Substring(iNameStartIndex + 1)
            iNameStartIndex = sResp.IndexOf("ERROR:")
            If iNameStartIndex < 0 Then
                Return ("ERROR 4.  SMS: Smstext")
            End If
            sSmsFullMessage = sResp.Substring(0, iNameStartIndex)
            sSmsFullMessage = SanitizeResponse(sSmsFullMessage)
        End If
        iNameStartIndex = sResp.IndexOf("TEXT")
        If iNameStartIndex < 0 Then
            Return ("ERROR 5.  SMS: Smstext")
        End If
        sResp = sResp.Substring(iNameStartIndex + 1)
        iNameStartIndex = sResp.IndexOf("OK")
        ' Using <= 0 also rejects an "OK" at position 0, which would leave an empty message.
        If iNameStartIndex <= 0 Then
            Return ("ERROR 5b.  SMS: Smstext")
        End If

        ' This checks the value chosen above, which in the TEXT branch is the span before
        ' "ERROR:". If that also contains "TEXT", the value is redone from the text before "OK",
        ' and sResp and the index move on to the next "SMS:" and "OK". In that case sMsg below is
        ' cut from that later part.
        If (0 <= sSmsFullMessage.IndexOf("TEXT")) Then
            sSmsFullMessage = sResp.Substring(0, iNameStartIndex)
            sSmsFullMessage = SanitizeResponse(sSmsFullMessage)
            iNameStartIndex = sResp.IndexOf("SMS:")
            If iNameStartIndex < 0 Then
                Return ("ERROR 5c.  SMS: Smstext")
            End If
            sResp = sResp.Substring(iNameStartIndex + 1)
            iNameStartIndex = sResp.IndexOf("OK")
            If iNameStartIndex <= 0 Then
                Return ("ERROR 5d.  SMS: Smstext")
            End If
        End If

        ' iNameStartIndex is the position of whichever "OK" was found last, and it is greater than
        ' 0 here.
        sMsg = sResp.Substring(0, iNameStartIndex)
        sSmsFullMessage = SanitizeResponse(sSmsFullMessage)
        sSmsFullMessage = CollapseRepeats(sSmsFullMessage).Trim()
        sMsg = SanitizeResponse(sMsg)
        sMsg = CollapseRepeats(sMsg)
        sMsg = TrimUnwantedEdges(sMsg)
        ' Keeps only the first line, then drops everything from "IMEI" on.
        iNameStartIndex = sSmsFullMessage.IndexOf(vbCrLf)
        If 0 <= iNameStartIndex Then
            sSmsFullMessage = sSmsFullMessage.Substring(0, iNameStartIndex)
        End If
        iNameStartIndex = sSmsFullMessage.IndexOf("IMEI")
        If 0 <= iNameStartIndex Then
            sSmsFullMessage = sSmsFullMessage.Substring(0, iNameStartIndex)
        End If
        sSmsFullMessage = SanitizeResponse(sSmsFullMessage)
        sSmsFullMessage = CollapseRepeats(sSmsFullMessage).Trim()
        ' A blank line and sUser are appended; sUser is empty unless the TEXT branch ran.
        sSmsFullMessage = sSmsFullMessage & vbCrLf + vbCrLf & sUser
        sSmsFullMessage = CollapseRepeats(sSmsFullMessage).Trim()
        sNewValue = ""
        ' Each of the five parts arrays appends one field wrapped in StringTable pieces, with iDst
        ' on both sides. iDst goes into the String array through implicit Integer-to-String
        ' conversion, so 7 becomes "7". The fields come in this order: caller phone, sMsg,
        ' sSmsFullMessage, timestamp, s_line2.
        parts = New String() {sNewValue, StringTable.StringTable.GetString(140758), iDst, StringTable.StringTable.GetString(140776), _
                                       s_caller_phone, StringTable.StringTable.GetString(140782), iDst, StringTable.StringTable.GetString(140802)}
        sNewValue = String.Concat(parts)
        parts = New String() {sNewValue, StringTable.StringTable.GetString(140808), iDst, StringTable.StringTable.GetString(140820), _
                                       sMsg, StringTable.StringTable.GetString(140826), iDst, StringTable.StringTable.GetString(140840)}
        sNewValue = String.Concat(parts)
        parts = New String() {sNewValue, StringTable.StringTable.GetString(140846), iDst, StringTable.StringTable.GetString(140860), _
                                       sSmsFullMessage, StringTable.StringTable.GetString(140866), iDst, StringTable.StringTable.GetString(140882)}
        sNewValue = String.Concat(parts)
        parts = New String() {sNewValue, StringTable.StringTable.GetString(140888), iDst, StringTable.StringTable.GetString(140904), _
                                       s_timestamp, StringTable.StringTable.GetString(140910), iDst, StringTable.StringTable.GetString(140928)}
        sNewValue = String.Concat(parts)
        parts = New String() {sNewValue, StringTable.StringTable.GetString(140934), iDst, StringTable.StringTable.GetString(140948), _
                                       s_line2, StringTable.StringTable.GetString(140954), iDst, StringTable.StringTable.GetString(140970)}
        sNewValue = String.Concat(parts)

        ' The block ends with a CRLF, whereas ParseStatusReply ends its block with a StringTable
        ' piece.
        sNewValue += vbCrLf
        Monitoring.SessionState.LastResult = "OK"
        Return sNewValue
    End Function

    ''' <summary>
    ''' Has no early error return: each field falls back to an empty string or a marker, and the
    ''' result always has six field blocks.
    ''' </summary>
    Private Function ParseStatusReply(ByVal iDst As Integer, ByVal sResp As String) As String '' RESP CAL SMS 
        Dim bIsOk As Boolean = False
        Dim iNameStartIndex As Integer = 0
        Dim s_date_msg, sTemp As String
        Dim s_line2 As String = ""
        Dim s_caller_phone As String = ""
        Dim s_timestamp As String = ""
        Dim sNewValue As String = ""
        Dim parts() As String
        Dim s_source_phone, s_meat_of_msg As String
        Dim sSMS_Timestamp As String
        Dim s_postpart, s_prepart As String
        s_date_msg = ""
        sTemp = ""
        s_timestamp = ""
        s_line2 = ""
        s_caller_phone = ""
        s_meat_of_msg = ""
        sSMS_Timestamp = ""
        ClassifyMessage(sResp, s_line2, s_caller_phone)
        ' A reply containing "CMGR STARTS:0" overrides the ClassifyMessage values with fixed
        ' markers. The caller phone marker can still be overwritten further down.
        If sResp.IndexOf("CMGR STARTS:0") >= 0 Then
            s_caller_phone = "NO DATE YR, NO SOURCE PHONE"
            s_line2 = "NO DATE YR"
        End If

        ' Takes the rest of the line after "CMGR STARTS:".
        TryExtractBetween(sResp, "CMGR STARTS:", vbLf, s_date_msg)

        s_postpart = ""
        s_prepart = ""
        ' The line is split at a StringTable marker. The part before the marker goes to s_prepart,
        ' and the part from the marker on goes to s_postpart with another StringTable piece
        ' removed. With no marker, the whole line is s_prepart and s_postpart stays empty.
        iNameStartIndex = s_date_msg.IndexOf(StringTable.StringTable.GetString(141112))
        If iNameStartIndex >= 0 Then
            s_prepart = s_date_msg.Substring(0, iNameStartIndex)
            s_postpart = s_date_msg.Substring(iNameStartIndex).Replace(StringTable.StringTable.GetString(141126), "")
        Else
            s_prepart = s_date_msg
        End If
        ' "CMGR  0" must be removed before plain "CMGR"; in the reverse order, "CMGR  0" would
        ' leave a stray "  0" behind.
        s_prepart = s_prepart.Replace("CMGR  0", "").Replace("CMGR", "").Trim()
        s_prepart = s_prepart.Replace("CMGR ", "")
        s_prepart = SanitizeResponse(s_prepart)
        s_prepart = CollapseRepeats(s_prepart).Trim()
        s_postpart = s_postpart.Replace("OK", "").Replace("ERROR:0", "").Trim()
        s_postpart = s_postpart.Replace("CMGR ", "")
        s_postpart = SanitizeResponse(s_postpart)
        s_postpart = CollapseRepeats(s_postpart).Trim()

        ' sTemp starts from MergeUniqueLines of both parts and then gets the same CMGR, ERROR:0
        ' and OK stripping.
        sTemp = MergeUniqueLines(s_prepart, s_postpart)

        sTemp = sTemp.Replace("CMGR", "").Replace("ERROR:0", "").Trim()
        sTemp = sTemp.Replace("OK", "")
        sTemp = SanitizeResponse(sTemp)
        sTemp = CollapseRepeats(sTemp).Trim()
        sTemp = TrimResponsePrefix(sTemp).Trim()

        s_source_phone = ""
        ' With an empty s_prepart the source phone is just s_postpart. Otherwise both parts are
        ' joined with ",,," and a StringTable suffix.
        If s_prepart.Equals("") Then
            s_source_phone = s_postpart
        Else
            s_source_phone = s_prepart & ",,," & s_postpart & StringTable.StringTable.GetString(141206)
        End If
        s_source_phone = s_source_phone.Replace(vbCr, "").Trim()

        s_source_phone = s_source_phone.Replace("CMGR ", "").Replace("OK", "").Trim()
        s_source_phone = s_source_phone.Replace("CMGR  ", "")
        s_source_phone = SanitizeResponse(s_source_phone)

        TryExtractBetween(sResp, StringTable.StringTable.GetString(141240), ";", s_meat_of_msg)
        s_meat_of_msg = SanitizeResponse(s_meat_of_msg)
        s_meat_of_msg = CollapseRepeats(s_meat_of_msg)
        s_meat_of_msg = TrimUnwantedEdges(s_meat_of_msg)

        ' If the first marker pair finds nothing, a second StringTable pair is tried.
        TryExtractBetween(sResp, StringTable.StringTable.GetString(141258), StringTable.StringTable.GetString(141266), sSMS_Timestamp)
        If sSMS_Timestamp.Equals("") Then
            TryExtractBetween(sResp, StringTable.StringTable.GetString(141272), StringTable.StringTable.GetString(141280), sSMS_Timestamp)
        End If
        sSMS_Timestamp = SanitizeResponse(sSMS_Timestamp)
        sSMS_Timestamp = TrimUnwantedEdges(sSMS_Timestamp).Replace(StringTable.StringTable.GetString(141286), "")
        sSMS_Timestamp = CollapseRepeats(sSMS_Timestamp).Trim()
        ' When the cleaned SMS timestamp parses to 0, the caller phone field gets a StringTable
        ' marker. Because this runs after the "CMGR STARTS:0" check, it wins over that marker.
        If 0 = ParseIntegerOrZero(sSMS_Timestamp) Then
            s_caller_phone = StringTable.StringTable.GetString(141292)
        End If

        ' Three start markers are tried in turn, each ending at the next comma, and the first
        ' non-empty result is kept.
        TryExtractBetween(sResp, StringTable.StringTable.GetString(141298), ",", s_timestamp)
        If s_timestamp.Equals("") Then
            TryExtractBetween(sResp, "+CMGR:", ",", s_timestamp)
        End If
        If s_timestamp.Equals("") Then
            TryExtractBetween(sResp, "CMGR:", ",", s_timestamp)
        End If
        ' Keeps only the text before any comma still left in the result.
        iNameStartIndex = s_timestamp.IndexOf(",")
        If 0 <= iNameStartIndex Then
            s_timestamp = s_timestamp.Substring(0, iNameStartIndex)
        End If
        s_timestamp = s_timestamp.Replace("Subject:", "")
        s_timestamp = s_timestamp.Replace("CMGR ", "")
        s_timestamp = s_timestamp.Replace(StringTable.StringTable.GetString(141456), "")
        s_timestamp = SanitizeResponse(s_timestamp)
        s_timestamp = CollapseRepeats(s_timestamp)
        ' An exact "UNLOCK CODE" result is dropped.
        If s_timestamp.Equals("UNLOCK CODE") Then
            s_timestamp = ""
        End If
        ' The timestamp is appended after " .  ", so an empty timestamp leaves sTemp ending in
        ' that separator before CollapseRepeats.
        sTemp = sTemp + " .  " + s_timestamp
        sTemp = CollapseRepeats(sTemp)

        sNewValue = ""
        ' Six blocks use the same layout as in ParseReceivedSms: caller phone, s_meat_of_msg,
        ' sTemp, sSMS_Timestamp, s_line2, s_source_phone.
        parts = New String() {sNewValue, StringTable.StringTable.GetString(141480), iDst, StringTable.StringTable.GetString(141498), _
                                       s_caller_phone, StringTable.StringTable.GetString(141504), iDst, StringTable.StringTable.GetString(141524)}
        sNewValue = String.Concat(parts)
        parts = New String() {sNewValue, StringTable.StringTable.GetString(141530), iDst, StringTable.StringTable.GetString(141542), _
                                       s_meat_of_msg, StringTable.StringTable.GetString(141548), iDst, StringTable.StringTable.GetString(141562)}
        sNewValue = String.Concat(parts)
        parts = New String() {sNewValue, StringTable.StringTable.GetString(141568), iDst, StringTable.StringTable.GetString(141582), _
                                       sTemp, StringTable.StringTable.GetString(141588), iDst, StringTable.StringTable.GetString(141604)}
        sNewValue = String.Concat(parts)
        parts = New String() {sNewValue, StringTable.StringTable.GetString(141610), iDst, StringTable.StringTable.GetString(141626), _
                                       sSMS_Timestamp, StringTable.StringTable.GetString(141632), iDst, StringTable.StringTable.GetString(141650)}
        sNewValue = String.Concat(parts)
        parts = New String() {sNewValue, StringTable.StringTable.GetString(141656), iDst, StringTable.StringTable.GetString(141670), _
                                       s_line2, StringTable.StringTable.GetString(141676), iDst, StringTable.StringTable.GetString(141692)}
        sNewValue = String.Concat(parts)
        parts = New String() {sNewValue, StringTable.StringTable.GetString(141698), iDst, StringTable.StringTable.GetString(141720), _
                                       s_source_phone, StringTable.StringTable.GetString(141726), iDst, StringTable.StringTable.GetString(141750)}
        sNewValue = String.Concat(parts)
        sNewValue += StringTable.StringTable.GetString(141756)

        ' LastResult is set on this single exit path.
        Monitoring.SessionState.LastResult = "OK"
        Return (sNewValue)

    End Function

End Class
End Namespace

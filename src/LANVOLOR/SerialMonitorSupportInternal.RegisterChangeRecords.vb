' Turns a device reply about register changes into a string of framed fields,
' ",{entryNo}_name_=value,{entryNo}_name_end_", which callers split by entry number.
' ParseRegisterReport hands replies with a real tag before the first "=" to ParseTaggedRecord.
' Otherwise, like ParseSimpleReport, it walks the reply by finding each comma and cutting the
' string after it. On a failed step a parser returns "COULD NOT PARSE" or "could not parse". Only
' a successful parse clears Monitoring.SessionState.LastResult.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    Private Function ParseRegisterReport(entryNo As Integer, reply As String) As String
        Dim temp As String
        Dim addr As String = ""
        Dim prev_val As String = ""
        Dim status_valx As String = ""
        Dim var As String = ""
        Dim count As String = ""
        Dim pointer As Integer = 0

        Call TryExtractBetween(reply, ",", "=", var)
        var = SanitizeResponse(var).Trim

        ' The text between the first "," and "=" counts as a tag only if it is non-empty and holds
        ' neither eight zeros nor eight X's. Such replies go to ParseTaggedRecord, and the rest of
        ' this method does not run.
        If var.Length > 0 And var.IndexOf("00000000") < 0 And var.IndexOf("XXXXXXXX") < 0 Then Return ParseTaggedRecord(entryNo, reply)

        pointer = reply.IndexOf(",")
        If pointer < 0 Then Return "COULD NOT PARSE"
        ' The cut keeps the leading comma so that the ",Prev Val=" marker below can match.
        reply = reply.Substring(pointer)

        'prev val
        Call TryExtractBetween(reply, ",Prev Val=", ",Status=", prev_val)
        ' Some replies end the previous value with ",Prev status=" rather than ",Status=", so that
        ' marker is tried when the first search yields nothing.
        If prev_val.Equals("") Then Call TryExtractBetween(reply, ",Prev Val=", ",Prev status=", prev_val)
        prev_val = SanitizeResponse(prev_val)
        prev_val = prev_val.Replace("x", "").Replace("X", "").Trim
        prev_val = CollapseRepeats(prev_val).Trim
        If prev_val.Equals("0") Then
            status_valx = "NORM"
        Else
            status_valx = "ERROR"
        End If

        'status & connection
        pointer = reply.IndexOf(",Status=")
        ' This test replaces the result set from prev_val above: the status depends only on
        ' whether ",Status=" appears.
        If pointer >= 0 Then
            status_valx = "NORM"
        Else
            status_valx = "ERROR"
        End If
        pointer = reply.IndexOf(",Connection=")
        If pointer < 0 Then Return "COULD NOT PARSE"
        ' From here on, the address search and the field walk start at ",Connection=".
        reply = reply.Substring(pointer)

        'find addr
        Call TryExtractBetween(reply, ",Address=0x", ",", addr)
        addr = SanitizeResponse(addr)
        addr = TrimUnwantedEdges(addr)
        addr = CollapseRepeats(addr).Trim

        'length
        pointer = reply.IndexOf(",")
        If pointer < 0 Then Return "COULD NOT PARSE"
        reply = reply.Substring(pointer + 1)
        pointer = reply.IndexOf(",")
        ' A pointer of 0 means an empty field, as in ",,", which gets the lowercase failure text.
        If pointer <= 0 Then Return "could not parse"
        count = reply.Substring(0, pointer)
        count = SanitizeResponse(count)

        'timestamp
        pointer = reply.IndexOf(",")
        If pointer < 0 Then Return "COULD NOT PARSE"
        reply = reply.Substring(pointer + 1)

        pointer = reply.IndexOf(",")
        If pointer <= 0 Then Return "could not parse"
        var = reply.Substring(0, pointer)
        ' A field with "?" or "*" is treated as unknown and blanked.
        If var.IndexOf("?") >= 0 Or var.IndexOf("*") >= 0 Then var = ""
        ' Date and time separators become ":" and spaces become "_", so the value holds no comma
        ' that could break the framing.
        var = var.Replace("-", ":").Replace(".", ":").Replace("/", ":").Replace(" ", "_").Replace(",", "")

        count = count & " " & var
        count = count.Replace("(CH1)", "").Replace("(CH2)", "").Trim
        count = SanitizeResponse(count)
        count = CollapseRepeats(count).Trim

        temp = ""

        ' Each field is framed as ",{entryNo}_name_=value,{entryNo}_name_end_"; for entryNo=3 this
        ' gives ",3_varP_=NORM,3_varP_end_". The trailing comma closes the last marker.
        temp = temp & "," & entryNo & "_varP_=" & status_valx & "," & entryNo & "_varP_end_"
        temp = temp & "," & entryNo & "_desc_=Reg:" & addr & "," & entryNo & "_desc_end_"
        temp = temp & "," & entryNo & "_addr_=" & count & "," & entryNo & "_addr_end_"
        temp = temp & "," & entryNo & "_var_=" & prev_val & "," & entryNo & "_var_end_"
        temp = temp & ","
        ' A failed parse leaves LastResult unchanged.
        Monitoring.SessionState.LastResult = "" : Return temp
    End Function
    Private Function ParseSimpleReport(entryNo As Integer, reply As String) As String
        Dim temp As String
        Dim addr As String = ""
        Dim status_valx As String = ""
        Dim status_val As String = ""
        Dim value As String = ""

        Dim pointer As Integer = 0

        'status
        pointer = reply.IndexOf("Connection=0x")
        If pointer < 0 Then Return "COULD NOT PARSE"
        reply = reply.Substring(pointer)

        ' Only the text between "Connection=0x" and ",Address=0x" decides the status; anything
        ' other than "NORM" after cleanup counts as ERROR.
        Call TryExtractBetween(reply, "Connection=0x", ",Address=0x", status_val)
        status_val = SanitizeResponse(status_val)
        status_val = TrimUnwantedEdges(status_val)
        status_val = status_val.Replace("x", "").Replace("X", "").Trim
        status_val = CollapseRepeats(status_val).Trim

        If status_val.Equals("NORM") Then
            status_valx = "NORM"
        Else
            status_valx = "ERROR"
        End If

        'find addr
        pointer = reply.IndexOf(",Address=0x")
        If pointer < 0 Then Return "COULD NOT PARSE"
        reply = reply.Substring(pointer)
        pointer = reply.IndexOf(",")
        If pointer < 0 Then Return "COULD NOT PARSE"
        reply = reply.Substring(pointer + 1)
        pointer = reply.IndexOf(",")
        If pointer < 0 Then Return "COULD NOT PARSE"
        reply = reply.Substring(pointer + 1)
        pointer = reply.IndexOf(",")
        If pointer < 0 Then Return "COULD NOT PARSE"
        addr = reply.Substring(0, pointer)

        reply = reply.Substring(pointer + 1)
        pointer = reply.IndexOf(",Message Parameter 0=0x")
        ' Replies without a parameter field end the value at the checksum marker instead.
        If pointer < 0 Then pointer = reply.IndexOf(",Message chksumcalc=0x")
        If pointer < 0 Then Return "COULD NOT PARSE"
        value = reply.Substring(0, pointer)

        ' Exception tags inside the value would otherwise remain in the _desc_ field.
        value = value.Replace("?(EXC_ILLEGAL_DATA_VALUE,REMOTEX,UNIT=FF)", "").Replace("Message Parameter 0=0x", "").Trim
        value = value.Replace("?(EXC_ILLEGAL_FUNCTION,REMOTEX,UNIT=FF)", "")
        value = SanitizeResponse(value)
        value = CollapseRepeats(value).Trim

        addr = SanitizeResponse(addr)
        addr = TrimUnwantedEdges(addr)
        addr = CollapseRepeats(addr).Trim

        temp = ""

        temp = temp & "," & entryNo & "_varP_=" & status_valx & "," & entryNo & "_varP_end_"
        ' The field mapping differs from ParseRegisterReport: here _addr_ holds the address and
        ' _desc_ holds the value.
        temp = temp & "," & entryNo & "_addr_=" & addr & "," & entryNo & "_addr_end_"
        temp = temp & "," & entryNo & "_desc_=Value:" & value & "," & entryNo & "_desc_end_"
        temp = temp & "," & entryNo & "_var_=" & status_val & "," & entryNo & "_var_end_"
        temp = temp & ","
        Monitoring.SessionState.LastResult = "" : Return temp
    End Function

End Class
End Namespace

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    Private Function ParseRegisterReport(e As Integer, g As String) As String
        Dim temp As String
        Dim addr As String = ""
        Dim prev_val As String = ""
        Dim status_valx As String = ""
        Dim var As String = ""
        Dim count As String = ""
        Dim pointer As Integer = 0

        Call TryExtractBetween(g, ",", "=", var)
        var = SanitizeResponse(var).Trim

        ' Records whose text between the first comma and "=" is non-empty and contains neither
        ' "00000000" nor "XXXXXXXX" go to ParseTaggedRecord instead.
        If var.Length > 0 And var.IndexOf("00000000") < 0 And var.IndexOf("XXXXXXXX") < 0 Then Return ParseTaggedRecord(e, g)

        pointer = g.IndexOf(",")
        If pointer < 0 Then Return "COULD NOT PARSE"
        ' Keeps the leading comma so comma-prefixed markers can match the first field.
        g = g.Substring(pointer)

        'prev val
        Call TryExtractBetween(g, ",Prev Val=", ",Status=", prev_val)
        ' Falls back when "Prev status=" rather than "Status=" follows the previous value.
        If prev_val.Equals("") Then Call TryExtractBetween(g, ",Prev Val=", ",Prev status=", prev_val)
        prev_val = SanitizeResponse(prev_val)
        prev_val = prev_val.Replace("x", "").Replace("X", "").Trim
        prev_val = CollapseRepeats(prev_val).Trim
        If prev_val.Equals("0") Then
            status_valx = "NORM"
        Else
            status_valx = "ERROR"
        End If

        'status & connection
        pointer = g.IndexOf(",Status=")
        If pointer >= 0 Then
            status_valx = "NORM"
        Else
            status_valx = "ERROR"
        End If
        pointer = g.IndexOf(",Connection=")
        If pointer < 0 Then Return "COULD NOT PARSE"
        g = g.Substring(pointer)

        'find addr
        Call TryExtractBetween(g, ",Address=0x", ",", addr)
        addr = SanitizeResponse(addr)
        addr = TrimUnwantedEdges(addr)
        addr = CollapseRepeats(addr).Trim

        'length
        pointer = g.IndexOf(",")
        If pointer < 0 Then Return "COULD NOT PARSE"
        g = g.Substring(pointer + 1)
        pointer = g.IndexOf(",")
        If pointer <= 0 Then Return "could not parse"
        count = g.Substring(0, pointer)
        count = SanitizeResponse(count)

        'timestamp
        pointer = g.IndexOf(",")
        If pointer < 0 Then Return "COULD NOT PARSE"
        g = g.Substring(pointer + 1)

        pointer = g.IndexOf(",")
        If pointer <= 0 Then Return "could not parse"
        var = g.Substring(0, pointer)
        ' A timestamp containing "?" or "*" is dropped and left empty.
        If var.IndexOf("?") >= 0 Or var.IndexOf("*") >= 0 Then var = ""
        ' Separators become ":" and spaces "_" so no comma or space splits the field, e.g.
        ' "12-30.05" becomes "12:30:05".
        var = var.Replace("-", ":").Replace(".", ":").Replace("/", ":").Replace(" ", "_").Replace(",", "")

        count = count & " " & var
        count = count.Replace("(CH1)", "").Replace("(CH2)", "").Trim
        count = SanitizeResponse(count)
        count = CollapseRepeats(count).Trim

        temp = ""

        ' Each field is framed as ",{e}_name_=value,{e}_name_end_"; for e=3 this gives
        ' ",3_varP_=NORM,3_varP_end_". The trailing comma closes the last marker.
        temp = temp & "," & e & "_varP_=" & status_valx & "," & e & "_varP_end_"
        temp = temp & "," & e & "_desc_=Reg:" & addr & "," & e & "_desc_end_"
        temp = temp & "," & e & "_addr_=" & count & "," & e & "_addr_end_"
        temp = temp & "," & e & "_var_=" & prev_val & "," & e & "_var_end_"
        temp = temp & ","
        ' LastResult is cleared only on success; every early failure return leaves it untouched.
        Monitoring.SessionState.LastResult = "" : Return temp
    End Function
    Private Function ParseSimpleReport(e As Integer, g As String) As String
        Dim temp As String
        Dim addr As String = ""
        Dim status_valx As String = ""
        Dim status_val As String = ""
        Dim value As String = ""

        Dim pointer As Integer = 0

        'status
        pointer = g.IndexOf("Connection=0x")
        If pointer < 0 Then Return "COULD NOT PARSE"
        g = g.Substring(pointer)

        Call TryExtractBetween(g, "Connection=0x", ",Address=0x", status_val)
        status_val = SanitizeResponse(status_val)
        status_val = TrimUnwantedEdges(status_val)
        ' Removes every "x" or "X", not just the hex prefix.
        status_val = status_val.Replace("x", "").Replace("X", "").Trim
        status_val = CollapseRepeats(status_val).Trim

        ' NORM only when the cleaned text is exactly "NORM"; anything else, including empty, is
        ' ERROR.
        If status_val.Equals("NORM") Then
            status_valx = "NORM"
        Else
            status_valx = "ERROR"
        End If

        'find addr
        pointer = g.IndexOf(",Address=0x")
        If pointer < 0 Then Return "COULD NOT PARSE"
        g = g.Substring(pointer)
        pointer = g.IndexOf(",")
        If pointer < 0 Then Return "COULD NOT PARSE"
        g = g.Substring(pointer + 1)
        pointer = g.IndexOf(",")
        If pointer < 0 Then Return "COULD NOT PARSE"
        g = g.Substring(pointer + 1)
        pointer = g.IndexOf(",")
        If pointer < 0 Then Return "COULD NOT PARSE"
        addr = g.Substring(0, pointer)

        g = g.Substring(pointer + 1)
        pointer = g.IndexOf(",Message Parameter 0=0x")
        ' Falls back to the checksum marker when no parameter field follows.
        If pointer < 0 Then pointer = g.IndexOf(",Message chksumcalc=0x")
        If pointer < 0 Then Return "COULD NOT PARSE"
        value = g.Substring(0, pointer)

        ' Strips the known exception annotations so only the value text remains.
        value = value.Replace("?(EXC_ILLEGAL_DATA_VALUE,REMOTEX,UNIT=FF)", "").Replace("Message Parameter 0=0x", "").Trim
        value = value.Replace("?(EXC_ILLEGAL_FUNCTION,REMOTEX,UNIT=FF)", "")
        value = SanitizeResponse(value)
        value = CollapseRepeats(value).Trim

        addr = SanitizeResponse(addr)
        addr = TrimUnwantedEdges(addr)
        addr = CollapseRepeats(addr).Trim

        temp = ""

        temp = temp & "," & e & "_varP_=" & status_valx & "," & e & "_varP_end_"
        temp = temp & "," & e & "_addr_=" & addr & "," & e & "_addr_end_"
        temp = temp & "," & e & "_desc_=Value:" & value & "," & e & "_desc_end_"
        temp = temp & "," & e & "_var_=" & status_val & "," & e & "_var_end_"
        temp = temp & ","
        Monitoring.SessionState.LastResult = "" : Return temp
    End Function

End Class
End Namespace

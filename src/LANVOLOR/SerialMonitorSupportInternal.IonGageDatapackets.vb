' Turns raw text packets from ion gage and pump devices into SQL row lists for an output table
' keyed by port number. Each builder cuts the response at a required token, pulls fields out with
' TryExtractBetween, cleans them with SanitizeResponse and CollapseRepeats, and passes every value
' through EscapeSqlLiteral before quoting it. A builder returns either row text or a plain message
' when a required token is missing, so a caller has to tell the two apart. Each builder that
' produces rows sets the shared Monitoring.SessionState.LastResult before returning.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


#Region "IR001 process short form datapacket"

    'IR001 - 01 = port number
    'IR002 - #Values = SAMPLE_TIME:Thu Dec 06 16:31:12 2018,IT1-RF_I:106.265,IT1-RF_PWR_0:105.4780,IT1-RF_PWR_90:105.4264,<BR>IT1-RF_PWR_180:101.4150,<BR>IT1-RF_PWR_270:123.7725,END#
    'IR003 - response string = IR,01,1,END#
    ''' <summary>
    ''' IR Process Ion gage short form datapacket response
    ''' add/update value in output db table
    ''' </summary>
    Private Function BuildIrDatapacketSql(ByVal iPortNumA As Integer, ByVal sResponseA As String) As String

        ' extract the data from response string
        Dim TIME As String = ""
        Dim whole As String = ""
        Dim Value As String = ""
        Dim State As String = ""
        Dim State1 As String = ""
        Dim ErrorCode As String = ""
        Dim Pressure As String = "" 'IT1-RF_I;RF CURRENT
        Dim spos As Integer = 0
        Dim Label As String  'Name

        ' This message is returned in place of SQL, before any parsing, so nothing else in the
        ' packet is looked at.
        If sResponseA.IndexOf("No Comm Port") >= 0 Then
            Return "Device doesn't exist in config table"
        End If
        ' State is only ever "Error" or "Unknown Error"; it becomes "Error" when either failure
        ' word appears anywhere in the response.
        If (sResponseA.IndexOf("COMMUNICATION_FAILURE") >= 0) Or (sResponseA.IndexOf("UNDEFINED") >= 0) Then
            State = "Error"
        Else
            State = "Unknown Error"
        End If
        ' A plain substring test over the whole response, so any occurrence of ON or OFF, even
        ' inside a longer word, sets State1 to "1".
        If (sResponseA.IndexOf("ON") >= 0) Or (sResponseA.IndexOf("OFF") >= 0) Then
            State1 = "1"
        Else
            State1 = "0"
        End If

        Label = ""
        ' The label is read from the full response, before the text is cut at SAMPLE_TIME, so a
        ' NAME field placed ahead of the sample time is still found.
        TryExtractBetween(sResponseA, "NAME:", ",", Label)
        Label = SanitizeResponse(Label)
        Label = CollapseRepeats(Label)
        If Not Label.Equals("") Then Label = "(" & Label & ")"

        spos = sResponseA.IndexOf("SAMPLE_TIME:")
        If (0 > spos) Then
            Return "Datapacket incomplete (token SAMPLE_TIME not found), discard"
        End If
        ' Everything before SAMPLE_TIME is dropped here, so all later searches, including the
        ' IT1-RF_I search, only see text after it.
        sResponseA = sResponseA.Substring(spos)
        ' End markers are tried in turn, comma, then <BR>, then the letter E, and each fallback
        ' runs only while the result is still empty.
        TryExtractBetween(sResponseA, "SAMPLE_TIME:", ",", whole)
        If whole.Equals("") Then
            TryExtractBetween(sResponseA, "SAMPLE_TIME:", "<BR>", whole)
        End If
        If whole.Equals("") Then
            TryExtractBetween(sResponseA, "SAMPLE_TIME:", "E", whole)
        End If
        whole = whole.Replace(ControlChars.Lf, "")
        whole = whole.Replace(ControlChars.Cr, "").Replace(ControlChars.Tab, "").Trim
        whole = SanitizeResponse(whole)
        whole = CollapseRepeats(whole).Trim
        whole = TrimResponsePrefix(whole).Trim
        ' The label is joined after a comma, e.g. a sample value X with label (G1) gives "X,(G1)";
        ' with no label the text ends in a bare comma.
        whole = whole & "," & Label
        whole = CollapseRepeats(whole)

        'DATE TIME extraction
        TryExtractBetween(sResponseA, "SAMPLE_TIME:", "<BR>", TIME)
        ' The time is cut at the first capital E, so "abcEND" becomes "abc"; an E at index 0 is
        ' left alone because the test is greater than zero.
        spos = TIME.IndexOf("E")
        If (spos > 0) Then
            TIME = TIME.Substring(0, spos)
        End If
        TIME = SanitizeResponse(TIME)
        TIME = TrimUnwantedEdges(TIME)

        'data extract
        TryExtractBetween(sResponseA, "SAMPLE_TIME:", "<BR>", Value)
        Value = SanitizeResponse(Value)
        Value = CollapseRepeats(Value)

        ' When the <BR> marker gives nothing, the value falls back to the text up to the first
        ' capital E.
        If Value.Equals("") Then
            TryExtractBetween(sResponseA, "SAMPLE_TIME:", "E", Value)
            Value = SanitizeResponse(Value)
            Value = CollapseRepeats(Value)
        End If

        spos = sResponseA.IndexOf("IT1-RF_I:")
        If (0 <= spos) Then
            sResponseA = sResponseA.Substring(spos)
            ' Skipping past the first comma after IT1-RF_I drops that field's own number; the
            ' "RF_Current:" prefix then gives TryExtractBetween a start marker for whatever
            ' follows.
            spos = sResponseA.IndexOf(",")
            If (0 <= spos) Then
                sResponseA = sResponseA.Substring(spos + 1)
                sResponseA = "RF_Current: " & sResponseA
                TryExtractBetween(sResponseA, "RF_Current:", "IT1-RF_PWR_0", Pressure)
                If (Pressure.Equals("")) Then
                    TryExtractBetween(sResponseA, "RF_Current:", ",IT3-PWR_0", Pressure)   'IT3-PWR_0;90;180;270
                End If

                ' The extracted text is cut at <BR>, then at the first capital O, then at the
                ' first capital U, so only the part ahead of all three survives before it is
                ' appended to whole.
                spos = Pressure.IndexOf("<BR>")
                If (spos >= 0) Then Pressure = Pressure.Substring(0, spos)
                spos = Pressure.IndexOf("O")
                If (spos >= 0) Then Pressure = Pressure.Substring(0, spos)
                spos = Pressure.IndexOf("U")
                If (spos >= 0) Then Pressure = Pressure.Substring(0, spos)
                If Not Pressure.Equals("") Then
                    Pressure = SanitizeResponse(Pressure)
                    Pressure = CollapseRepeats(Pressure)
                    whole = whole & ", " & Pressure
                    whole = CollapseRepeats(whole)
                End If
            End If
        End If

        ' When whole holds "FORWARD POWER ", everything before it is discarded along with the
        ' phrase itself.
        spos = whole.IndexOf("FORWARD POWER ")
        If (spos >= 0) Then
            whole = whole.Substring(spos).Replace("FORWARD POWER ", "")
            whole = CollapseRepeats(whole)

        End If

        Dim strsql As String = ""
        ' Each row is (port, key, value, port), with the port written once as a number and once as
        ' a quoted string; the result has no INSERT head, so that must come before this text.
        strsql = strsql & "(" & CStr(iPortNumA) & ", 'STATE1', '" & EscapeSqlLiteral(State1) & "', '" & CStr(iPortNumA) & "'), "
        strsql = strsql & "(" & CStr(iPortNumA) & ", 'SAMPLE_TIME', '" & EscapeSqlLiteral(TIME) & "', '" & CStr(iPortNumA) & "'), "
        strsql = strsql & "(" & CStr(iPortNumA) & ", 'IT1-RF_PWR_0', '" & EscapeSqlLiteral(whole) & "', '" & CStr(iPortNumA) & "'), "
        strsql = strsql & "(" & CStr(iPortNumA) & ", 'VALUE', '" & EscapeSqlLiteral(Value) & "', '" & CStr(iPortNumA) & "'), "
        strsql = strsql & "(" & CStr(iPortNumA) & ", 'STATE', '" & EscapeSqlLiteral(State) & "', '" & CStr(iPortNumA) & "'), "
        strsql = strsql & "(" & CStr(iPortNumA) & ", 'LABEL', '" & EscapeSqlLiteral(Label) & "', '" & CStr(iPortNumA) & "')"
        ' Existing rows get their Value replaced rather than causing a duplicate key error.
        strsql &= " ON DUPLICATE KEY UPDATE Value = Values(Value);"
        ' Written on each path that returns SQL; the early message returns leave it unchanged.
        Monitoring.SessionState.LastResult = "tester"
        Return strsql
    End Function

    'MPT001 process short form datapacket
    '01 = portnumber
    '#VALUES=CMP_DETECTED,NO,HPC_LEVEL_DETECTED,NO,END#
    '===> MPT,01,0,CMP_DETECTED,NO,HPC_LEVEL_DETECTED,NO,END#
    Private Function BuildMptDatapacketSql(ByVal iPortNumA As Integer, ByVal sResponseA As String) As String
        Dim strsql As String
        Dim whole As String = ""
        Dim Value As String = ""
        Dim State As String = ""
        Dim State1 As String = ""
        Dim ErrorCode As String = ""
        Dim spos As Integer = 0

        'extract all pump data from response
        spos = sResponseA.IndexOf("CMP_DETECTED")
        If (0 > spos) Then
            Return "Datapacket incomplete (token CMP_DETECTED not found), discard"
        End If
        ' Later extractions only search from CMP_DETECTED onward.
        sResponseA = sResponseA.Substring(spos)

        'Pull CMP_DETECTED value
        TryExtractBetween(sResponseA, "CMP_DETECTED,", ",", Value)
        Value = SanitizeResponse(Value)
        Value = Value.Replace(ControlChars.Lf, "").Replace(ControlChars.Cr, "").Trim
        Value = CollapseRepeats(Value)

        'Pull HPC_LEVEL_DETECTED value
        Dim test As String = ""
        TryExtractBetween(sResponseA, "HPC_LEVEL_DETECTED,", ",", test)
        ' The split point is ",<BR>" if present, else "<BR>"; without either the packet is
        ' rejected.
        spos = test.IndexOf(",<BR>")
        If (0 > spos) Then
            spos = test.IndexOf("<BR>")
            If (0 > spos) Then
                Return "Datapacket incomplete (token ,END# not found), discard"
            End If
        End If
        State = test.Substring(0, spos) 'substring
        ' ErrorCode starts at the split point, so it includes the marker text unless the cleaning
        ' calls below remove it.
        ErrorCode = test.Substring(spos) 'token Value

        ' Line feeds become spaces here, while Value above has them removed outright.
        State = State.Replace(ControlChars.Cr, "").Replace(ControlChars.Lf, " ").Trim
        State = SanitizeResponse(State)
        State = CollapseRepeats(State).Trim
        ErrorCode = SanitizeResponse(ErrorCode)
        ErrorCode = CollapseRepeats(ErrorCode).Trim

        strsql = ""
        strsql = strsql & "(" & CStr(iPortNumA) & ", 'ERROR_CODE', '" & EscapeSqlLiteral(ErrorCode) & "', '" & CStr(iPortNumA) & "'), "
        strsql = strsql & "(" & CStr(iPortNumA) & ", 'HPC_LEVEL_DETECTED', '" & EscapeSqlLiteral(State) & "', '" & CStr(iPortNumA) & "'), "
        strsql = strsql & "(" & CStr(iPortNumA) & ", 'CMP_DETECTED', '" & EscapeSqlLiteral(Value) & "', '" & CStr(iPortNumA) & "')"
        ' Unlike the ion gage builder, these rows end with a plain semicolon and no duplicate key
        ' clause.
        strsql &= ";"
        Monitoring.SessionState.LastResult = "tester"
        Return strsql
    End Function

    'Process short form datapacket
    '01 = portnumber
    '<BR>#VALUES=CMP_DETECTED,NO,HPC_LEVEL_DETECTED,NO,END#,<BR>RR011<CR><LF>: 

    ''' <summary>
    ''' Format data from
    ''' CP003
    ''' </summary>
    Private Function BuildCp003DatapacketSql(ByVal iPortNumA As Integer, ByVal sResponseA As String) As String
        Dim strsql As String
        Dim whole As String = ""
        Dim Value As String = ""
        Dim State As String = ""
        Dim State1 As String = ""
        Dim ErrorCode As String = ""

        'extract value from response
        Dim spos As Integer = 0
        spos = sResponseA.IndexOf("CMP_DETECTED")
        If (0 > spos) Then
            Return "Datapacket incomplete (token ,END# not found), discard"
        End If
        sResponseA = sResponseA.Substring(spos)

        'Pull CMP_DETECTED value
        TryExtractBetween(sResponseA, "CMP_DETECTED,", ",", Value)
        Value = SanitizeResponse(Value)
        Value = Value.Replace(ControlChars.Lf, "").Replace(ControlChars.Cr, "").Trim
        Value = CollapseRepeats(Value)

        'Pull HPC_LEVEL_DETECTED value
        Dim test As String = ""
        TryExtractBetween(sResponseA, "HPC_LEVEL_DETECTED,", ",", test)
        spos = test.IndexOf(",<BR>")
        If (0 > spos) Then
            ' This builder also accepts a lower-case ",<br>" split marker before falling back to
            ' "<BR>".
            spos = test.IndexOf(",<br>")
            If (0 > spos) Then
                spos = test.IndexOf("<BR>")
                If (0 > spos) Then
                    Return "Datapacket incomplete (token ,END# not found), discard"
                End If
            End If
        End If
        State = test.Substring(0, spos) 'substring
        ErrorCode = test.Substring(spos) 'token Value

        State = State.Replace(ControlChars.Cr, "").Replace(ControlChars.Lf, " ").Trim
        State = SanitizeResponse(State)
        State = CollapseRepeats(State).Trim
        ' The <BR> marker is stripped from the error code explicitly before cleaning.
        ErrorCode = ErrorCode.Replace("<BR>", "")
        ErrorCode = SanitizeResponse(ErrorCode)
        ErrorCode = CollapseRepeats(ErrorCode).Trim

        strsql = ""
        strsql = strsql & "(" & CStr(iPortNumA) & ", 'ERROR_CODE', '" & EscapeSqlLiteral(ErrorCode) & "', '" & CStr(iPortNumA) & "'), "
        strsql = strsql & "(" & CStr(iPortNumA) & ", 'HPC_LEVEL_DETECTED', '" & EscapeSqlLiteral(State) & "', '" & CStr(iPortNumA) & "'), "
        strsql = strsql & "(" & CStr(iPortNumA) & ", 'CMP_DETECTED', '" & EscapeSqlLiteral(Value) & "', '" & CStr(iPortNumA) & "')"
        strsql &= ";"
        Monitoring.SessionState.LastResult = "tester"
        Return strsql
    End Function

    ''' <summary>
    ''' Escapes a value for use inside a quoted SQL string literal
    ''' </summary>
    Private Shared Function EscapeSqlLiteral(ByVal sValueA As String) As String
        ' Nothing is passed back unchanged.
        If sValueA Is Nothing Then Return sValueA
        ' Backslashes are doubled for servers that read backslash as an escape, and single quotes
        ' are doubled so the value cannot close its literal, e.g. a'b\c becomes a''b\\c.
        Return sValueA.Replace("\", "\\").Replace("'", "''")
    End Function

#End Region

End Class
End Namespace

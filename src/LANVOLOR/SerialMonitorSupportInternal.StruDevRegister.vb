' Parses a text response for one device entry into comma-separated StruDev lines for its version,
' local name, name, global name and type. The response is passed through CollapseRepeats once, and
' every field is then pulled from that text by searching for fixed marker strings in a set order.
' The result is either "INVALID RESPONSE", "NO DEVICE CONNECTED", or five StruDev lines followed
' by a status line that is also stored in Monitoring.SessionState.LastResult.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' entryNo is only echoed into each output line and is never checked.
    ''' </summary>
    Private Function ParseStruDevRegister(ByVal entryNo As Integer, ByVal myResponse As String) As String
        Dim myLname As String = ""
        Dim myName As String
        Dim myGLname As String
        Dim myType As String
        Dim myVersion As String
        Dim myAddr As String
        Dim myHex As String
        Dim myHexNoCheckSum As String
        Dim retStruDev As String

        myName = ""
        myGLname = ""
        myType = ""
        myVersion = ""
        myAddr = ""
        myHex = ""

        myHex = CollapseRepeats(myResponse)
        ' This copy has CRLF removed and is taken before the marker rewrites further down, so the
        ' first three local-name searches see the unrewritten text.
        myHexNoCheckSum = myHex.Replace(vbCrLf, "")

        ' IndexOf > 0 ignores a match at position 0. A "B" at index 0 alone never rejects the
        ' response, and "SINK" or "REV" only count past the first character.
        If (myHex.IndexOf("B") > 0) Then
            If (myHex.IndexOf("SINK") > 0) Then
                'OK
            ElseIf (myHex.IndexOf("REV") > 0) Then
                'OK
            Else
                Return "INVALID RESPONSE"
            End If
        End If
        If (myHex.IndexOf("REV H") >= 0) Then
            myType = "REV H"
        Else
            myType = "REV B D"
        End If
        myVersion = "SINK+CPU"
        ' Removing " CPU ONLY" first means only a "CPU ONLY" with no space before it can switch
        ' the version. For example, "XCPU ONLY" gives " CPU ONLY", but "X CPU ONLY" stays
        ' "SINK+CPU". The leading space in the value is kept.
        If ((myHex.IndexOf(" SINK+CPU") < 0) And (myHex.Replace(" CPU ONLY", "").IndexOf("CPU ONLY") >= 0)) Then
            myVersion = " CPU ONLY"
        End If

        ' A bare " REV H" also triggers this branch, but the segment is still cut at " SINK+CPU".
        If ((myHex.IndexOf(" SINK+CPU") >= 0) Or (myHex.IndexOf(" REV H") >= 0)) Then
            myName = ExtractSegment(myHex, " SINK+CPU")
        End If

        ' " SINK 4 POWER" contains " SINK ", so in effect this tests only for " SINK ".
        If (myName.Equals("") And (myHex.IndexOf(" SINK 4 POWER") >= 0 Or myHex.IndexOf(" SINK ") >= 0)) Then
            myName = ExtractSegment(myHex, " SINK ")
        End If

        If (myName.IndexOf("REV H") >= 0) Then
            ' This keeps the text after the first "H" anywhere in the name, which may come before
            ' "REV H". For example, "REV H AB" gives " AB".
            myName = myName.Substring(myName.IndexOf("H") + 1)
            myName = CollapseRepeats(myName)
        End If

        myName = myName.Replace(vbCrLf, "")
        ' These rewrites run after the name is extracted. Both forms become "SINK CPU MODULE",
        ' which holds " MODULE ", so the MODULE branch below can pick them up.
        myHex = myHex.Replace(" SINK 4 POWER", "SINK CPU MODULE")
        myHex = myHex.Replace(" SINK CPU MODULE", "SINK CPU MODULE")

        ' The first branch that gives a non-empty value wins. Each later branch runs only while
        ' myLname is still empty.
        myLname = ""
        If ((myLname.Equals("")) And (myHexNoCheckSum.IndexOf(" LOCAL ") >= 0)) Then
            myLname = ExtractSegment(myHexNoCheckSum, " LOCAL ")
            myLname = TrimUnwantedEdges(myLname)
        End If
        If ((myLname.Equals("")) And (myHexNoCheckSum.IndexOf(" BOTTOM ") >= 0)) Then
            myLname = ExtractSegment(myHexNoCheckSum, " BOTTOM ")
            myLname = TrimUnwantedEdges(myLname)
        End If
        If ((myLname.Equals("")) And (myHexNoCheckSum.IndexOf(" L ") >= 0)) Then
            myLname = ExtractSegment(myHexNoCheckSum, " L ")
            myLname = TrimUnwantedEdges(myLname)
        End If
        If ((myLname.Equals("")) And ((myHexNoCheckSum.IndexOf(" LOCAL NAME ") >= 0) Or (myHex.IndexOf(" local name ") >= 0))) Then
            ' Upper-casing the text lets a lowercase " local name " match the upper-case marker.
            ' The colon form is tried when the spaced form gives nothing.
            myLname = ExtractSegment(myHex.ToUpper(), " LOCAL NAME ")
            myLname = TrimUnwantedEdges(myLname)
            If (myLname.Equals("")) Then
                myLname = ExtractSegment(myHex.ToUpper(), " LOCAL NAME:")
                myLname = TrimUnwantedEdges(myLname)
            End If
        End If
        If ((myLname.Equals("")) And ((myHex.IndexOf(" MODULE ") >= 0) Or (myHex.IndexOf(" MODULE:") >= 0))) Then
            myLname = ExtractSegment(myHex, " MODULE ")
            myLname = TrimUnwantedEdges(myLname)
        End If
        ' The test accepts " BOT ", but the cut is still made at " BOTTOM MODULE ".
        If ((myLname.Equals("")) And ((myHex.IndexOf(" BOTTOM MODULE ") >= 0) Or (myHex.IndexOf(" BOT ") >= 0))) Then
            myLname = ExtractSegment(myHex, " BOTTOM MODULE ")
            myLname = TrimUnwantedEdges(myLname)
        End If
        ' The test accepts " L: ", but the cut is made only at " LN ".
        If ((myLname.Equals("")) And ((myHex.IndexOf(" LN ") >= 0) Or (myHex.IndexOf(" L: ") >= 0))) Then
            myLname = ExtractSegment(myHex, " LN ")
            myLname = TrimUnwantedEdges(myLname)
        End If
        If ((myLname.Equals("")) And ((myHex.IndexOf(" LOCAL:") >= 0) Or (myHex.IndexOf(" local:") >= 0))) Then
            myLname = ExtractSegment(myHex.ToUpper(), " LOCAL:")
            myLname = TrimUnwantedEdges(myLname)
        End If

        If (myLname.IndexOf(" X ") >= 0) Then
            ' The +1 skips the leading space, so "AB X CD" becomes "X CD" before it is collapsed.
            myLname = myLname.Substring(myLname.IndexOf(" X ") + 1)
            myLname = CollapseRepeats(myLname)
        End If

        ' The length check keeps Substring(1, 3) in range, since it needs at least four
        ' characters. For example, "A X B" becomes " X B".
        If (myLname.Length <= 3) Then

        ElseIf (myLname.Substring(1, 3).Equals(" X ")) Then
            myLname = myLname.Substring(1)
        End If

        myGLname = ""
        ' A match on " SYSTEM " still cuts at " GLOBAL ".
        If ((myHex.IndexOf(" GLOBAL ") >= 0) Or (myHex.IndexOf(" SYSTEM ") >= 0)) Then
            myGLname = ExtractSegment(myHex, " GLOBAL ")
            myGLname = TrimUnwantedEdges(myGLname)
        End If
        ' Unlike the local name, later matches overwrite earlier ones. Any " G " replaces a GLOBAL
        ' result of any length, and any " G1 " in the next test wins over both.
        If ((myGLname.Length <= 3 And myHex.IndexOf(" G1 ") >= 0) Or (myHex.IndexOf(" G ") >= 0)) Then
            myGLname = ExtractSegment(myHex, " G ")
            myGLname = TrimUnwantedEdges(myGLname)
        End If
        If ((myGLname.Length <= 3 And myHex.IndexOf(" G1 ") >= 0) Or (myHex.IndexOf(" G1 ") >= 0)) Then
            myGLname = ExtractSegment(myHex, " G1 ")
            myGLname = TrimUnwantedEdges(myGLname)
        End If

        retStruDev = ""
        ' A global name on its own does not count as a connected device.
        If ((myLname.Equals("")) And (myName.Equals(""))) Then
            retStruDev = "NO DEVICE CONNECTED"
            Return retStruDev
        Else
            ' Each line has the form "StruDev,entryNo,Field,Dev,value,Dev,entryNo", for example
            ' "StruDev,2,Type,Dev,REV H,Dev,2".
            retStruDev = retStruDev & "StruDev," & entryNo & ",Version,Dev," & myVersion & ",Dev," & entryNo & vbCrLf
            retStruDev = retStruDev & "StruDev," & entryNo & ",Lname,Dev," & myLname & ",Dev," & entryNo & vbCrLf
            retStruDev = retStruDev & "StruDev," & entryNo & ",Name,Dev," & myName & ",Dev," & entryNo & vbCrLf
            retStruDev = retStruDev & "StruDev," & entryNo & ",GLName,Dev," & myGLname & ",Dev," & entryNo & vbCrLf
            retStruDev = retStruDev & "StruDev," & entryNo & ",Type,Dev," & myType & ",Dev," & entryNo & vbCrLf
            ' Only this path sets LastResult. The invalid and no-device returns leave it
            ' unchanged.
            retStruDev = retStruDev & "CPU_Mon NO_ERROR from_function_ParseStruDevRegister," & vbCrLf
            Monitoring.SessionState.LastResult = "CPU_Mon NO_ERROR from_function_ParseStruDevRegister," & vbCrLf
            Return retStruDev
        End If
    End Function

End Class
End Namespace

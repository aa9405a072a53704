' Each of three private functions turns one raw reply string into a single framed line for record
' number entryNo. They find labels with IndexOf, pull the text between label pairs with
' TryExtractBetween, and clean each value through SanitizeResponse, TrimUnwantedEdges and
' CollapseRepeats. ParseRecordFull and ParseRecordExtended cut the reply forward at each required
' marker and return a short error string when one is absent. On those error returns LastResult is
' left untouched. Every successful path writes the same fixed value to
' Monitoring.SessionState.LastResult just before returning the framed line.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' A missing required marker gives a distinct error return: the first marker gives the "0:"
    ''' message, the second gives "Err 6", and later ones give "Err 1", "Err 2" and "Struct_ind
    ''' wrong". A result without these shapes is the framed line.
    ''' </summary>
    Private Function ParseRecordFull(ByVal entryNo As Integer,
                                    ByVal reply As String) As String


        Dim s = ""

        Dim x0 As String = ""
        Dim erchalt As String = ""
        Dim Drehzahl As String = ""
        Dim p_soll As String = ""

        Dim p_ist As String = ""
        Dim erchalt_bar As String = ""
        Dim Fehlermeldung As String = ""
        Dim fehlerzeile As String = ""

        Dim pos As Integer = 0

        pos = reply.IndexOf("#({(")


        If pos < 0 Then
            Return "0:Struct_ind_1 Serialnummer == -1"
        End If
        ' Each Substring cuts reply to start at the marker just found, so every later IndexOf only
        ' sees text after it. Reordering these searches changes what they match.
        reply = reply.Substring(pos)

        pos = reply.IndexOf("76y3V!('}z{v{uz)")
        If pos < 0 Then
            Return "Err 6"
        End If

        reply = reply.Substring(pos)

        ' The second label pair is tried only when the first leaves erchalt empty. Both are
        ' searched in the reply already cut at the second marker.
        TryExtractBetween(reply, "b0_mm:", "b0_fehler:", erchalt)

        If erchalt.Equals("") Then
            TryExtractBetween(reply, "b0_bar:", "b0_fehler:", erchalt)
        End If

        erchalt = SanitizeResponse(erchalt)
        erchalt = TrimUnwantedEdges(erchalt)

        ' This runs after the edge trimming, so every "@" and "B" is removed anywhere inside the
        ' value, not only at its ends.
        erchalt = erchalt.Replace("@", "").Replace("B", "").Trim
        erchalt = CollapseRepeats(erchalt).Trim

        If erchalt.Equals("*(") Then
            p_soll = "z!(0(z("
        Else
            p_soll = "z!(0(z("
        End If

        ' The result of this search sets p_soll, replacing the value from the step above. It looks
        ' at the reply before the two optional cuts below.
        pos = reply.IndexOf("<w{zz{(0)")
        If pos >= 0 Then
            p_soll = ">!3({&"
        Else
            p_soll = "z!(0(z("
        End If

        ' Both markers are optional. When one is absent, reply is left as it is and the next search
        ' starts from the same place.
        pos = reply.IndexOf("{!}z|zw+")
        If pos >= 0 Then
            reply = reply.Substring(pos)
        End If

        pos = reply.IndexOf("z|{03")
        If pos >= 0 Then
            reply = reply.Substring(pos)
        End If


        ' This marker is required in whatever remains after the optional cuts. The cut that
        ' follows keeps its last character at the start of reply.
        pos = reply.IndexOf("(0(%")
        If pos < 0 Then
            Return "Err 1"
        End If

        ' The offset of 3 is shorter than the four-character marker, so its last character stays
        ' at the front of reply and therefore of x0 before cleanup.
        reply = reply.Substring(pos + 3)

        ' Two end markers are tried in order. If only the second is present, x0 runs up to it. If
        ' neither is present, the method returns "Err 2".
        pos = reply.IndexOf("({}zz{+")

        If pos < 0 Then
            pos = reply.IndexOf("z{03")
            If pos < 0 Then
                Return "Err 2"
            End If
        End If

        x0 = reply.Substring(0, pos)

        ' The order of these replacements matters. For example, "*++" first becomes ")+", and that
        ' pair is then deleted on the next line.
        x0 = x0.Replace("()", "").Replace("*+", ")").Trim
        x0 = x0.Replace(")+", "")

        x0 = SanitizeResponse(x0)
        x0 = CollapseRepeats(x0).Trim

        ' reply now starts at the end marker of x0, so the searches for erchalt_bar cannot match
        ' text inside x0.
        reply = reply.Substring(pos)


        ' As with erchalt, the second label pair is tried only when the first leaves the value
        ' empty.
        TryExtractBetween(reply, "b0_bar:", "b0_fehler:", erchalt_bar)

        If erchalt_bar.Equals("") Then
            TryExtractBetween(reply, "b0_mmws:", "b0_fehler:", erchalt_bar)
        End If
        erchalt_bar = SanitizeResponse(erchalt_bar)
        erchalt_bar = TrimUnwantedEdges(erchalt_bar)
        erchalt_bar = CollapseRepeats(erchalt_bar).Trim


        ' The length check runs after all cleanup. An x0 that shrinks to "12" returns the error
        ' even though every other field has been built.
        If x0.Length < 3 Then
            Return "Struct_ind wrong"
        End If

        fehlerzeile = ""

        ' Each field is framed as tag, entryNo, tag, value, tag, entryNo, tag, using consecutive tag
        ' characters. For entryNo = 7 and p_soll "v" this gives "071v273". entryNo is written
        ' without padding, so entryNo = 12 adds one character on each side. The fields here are
        ' p_soll, erchalt_bar, x0 and erchalt, and "<" closes the line.
        fehlerzeile = fehlerzeile & "0"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "1"
        fehlerzeile = fehlerzeile & p_soll
        fehlerzeile = fehlerzeile & "2"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "3"

        fehlerzeile = fehlerzeile & "4"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "5"
        fehlerzeile = fehlerzeile & erchalt_bar
        fehlerzeile = fehlerzeile & "6"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "7"

        fehlerzeile = fehlerzeile & "8"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "9"
        fehlerzeile = fehlerzeile & x0
        fehlerzeile = fehlerzeile & ":"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & ";"

        fehlerzeile = fehlerzeile & "="
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & ">"
        fehlerzeile = fehlerzeile & erchalt
        fehlerzeile = fehlerzeile & "?"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "@"

        fehlerzeile = fehlerzeile & "<"


        ' This line is reached only when every required marker was found and x0 passed the length
        ' check.
        Monitoring.SessionState.LastResult = ")0z))z(z,0=0z1?w?1z("

        Return fehlerzeile
    End Function

    ''' <summary>
    ''' ClassifyMessage fills erchalt and Typ first. The marker checks below can overwrite them, and
    ''' where several markers match, the later check wins.
    ''' </summary>
    Private Function ParseRecordExtended(ByVal entryNo As Integer,
                            ByVal reply As String) As String


        Dim s = ""

        Dim x0 As String = ""
        Dim erchalt As String = ""
        Dim Drehzahl As String = ""
        Dim p_soll As String = ""

        Dim p_ist As String = ""
        Dim erchalt_bar As String = ""
        Dim Typ As String = ""
        Dim Fehlermeldung As String = ""
        Dim fehlerzeile As String = ""
        Dim stufeII As String = ""


        Dim pos As Integer = 0

        ClassifyMessage(reply, erchalt, Typ)


        ' p_soll is taken from the whole reply, before any cut, so its labels may appear anywhere
        ' in the message.
        TryExtractBetween(reply, "12f0_0_60:", ")09-", p_soll)

        p_soll = p_soll.Replace("{=(", "")

        p_soll = SanitizeResponse(p_soll)
        p_soll = p_soll.Replace("{1w1", "").Replace("z&(z", "").Trim
        p_soll = CollapseRepeats(p_soll).Trim

        ' This Typ override can still be replaced by the marker checks that follow.
        If p_soll.Equals("|q") Then
            Typ = "z!(0(z("
        End If

        pos = reply.IndexOf("{z?w+&{w{zz+")
        If pos >= 0 Then
            erchalt = ">!3({&"
        End If

        pos = reply.IndexOf("?z{3+{")
        If pos >= 0 Then
            erchalt = "7z0{"
            Typ = "03({"
        End If

        pos = reply.IndexOf("{(|+{")
        If pos >= 0 Then
            Typ = "03({"
        End If


        ' Everything extracted after this point comes from the text starting at this marker. If
        ' the marker is absent, the method returns "Err 1" and keeps the values found so far only
        ' locally.
        pos = reply.IndexOf("z{03+")
        If pos < 0 Then
            Return "Err 1"
        End If

        reply = reply.Substring(pos)


        ' x0 uses the same labels and cleanup chain as Serial_ACT in ParseRecordBasic.
        TryExtractBetween(reply, "(p_ist:", "(p_soll:", x0)

        x0 = SanitizeResponse(x0)
        x0 = TrimUnwantedEdges(x0)
        x0 = CollapseRepeats(x0).Trim


        pos = reply.IndexOf("z{03+")
        If pos < 0 Then
            Return "Err 2"
        End If


        reply = reply.Substring(pos)
        ' p_ist and stufeII share a start label and differ only in their end label, so each is
        ' filled only when its own end label follows.
        TryExtractBetween(reply, ":zz+%:", "1>:ww+", p_ist)
        TryExtractBetween(reply, ":zz+%:", "1>:{{,", stufeII)

        Drehzahl = ""
        TryExtractBetween(reply, "n:+{", "tor:", Drehzahl)

        p_ist = SanitizeResponse(p_ist)
        stufeII = SanitizeResponse(stufeII)
        Drehzahl = SanitizeResponse(Drehzahl)

        ' When the stufeII pattern is absent, the Drehzahl text is used in its place.
        If stufeII.Equals("") Then
            stufeII = Drehzahl
        End If

        ' The ";rpm:" part is always appended, even when both sources are empty. For example,
        ' p_ist "2.5" with stufeII "1500" gives "2.5;rpm:1500" before collapsing, and an empty
        ' stufeII gives "2.5;rpm:".
        p_ist = p_ist + ";rpm:" + stufeII
        p_ist = CollapseRepeats(p_ist)


        pos = reply.IndexOf("1>:ww+")
        erchalt_bar = ""

        ' The COV part is added only when text was found. For example, "2.5;rpm:1500" with "40"
        ' becomes "2.5;rpm:1500;COV:40".
        TryExtractBetween(reply, "co?0:", " %", erchalt_bar)

        If Not erchalt_bar.Equals("") Then
            erchalt_bar = SanitizeResponse(erchalt_bar)
            p_ist = p_ist + ";COV:" + erchalt_bar
            p_ist = CollapseRepeats(p_ist)
        End If

        ' This line uses the same framing scheme as ParseRecordFull, but with five fields: Typ,
        ' x0, p_ist, p_soll and erchalt. The tag characters run on to "C", and "D" closes the
        ' line. Here "<" is an opening tag, not the terminator.
        fehlerzeile = ""

        fehlerzeile = fehlerzeile & "0"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "1"
        fehlerzeile = fehlerzeile & Typ
        fehlerzeile = fehlerzeile & "2"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "3"

        fehlerzeile = fehlerzeile & "4"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "5"
        fehlerzeile = fehlerzeile & x0
        fehlerzeile = fehlerzeile & "6"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "7"

        fehlerzeile = fehlerzeile & "8"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "9"
        fehlerzeile = fehlerzeile & p_ist
        fehlerzeile = fehlerzeile & ":"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & ";"

        fehlerzeile = fehlerzeile & "<"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "="
        fehlerzeile = fehlerzeile & p_soll
        fehlerzeile = fehlerzeile & ">"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "?"

        fehlerzeile = fehlerzeile & "@"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "A"
        fehlerzeile = fehlerzeile & erchalt
        fehlerzeile = fehlerzeile & "B"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "C"

        fehlerzeile = fehlerzeile & "D"

        Monitoring.SessionState.LastResult = ")0z))z(z,0=0z1?w?1z("

        Return fehlerzeile

    End Function

    ''' <summary>
    ''' No label is checked for presence, so this method always builds a line and sets LastResult.
    ''' Every extraction runs against the whole, uncut reply.
    ''' </summary>
    Private Function ParseRecordBasic(ByVal entryNo As Integer,
                          ByVal reply As String) As String

        Dim s = ""
        Dim Serial_ACT As String = ""
        Dim lstart As String = ""
        Dim p_soll As String = ""
        Dim p_ist As String = ""
        Dim COV As String = ""

        Dim Drehzahl As String = ""
        Dim Typ As String = ""


        Dim pos As Integer = 0

        TryExtractBetween(reply, "p_ist:", "WNO:", p_ist)
        p_ist = SanitizeResponse(p_ist)
        p_ist = p_ist.Replace("+,", "").Replace(",-", "").Trim
        p_ist = CollapseRepeats(p_ist).Trim

        ' Typ comes from the cleaned p_ist and takes one of two values. Any p_ist other than the
        ' tested one, including empty, selects the second.
        If p_ist.Equals("z{03") Then
            Typ = "|q"
        Else
            Typ = "03({"
        End If

        TryExtractBetween(reply, "(p_ist:", "(p_soll:", Serial_ACT)

        Serial_ACT = SanitizeResponse(Serial_ACT)
        Serial_ACT = TrimUnwantedEdges(Serial_ACT)
        Serial_ACT = CollapseRepeats(Serial_ACT).Trim

        ' The end label here is the plain word "Drehzahl", with no colon.
        TryExtractBetween(reply, "P_soll:", "Drehzahl", p_soll)

        p_soll = SanitizeResponse(p_soll)
        p_soll = CollapseRepeats(p_soll)
        ' This replacement runs after CollapseRepeats, so any repeats it introduces are not
        ' collapsed.
        p_soll = p_soll.Replace(")*", "93)").Trim

        ' Tags start at "(" and run through "7", and "8" closes the line. The four fields are Typ,
        ' Serial_ACT, p_soll and p_ist. For entryNo = 5 the line begins "(5)", then Typ, then
        ' "*5+".
        Dim fehlerzeile = ""

        fehlerzeile = fehlerzeile & "("
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & ")"
        fehlerzeile = fehlerzeile & Typ
        fehlerzeile = fehlerzeile & "*"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "+"

        fehlerzeile = fehlerzeile & ","
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "-"
        fehlerzeile = fehlerzeile & Serial_ACT
        fehlerzeile = fehlerzeile & "."
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "/"

        fehlerzeile = fehlerzeile & "0"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "1"
        fehlerzeile = fehlerzeile & p_soll
        fehlerzeile = fehlerzeile & "2"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "3"

        fehlerzeile = fehlerzeile & "4"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "5"
        fehlerzeile = fehlerzeile & p_ist
        fehlerzeile = fehlerzeile & "6"
        fehlerzeile = fehlerzeile & entryNo.ToString
        fehlerzeile = fehlerzeile & "7"

        fehlerzeile = fehlerzeile & "8"

        ' This value is written on every call, whether or not any label was found in the reply.
        Monitoring.SessionState.LastResult = ")0z))z(z,0=0z1?w?1z("


        Return fehlerzeile

    End Function

End Class
End Namespace

' Turns a raw device reply into one HTML table row, in one of three layouts. Each builder finds a
' version segment in the "software version:" line through TryExtractBetween and splits it into a
' version part and a subversion part. It cleans the pieces with SanitizeResponse and
' CollapseRepeats, then joins cells whose element ids end in entryNo. A missing required marker
' makes the builder return the literal "neterror" instead of a row. A builder sets
' Monitoring.SessionState.LastResult only when it returns a row.
Imports System.IO.Ports

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Returns "neterror" as soon as an expected marker is missing; otherwise returns one table row
    ''' whose element ids all end in entryNo.
    ''' </summary>
    Private Function BuildDetailedRecord(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim st As String = ""
        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim vers As String = ""
        Dim ate As String = ""
        Dim ado As String = ""
        Dim rpacks As String = ""
        Dim exflash As String = ""
        Dim sid As String = ""

        Dim g0 As String = ""
        Dim ind As Integer = 0

        ' The reply is cut at the first carriage return, or at the first line feed if there is
        ' none, so text before the first line break is ignored. A reply with neither character is
        ' rejected.
        ind = reply.IndexOf(Chr(13))
        If ind < 0 Then


            ind = reply.IndexOf(Chr(10))


            If ind < 0 Then
                Return "neterror"
            End If

        End If

        ' Substring keeps the break character itself, so later searches start at the break.
        reply = reply.Substring(ind)

        ' Everything before " telnet" is dropped, so the version line and every later marker must
        ' appear after it.
        ind = reply.IndexOf(" telnet")
        If ind < 0 Then
            Return "neterror"
        End If
        reply = reply.Substring(ind)

        TryExtractBetween(reply, "software version:", Chr(13), rpacks)

        ' The markers are tried in order: "Tapeout", then "tapeout", then "Subver". Only the
        ' "Subver" case rewrites rpacks.
        ind = rpacks.IndexOf("Tapeout")

        If ind < 0 Then
            ind = rpacks.IndexOf("tapeout")

            If ind < 0 Then
                ind = rpacks.IndexOf("Subver")
                If ind < 0 Then
                    Return "neterror"
                Else
                    ' The string gets the 8-character prefix "Subver: ", so ind moves forward by 8
                    ' to point at the original match. For example, "Subver 1.2 x" at index 0
                    ' becomes "Subver: Subver 1.2 x" with ind = 8.
                    rpacks = "Subver: " & rpacks
                    ind = ind + "Subver: ".Length
                End If
            End If
        End If

        ' Three characters past the match are skipped. In the example above, index 11 leaves "ver
        ' 1.2 x". With a "Tapeout" match, the result starts at "eout".
        rpacks = rpacks.Substring(ind + 3)
        rpacks = CollapseRepeats(rpacks)

        ' The first space splits vers from the remainder. With no space, the last colon is used
        ' instead. s2 keeps the split character, which the trims below remove.
        ind = rpacks.IndexOf(" ")

        If ind < 0 Then
            ind = rpacks.LastIndexOf(":")
            If ind < 0 Then
                Return "neterror"
            End If
        End If

        vers = rpacks.Substring(0, ind)
        s2 = rpacks.Substring(ind)

        vers = vers.Replace(Chr(13), "").Replace(Chr(10), "")

        vers = SanitizeResponse(vers)
        vers = CollapseRepeats(vers)
        vers = vers.Trim

        s2 = SanitizeResponse(s2)
        s2 = TrimUnwantedEdges(s2)
        s2 = CollapseRepeats(s2)
        s2 = s2.Trim

        ' The second half of the version comes after " Net" and then after "OK: ", which is four
        ' characters long. The search for the closing "Ok" is case-sensitive, so it does not match
        ' "OK: " again.
        ind = reply.IndexOf(" Net")

        If ind < 0 Then
            Return "neterror"
        End If

        reply = reply.Substring(ind + 1)
        ind = reply.IndexOf("OK: ")

        If ind < 0 Then
            Return "neterror"
        End If

        reply = reply.Substring(ind + 4)

        ' The first version piece is saved in s1 because vers is reused. It becomes "s1 + space +
        ' text before Ok".
        s1 = vers

        ind = reply.IndexOf("Ok")

        If ind < 0 Then
            Return "neterror"
        End If

        vers = reply.Substring(0, ind)
        vers = vers.Replace(Chr(13), "").Replace(Chr(10), "")
        vers = vers.Replace("> ", "").Replace("  ", " ").Trim

        vers = SanitizeResponse(vers)

        vers = CollapseRepeats(vers).Trim

        vers = s1 & " " & vers
        vers = SanitizeResponse(vers)
        vers = CollapseRepeats(vers).Trim

        ' The project name is the text between "Tapeout" and ")". If that is empty, the search is
        ' repeated on a collapsed copy of the reply, ending at "Ok" instead.
        TryExtractBetween(reply, "Tapeout", ")", ate)
        If ate.Equals("") Then
            g0 = CollapseRepeats(reply)
            TryExtractBetween(g0, "Tapeout", "Ok", ate)
            ate = SanitizeResponse(ate)
        End If

        ate = ate.Replace("Tapeout:", "").Replace("Tapeout :", "")
        ate = SanitizeResponse(ate)

        ' All spaces are removed, so a multi-word project name is joined into a single token.
        ate = ate.Replace(" ", "").Replace("  ", "").Trim
        ate = CollapseRepeats(ate).Trim

        ' Both branches set "Production". Only the presence of "NOP Device" in the remaining reply
        ' changes the device type.
        If ate.Equals("N/A") Then
            ado = "Production"
        Else
            ado = "Production"
        End If

        If reply.IndexOf("NOP Device") >= 0 Then
            ado = "NOP Device"
        End If

        exflash = "N/A"
        ' exflash is "YES" only when "Exflash: " appears after the "OK: " point. Otherwise it
        ' stays "N/A".
        If reply.IndexOf("Exflash: ") >= 0 Then
            exflash = "YES"
        End If

        ' When "SID" is present, the text from it up to the next carriage return is cleaned and
        ' appended to vers as " sid: ...".
        ind = reply.IndexOf("SID")

        If ind >= 0 Then
            reply = reply.Substring(ind)

            TryExtractBetween(reply, "SID", Chr(13), sid)

            If Not sid.Equals("") Then
                sid = SanitizeResponse(sid)
                vers = vers & " sid: " & sid
                vers = CollapseRepeats(vers)
            End If
        End If

        Dim stW As String = ""

        ' The cells are, in order: device type, subversion, version, project name, exflash, and an
        ' empty action cell. This row also closes the tbody element.
        stW = stW & "<tr id='rrrDevice" & entryNo & "'><td data-title='Device Type'>" & ado & "</td><td data-title='Subver.' id='Subversion0" & entryNo & "'>"
        stW = stW & "<span id='SubversionText" & entryNo & "'>" & s2 & "</span></td><td data-title='Taq Ver.' id='Version0" & entryNo & "'>"
        stW = stW & "<span id='VersionText" & entryNo & "'>" & vers & "</span></td><td data-title='Project Name' id='ProjectName0" & entryNo & "'>"
        stW = stW & "<span id='ProjectNameText" & entryNo & "'>" & ate & "</span></td><td data-title='M Exflash' id='Mexflash" & entryNo & "'>"
        stW = stW & "<span id='MexflashText" & entryNo & "'>" & exflash & "</span></td><td data-title='Action' id='Cellaction" & entryNo & "'>"

        stW = stW & "</td></tr></tbody>"

        ' The status is written only after every marker check has passed.
        Monitoring.SessionState.LastResult = "Received SID"

        Return stW
    End Function

    Private Function BuildSummaryRecord(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim st As String = ""
        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim vers As String = ""
        Dim ate As String = ""
        Dim ado As String = ""
        Dim rpacks As String = ""

        Dim g0 As String = ""
        Dim ind As Integer = 0

        ' The reply is trimmed to start at "Angie:". The version line and the "AGATE: " marker
        ' must both come after it.
        ind = reply.IndexOf("Angie:")

        If ind < 0 Then
            Return "neterror"
        End If

        reply = reply.Substring(ind)

        TryExtractBetween(reply, "software version:", Chr(13), rpacks)

        ind = rpacks.IndexOf("Tapeout")

        If ind < 0 Then
            Return "neterror"
        End If

        ' vers is everything before "Tapeout", and s2 starts at "Tapeout". For example, "1.4
        ' Tapeout: B1 (NO FLASH)" gives vers "1.4" and s2 "Tapeout: B1" once the flag text is
        ' removed.
        vers = rpacks.Substring(0, ind)
        s2 = rpacks.Substring(ind)

        s2 = s2.Replace("(NO FLASH)", "").Replace("(NO EXTERNAL OFLASH)", "")
        s2 = s2.Replace("(DUAL CHIP)", "").Replace("  ", " ").Trim
        s2 = SanitizeResponse(s2)
        s2 = CollapseRepeats(s2)
        s2 = s2.Trim

        vers = SanitizeResponse(vers)
        vers = CollapseRepeats(vers).Trim

        ' The device number is the text between "Angie:" and "AGATE: ". The value "N/A" selects
        ' the "Angie Attic" label.
        TryExtractBetween(reply, "Angie:", "AGATE: ", ate)

        ate = SanitizeResponse(ate)
        ate = ate.Replace(Chr(13), "").Replace(Chr(10), "").Trim
        ate = CollapseRepeats(ate).Trim

        If ate.Equals("N/A") Then
            ado = "Angie Attic"
        Else
            ado = "Angie"
        End If
        st = ""
        ' In this layout the cell order is project name, version, subversion, device number, then
        ' an empty action cell. Unlike the detailed row, it does not close tbody.
        st = st & "<tr id='rrrDevice" & entryNo & "'><td data-title='Project Name'>" & ado & "</td><td data-title='Taq Ver.' id='Version0" & entryNo & "'>"
        st = st & "<span id='VersionText" & entryNo & "'>" & vers & "</span></td><td data-title='Subver.' id='Subversion0" & entryNo & "'>"
        st = st & "<span id='SubversionText" & entryNo & "'>" & s2 & "</span></td><td data-title='Device #' id='DeviceNo" & entryNo & "'>"
        st = st & "<span id='DeviceNoText" & entryNo & "'>" & ate & "</span></td><td data-title='Action' id='Cellaction" & entryNo & "'>"
        st = st & "</td></tr>"

        Monitoring.SessionState.LastResult = "Received SID"

        Return st
    End Function

    Private Function BuildCompactRecord(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim st As String = ""
        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim vers As String = ""
        Dim ate As String = ""
        Dim ado As String = ""
        Dim rpacks As String = ""

        Dim g0 As String = ""
        Dim ind As Integer = 0

        ' The reply is not trimmed first, so the first "software version:" anywhere in it is used.
        TryExtractBetween(reply, "software version:", Chr(13), rpacks)

        ind = rpacks.IndexOf("Tapeout")

        If ind < 0 Then
            Return "neterror"
        End If

        vers = rpacks.Substring(0, ind)
        s2 = rpacks.Substring(ind)

        s2 = s2.Replace("(NO FLASH)", "").Replace("(NO EXTERNAL OFLASH)", "")
        s2 = s2.Replace("(DUAL CHIP)", "").Replace("  ", " ").Trim
        s2 = SanitizeResponse(s2)
        s2 = CollapseRepeats(s2)
        s2 = s2.Trim

        vers = SanitizeResponse(vers)
        vers = CollapseRepeats(vers).Trim

        ' The device number here runs from "AGATE:" to the next line feed. Any carriage return
        ' inside it is removed just below.
        TryExtractBetween(reply, "AGATE:", Chr(10), ate)

        ate = SanitizeResponse(ate)
        ate = ate.Replace(Chr(13), "").Replace(Chr(10), "").Trim
        ate = CollapseRepeats(ate).Trim

        ' As in the summary layout, "N/A" gives "Angie Attic" and any other value, including an
        ' empty one, gives "Angie".
        If ate.Equals("N/A") Then
            ado = "Angie Attic"
        Else
            ado = "Angie"
        End If
        st = ""
        st = st & "<tr id='rrrDevice" & entryNo & "'><td data-title='Project Name'>" & ado & "</td><td data-title='Taq Ver.' id='Version0" & entryNo & "'>"
        st = st & "<span id='VersionText" & entryNo & "'>" & vers & "</span></td><td data-title='Subver.' id='Subversion0" & entryNo & "'>"
        st = st & "<span id='SubversionText" & entryNo & "'>" & s2 & "</span></td><td data-title='Device #' id='DeviceNo" & entryNo & "'>"
        st = st & "<span id='DeviceNoText" & entryNo & "'>" & ate & "</span></td><td data-title='Action' id='Cellaction" & entryNo & "'>"
        st = st & "</td></tr>"

        ' The status is set only on success. Every "neterror" return above leaves it unchanged.
        Monitoring.SessionState.LastResult = "Received SID"

        Return st
    End Function

End Class
End Namespace

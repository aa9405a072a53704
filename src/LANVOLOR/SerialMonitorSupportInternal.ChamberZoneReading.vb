' Turns one line of serial-device output into a formatted record for index idx, or returns "[NOK]"
' when a required marker is missing. ParseSerialResponse3 pulls out four values and cleans each
' with SanitizeResponse, CollapseRepeats and, for the reading, TrimUnwantedEdges: a chamber label
' after "Cam=", zone text, a reading found from "<ril>" onward, and a trailing segment. It reads
' the shared _collectedOutput buffer and, only when a record is built, writes
' Monitoring.SessionState.LastResult.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

#Region "Print per commesse PC-1"

    Private Function ParseSerialResponse3(ByVal idx As Integer, ByVal curLine As String) As String
        Dim pos As Integer
        Dim stmpp As String, stmpc As String, stmpv As String
        Dim stmpum As String, stmpst As String
        Dim stmpcod As String, stmp As String, fields As String, pcData As String

        Dim stmpcam As String = ""
        stmpum = ""
        stmpv = ""
        stmpp = ""
        stmpcod = ""
        stmp = ""
        stmpc = ""
        fields = ""
        stmpst = ""


        pos = 0


        ' Once _collectedOutput holds "<dataset>", any line that contains that tag again is
        ' rejected with "[NOK]".
        If (_collectedOutput.IndexOf("<dataset>") >= 0) Then
            pos = curLine.IndexOf("<dataset>")
            If (pos >= 0) Then Return "[NOK]"
        End If

        ' stmpp and stmpcod go to ClassifyMessage first; the tag checks that follow take priority
        ' and override them when "<endData>" or "<progr>" appears.
        Call ClassifyMessage(curLine, stmpp, stmpcod)
        If (curLine.IndexOf("<endData>") >= 0) Then stmpp = "<endData>"
        If (curLine.IndexOf("<progr>") >= 0) Then stmpcod = "<progr>"


        pos = curLine.IndexOf("Cam=")
        If (pos < 0) Then
            Return "[NOK]"
        End If

        ' From here on every search, including the one for "<ril>", sees only text from "Cam="
        ' onward, so a "<ril>" placed before the chamber marker leads to "[NOK]".
        curLine = curLine.Substring(pos)

        Call TryExtractBetween(curLine, "Cam=", ";", stmpc)
        ' The field must contain ">", which splits the label from the rest; for example
        ' "A1>Zona=North" gives the label "A1" and the remainder ">Zona=North".
        pos = stmpc.IndexOf(">")
        If (pos < 0) Then
            Return "[NOK]"
        End If
        stmpcam = stmpc.Substring(0, pos)

        ' A "Pat" inside the label is cut off, together with everything after it.
        If (stmpcam.IndexOf("Pat") >= 0) Then
            stmpcam = stmpcam.Substring(0, stmpcam.IndexOf("Pat")).Trim
        End If

        stmpum = stmpc.Substring(pos)

        ' Only text after "Zona=" is kept, so ">Zona= North" becomes "North"; with no Zona marker,
        ' the whole remainder, including its leading ">", goes through the cleanups below.
        pos = stmpum.IndexOf("Zona=")
        If (pos >= 0) Then
            stmpum = stmpum.Substring(pos)

            pos = stmpum.IndexOf("=")
            If (pos >= 0) Then
                stmpum = stmpum.Substring(pos + 1).Trim
            End If
        End If

        pos = stmpum.IndexOf("Cam=")
        If (pos >= 0) Then stmpum = stmpum.Substring(0, pos)
        pos = stmpum.IndexOf("Pat=")
        If (pos >= 0) Then stmpum = stmpum.Substring(0, pos)

        ' The marker words and separators are removed wherever they occur, including inside
        ' genuine zone text.
        stmpum = stmpum.Replace("DatRil", "").Replace(";", "").Replace("=", "")
        stmpum = stmpum.Replace("Zona", "").Replace("Pat", "")
        stmpum = SanitizeResponse(stmpum)

        stmpum = CollapseRepeats(stmpum).Trim
        stmpcam = SanitizeResponse(stmpcam)
        stmpcam = CollapseRepeats(stmpcam).Trim

        stmpum = stmpum.Replace(StringTable.StringTable.GetString(71498), "")
        stmpum = stmpum.Replace(StringTable.StringTable.GetString(71508), StringTable.StringTable.GetString(71522))
        stmpum = stmpum.Replace(StringTable.StringTable.GetString(71530), StringTable.StringTable.GetString(71540))
        stmpum = stmpum.Replace(StringTable.StringTable.GetString(71548), StringTable.StringTable.GetString(71558))

        pos = stmpum.IndexOf(StringTable.StringTable.GetString(71564))
        If pos < 0 Then
        Else
            ' This cut keeps the matched character (pos + 1), while the cuts below drop their
            ' match.
            stmpum = stmpum.Substring(0, pos + 1)
        End If

        pos = stmpum.IndexOf(StringTable.StringTable.GetString(71570))
        If pos < 0 Then
        Else
            stmpum = stmpum.Substring(0, pos)
        End If

        pos = stmpum.IndexOf("Cam=")
        If pos < 0 Then
        Else
            stmpum = stmpum.Substring(0, pos)
        End If

        pos = stmpum.IndexOf("Pat=")
        If pos < 0 Then
        Else
            stmpum = stmpum.Substring(0, pos)
        End If


        ' The text is cleaned again after the replacements and cuts above.
        stmpum = SanitizeResponse(stmpum)
        stmpum = CollapseRepeats(stmpum).Trim

        ' The reading section is required; with no "<ril>" after the chamber marker, the line is
        ' rejected.
        pos = curLine.IndexOf("<ril>")
        If (pos < 0) Then
            Return "[NOK]"
        End If

        curLine = curLine.Substring(pos)

        ' The reading is tried in order: the text between "<ril>" and the next "<", then "Ril=…;",
        ' then "Real=…;". An empty result moves on to the next pair.
        Call TryExtractBetween(curLine, "<ril>", "<", stmpv)

        If (stmpv.Equals("")) Then
            Call TryExtractBetween(curLine, "Ril=", ";", stmpv)
        End If

        If (stmpv.Equals("")) Then Call TryExtractBetween(curLine, "Real=", ";", stmpv)

        stmpv = SanitizeResponse(stmpv)
        stmpv = TrimUnwantedEdges(stmpv)
        stmpv = stmpv.Replace(StringTable.StringTable.GetString(71718), "").Replace(StringTable.StringTable.GetString(71724), "").Trim
        stmpv = CollapseRepeats(stmpv).Trim

        ' A cleaned reading of exactly "0" replaces the code; the two marker checks below run
        ' afterwards and override it when they match, and the last match wins.
        If (stmpv.Equals("0")) Then
            stmpcod = StringTable.StringTable.GetString(71736)
        End If

        pos = curLine.IndexOf(StringTable.StringTable.GetString(71742))
        If (pos >= 0) Then
            stmpcod = StringTable.StringTable.GetString(71760)
        End If

        pos = curLine.IndexOf(StringTable.StringTable.GetString(71766))
        If (pos >= 0) Then
            stmpcod = StringTable.StringTable.GetString(71788)
        End If

        ' stmpst starts empty, so the first pair always runs; each later pair runs only while
        ' every earlier one has given an empty result.
        If (stmpst.Equals("")) Then Call TryExtractBetween(curLine, "DatRil=", "<endData>", stmpst)
        If (stmpst.Equals("")) Then Call TryExtractBetween(curLine, "<data>", "<ril>", stmpst)
        If (stmpst.Equals("")) Then Call TryExtractBetween(curLine, "<data>", "DatRil=", stmpst)
        If (stmpst.Equals("")) Then Call TryExtractBetween(curLine, StringTable.StringTable.GetString(71884), StringTable.StringTable.GetString(71902), stmpst)
        If (stmpst.Equals("")) Then Call TryExtractBetween(curLine, StringTable.StringTable.GetString(71912), StringTable.StringTable.GetString(71926), stmpst)

        stmpst = SanitizeResponse(stmpst)

        pos = stmpst.IndexOf(StringTable.StringTable.GetString(71934))
        If (pos >= 0) Then
            stmpst = stmpst.Substring(pos).Replace(StringTable.StringTable.GetString(71954), "")
        End If

        ' The zone text and the trailing segment are joined with ";"; for example "North" and "12"
        ' give "North;12", which is then collapsed but not trimmed.
        stmpum = stmpum & ";" & stmpst
        stmpum = CollapseRepeats(stmpum)


        ' An empty label, or one containing either table string, returns a fixed string instead of
        ' a record, and LastResult is left unchanged.
        If stmpcam.IndexOf(StringTable.StringTable.GetString(71980)) >= 0 Or stmpcam.IndexOf(StringTable.StringTable.GetString(71988)) >= 0 Or stmpcam.Equals("") Then
            Return StringTable.StringTable.GetString(71996)
        Else
            pcData = ""
            ' Each line wraps one value (code, chamber, zone, reading, stmpp) between table
            ' strings that carry idx twice, so every field is tagged with the same index.
            pcData = pcData & StringTable.StringTable.GetString(72066) & CStr(idx) & StringTable.StringTable.GetString(72084) & stmpcod & StringTable.StringTable.GetString(72090) & CStr(idx) & StringTable.StringTable.GetString(72110)
            pcData = pcData & StringTable.StringTable.GetString(72116) & CStr(idx) & StringTable.StringTable.GetString(72128) & stmpcam & StringTable.StringTable.GetString(72134) & CStr(idx) & StringTable.StringTable.GetString(72148)
            pcData = pcData & StringTable.StringTable.GetString(72154) & CStr(idx) & StringTable.StringTable.GetString(72168) & stmpum & StringTable.StringTable.GetString(72174) & CStr(idx) & StringTable.StringTable.GetString(72190)
            pcData = pcData & StringTable.StringTable.GetString(72196) & CStr(idx) & StringTable.StringTable.GetString(72212) & stmpv & StringTable.StringTable.GetString(72218) & CStr(idx) & StringTable.StringTable.GetString(72236)
            pcData = pcData & StringTable.StringTable.GetString(72242) & CStr(idx) & StringTable.StringTable.GetString(72256) & stmpp & StringTable.StringTable.GetString(72262) & CStr(idx) & StringTable.StringTable.GetString(72278)
            pcData &= StringTable.StringTable.GetString(72284)

            ' Only a successfully built record updates the shared session state.
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(72346)

            Return pcData
        End If
    End Function

#End Region

End Class
End Namespace

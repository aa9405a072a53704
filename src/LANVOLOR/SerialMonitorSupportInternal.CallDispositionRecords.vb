' Two parsers turn a raw text response into one record string for a given user id. Each finds a
' start marker, cuts the response down to it, picks a type from which markers appear, pulls a
' number and an id/date-time block out between delimiters, and cleans each field with
' SanitizeResponse and CollapseRepeats. The fields are then joined with table strings and the user
' id repeated between them. Only the successful path sets Monitoring.SessionState.LastResult, so
' an early return leaves it unchanged.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Later checks overwrite earlier ones, so order matters: vtype set from the first marker test
    ''' can be replaced by the checks that follow, and for vdisposition the last matching check
    ''' wins.
    ''' </summary>
    Private Function ParsePrimaryReport(ByVal userId As Integer, ByVal response As String) As String

        Dim v As Integer, uniqueid As String = "", ldatetime As String = ""
        Dim vtype As String = "", vnumber As String = "", vdisposition As String = ""

        vnumber = ""
        vdisposition = ""
        Dim temp As String = ""
        uniqueid = ""
        v = 0


        ' Two start markers are accepted, tried in order; when neither is found, a table string is
        ' returned at once.
        v = response.IndexOf(StringTable.GetString(207966))
        If v < 0 Then
            v = response.IndexOf(StringTable.GetString(207996))
            If v < 0 Then
                Return StringTable.GetString(208026)
            End If
        End If
        ' Everything before the start marker is dropped, so each search below only sees text from
        ' the marker onward.
        response = response.Substring(v)


        ' Each of the three branches assigns vtype, so it is never empty after this block.
        v = response.IndexOf(StringTable.GetString(208070))
        If v >= 0 Then
            vtype = StringTable.GetString(208116)
        Else

            v = response.IndexOf(StringTable.GetString(208122))
            If v >= 0 Then
                vtype = StringTable.GetString(208140)
            Else
                vtype = StringTable.GetString(208146)
            End If
        End If

        ' temp is reused further down for the id/date-time block.
        TryExtractBetween(response, StringTable.GetString(208152), StringTable.GetString(208168), temp)
        If temp.IndexOf(StringTable.GetString(208174)) >= 0 Then
            vtype = StringTable.GetString(208186)
        End If

        TryExtractBetween(response, StringTable.GetString(208192), StringTable.GetString(208216), vnumber)

        vnumber = SanitizeResponse(vnumber)
        vnumber = vnumber.Replace(StringTable.GetString(208222), "").Replace(StringTable.GetString(208228), "").Trim
        vnumber = CollapseRepeats(vnumber).Trim

        ' If vnumber equals a table value, a disposition is set; the marker checks below may still
        ' override it.
        If vnumber.Equals(StringTable.GetString(208234)) Then
            vdisposition = StringTable.GetString(208240)
        End If

        ' When both of these markers are present, the second check runs last and its type is the
        ' one kept.
        If response.IndexOf(StringTable.GetString(208246)) >= 0 Then
            vtype = StringTable.GetString(208254)
        End If

        If response.IndexOf(StringTable.GetString(208260)) >= 0 Then
            vtype = StringTable.GetString(208268)
        End If

        If response.IndexOf(StringTable.GetString(208274)) >= 0 Or response.IndexOf(StringTable.GetString(208282)) >= 0 Then
            vdisposition = StringTable.GetString(208294)
        End If

        v = response.IndexOf(StringTable.GetString(208300))
        If v >= 0 Then
            vdisposition = StringTable.GetString(208318)
        End If

        ' A number that is blank after removing one table string, together with a specific marker
        ' in the response, ends parsing with its own result.
        If vnumber.Replace(StringTable.GetString(208324), "").Trim.Equals("") And response.IndexOf(StringTable.GetString(208330)) >= 0 Then
            Return StringTable.GetString(208338)
        End If
        ' A second cut moves the response to the id/date-time section before extraction.
        v = response.IndexOf(StringTable.GetString(208390))
        If v >= 0 Then
            response = response.Substring(v)
        End If

        TryExtractBetween(response, StringTable.GetString(208408), StringTable.GetString(208424), temp)


        ' Three separators are tried in turn, and v is where the first one found sits, not the
        ' earliest position among them. With a separator at index 5 of a 14-character temp,
        ' uniqueid gets characters 0 to 4 and ldatetime gets 5 to 13, keeping the separator at its
        ' start.
        v = temp.IndexOf(StringTable.GetString(208434))
        If v < 0 Then

            v = temp.IndexOf(StringTable.GetString(208444))
            If v < 0 Then
                v = temp.IndexOf(StringTable.GetString(208454))
                If v < 0 Then
                    Return StringTable.GetString(208460)
                End If
            End If

        End If

        uniqueid = temp.Substring(0, v)
        ldatetime = temp.Substring(v)

        v = ldatetime.IndexOf(StringTable.GetString(208504))
        ' The test is v > 0, so a terminator at position 0 is left in place rather than emptying
        ' ldatetime.
        If v > 0 Then
            ldatetime = ldatetime.Substring(0, v)
        End If
        ldatetime = SanitizeResponse(ldatetime)
        ldatetime = ldatetime.Replace(StringTable.GetString(208522), "").Replace(StringTable.GetString(208528), "").Trim
        ldatetime = CollapseRepeats(ldatetime).Trim

        uniqueid = SanitizeResponse(uniqueid)
        uniqueid = TrimUnwantedEdges(uniqueid)
        uniqueid = CollapseRepeats(uniqueid).Trim

        ' Replace removes every occurrence of uniqueid, not only the leading one that the
        ' StartsWith test found.
        If uniqueid <> "" AndAlso ldatetime.StartsWith(uniqueid) Then
            ldatetime = ldatetime.Replace(uniqueid, "").Trim
        End If

        temp = ""
        ' Fields appear in the order disposition, uniqueid, ldatetime, vnumber, vtype, with userId
        ' placed between their table strings.
        temp &= StringTable.GetString(208534) & userId & StringTable.GetString(208552) & vdisposition & StringTable.GetString(208558) & userId & StringTable.GetString(208578) & StringTable.GetString(208584) & userId & StringTable.GetString(208596) & uniqueid & StringTable.GetString(208602) & userId & StringTable.GetString(208616) & StringTable.GetString(208622) & userId & StringTable.GetString(208636) & ldatetime & StringTable.GetString(208642) & userId & StringTable.GetString(208658) & StringTable.GetString(208664) & userId & StringTable.GetString(208680) & vnumber & StringTable.GetString(208686) & userId & StringTable.GetString(208704) & StringTable.GetString(208710) & userId & StringTable.GetString(208724) & vtype & StringTable.GetString(208730) & userId & StringTable.GetString(208746)
        temp &= StringTable.GetString(208752)

        Monitoring.SessionState.LastResult = StringTable.GetString(208818)
        Return temp

    End Function

    ''' <summary>
    ''' Checks a single start marker, and it always assigns vdisposition one of two values, whereas
    ''' the primary parser may leave it empty.
    ''' </summary>
    Private Function ParseAlternateCallReport(ByVal userId As Integer, ByVal response As String) As String

        Dim v As Integer, uniqueid As String = "", ldatetime As String = ""
        Dim vtype As String = "", vnumber As String = "", vdisposition As String = ""

        vnumber = ""
        vdisposition = ""
        Dim temp As String = ""
        uniqueid = ""
        v = 0

        v = response.IndexOf(StringTable.GetString(208828))
        If v < 0 Then
            Return StringTable.GetString(208840)
        End If

        response = response.Substring(v)
        v = response.IndexOf(StringTable.GetString(208884))
        If v >= 0 Then
            vtype = StringTable.GetString(208930)
        Else

            v = response.IndexOf(StringTable.GetString(208936))
            If v >= 0 Then
                vtype = StringTable.GetString(208954)
            Else
                vtype = StringTable.GetString(208960)
            End If
        End If


        ' Unlike the primary parser, no table strings are stripped from vnumber before cleaning.
        TryExtractBetween(response, StringTable.GetString(208966), StringTable.GetString(208990), vnumber)

        vnumber = SanitizeResponse(vnumber)
        vnumber = CollapseRepeats(vnumber).Trim

        If vnumber.Equals(StringTable.GetString(208996)) Then
            vdisposition = StringTable.GetString(209002)
        Else
            vdisposition = StringTable.GetString(209008)
        End If

        v = response.IndexOf(StringTable.GetString(209014))
        If v >= 0 Then
            response = response.Substring(v)
        End If


        TryExtractBetween(response, StringTable.GetString(209032), StringTable.GetString(209048), temp)

        ' Only one separator is tried; if it is missing, no record is built.
        v = temp.IndexOf(StringTable.GetString(209058))

        If v < 0 Then
            Return StringTable.GetString(209068)
        End If

        uniqueid = temp.Substring(0, v)
        ldatetime = temp.Substring(v)

        ' This replacement runs before sanitizing, whereas the primary parser sanitizes first; one
        ' table string is swapped for another instead of being removed.
        ldatetime = ldatetime.Replace(StringTable.GetString(209112), "").Replace(StringTable.GetString(209118), StringTable.GetString(209124)).Trim

        ldatetime = SanitizeResponse(ldatetime)
        ldatetime = CollapseRepeats(ldatetime).Trim

        ' uniqueid skips TrimUnwantedEdges here, and ldatetime is not stripped of it.
        uniqueid = SanitizeResponse(uniqueid)
        uniqueid = CollapseRepeats(uniqueid).Trim


        temp = ""
        temp &= StringTable.GetString(209130) & userId & StringTable.GetString(209148) & vdisposition & StringTable.GetString(209154) & userId & StringTable.GetString(209174) & StringTable.GetString(209180) & userId & StringTable.GetString(209192) & uniqueid & StringTable.GetString(209198) & userId & StringTable.GetString(209212) & StringTable.GetString(209218) & userId & StringTable.GetString(209232) & ldatetime & StringTable.GetString(209238) & userId & StringTable.GetString(209254) & StringTable.GetString(209260) & userId & StringTable.GetString(209276) & vnumber & StringTable.GetString(209282) & userId & StringTable.GetString(209300) & StringTable.GetString(209306) & userId & StringTable.GetString(209320) & vtype & StringTable.GetString(209326) & userId & StringTable.GetString(209342)
        temp &= StringTable.GetString(209348)

        Monitoring.SessionState.LastResult = StringTable.GetString(209398)
        Return temp

    End Function

End Class
End Namespace

' Turns a captured text message into one formatted call record, with four variants for four
' message layouts. Each formatter finds a start marker in the message, cuts the text from that
' point, pulls delimited fields out of the rest with TryExtractBetween, and cleans each field with
' the shared helpers SanitizeResponse, TrimUnwantedEdges, CollapseRepeats and TrimResponsePrefix.
' Each field is then wrapped in opening and closing pieces that both carry the caller's serial
' number. A missing start marker or an empty call-number field returns a fixed failure string at
' once. Monitoring.SessionState.LastResult is written only when a record is actually built, so a
' failed parse leaves its previous value in place.
Imports System.IO.Ports
Imports System.Text
Imports System.ComponentModel.Design
Imports System.Math
Imports AxSPSNIFFERLib
Imports LEAD_CALLS2
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Builds a record with the fields time, scid, call number and date, in that order. The result
    ''' is either a failure string or a record tagged with slno.
    ''' </summary>
    Private Function FormatFirstCallRecord(ByVal slno As Integer, ByVal recdat As String) As String
        Dim sresult As String = ""
        Dim srtype As String = ""
        Dim sscid As String = ""
        Dim sdate As String = ""
        Dim stime As String = ""
        Dim scallno As String = ""
        Dim stemp As String = ""
        Dim idx As Integer = 0
        idx = 0
        ' Every later search runs only on text from this marker onward, so field delimiters that
        ' appear before the marker are never matched.
        idx = recdat.IndexOf(StringTable.StringTable.GetString(181324))
        If idx < 0 Then
            Return StringTable.StringTable.GetString(181336)
        End If
        recdat = recdat.Substring(idx)

        ' The time value comes from the raw date text before any cleanup, so the later Replace and
        ' sanitizing calls cannot hide the marker that selects the alternative time.
        TryExtractBetween(recdat, StringTable.StringTable.GetString(181380), StringTable.StringTable.GetString(181392), sdate)
        stime = StringTable.StringTable.GetString(181398)
        If sdate.IndexOf(StringTable.StringTable.GetString(181404)) >= 0 Then
            stime = StringTable.StringTable.GetString(181416)
        End If
        ' Cleanup order matters. The raw piece is removed first, then SanitizeResponse and
        ' TrimUnwantedEdges run, then another piece is stripped, and CollapseRepeats goes last so
        ' it works on the already-reduced text.
        sdate = sdate.Replace(StringTable.StringTable.GetString(181422), "")
        sdate = SanitizeResponse(sdate)
        sdate = TrimUnwantedEdges(sdate).Replace(StringTable.StringTable.GetString(181434), "")
        sdate = CollapseRepeats(sdate).Trim()

        ' The call number has a primary pair of delimiters and a fallback pair. The fallback is
        ' tried only when the first extraction leaves scallno empty.
        TryExtractBetween(recdat, StringTable.StringTable.GetString(181440), StringTable.StringTable.GetString(181458), scallno)
        If scallno.Equals("") Then
            TryExtractBetween(recdat, StringTable.StringTable.GetString(181476), StringTable.StringTable.GetString(181494), scallno)
        End If
        ' The call number is the only required field. An empty date or scid does not stop the
        ' record from being built.
        If scallno.Equals("") Then
            Return StringTable.StringTable.GetString(181500)
        End If
        ' After sanitizing and collapsing, TrimResponsePrefix runs on the trimmed text, and the
        ' result is trimmed again because removing the prefix can expose new leading spaces.
        scallno = SanitizeResponse(scallno)
        scallno = CollapseRepeats(scallno).Trim()
        scallno = TrimResponsePrefix(scallno).Trim()

        TryExtractBetween(recdat, StringTable.StringTable.GetString(181544), StringTable.StringTable.GetString(181562), sscid)
        sscid = SanitizeResponse(sscid)
        sscid = TrimUnwantedEdges(sscid)

        Dim sRecord As String = ""
        ' Each field is written as an opening piece, slno, a separator, the value, a closing
        ' piece, slno again and an end piece. With slno = 3, both the opening and closing pieces
        ' of every field carry 3.
        sRecord += StringTable.StringTable.GetString(181568) & slno & StringTable.StringTable.GetString(181586) & stime & StringTable.StringTable.GetString(181592) & slno & StringTable.StringTable.GetString(181612)
        sRecord += StringTable.StringTable.GetString(181618) & slno & StringTable.StringTable.GetString(181630) & sscid & StringTable.StringTable.GetString(181636) & slno & StringTable.StringTable.GetString(181650)
        sRecord += StringTable.StringTable.GetString(181656) & slno & StringTable.StringTable.GetString(181670) & scallno & StringTable.StringTable.GetString(181676) & slno & StringTable.StringTable.GetString(181692)
        sRecord += StringTable.StringTable.GetString(181698) & slno & StringTable.StringTable.GetString(181714) & sdate & StringTable.StringTable.GetString(181720) & slno & StringTable.StringTable.GetString(181738)
        ' A fixed trailing piece closes the record before the session's last result is set.
        sRecord += StringTable.StringTable.GetString(181744)
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(181816)
        Return sRecord
    End Function
    ''' <summary>
    ''' Handles a layout with two markers and builds the fields time, scid, call number plus a
    ''' secondary name, date and type. The type and time come from ClassifyMessage on the whole
    ''' message, unless a specific text appears anywhere in it, in which case both are replaced by
    ''' fixed values.
    ''' </summary>
    Private Function FormatSecondRecord(ByVal slno As Integer, ByVal recdat As String) As String
        Dim sresult As String = ""
        Dim srtype As String = ""
        Dim sscid As String = ""
        Dim sdate As String = ""
        Dim stime As String = ""
        Dim scallno As String = ""
        Dim stemp As String = ""
        Dim idx As Integer = 0
        Dim cname As String = ""
        Dim sec_name As String = ""
        idx = 0
        ClassifyMessage(recdat, srtype, stime)
        If recdat.IndexOf(StringTable.StringTable.GetString(181826)) >= 0 Then
            srtype = StringTable.StringTable.GetString(181846)
            stime = StringTable.StringTable.GetString(181852)
        End If

        ' The date is searched only between the first marker and the end of the text, using a
        ' primary delimiter pair and then a fallback pair if the result is empty.
        idx = recdat.IndexOf(StringTable.StringTable.GetString(181858))
        If idx < 0 Then
            Return StringTable.StringTable.GetString(181878)
        End If

        recdat = recdat.Substring(idx)
        TryExtractBetween(recdat, StringTable.StringTable.GetString(181922), StringTable.StringTable.GetString(181942), sdate)
        If sdate.Equals("") Then
            TryExtractBetween(recdat, StringTable.StringTable.GetString(181948), StringTable.StringTable.GetString(181968), sdate)
        End If
        sdate = SanitizeResponse(sdate)
        sdate = TrimUnwantedEdges(sdate).Replace(StringTable.StringTable.GetString(181974), "")
        sdate = CollapseRepeats(sdate).Trim()

        ' The text is cut again at a second marker, so the call number, scid and secondary name
        ' are searched only after it. If this marker is missing, the method fails even when a date
        ' was already found.
        idx = recdat.IndexOf(StringTable.StringTable.GetString(181980))
        If idx < 0 Then
            Return StringTable.StringTable.GetString(181996)
        End If
        recdat = recdat.Substring(idx)
        TryExtractBetween(recdat, StringTable.StringTable.GetString(182040), StringTable.StringTable.GetString(182052), scallno)
        If scallno.Equals("") Then
            TryExtractBetween(recdat, StringTable.StringTable.GetString(182068), StringTable.StringTable.GetString(182080), scallno)
        End If
        If scallno.Equals("") Then
            Return StringTable.StringTable.GetString(182086)
        End If
        scallno = SanitizeResponse(scallno)
        scallno = CollapseRepeats(scallno).Trim()
        scallno = TrimResponsePrefix(scallno).Trim()

        TryExtractBetween(recdat, StringTable.StringTable.GetString(182130), StringTable.StringTable.GetString(182146), sscid)
        sscid = SanitizeResponse(sscid)
        sscid = TrimUnwantedEdges(sscid)

        ' The secondary name uses its own primary and fallback delimiters. If both fail, it stays
        ' empty.
        TryExtractBetween(recdat, StringTable.StringTable.GetString(182152), StringTable.StringTable.GetString(182164), sec_name)
        If sec_name.Equals("") Then
            TryExtractBetween(recdat, StringTable.StringTable.GetString(182180), StringTable.StringTable.GetString(182192), sec_name)
        End If
        sec_name = SanitizeResponse(sec_name)
        sec_name = CollapseRepeats(sec_name)
        ' The separator is added even when sec_name is empty. The final CollapseRepeats and Trim
        ' remove any trailing separator or space that this leaves.
        scallno = scallno & StringTable.StringTable.GetString(182198) & sec_name
        scallno = CollapseRepeats(scallno).Trim()

        Dim sRecord As String = ""
        sRecord += StringTable.StringTable.GetString(182204) & slno & StringTable.StringTable.GetString(182222) & stime & StringTable.StringTable.GetString(182228) & slno & StringTable.StringTable.GetString(182248)
        sRecord += StringTable.StringTable.GetString(182254) & slno & StringTable.StringTable.GetString(182266) & sscid & StringTable.StringTable.GetString(182272) & slno & StringTable.StringTable.GetString(182286)
        sRecord += StringTable.StringTable.GetString(182292) & slno & StringTable.StringTable.GetString(182306) & scallno & StringTable.StringTable.GetString(182312) & slno & StringTable.StringTable.GetString(182328)
        sRecord += StringTable.StringTable.GetString(182334) & slno & StringTable.StringTable.GetString(182350) & sdate & StringTable.StringTable.GetString(182356) & slno & StringTable.StringTable.GetString(182374)
        ' Only this variant and the third one write a type field, and here it holds whatever
        ' ClassifyMessage or the override set.
        sRecord += StringTable.StringTable.GetString(182380) & slno & StringTable.StringTable.GetString(182394) & srtype & StringTable.StringTable.GetString(182400) & slno & StringTable.StringTable.GetString(182416)
        sRecord += StringTable.StringTable.GetString(182422)
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(182494)

        Return sRecord
    End Function
    ''' <summary>
    ''' Builds the fields scid, call number plus name, date and type, with no time field. The type
    ''' is blank unless the extracted name matches one particular string exactly after cleanup.
    ''' </summary>
    Private Function FormatThirdRecord(ByVal slno As Integer, ByVal recdat As String) As String
        Dim sresult As String = ""
        Dim srtype As String = ""
        Dim sscid As String = ""
        Dim sdate As String = ""
        Dim stime As String = ""
        Dim scallno As String = ""
        Dim stemp As String = ""
        Dim cname As String = ""
        Dim idx As Integer = 0
        idx = 0
        ' As in the other variants, a missing marker returns that variant's failure string, and
        ' LastResult is left untouched.
        idx = recdat.IndexOf(StringTable.StringTable.GetString(182504))
        If idx < 0 Then
            Return StringTable.StringTable.GetString(182518)
        End If
        recdat = recdat.Substring(idx)

        TryExtractBetween(recdat, StringTable.StringTable.GetString(182562), StringTable.StringTable.GetString(182580), scallno)
        If scallno.Equals("") Then
            TryExtractBetween(recdat, StringTable.StringTable.GetString(182598), StringTable.StringTable.GetString(182616), scallno)
        End If
        If scallno.Equals("") Then
            Return StringTable.StringTable.GetString(182622)
        End If
        scallno = SanitizeResponse(scallno)
        scallno = CollapseRepeats(scallno).Trim()
        scallno = TrimResponsePrefix(scallno).Trim()

        TryExtractBetween(recdat, StringTable.StringTable.GetString(182666), StringTable.StringTable.GetString(182684), sscid)
        sscid = SanitizeResponse(sscid)
        sscid = TrimUnwantedEdges(sscid)

        ' The date has no fallback delimiters here. If it is not found, the record carries an
        ' empty date.
        TryExtractBetween(recdat, StringTable.StringTable.GetString(182690), StringTable.StringTable.GetString(182702), sdate)
        sdate = SanitizeResponse(sdate)
        sdate = TrimUnwantedEdges(sdate).Replace(StringTable.StringTable.GetString(182708), "")
        sdate = CollapseRepeats(sdate).Trim()
        Dim name As String
        name = ""
        ' The name is compared only after SanitizeResponse and CollapseRepeats. Extra spaces or
        ' repeats in the raw text therefore do not prevent a match.
        TryExtractBetween(recdat, StringTable.StringTable.GetString(182714), StringTable.StringTable.GetString(182728), name)
        If name.Equals("") Then
            TryExtractBetween(recdat, StringTable.StringTable.GetString(182736), StringTable.StringTable.GetString(182750), name)
        End If
        name = SanitizeResponse(name)
        name = CollapseRepeats(name)
        If name.Equals(StringTable.StringTable.GetString(182756)) Then
            srtype = StringTable.StringTable.GetString(182764)
        End If
        ' The name is appended to the call number with a separator and then collapsed and trimmed,
        ' as in FormatSecondRecord. When the name is empty, only the call number remains once the
        ' trailing separator and space are removed.
        scallno = scallno + StringTable.StringTable.GetString(182770) + name
        scallno = CollapseRepeats(scallno).Trim()

        Dim sRecord As String = ""
        ' The record starts with scid because this layout produces no time value.
        sRecord += StringTable.StringTable.GetString(182776) & slno & StringTable.StringTable.GetString(182788) & sscid & StringTable.StringTable.GetString(182794) & slno & StringTable.StringTable.GetString(182808)
        sRecord += StringTable.StringTable.GetString(182814) & slno & StringTable.StringTable.GetString(182828) & scallno & StringTable.StringTable.GetString(182834) & slno & StringTable.StringTable.GetString(182850)
        sRecord += StringTable.StringTable.GetString(182856) & slno & StringTable.StringTable.GetString(182872) & sdate & StringTable.StringTable.GetString(182878) & slno & StringTable.StringTable.GetString(182896)
        sRecord += StringTable.StringTable.GetString(182902) & slno & StringTable.StringTable.GetString(182916) & srtype & StringTable.StringTable.GetString(182922) & slno & StringTable.StringTable.GetString(182938)
        sRecord += StringTable.StringTable.GetString(182944)

        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(183016)
        Return sRecord
    End Function
    ''' <summary>
    ''' Builds the shortest record, with the fields scid, call number and date. The date and scid
    ''' are extracted before the call number, but only the call number can abort the parse.
    ''' </summary>
    Private Function FormatFourthRecord(ByVal slno As Integer, ByVal recdat As String) As String
        Dim sresult As String = ""
        Dim srtype As String = ""
        Dim sscid As String = ""
        Dim sdate As String = ""
        Dim stime As String = ""
        Dim scallno As String = ""
        Dim stemp As String = ""
        Dim cname As String = ""
        Dim idx As Integer = 0
        idx = 0
        idx = recdat.IndexOf(StringTable.StringTable.GetString(183026))
        If idx < 0 Then
            Return StringTable.StringTable.GetString(183040)
        End If
        recdat = recdat.Substring(idx)
        ' The date gets the same cleanup chain as the other variants, without a fallback delimiter
        ' pair.
        TryExtractBetween(recdat, StringTable.StringTable.GetString(183084), StringTable.StringTable.GetString(183098), sdate)
        sdate = SanitizeResponse(sdate)
        sdate = TrimUnwantedEdges(sdate).Replace(StringTable.StringTable.GetString(183104), "")
        sdate = CollapseRepeats(sdate).Trim()

        TryExtractBetween(recdat, StringTable.StringTable.GetString(183110), StringTable.StringTable.GetString(183124), sscid)
        sscid = SanitizeResponse(sscid)
        sscid = TrimUnwantedEdges(sscid)

        ' The call number again has primary and fallback delimiters. An empty result after both
        ' returns this variant's failure string before any record text is built.
        TryExtractBetween(recdat, StringTable.StringTable.GetString(183130), StringTable.StringTable.GetString(183140), scallno)
        If scallno.Equals("") Then
            TryExtractBetween(recdat, StringTable.StringTable.GetString(183156), StringTable.StringTable.GetString(183166), scallno)
        End If
        If scallno.Equals("") Then
            Return StringTable.StringTable.GetString(183172)
        End If
        ' This substitution runs on the raw extracted text, before SanitizeResponse, so it
        ' replaces the sequence exactly as it appeared in the message.
        scallno = scallno.Replace(StringTable.StringTable.GetString(183216), StringTable.StringTable.GetString(183226))
        scallno = SanitizeResponse(scallno)
        scallno = CollapseRepeats(scallno).Trim()
        scallno = TrimResponsePrefix(scallno).Trim()

        Dim sRecord As String = ""
        ' The field order is scid, call number, date. Each field is tagged twice with slno,
        ' matching the wrapping used by the other three formatters.
        sRecord += StringTable.StringTable.GetString(183232) & slno & StringTable.StringTable.GetString(183244) & sscid & StringTable.StringTable.GetString(183250) & slno & StringTable.StringTable.GetString(183264)
        sRecord += StringTable.StringTable.GetString(183270) & slno & StringTable.StringTable.GetString(183284) & scallno & StringTable.StringTable.GetString(183290) & slno & StringTable.StringTable.GetString(183306)
        sRecord += StringTable.StringTable.GetString(183312) & slno & StringTable.StringTable.GetString(183328) & sdate & StringTable.StringTable.GetString(183334) & slno & StringTable.StringTable.GetString(183352)
        sRecord += StringTable.StringTable.GetString(183358)
        ' LastResult is set only on this success path, after the full record string has been
        ' assembled.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(183430)
        Return sRecord
    End Function

End Class
End Namespace

' Turns a page of text read from a unit into a short labelled report for one unit number.
' BuildUnitSettingsReport trims the page to start at a marker and returns a fixed message at once
' if a second marker appears. Otherwise it pulls several fields out as text between marker pairs,
' cleaning each with SanitizeResponse and CollapseRepeats, and some fields fall back to other
' marker pairs when the first pair yields nothing. The cleaned values are wrapped in segments
' tagged with the unit number and joined in a fixed order. Monitoring.SessionState.LastResult is
' set just before the report is returned.
Imports System.Text
Imports System.IO.Ports
Imports System
Imports System.Management
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    ''' <summary>
    ''' Returns either the early fixed message or a five-segment report. page is reassigned locally,
    ''' so every later search sees only the text from the start marker onward.
    ''' </summary>
    Private Function BuildUnitSettingsReport(ByVal unitNo As Integer, ByVal page As String) As String
        BuildUnitSettingsReport = ""
        Dim pos As Integer = 0
        Dim sAns As String = ""
        Dim sAns2 As String = ""
        Dim s1st As String = ""
        Dim s2nd As String = ""
        Dim s3rd As String = ""
        Dim sRs As String = ""
        Dim sFan As String = ""
        pos = page.IndexOf(StringTable.StringTable.GetString(217194))
        ' When the start marker is missing, the whole page is kept and the later searches run over
        ' all of it.
        If pos < 0 Then
            'not found.
        Else
            page = page.Substring(pos)
        End If
        pos = page.IndexOf(StringTable.StringTable.GetString(217206))
        ' If this marker appears anywhere after the trim, no fields are parsed and the fixed
        ' message is returned. LastResult is not touched on this path.
        If pos >= 0 Then
            Return StringTable.StringTable.GetString(217236)
        End If
        ' The first field is sanitized, has two substrings removed and its repeats collapsed. It
        ' becomes the second segment of the report.
        Me.TryExtractBetween(page, StringTable.StringTable.GetString(217294), StringTable.StringTable.GetString(217314), sAns)
        sAns = SanitizeResponse(sAns)
        sAns = sAns.Replace(StringTable.StringTable.GetString(217320), "").Replace(StringTable.StringTable.GetString(217326), "").Trim
        sAns = CollapseRepeats(sAns).Trim
        ' The second field tries three marker pairs in turn and keeps the first one that gives
        ' non-empty text.
        Me.TryExtractBetween(page, StringTable.StringTable.GetString(217332), StringTable.StringTable.GetString(217356), sAns2)
        If sAns2.Equals("") Then
            Me.TryExtractBetween(page, StringTable.StringTable.GetString(217366), StringTable.StringTable.GetString(217386), sAns2)
        End If
        If sAns2.Equals("") Then
            Me.TryExtractBetween(page, StringTable.StringTable.GetString(217396), StringTable.StringTable.GetString(217408), sAns2)
            sAns2 = sAns2.Trim
            If Not sAns2.Equals("") Then
                ' Only in the third fallback is a single leading character dropped, and only when
                ' it matches the looked-up value. The non-empty check above keeps Substring(0, 1)
                ' from throwing on an empty string.
                If sAns2.Substring(0, 1).Equals(StringTable.StringTable.GetString(217418)) Then
                    sAns2 = sAns2.Substring(1)
                    sAns2 = sAns2.Trim
                End If
            End If
        End If
        sAns2 = SanitizeResponse(sAns2)
        sAns2 = sAns2.Replace(StringTable.StringTable.GetString(217424), StringTable.StringTable.GetString(217430)).Replace(StringTable.StringTable.GetString(217436), StringTable.StringTable.GetString(217442)).Trim
        sAns2 = CollapseRepeats(sAns2).Trim
        '2Or5thSR
        Dim s2Or5th As String = ""
        Dim sChecking As String = ""
        Dim sChecking2 As String = ""
        Dim sChecking3 As String = ""
        Dim pos2 As Integer = -1
        pos = sAns2.IndexOf(StringTable.StringTable.GetString(217448))
        ' When the split marker is present, sChecking3 takes the text before it and sChecking2 the
        ' text between another marker pair. s2Or5th takes what follows one character past a third
        ' marker's position.
        If 0 <= pos Then
            Me.TryExtractBetween(sAns2, StringTable.StringTable.GetString(217454), StringTable.StringTable.GetString(217460), sChecking)
            pos2 = sAns2.IndexOf(StringTable.StringTable.GetString(217466))
            If 0 <= pos2 Then
                s2Or5th = sAns2.Substring(pos2 + 1).Trim
            End If
            sChecking2 = sChecking
            sChecking3 = sAns2.Substring(0, pos)
            ' The two parts are swapped when the leading part holds neither of two markers while
            ' the bracketed part holds one of two others. VB And and Or do not short-circuit, so
            ' all four IndexOf calls always run.
            If sChecking3.IndexOf(StringTable.StringTable.GetString(217472)) < 0 And sChecking3.IndexOf(StringTable.StringTable.GetString(217478)) < 0 And (sChecking2.IndexOf(StringTable.StringTable.GetString(217484)) >= 0 Or sChecking2.IndexOf(StringTable.StringTable.GetString(217490)) >= 0) Then
                'It is switching.
                sChecking = sChecking2
                sChecking2 = sChecking3
                sChecking3 = sChecking
            End If
        Else
            ' Without the split marker, the whole field goes to sChecking3 and sChecking2 stays
            ' empty apart from the suffix added below.
            sChecking3 = sAns2
        End If
        ' Both parts get s2Or5th after a separator, and MergeUniqueLines then combines them into
        ' the new sAns2.
        sChecking2 = sChecking2 & StringTable.StringTable.GetString(217496) & s2Or5th
        sChecking3 = sChecking3 & StringTable.StringTable.GetString(217502) & s2Or5th
        sChecking2 = CollapseRepeats(sChecking2)
        sChecking3 = CollapseRepeats(sChecking3)
        sAns2 = MergeUniqueLines(sChecking2, sChecking3)
        pos = sAns2.IndexOf(StringTable.StringTable.GetString(217508))
        If 0 <= pos Then
            sAns2 = sAns2.Substring(0, pos)
        End If
        ' s1st is cut at a marker, cleaned, and cleared if it equals one specific value. A
        ' bracketed sub-span is removed and two replacements are applied.
        Me.TryExtractBetween(page, StringTable.StringTable.GetString(217526), StringTable.StringTable.GetString(217548), s1st)
        pos = s1st.IndexOf(StringTable.StringTable.GetString(217564))
        If 0 <= pos Then
            s1st = s1st.Substring(0, pos)
        End If
        If Not s1st.Equals("") Then
            s1st = SanitizeResponse(s1st)
            s1st = CollapseRepeats(s1st)
            If s1st.Equals(StringTable.StringTable.GetString(217580)) Then
                s1st = ""
            End If
            Me.TryExtractBetween(s1st, StringTable.StringTable.GetString(217588), StringTable.StringTable.GetString(217614), sChecking)
            If Not sChecking.Equals("") Then
                s1st = s1st.Replace(sChecking, "")
            End If
            s1st = s1st.Replace(StringTable.StringTable.GetString(217640), StringTable.StringTable.GetString(217666))
            s1st = s1st.Replace(StringTable.StringTable.GetString(217672), StringTable.StringTable.GetString(217698))
            ' The append depends on s1st being non-empty before cleaning. A value cleared at the
            ' equality test is still appended, so sAns2 gains only the separator.
            sAns2 = sAns2 & StringTable.StringTable.GetString(217704) & s1st
            sAns2 = CollapseRepeats(sAns2)
        End If
        Me.TryExtractBetween(page, StringTable.StringTable.GetString(217710), StringTable.StringTable.GetString(217726), s2nd)
        s2nd = SanitizeResponse(s2nd)
        s2nd = s2nd.Replace(StringTable.StringTable.GetString(217732), "").Replace(StringTable.StringTable.GetString(217738), "").Trim
        s2nd = CollapseRepeats(s2nd).Trim
        ' s3rd starts as one of two values, chosen by s2nd, and is then overridden by page
        ' markers. The later test wins, so if both markers are present s3rd takes the last
        ' override.
        If s2nd.Equals(StringTable.StringTable.GetString(217744)) Then
            s3rd = StringTable.StringTable.GetString(217750)
        Else
            s3rd = StringTable.StringTable.GetString(217756)
        End If
        If 0 <= page.IndexOf(StringTable.StringTable.GetString(217762)) Then
            s3rd = StringTable.StringTable.GetString(217786)
        End If
        If 0 <= page.IndexOf(StringTable.StringTable.GetString(217792)) Then
            s3rd = StringTable.StringTable.GetString(217804)
        End If
        ' An empty or placeholder s2nd is re-read from another marker pair. It is truncated and
        ' passed through SettingsLoader.SanitizeInput only when the cut marker is found.
        If s2nd.Equals("") Or s2nd.Equals(StringTable.StringTable.GetString(217810)) Then
            Me.TryExtractBetween(page, StringTable.StringTable.GetString(217816), StringTable.StringTable.GetString(217832), s2nd)
            pos = s2nd.IndexOf(StringTable.StringTable.GetString(217838))
            If 0 <= pos Then
                s2nd = s2nd.Substring(0, pos)
                s2nd = DataAccess.SettingsLoader.SanitizeInput(s2nd)
            End If
        End If
        ' sRs is chosen by searching a copy of the page with one substring removed. The test is
        ' strictly greater than zero, so a match at index 0 takes the else branch.
        pos = page.Replace(StringTable.StringTable.GetString(217844), "").IndexOf(StringTable.StringTable.GetString(217850))
        If 0 < pos Then
            sRs = StringTable.StringTable.GetString(217862)
        Else
            sRs = StringTable.StringTable.GetString(217868)
        End If
        ' When both markers are present, sRs takes the first override and the third marker is not
        ' checked. Otherwise the single third marker alone can override it.
        If page.IndexOf(StringTable.StringTable.GetString(217874)) >= 0 And page.IndexOf(StringTable.StringTable.GetString(217884)) >= 0 Then
            sRs = StringTable.StringTable.GetString(217896)
        Else
            If page.IndexOf(StringTable.StringTable.GetString(217902)) >= 0 Then
                sRs = StringTable.StringTable.GetString(217918)
            End If
        End If
        Dim strName As String = ""
        ' Each of the five blocks fills eight slots and joins them with String.Concat: the report
        ' so far, opening text, the unit number, a separator, the value, closing text, the unit
        ' number again, and a trailer. The segment order is s3rd, sAns, sAns2, s2nd, sRs. For
        ' example, unitNo 3 puts "3" into the report ten times.
        Dim parts(7) As String
        parts(0) = strName
        parts(1) = StringTable.StringTable.GetString(217924)
        parts(2) = CStr(unitNo)
        parts(3) = StringTable.StringTable.GetString(217942)
        parts(4) = s3rd
        parts(5) = StringTable.StringTable.GetString(217948)
        parts(6) = CStr(unitNo)
        parts(7) = StringTable.StringTable.GetString(217968)
        strName = String.Concat(parts)
        ' A fresh array is allocated for each segment, and all eight slots are reassigned before
        ' the join.
        parts = New String(7) {}
        parts(0) = strName
        parts(1) = StringTable.StringTable.GetString(217974)
        parts(2) = CStr(unitNo)
        parts(3) = StringTable.StringTable.GetString(217986)
        parts(4) = sAns
        parts(5) = StringTable.StringTable.GetString(217992)
        parts(6) = CStr(unitNo)
        parts(7) = StringTable.StringTable.GetString(218006)
        strName = String.Concat(parts)
        parts = New String(7) {}
        parts(0) = strName
        parts(1) = StringTable.StringTable.GetString(218012)
        parts(2) = CStr(unitNo)
        parts(3) = StringTable.StringTable.GetString(218026)
        parts(4) = sAns2
        parts(5) = StringTable.StringTable.GetString(218032)
        parts(6) = CStr(unitNo)
        parts(7) = StringTable.StringTable.GetString(218048)
        strName = String.Concat(parts)
        parts = New String(7) {}
        parts(0) = strName
        parts(1) = StringTable.StringTable.GetString(218054)
        parts(2) = CStr(unitNo)
        parts(3) = StringTable.StringTable.GetString(218070)
        parts(4) = s2nd
        parts(5) = StringTable.StringTable.GetString(218076)
        parts(6) = CStr(unitNo)
        parts(7) = StringTable.StringTable.GetString(218094)
        strName = String.Concat(parts)
        parts = New String(7) {}
        parts(0) = strName
        parts(1) = StringTable.StringTable.GetString(218100)
        parts(2) = CStr(unitNo)
        parts(3) = StringTable.StringTable.GetString(218114)
        parts(4) = sRs
        parts(5) = StringTable.StringTable.GetString(218120)
        parts(6) = CStr(unitNo)
        parts(7) = StringTable.StringTable.GetString(218136)
        strName = String.Concat(parts)
        ' A closing string follows the last segment.
        strName &= StringTable.StringTable.GetString(218142)
        ' Shared session state is updated only on the full-report path, so after the early return
        ' LastResult keeps its previous value.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(218202)
        Return strName
    End Function
End Class
End Namespace

' Both builders turn a raw program-code text into one record string. Each finds marker strings
' from StringTable, cuts ProgCode forward past required anchors, and runs every extracted field
' through the same cleanup helpers before joining them. When a required anchor or value is
' missing, the builder returns an early table string. Otherwise it sets
' Monitoring.SessionState.LastResult just before returning the record, so in this code that shared
' state changes only on the success path. FxVer is written into the fixed text placed before and
' after every field.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' A match on the first marker returns a fixed string before any parsing. The second marker
    ''' only sets OMMODE_MANU, which later shortens CTRLDOC2.
    ''' </summary>
    Private Function BuildPrimaryRecord(ByVal FxVer As Integer, ByVal ProgCode As String) As String
        Dim FWVer As String = ""
        Dim CTRLDOC1 As String = ""
        Dim CTRLDOC2 As String = ""
        Dim FpCtrl As String = ""
        Dim FpPwr As String = ""
        Dim CTRLDOC1_PREFIX As String = ""
        Dim CTRLDOC2_PREFIX As String = ""
        Dim SRCHSTR As String = ""
        Dim Idx As Integer = 0
        Dim OMMODE_MANU As Boolean = False
        If ProgCode.IndexOf(StringTable.GetString(145556)) >= 0 Then
            Return StringTable.GetString(145568)
        End If
        If ProgCode.IndexOf(StringTable.GetString(145618)) >= 0 Then
            OMMODE_MANU = True
        End If

        ClassifyMessage(ProgCode, CTRLDOC1, FpCtrl)

        ' These marker checks run after ClassifyMessage and can overwrite what it left in CTRLDOC1
        ' and FpCtrl. When several match, the last matching block wins: if both this marker and
        ' one of the three below appear, FpCtrl ends with the third block's value.
        If ProgCode.IndexOf(StringTable.GetString(145626)) >= 0 Then
            FpCtrl = StringTable.GetString(145646)
            CTRLDOC1 = StringTable.GetString(145652)
        End If

        If ProgCode.IndexOf(StringTable.GetString(145658)) >= 0 Then
            FpCtrl = StringTable.GetString(145680)
        End If

        If ProgCode.IndexOf(StringTable.GetString(145686)) >= 0 Or _
            ProgCode.IndexOf(StringTable.GetString(145706)) >= 0 Or _
            ProgCode.IndexOf(StringTable.GetString(145720)) >= 0 Then
            FpCtrl = StringTable.GetString(145734)
            CTRLDOC1 = StringTable.GetString(145740)
        End If

        ' FpPwr is searched in the full ProgCode before the cut below, so its markers may sit
        ' anywhere in the text. The second marker pair is tried only when the first yields an
        ' empty result.
        TryExtractBetween(ProgCode, StringTable.GetString(145746), StringTable.GetString(145760), FpPwr)
        If FpPwr.Equals("") Then
            ' if empty
            TryExtractBetween(ProgCode, StringTable.GetString(145766), StringTable.GetString(145778), FpPwr)
        End If

        FpPwr = SanitizeResponse(FpPwr)
        FpPwr = TrimUnwantedEdges(FpPwr).Replace(StringTable.GetString(145784), "")
        FpPwr = CollapseRepeats(FpPwr).Trim()
        ' This anchor is required. Without it the function returns early and LastResult is left
        ' untouched. After the cut, later searches only see text from the anchor onward.
        Idx = ProgCode.IndexOf(StringTable.GetString(145790))
        If Idx < 0 Then
            Return StringTable.GetString(145806)
        End If
        ProgCode = ProgCode.Substring(Idx)
        TryExtractBetween(ProgCode, StringTable.GetString(145850), StringTable.GetString(145866), FWVer)
        FWVer = SanitizeResponse(FWVer)
        FWVer = CollapseRepeats(FWVer)
        FWVer = TrimUnwantedEdges(FWVer)

        ' Dropping one character stops the next searches from matching text that starts exactly at
        ' the anchor position.
        ProgCode = ProgCode.Substring(1)
        TryExtractBetween(ProgCode, StringTable.GetString(145872), StringTable.GetString(145894), CTRLDOC2)
        If CTRLDOC2.Equals("") Then
            TryExtractBetween(ProgCode, StringTable.GetString(145910), StringTable.GetString(145932), CTRLDOC2)
        End If

        CTRLDOC2 = CTRLDOC2.Replace(StringTable.GetString(145938), StringTable.GetString(145944))
        CTRLDOC2 = SanitizeResponse(CTRLDOC2)
        CTRLDOC2 = CollapseRepeats(CTRLDOC2).Trim()

        ' Idx > 0, not >= 0, so a marker at the very start keeps the whole value instead of
        ' emptying it. For example, "ABxyz" with the marker at index 2 becomes "AB".
        If OMMODE_MANU Then
            Idx = CTRLDOC2.IndexOf(StringTable.GetString(145950))
            If Idx > 0 Then
                CTRLDOC2 = CTRLDOC2.Substring(0, Idx)
            End If
        End If

        CTRLDOC2 = TrimResponsePrefix(CTRLDOC2).Trim()

        ' Here a terminator at index 0 does empty the value, unlike the manual-mode check above.
        ' The result is blanked when it equals one specific table value, then appended to CTRLDOC2
        ' behind a separator string, and the joined text is collapsed again.
        TryExtractBetween(ProgCode, StringTable.GetString(145962), StringTable.GetString(145982), CTRLDOC2_PREFIX)
        Idx = CTRLDOC2_PREFIX.IndexOf(StringTable.GetString(145990))
        If Idx >= 0 Then
            CTRLDOC2_PREFIX = CTRLDOC2_PREFIX.Substring(0, Idx)
        End If
        CTRLDOC2_PREFIX = SanitizeResponse(CTRLDOC2_PREFIX)
        CTRLDOC2_PREFIX = CTRLDOC2_PREFIX.Replace(StringTable.GetString(146022), "")
        CTRLDOC2_PREFIX = CollapseRepeats(CTRLDOC2_PREFIX)
        If CTRLDOC2_PREFIX.Equals(StringTable.GetString(146064)) Then
            CTRLDOC2_PREFIX = ""
        End If

        CTRLDOC2 = CTRLDOC2 & StringTable.GetString(146070) & CTRLDOC2_PREFIX

        ''121225
        CTRLDOC2 = CollapseRepeats(CTRLDOC2)

        SRCHSTR = ""
        ' Fields go in the order FpCtrl, FWVer, CTRLDOC2, FpPwr, CTRLDOC1. Each sits between fixed
        ' pieces that embed FxVer, so FxVer = 3 puts "3" on both sides of every field.
        SRCHSTR &= StringTable.GetString(146076) & FxVer & StringTable.GetString(146094) & FpCtrl & StringTable.GetString(146100) & FxVer & StringTable.GetString(146120)
        SRCHSTR &= StringTable.GetString(146126) & FxVer & StringTable.GetString(146138) & FWVer & StringTable.GetString(146144) & FxVer & StringTable.GetString(146158)
        SRCHSTR &= StringTable.GetString(146164) & FxVer & StringTable.GetString(146178) & CTRLDOC2 & StringTable.GetString(146184) & FxVer & StringTable.GetString(146200)
        SRCHSTR &= StringTable.GetString(146206) & FxVer & StringTable.GetString(146222) & FpPwr & StringTable.GetString(146228) & FxVer & StringTable.GetString(146246)
        SRCHSTR &= StringTable.GetString(146252) & FxVer & StringTable.GetString(146266) & CTRLDOC1 & StringTable.GetString(146272) & FxVer & StringTable.GetString(146288)
        SRCHSTR &= StringTable.GetString(146294)

        ' Reached only when every required anchor was found.
        Monitoring.SessionState.LastResult = StringTable.GetString(146366)

        Return SRCHSTR
    End Function    'BuildPrimaryRecord

    ''' <summary>
    ''' Follows the same pattern as BuildPrimaryRecord. Two anchors must appear in order, and an
    ''' empty TALMETRA_Td also aborts; each failure returns its own table string.
    ''' </summary>
    Private Function BuildSecondaryRecord(ByVal FxVer As Integer, ByVal ProgCode As String) As String
        Dim TALMETRA_Ts As String = ""
        Dim TALMETRA_Td As String = ""
        Dim FLASHITEM As String = ""
        Dim FRAMVer As String = ""
        Dim CTRLWRD As String = ""
        Dim CTRLDOC As String = ""
        Dim PSWCHKTD As String = ""
        Dim Idx As Integer = 0

        '-----------------------------2012/2/14 追加 ここから
        ClassifyMessage(ProgCode, FLASHITEM, FRAMVer)
        ' Later matches overwrite what ClassifyMessage left in FLASHITEM and FRAMVer.
        If ProgCode.IndexOf(StringTable.GetString(146376)) >= 0 Then
            FRAMVer = StringTable.GetString(146400)
        End If
        If ProgCode.IndexOf(StringTable.GetString(146406)) >= 0 Then
            FRAMVer = StringTable.GetString(146424)
            FLASHITEM = StringTable.GetString(146430)
        End If
        ' CTRLWRD is searched in the whole text before the anchors cut it. The fallback searches a
        ' copy with one table string removed, and ProgCode itself is not changed.
        TryExtractBetween(ProgCode, StringTable.GetString(146436), StringTable.GetString(146450), CTRLWRD)
        If CTRLWRD.Equals("") Then
            ' if empty
            TryExtractBetween(ProgCode.Replace(StringTable.GetString(146456), ""), StringTable.GetString(146462), StringTable.GetString(146472), CTRLWRD)
        End If

        CTRLWRD = SanitizeResponse(CTRLWRD)
        CTRLWRD = TrimUnwantedEdges(CTRLWRD).Replace(StringTable.GetString(146478), "")
        CTRLWRD = CollapseRepeats(CTRLWRD).Trim()

        Idx = ProgCode.IndexOf(StringTable.GetString(146484))
        If Idx < 0 Then
            Return StringTable.GetString(146500)
        End If

        ProgCode = ProgCode.Substring(Idx)
        ' The second anchor is searched only from the first anchor onward, so it must appear after
        ' it.
        Idx = ProgCode.IndexOf(StringTable.GetString(146544))
        If Idx < 0 Then
            Return StringTable.GetString(146554)
        End If
        ProgCode = ProgCode.Substring(Idx)

        TryExtractBetween(ProgCode, StringTable.GetString(146598), StringTable.GetString(146608), TALMETRA_Ts)
        TALMETRA_Ts = SanitizeResponse(TALMETRA_Ts)
        TALMETRA_Ts = CollapseRepeats(TALMETRA_Ts)
        TALMETRA_Ts = TrimUnwantedEdges(TALMETRA_Ts)

        ' Skipping one character stops the next search from matching at the anchor's first
        ' character.
        ProgCode = ProgCode.Substring(1)

        TryExtractBetween(ProgCode, StringTable.GetString(146614), StringTable.GetString(146624), TALMETRA_Td)
        TALMETRA_Td = TALMETRA_Td.Replace(StringTable.GetString(146640), StringTable.GetString(146646))
        TALMETRA_Td = SanitizeResponse(TALMETRA_Td)
        TALMETRA_Td = CollapseRepeats(TALMETRA_Td).Trim()
        TALMETRA_Td = TrimResponsePrefix(TALMETRA_Td).Trim()
        ' This check also guards the Substring(0, 1) below, which would throw on an empty string.
        If TALMETRA_Td.Equals("") Then
            Return StringTable.GetString(146652)
        End If

        '2014/7/11 追加　ここから
        PSWCHKTD = TALMETRA_Td.Substring(0, 1)

        ' If the first character is in one table set, a prefix is prepended. Otherwise, if it
        ' equals one specific character and a second character exists, that second character is
        ' tested against another set. For example, a value of that character followed by "ab",
        ' with "a" in the set, becomes the other prefix plus "ab".
        If StringTable.GetString(146696).IndexOf(PSWCHKTD) >= 0 Then
            TALMETRA_Td = StringTable.GetString(146718) & TALMETRA_Td
        ElseIf PSWCHKTD.Equals(StringTable.GetString(146730)) AndAlso TALMETRA_Td.Length > 1 Then
            PSWCHKTD = TALMETRA_Td.Substring(1, 1)

            If StringTable.GetString(146736).IndexOf(PSWCHKTD) >= 0 Then
                TALMETRA_Td = StringTable.GetString(146758) & TALMETRA_Td.Substring(1)
            End If
        End If
        '2014/7/11 追加　ここまで

        CTRLDOC = ""
        ' Fields go in the order FRAMVer, TALMETRA_Ts, TALMETRA_Td, CTRLWRD, FLASHITEM, each
        ' wrapped in fixed pieces that embed FxVer.
        CTRLDOC &= StringTable.GetString(146770) & FxVer & StringTable.GetString(146788) & FRAMVer & StringTable.GetString(146794) & FxVer & StringTable.GetString(146814)
        CTRLDOC &= StringTable.GetString(146820) & FxVer & StringTable.GetString(146832) & TALMETRA_Ts & StringTable.GetString(146838) & FxVer & StringTable.GetString(146852)
        CTRLDOC &= StringTable.GetString(146858) & FxVer & StringTable.GetString(146872) & TALMETRA_Td & StringTable.GetString(146878) & FxVer & StringTable.GetString(146894)
        CTRLDOC &= StringTable.GetString(146900) & FxVer & StringTable.GetString(146916) & CTRLWRD & StringTable.GetString(146922) & FxVer & StringTable.GetString(146940)
        CTRLDOC &= StringTable.GetString(146946) & FxVer & StringTable.GetString(146960) & FLASHITEM & StringTable.GetString(146966) & FxVer & StringTable.GetString(146982)
        CTRLDOC &= StringTable.GetString(146988)

        ' As in the primary builder, LastResult changes only once the record is complete.
        Monitoring.SessionState.LastResult = StringTable.GetString(147060)
        Return CTRLDOC

    End Function    'BuildSecondaryRecord

End Class
End Namespace

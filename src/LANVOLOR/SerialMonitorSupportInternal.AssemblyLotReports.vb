' Turns a raw assembly message into a report string for one numbered assembly, in two variants
' that share the same cleanup helpers and the same five-field layout. The detailed builder first
' passes the message to ClassifyMessage. It then walks forward through the message, cutting it at
' each marker, so the serial, lot and lot-portion markers must appear in that order; a missing
' marker returns an error text at once. The summary builder instead picks its scan status values
' from a series of marker checks over the message. Both set Monitoring.SessionState.LastResult
' only when they reach the end, and then return the report.
Namespace LANVOLOR
    Partial Public Class SerialMonitorSupportInternal

        ''' <summary>
        ''' Returns either the finished report or, when one of the three markers is missing, a
        ''' separate table string for each missing marker. Those early returns leave LastResult
        ''' untouched. The trimming of iMsg below only reassigns the local parameter, so the
        ''' caller's string is unaffected.
        ''' </summary>
        Private Function BuildDetailedAssemblyReport(ByVal iAssyNum As Integer, ByVal iMsg As String) As String

            Dim sLotResult As String = ""
            Dim sLotPortion As String = ""
            Dim sResult As String = ""
            Dim sScanLotSerial As String = ""
            Dim sScanSerial As String = ""
            Dim sReport As String
            Dim iStartSerial As Integer = 0

            ' sScanLotSerial is reported exactly as it stands after this call, because nothing
            ' else in this method assigns it; sScanSerial can still be overwritten below.
            ClassifyMessage(iMsg, sScanLotSerial, sScanSerial)
            iStartSerial = iMsg.IndexOf(StringTable.StringTable.GetString(151326))
            If iStartSerial < 0 Then
                Return StringTable.StringTable.GetString(151340)
            End If

            ' Dropping everything before the serial marker makes every later search start at or
            ' after it, so a lot marker that appears only earlier in the message counts as
            ' missing.
            iMsg = iMsg.Substring(iStartSerial)
            TryExtractBetween(iMsg, StringTable.StringTable.GetString(151384), StringTable.StringTable.GetString(151398), sResult)

            '*** Assy Serial Number
            sResult = SanitizeResponse(sResult)
            ' The serial text is cleaned in a different order from the lot fields: edges are
            ' trimmed and a table string is removed before repeats are collapsed, and surrounding
            ' whitespace is trimmed last.
            sResult = TrimUnwantedEdges(sResult).Replace(StringTable.StringTable.GetString(151404), "")
            sResult = CollapseRepeats(sResult).Trim

            ' The status ClassifyMessage left in sScanSerial survives only when the cleaned serial
            ' parses to a nonzero value; any result of 0 replaces it.
            If ParseIntegerOrZero(sResult) = 0 Then
                sScanSerial = StringTable.StringTable.GetString(151410)
            End If

            '*** Assy Lot Number
            iStartSerial = iMsg.IndexOf(StringTable.StringTable.GetString(151416))
            If iStartSerial < 0 Then
                Return StringTable.StringTable.GetString(151430)
            End If

            iMsg = iMsg.Substring(iStartSerial)
            TryExtractBetween(iMsg, StringTable.StringTable.GetString(151474), StringTable.StringTable.GetString(151488), sLotResult)
            sLotResult = SanitizeResponse(sLotResult)
            sLotResult = CollapseRepeats(sLotResult)
            ' Unlike the serial and portion values, the lot result gets no final Trim, so it is
            ' reported exactly as TrimUnwantedEdges returns it.
            sLotResult = TrimUnwantedEdges(sLotResult)

            ' Skips three characters so the next search starts past the beginning of the lot
            ' match; Substring throws if fewer than three characters remain.
            iMsg = iMsg.Substring(3)
            iStartSerial = iMsg.IndexOf(StringTable.StringTable.GetString(151494))
            If iStartSerial < 0 Then
                Return StringTable.StringTable.GetString(151508)
            End If
            iMsg = iMsg.Substring(iStartSerial)

            TryExtractBetween(iMsg, StringTable.StringTable.GetString(151552), StringTable.StringTable.GetString(151566), sLotPortion)

            ' The fallback pairs run only while sLotPortion is still empty, so the first pair that
            ' yields text decides the value and later pairs never overwrite it.
            If sLotPortion.Equals("") Then
                TryExtractBetween(iMsg, StringTable.StringTable.GetString(151578), StringTable.StringTable.GetString(151592), sLotPortion)
            End If
            If sLotPortion.Equals("") Then
                TryExtractBetween(iMsg, StringTable.StringTable.GetString(151600), StringTable.StringTable.GetString(151614), sLotPortion)
            End If

            sLotPortion = SanitizeResponse(sLotPortion)
            sLotPortion = CollapseRepeats(sLotPortion).Trim
            ' Trimmed again after TrimResponsePrefix so that whitespace exposed by removing the
            ' prefix does not reach the report.
            sLotPortion = TrimResponsePrefix(sLotPortion).Trim

            sReport = ""
            ' Five fields are written in a fixed order: scan serial, lot, lot portion, assembly
            ' serial, scan lot serial. Each field is wrapped by table strings, with iAssyNum
            ' inserted once in its opening text and once in its closing text. For assembly 3, the
            ' text "3" is therefore added ten times across the report, and the values are inserted
            ' as they are.
            sReport = sReport & StringTable.StringTable.GetString(151620) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(151638) & sScanSerial &
                StringTable.StringTable.GetString(151644) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(151664)
            sReport = sReport & StringTable.StringTable.GetString(151670) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(151682) & sLotResult &
                StringTable.StringTable.GetString(151688) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(151702)
            sReport = sReport & StringTable.StringTable.GetString(151708) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(151722) & sLotPortion &
                StringTable.StringTable.GetString(151728) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(151744)
            sReport = sReport & StringTable.StringTable.GetString(151750) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(151766) & sResult &
                StringTable.StringTable.GetString(151772) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(151790)
            sReport = sReport & StringTable.StringTable.GetString(151796) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(151810) & sScanLotSerial &
                StringTable.StringTable.GetString(151816) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(151832)
            ' A single closing string ends the report after the five fields.
            sReport &= StringTable.StringTable.GetString(151838)

            ' Reached only when all three markers were found.
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(151910)
            Return sReport

        End Function

        ''' <summary>
        ''' Builds the summary report. Unlike BuildDetailedAssemblyReport, it has no early return
        ''' and always sets LastResult. Every marker is searched for across the whole message.
        ''' </summary>
        Private Function BuildSummaryReport(ByVal iAssyNum As Integer, ByVal iMsg As String) As String

            Dim sLotResult As String = ""
            Dim sLotPortion As String = ""
            Dim sResult As String = ""
            Dim sScanLotSerial As String = ""
            Dim sScanSerial As String = ""
            Dim sReport As String

            ' This If/ElseIf/Else chain gives sScanLotSerial a value in every case. The later
            ' single Ifs can replace it, and because they are independent, the last matching check
            ' in source order decides the final value.
            If iMsg.IndexOf(StringTable.StringTable.GetString(151920)) >= 0 Then
                sScanLotSerial = StringTable.StringTable.GetString(151928)
            ElseIf iMsg.IndexOf(StringTable.StringTable.GetString(151934)) >= 0 Then
                sScanLotSerial = StringTable.StringTable.GetString(151942)
            Else
                sScanLotSerial = StringTable.StringTable.GetString(151948)
            End If

            If iMsg.IndexOf(StringTable.StringTable.GetString(151954)) >= 0 Then
                sScanSerial = StringTable.StringTable.GetString(151962)
            End If
            ' This If/Else assigns sScanSerial in every case, so from here on its value depends
            ' only on this test and the overriding checks after it.
            If iMsg.IndexOf(StringTable.StringTable.GetString(151968)) >= 0 Or iMsg.IndexOf(StringTable.StringTable.GetString(151976)) >= 0 Then
                sScanSerial = StringTable.StringTable.GetString(151984)
            Else
                sScanSerial = StringTable.StringTable.GetString(151990)
            End If
            If iMsg.IndexOf(StringTable.StringTable.GetString(151996)) >= 0 Then
                sScanLotSerial = StringTable.StringTable.GetString(152008)
            End If
            If iMsg.IndexOf(StringTable.StringTable.GetString(152014)) >= 0 Then
                sScanSerial = StringTable.StringTable.GetString(152024)
            End If
            If iMsg.IndexOf(StringTable.StringTable.GetString(152030)) >= 0 Then
                sScanSerial = StringTable.StringTable.GetString(152042)
            End If
            If iMsg.IndexOf(StringTable.StringTable.GetString(152048)) >= 0 Then
                sScanLotSerial = StringTable.StringTable.GetString(152060)
            End If
            If iMsg.IndexOf(StringTable.StringTable.GetString(152066)) >= 0 Then
                sScanLotSerial = StringTable.StringTable.GetString(152080)
            End If
            If iMsg.IndexOf(StringTable.StringTable.GetString(152086)) >= 0 Then
                sScanLotSerial = StringTable.StringTable.GetString(152100)
            End If
            If iMsg.IndexOf(StringTable.StringTable.GetString(152106)) >= 0 Then
                sScanLotSerial = StringTable.StringTable.GetString(152118)
            End If
            If iMsg.IndexOf(StringTable.StringTable.GetString(152124)) >= 0 Then
                sScanSerial = StringTable.StringTable.GetString(152134)
            End If
            If iMsg.IndexOf(StringTable.StringTable.GetString(152140)) >= 0 Then
                sScanSerial = StringTable.StringTable.GetString(152152)
            End If
            If iMsg.IndexOf(StringTable.StringTable.GetString(152158)) >= 0 Then
                sScanSerial = StringTable.StringTable.GetString(152174)
            End If
            If iMsg.IndexOf(StringTable.StringTable.GetString(152180)) >= 0 Then
                sScanLotSerial = StringTable.StringTable.GetString(152228)
            End If
            ' The marker is tested on a copy of the message with another table string removed, so
            ' it matches even when that text splits it. The ElseIf alternative is tried only if
            ' the first test fails.
            If iMsg.Replace(StringTable.StringTable.GetString(152234), "").IndexOf(StringTable.StringTable.GetString(152240)) >= 0 Then
                sScanSerial = StringTable.StringTable.GetString(152260)
            ElseIf iMsg.Replace(StringTable.StringTable.GetString(152266), "").IndexOf(StringTable.StringTable.GetString(152272)) >= 0 Then
                sScanSerial = StringTable.StringTable.GetString(152292)
            End If
            If iMsg.IndexOf(StringTable.StringTable.GetString(152298)) >= 0 Then
                sScanLotSerial = StringTable.StringTable.GetString(152310)
            End If

            '*** Assy Serial Number
            TryExtractBetween(iMsg.Replace(StringTable.StringTable.GetString(152316), ""), StringTable.StringTable.GetString(152322), StringTable.StringTable.GetString(152334), sResult)
            ' The serial is extracted from a copy with a table string removed; iMsg itself is
            ' unchanged for the lot searches below.
            sResult = SanitizeResponse(sResult)
            sResult = TrimUnwantedEdges(sResult).Replace(StringTable.StringTable.GetString(152340), "")
            sResult = CollapseRepeats(sResult).Trim

            ' Because this comes after all the marker checks, a serial that parses to 0 overrides
            ' whatever status those checks chose.
            If ParseIntegerOrZero(sResult) = 0 Then
                sScanSerial = StringTable.StringTable.GetString(152346)
            End If

            '*** Assy Lot Number
            TryExtractBetween(iMsg, StringTable.StringTable.GetString(152352), StringTable.StringTable.GetString(152362), sLotResult)
            sLotResult = SanitizeResponse(sLotResult)
            sLotResult = CollapseRepeats(sLotResult)
            sLotResult = TrimUnwantedEdges(sLotResult)

            ' The lot portion search starts from the same full message as the lot search, with no
            ' three-character skip, so portion text can come from before the lot marker.
            TryExtractBetween(iMsg, StringTable.StringTable.GetString(152368), StringTable.StringTable.GetString(152380), sLotPortion)

            ' Same first-non-empty rule as the detailed builder: later pairs only fill an empty
            ' value.
            If sLotPortion.Equals("") Then
                TryExtractBetween(iMsg, StringTable.StringTable.GetString(152390), StringTable.StringTable.GetString(152402), sLotPortion)
            End If
            If sLotPortion.Equals("") Then
                TryExtractBetween(iMsg, StringTable.StringTable.GetString(152416), StringTable.StringTable.GetString(152428), sLotPortion)
            End If

            sLotPortion = SanitizeResponse(sLotPortion)
            sLotPortion = CollapseRepeats(sLotPortion).Trim
            sLotPortion = TrimResponsePrefix(sLotPortion).Trim

            sReport = ""
            ' Same five-field order and wrapping as the detailed report, built from this builder's
            ' own table strings.
            sReport = sReport & StringTable.StringTable.GetString(152434) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(152452) & sScanSerial &
                StringTable.StringTable.GetString(152458) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(152478)
            sReport = sReport & StringTable.StringTable.GetString(152484) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(152496) & sLotResult &
                StringTable.StringTable.GetString(152502) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(152516)
            sReport = sReport & StringTable.StringTable.GetString(152522) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(152536) & sLotPortion &
                StringTable.StringTable.GetString(152542) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(152558)
            sReport = sReport & StringTable.StringTable.GetString(152564) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(152580) & sResult &
                StringTable.StringTable.GetString(152586) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(152604)
            sReport = sReport & StringTable.StringTable.GetString(152610) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(152624) & sScanLotSerial &
                StringTable.StringTable.GetString(152630) & CStr(iAssyNum) &
                StringTable.StringTable.GetString(152646)
            sReport &= StringTable.StringTable.GetString(152652)

            ' LastResult receives this builder's own table string, which is separate from the one
            ' the detailed builder writes.
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(152724)
            Return sReport

        End Function

    End Class
End Namespace

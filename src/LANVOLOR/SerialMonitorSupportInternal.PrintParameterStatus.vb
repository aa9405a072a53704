' Turns a raw status response string into a tagged text report for the given index. Both functions
' follow the same path: they classify the message, pull fields out from between table-supplied
' start and end markers, and clean each field with the shared sanitize, edge-trim and collapse
' helpers. They then concatenate the fields between index-stamped table strings. Neither function
' keeps state of its own. On a successful build, each one writes
' Monitoring.SessionState.LastResult just before returning; the early-exit paths return a table
' string and leave LastResult untouched.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


    ''' <summary>
    ''' Builds a six-field report in the order KIDO, CYCLECAL, C, M, P, N. Text markers in the
    ''' response can override fields, and when they do, later checks win over earlier ones.
    ''' </summary>
    Private Function BuildPrintStatusReport(ByVal index As Integer, ByVal response As String) As String
        '32B STATUSにPRINT(SP432NM)パラメータが含まれている

        Dim i As Integer = 0
        Dim P As String = ""
        Dim C As String = ""
        Dim N As String
        Dim M As String = ""
        Dim KIDO As String = ""
        Dim UNIT As String = ""
        Dim CYCLECAL As String = ""
        Dim TEXT As String = ""

        ' These two marker checks run before any parsing, so a response that carries either marker
        ' gets a fixed table string back.
        If response.IndexOf(StringTable.StringTable.GetString(149518)) >= 0 Then
            Return StringTable.StringTable.GetString(149530)
        End If

        If response.IndexOf(StringTable.StringTable.GetString(149578)) >= 0 Then
            Return StringTable.StringTable.GetString(149602)
        End If

        '32B STATUS M: SP400ｼﾘｰｽﾞ
        '32B STATUS P: DO400ｼﾘｰｽﾞ
        '32B STATUS D: SFRC-061UA, SFRC-091UA-SP
        '32B STATUS K: DFC-S060SA-G/S
        ClassifyMessage(response, P, KIDO)

        ' M and TEXT go through the same cleanup chain: extract between a marker pair, sanitize,
        ' trim the edges, delete one table string, then collapse and trim.
        TryExtractBetween(response, StringTable.StringTable.GetString(149658), StringTable.StringTable.GetString(149670), M)
        M = SanitizeResponse(M)
        M = TrimUnwantedEdges(M).Replace(StringTable.StringTable.GetString(149676), "")
        M = CollapseRepeats(M).Trim()
        TryExtractBetween(response, StringTable.StringTable.GetString(149682), StringTable.StringTable.GetString(149694), TEXT)
        TEXT = SanitizeResponse(TEXT)
        TEXT = TrimUnwantedEdges(TEXT).Replace(StringTable.StringTable.GetString(149700), "")
        TEXT = CollapseRepeats(TEXT).Trim()

        ' Keeps the cleaned TEXT, because TEXT is reused further down to hold a raw substring of
        ' the response.
        Dim sPrintData2 As String = TEXT

        ' The overrides below run in order and each one replaces the one before. If the markers at
        ' 47 and 52 both appear, KIDO and P end with the values from 52. M falls back to TEXT only
        ' when its own extraction came out empty.
        If TEXT.Replace(StringTable.StringTable.GetString(149706), "").Equals("") Then KIDO = StringTable.StringTable.GetString(149712)
        If response.IndexOf(StringTable.StringTable.GetString(149718)) >= 0 Then KIDO = StringTable.StringTable.GetString(149732)
        If M.Equals("") Then M = TEXT
        If response.IndexOf(StringTable.StringTable.GetString(149738)) >= 0 Then KIDO = StringTable.StringTable.GetString(149750)
        If response.IndexOf(StringTable.StringTable.GetString(149756)) >= 0 Then
            KIDO = StringTable.StringTable.GetString(149768)
            P = StringTable.StringTable.GetString(149774)
        End If
        If response.IndexOf(StringTable.StringTable.GetString(149780)) >= 0 Then
            KIDO = StringTable.StringTable.GetString(149800)
            P = StringTable.StringTable.GetString(149806)
        End If
        ' Tests the final KIDO, after every override has run, so a non-empty print text can
        ' replace M only at this point.
        If KIDO.Equals(StringTable.StringTable.GetString(149812)) Then
            If Not sPrintData2.Equals("") Then M = sPrintData2
        End If


        ' CYCLECAL is cleaned in a different order from M: collapse runs before the edge trim. A
        ' second marker pair is tried only when the first one gives nothing after cleaning.
        TryExtractBetween(response, StringTable.StringTable.GetString(149818), StringTable.StringTable.GetString(149834), CYCLECAL)

        If CYCLECAL.IndexOf(StringTable.StringTable.GetString(149848)) >= 0 Then
            CYCLECAL = CYCLECAL.Replace(StringTable.StringTable.GetString(149864), "")
        End If

        CYCLECAL = SanitizeResponse(CYCLECAL)
        CYCLECAL = CollapseRepeats(CYCLECAL)
        CYCLECAL = TrimUnwantedEdges(CYCLECAL)

        If CYCLECAL.Equals("") Then

            TryExtractBetween(response, StringTable.StringTable.GetString(149880), StringTable.StringTable.GetString(149896), CYCLECAL)

            CYCLECAL = SanitizeResponse(CYCLECAL)
            CYCLECAL = CollapseRepeats(CYCLECAL)
            CYCLECAL = TrimUnwantedEdges(CYCLECAL)

        End If

        ' If the primary C markers give nothing, C is searched again in the text that starts three
        ' characters after a fallback marker. A match at position 0 is treated the same as no
        ' match and ends the method.
        TryExtractBetween(response, StringTable.StringTable.GetString(149902), StringTable.StringTable.GetString(149916), C)
        If C.Equals("") Then
            i = response.IndexOf(StringTable.StringTable.GetString(149932))
            If i <= 0 Then Return StringTable.StringTable.GetString(149944)
            TEXT = response.Substring(i + 3)
            TryExtractBetween(TEXT, StringTable.StringTable.GetString(150018), StringTable.StringTable.GetString(150032), C)
        End If
        Dim B1 As String = ""
        Dim B2 As String = ""


        ' C is split on a table string. B2 starts five characters past where the match begins.
        ' When there is no split string, everything goes to B1 and B2 stays empty.
        i = C.IndexOf(StringTable.StringTable.GetString(150048))
        If 0 <= i Then
            B1 = C.Substring(0, i)
            B2 = C.Substring(i + 5)
        Else
            B1 = C
        End If


        B1 = B1.Replace(StringTable.StringTable.GetString(150062), "").Replace(StringTable.StringTable.GetString(150070), "").Trim()
        B1 = B1.Replace(StringTable.StringTable.GetString(150078), "").Replace(StringTable.StringTable.GetString(150084), "").Trim()
        B1 = B1.Replace(StringTable.StringTable.GetString(150090), "")
        B1 = SanitizeResponse(B1)
        B1 = CollapseRepeats(B1).Trim()

        B2 = B2.Replace(StringTable.StringTable.GetString(150098), "").Replace(StringTable.StringTable.GetString(150104), "").Trim()
        B2 = B2.Replace(StringTable.StringTable.GetString(150110), "")
        B2 = SanitizeResponse(B2)
        B2 = CollapseRepeats(B2).Trim()

        ' A unit suffix is split off B1 only when B2 is empty. A suffix found in B2 is split off
        ' afterwards, so when both match, the UNIT taken from B2 overwrites the one from B1.
        If B2.Equals("") And 0 <= B1.IndexOf(StringTable.StringTable.GetString(150118)) Then
            i = B1.IndexOf(StringTable.StringTable.GetString(150134))
            UNIT = B1.Substring(i)
            B1 = B1.Substring(0, i)
        End If
        If 0 <= B2.IndexOf(StringTable.StringTable.GetString(150150)) Then
            i = B2.IndexOf(StringTable.StringTable.GetString(150166))
            UNIT = B2.Substring(i)
            B2 = B2.Substring(0, i)
        End If

        ' B1 alone becomes C when it is longer than five characters; for example, "ABCDEF" has
        ' length 6 and is used alone. A shorter B1, such as "ABC", is merged with B2 instead.
        If B1.Length > 5 Then
            C = B1
        Else
            C = MergeUniqueLines(B1, B2)
        End If

        C = C.Replace(StringTable.StringTable.GetString(150182), "").Replace(StringTable.StringTable.GetString(150188), "").Trim()
        C = C.Replace(StringTable.StringTable.GetString(150194), "")
        C = SanitizeResponse(C)
        C = CollapseRepeats(C).Trim()
        C = TrimResponsePrefix(C).Trim()

        ' An empty C ends the method here, before UNIT is touched and before LastResult is set.
        If C.Equals("") Then Return StringTable.StringTable.GetString(150202)

        ' UNIT is cut to start at a marker when one is present, then three fixed strings are
        ' removed. Each loop below reruns its Replace for as long as its probe string is still
        ' found, instead of running it once.
        i = UNIT.IndexOf(StringTable.StringTable.GetString(150248))
        If 0 <= i Then UNIT = UNIT.Substring(i)
        UNIT = UNIT.Replace(StringTable.StringTable.GetString(150262), "")
        UNIT = UNIT.Replace(StringTable.StringTable.GetString(150274), "")
        UNIT = UNIT.Replace(StringTable.StringTable.GetString(150288), "")
        Do
            i = UNIT.IndexOf(StringTable.StringTable.GetString(150300))
            If 0 <= i Then
                UNIT = UNIT.Replace(StringTable.StringTable.GetString(150312), "")
            Else
                Exit Do
            End If
        Loop
        Do
            i = UNIT.IndexOf(StringTable.StringTable.GetString(150324))
            If 0 <= i Then
                UNIT = UNIT.Replace(StringTable.StringTable.GetString(150334), "")
            Else
                Exit Do
            End If
        Loop
        Do
            i = UNIT.IndexOf(StringTable.StringTable.GetString(150344))
            If 0 <= i Then
                UNIT = UNIT.Replace(StringTable.StringTable.GetString(150352), "")
            Else
                Exit Do
            End If
        Loop
        Do
            i = UNIT.IndexOf(StringTable.StringTable.GetString(150360))
            If 0 <= i Then
                UNIT = UNIT.Replace(StringTable.StringTable.GetString(150370), StringTable.StringTable.GetString(150380))
            Else
                Exit Do
            End If
        Loop

        ' The unit is appended to C behind a separator, and the result is collapsed once more.
        C = C + StringTable.StringTable.GetString(150386) + UNIT

        C = CollapseRepeats(C)

        ' N is built from B1 and B2 as they stand after the unit was split off. When B1 is empty,
        ' N is just B2 with no separator or suffix.
        N = ""
        If B1.Equals("") Then
            N = B2
        Else
            N = B1 + StringTable.StringTable.GetString(150392) + B2 + StringTable.StringTable.GetString(150398)
        End If

        N = N.Replace(StringTable.StringTable.GetString(150404), "").Trim()
        N = N.Replace(StringTable.StringTable.GetString(150412), "").Replace(StringTable.StringTable.GetString(150418), "").Trim()

        N = N.Replace(StringTable.StringTable.GetString(150424), "")
        N = SanitizeResponse(N)

        ' Each field sits between an opening and a closing table string, and index is placed
        ' inside both. The report then ends with one closing table string.
        Dim Temp As String = ""
        Temp = Temp & StringTable.StringTable.GetString(150432) & index & StringTable.StringTable.GetString(150450) & KIDO & StringTable.StringTable.GetString(150456) & index & StringTable.StringTable.GetString(150476)
        Temp = Temp & StringTable.StringTable.GetString(150482) & index & StringTable.StringTable.GetString(150494) & CYCLECAL & StringTable.StringTable.GetString(150500) & index & StringTable.StringTable.GetString(150514)
        Temp = Temp & StringTable.StringTable.GetString(150520) & index & StringTable.StringTable.GetString(150534) & C & StringTable.StringTable.GetString(150540) & index & StringTable.StringTable.GetString(150556)
        Temp = Temp & StringTable.StringTable.GetString(150562) & index & StringTable.StringTable.GetString(150578) & M & StringTable.StringTable.GetString(150584) & index & StringTable.StringTable.GetString(150602)
        Temp = Temp & StringTable.StringTable.GetString(150608) & index & StringTable.StringTable.GetString(150622) & P & StringTable.StringTable.GetString(150628) & index & StringTable.StringTable.GetString(150644)
        Temp = Temp & StringTable.StringTable.GetString(150650) & index & StringTable.StringTable.GetString(150672) & N & StringTable.StringTable.GetString(150678) & index & StringTable.StringTable.GetString(150702)

        Temp = Temp & StringTable.StringTable.GetString(150708)

        ' Assigned only on this successful path, so the earlier returns leave the previous
        ' LastResult in place.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(150780)

        Return Temp

    End Function


    ''' <summary>
    ''' Builds a five-field report in the order UNIT, P, C, N, M. Here ClassifyMessage fills M and
    ''' UNIT rather than P and KIDO.
    ''' </summary>
    Private Function BuildAlternatePrintStatusReport(ByVal index As Integer, ByVal response As String) As String
        '32B STATUSにPRINT(N3436M)パラメータが含まれている

        Dim i As Integer = 0
        Dim P As String = ""
        Dim C As String = ""
        Dim N As String = ""
        Dim M As String = ""
        Dim UNIT As String = ""
        Dim BCD1 As String = ""

        ClassifyMessage(response, M, UNIT)
        ' The response is collapsed and then cut to begin at an anchor marker, so every later
        ' extraction searches only from that anchor onward. If the anchor is missing, the method
        ' returns before any field is read.
        response = CollapseRepeats(response)
        i = response.IndexOf(StringTable.StringTable.GetString(150790))
        If i < 0 Then Return StringTable.StringTable.GetString(150804)

        response = response.Substring(i)

        ' N and BCD1 share the same cleanup chain. When they compare equal, UNIT is replaced, and
        ' this includes the case where both come out empty.
        TryExtractBetween(response, StringTable.StringTable.GetString(150848), StringTable.StringTable.GetString(150862), N)
        N = SanitizeResponse(N)
        N = TrimUnwantedEdges(N).Replace(StringTable.StringTable.GetString(150868), "")
        N = CollapseRepeats(N).Trim()

        TryExtractBetween(response, StringTable.StringTable.GetString(150874), StringTable.StringTable.GetString(150890), BCD1)
        BCD1 = SanitizeResponse(BCD1)
        BCD1 = TrimUnwantedEdges(BCD1).Replace(StringTable.StringTable.GetString(150896), "")
        BCD1 = CollapseRepeats(BCD1).Trim()
        If BCD1.Equals(N) Then
            UNIT = StringTable.StringTable.GetString(150902)
        End If

        ' P takes the second marker pair only when the first gives an empty string. It is cleaned
        ' afterwards whichever pair supplied it.
        TryExtractBetween(response, StringTable.StringTable.GetString(150908), StringTable.StringTable.GetString(150922), P)

        If P.Equals("") Then
            TryExtractBetween(response, StringTable.StringTable.GetString(150928), StringTable.StringTable.GetString(150942), P)
        End If

        P = SanitizeResponse(P)
        P = CollapseRepeats(P)
        P = TrimUnwantedEdges(P)


        ' Three passes of the same two rewrites catch matches that an earlier pass creates, up to
        ' that limit. Only C, which is extracted after this loop, sees the rewritten response.
        For x As Integer = 0 To 2
            response = response.Replace(StringTable.StringTable.GetString(150948), StringTable.StringTable.GetString(150960))
            response = response.Replace(StringTable.StringTable.GetString(150970), StringTable.StringTable.GetString(150982))
        Next

        TryExtractBetween(response, StringTable.StringTable.GetString(150992), StringTable.StringTable.GetString(151010), C)

        C = SanitizeResponse(C)
        C = CollapseRepeats(C).Trim()
        C = TrimResponsePrefix(C).Trim()

        ' The same tag layout as the first report is used, but with five fields and different
        ' table strings, so the two reports differ in field set and order.
        Dim TempS As String = ""
        TempS = TempS & StringTable.StringTable.GetString(151026) & index & StringTable.StringTable.GetString(151044) & UNIT & StringTable.StringTable.GetString(151050) & index & StringTable.StringTable.GetString(151070)
        TempS = TempS & StringTable.StringTable.GetString(151076) & index & StringTable.StringTable.GetString(151088) & P & StringTable.StringTable.GetString(151094) & index & StringTable.StringTable.GetString(151108)
        TempS = TempS & StringTable.StringTable.GetString(151114) & index & StringTable.StringTable.GetString(151128) & C & StringTable.StringTable.GetString(151134) & index & StringTable.StringTable.GetString(151150)
        TempS = TempS & StringTable.StringTable.GetString(151156) & index & StringTable.StringTable.GetString(151172) & N & StringTable.StringTable.GetString(151178) & index & StringTable.StringTable.GetString(151196)
        TempS = TempS & StringTable.StringTable.GetString(151202) & index & StringTable.StringTable.GetString(151216) & M & StringTable.StringTable.GetString(151222) & index & StringTable.StringTable.GetString(151238)

        TempS = TempS & StringTable.StringTable.GetString(151244)

        ' As in the first function, LastResult is set to a fixed table string only when the report
        ' is actually built.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(151316)

        Return TempS

    End Function

End Class
End Namespace

' Turns a raw text response into a formatted record string. It pulls a setting name, a value and a
' unit, and in one case a type, out of that response. Each field is cut from the text between a
' pair of looked-up delimiter strings and then cleaned by the shared SanitizeResponse,
' TrimUnwantedEdges and CollapseRepeats helpers. Each field is then wrapped in fixed table strings
' that carry the id on both sides. Every function ends by storing a fixed table string in
' Monitoring.SessionState.LastResult, except when it returns early.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Emits four fields (Pre, Setting, Value, Unit) plus Type. It is the only function here that
    ''' also adds to _collectedOutput.
    ''' </summary>
    Private Function FormatFirstRecord(id As Integer, result As String) As String
        Dim Setting As String = ""
        Dim Pre As String = ""
        Dim Value As String = ""
        Dim Unit As String = ""
        Dim Type As String = ""
        Dim Min As String = ""
        Dim Max As String = ""
        Dim DefaultNotesPresent As String = ""
        Dim Index As Integer = 0

        ' The append happens before any parsing, so it also stays in _collectedOutput when the
        ' function later returns early at the Value check.
        _collectedOutput = _collectedOutput & StringTable.StringTable.GetString(75864)
        ' The setting name is cleaned in the order sanitize, trim edges, collapse repeats. The
        ' Unit steps below run collapse and Trim before trimming edges.
        TryExtractBetween(result, StringTable.StringTable.GetString(75916), StringTable.StringTable.GetString(75930), Setting)
        Setting = SanitizeResponse(Setting)
        Setting = TrimUnwantedEdges(Setting)
        Setting = CollapseRepeats(Setting)

        ' Value is searched for in the whole response, independently of where Setting was found.
        TryExtractBetween(result, StringTable.StringTable.GetString(75936), StringTable.StringTable.GetString(75954), Value)

        ' When the first marker occurs in Value, the text is cut just before a second looked-up
        ' string. If that second string is missing, a fixed string is returned instead of a
        ' record, and LastResult is left untouched.
        If Value.IndexOf(StringTable.StringTable.GetString(75964)) >= 0 Then
            Index = Value.IndexOf(StringTable.StringTable.GetString(75970))
            If (Index < 0) Then Return StringTable.StringTable.GetString(75976)
            Value = Value.Substring(0, Index)
        End If

        ' One looked-up string is deleted and another is swapped for a replacement before
        ' trimming, so the sanitizer sees the adjusted text.
        Value = Value.Replace(StringTable.StringTable.GetString(76020), "").Replace(StringTable.StringTable.GetString(76026), StringTable.StringTable.GetString(76032)).Trim
        Value = SanitizeResponse(Value)
        Value = CollapseRepeats(Value)

        ' A second delimiter pair is tried only when the first one leaves Unit empty.
        TryExtractBetween(result, StringTable.StringTable.GetString(76038), StringTable.StringTable.GetString(76058), Unit)
        If Unit.Equals("") Then TryExtractBetween(result, StringTable.StringTable.GetString(76064), StringTable.StringTable.GetString(76084), Unit)

        Unit = SanitizeResponse(Unit)
        Unit = CollapseRepeats(Unit).Trim
        Unit = TrimUnwantedEdges(Unit)

        ' The cleaned unit is compared with an exact, case-sensitive Equals against a table
        ' string.
        If Unit.Equals(StringTable.StringTable.GetString(76090)) Then
            Pre = StringTable.StringTable.GetString(76096)
        Else
            Pre = StringTable.StringTable.GetString(76102)
        End If

        ' The Pre that reaches the output is the one set here. It depends only on whether either
        ' marker appears anywhere in the full response. Both IndexOf calls run, because Or does
        ' not short-circuit.
        If (result.IndexOf(StringTable.StringTable.GetString(76108)) >= 0) Or (result.IndexOf(StringTable.StringTable.GetString(76118)) >= 0) Then
            Pre = StringTable.StringTable.GetString(76130)
        Else
            Pre = StringTable.StringTable.GetString(76136)
        End If
        ' Type is chosen by the presence of a single marker in the full response.
        If result.IndexOf(StringTable.StringTable.GetString(76142)) >= 0 Then
            Type = StringTable.StringTable.GetString(76150)
        Else
            Type = StringTable.StringTable.GetString(76156)
        End If

        Dim Temp As String = ""

        ' Each field follows the same pattern: opening text, id, text, field, text, id, closing
        ' text. For id 7, each block therefore contains "7" twice around the field content.
        Temp = Temp & StringTable.StringTable.GetString(76162) & CStr(id) & StringTable.StringTable.GetString(76180) & Pre & StringTable.StringTable.GetString(76186) & CStr(id) & StringTable.StringTable.GetString(76206)
        Temp = Temp & StringTable.StringTable.GetString(76212) & CStr(id) & StringTable.StringTable.GetString(76224) & Setting & StringTable.StringTable.GetString(76230) & CStr(id) & StringTable.StringTable.GetString(76244)
        Temp = Temp & StringTable.StringTable.GetString(76250) & CStr(id) & StringTable.StringTable.GetString(76264) & Value & StringTable.StringTable.GetString(76270) & CStr(id) & StringTable.StringTable.GetString(76286)
        Temp = Temp & StringTable.StringTable.GetString(76292) & CStr(id) & StringTable.StringTable.GetString(76308) & Unit & StringTable.StringTable.GetString(76314) & CStr(id) & StringTable.StringTable.GetString(76332)
        Temp = Temp & StringTable.StringTable.GetString(76338) & CStr(id) & StringTable.StringTable.GetString(76352) & Type & StringTable.StringTable.GetString(76358) & CStr(id) & StringTable.StringTable.GetString(76374)

        ' A closing table string ends the record after all five field blocks.
        Temp = Temp & StringTable.StringTable.GetString(76380)

        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(76428)

        Return Temp

    End Function

    ''' <summary>
    ''' Same extraction as FormatFirstRecord, but Value is read before Setting and has a fallback
    ''' delimiter pair. Pre is decided only by the unit, no Type is produced and _collectedOutput is
    ''' not touched.
    ''' </summary>
    Private Function FormatSecondRecord2(id As Integer, result As String) As String
        Dim Setting As String = ""
        Dim Pre As String = ""
        Dim Value As String = ""
        Dim Unit As String = ""
        Dim Type As String = ""
        Dim Min As String = ""
        Dim Max As String = ""
        Dim DefaultNotesPresent As String = ""
        Dim Index As Integer = 0

        TryExtractBetween(result, StringTable.StringTable.GetString(76438), StringTable.StringTable.GetString(76462), Value)
        ' The fallback pair is used only when the first pair leaves Value empty.
        If Value.Equals("") Then TryExtractBetween(result, StringTable.StringTable.GetString(76482), StringTable.StringTable.GetString(76506), Value)
        Value = Value.Replace(StringTable.StringTable.GetString(76512), "").Replace(StringTable.StringTable.GetString(76518), StringTable.StringTable.GetString(76524)).Trim
        Value = SanitizeResponse(Value)
        Value = CollapseRepeats(Value)

        TryExtractBetween(result, StringTable.StringTable.GetString(76530), StringTable.StringTable.GetString(76552), Setting)
        Setting = SanitizeResponse(Setting)
        Setting = TrimUnwantedEdges(Setting)
        Setting = CollapseRepeats(Setting)


        TryExtractBetween(result, StringTable.StringTable.GetString(76558), StringTable.StringTable.GetString(76574), Unit)
        If Unit.Equals("") Then TryExtractBetween(result, StringTable.StringTable.GetString(76580), StringTable.StringTable.GetString(76600), Unit)

        Unit = SanitizeResponse(Unit)
        Unit = CollapseRepeats(Unit).Trim
        Unit = TrimUnwantedEdges(Unit)
        ' This is the only place Pre is set in this function, so the unit check alone decides
        ' which table string is emitted.
        If Unit.Equals(StringTable.StringTable.GetString(76606)) Then
            Pre = StringTable.StringTable.GetString(76612)
        Else
            Pre = StringTable.StringTable.GetString(76618)
        End If

        Dim Temp As String = ""

        ' Four blocks are emitted (Pre, Setting, Value, Unit), each built from the id and the
        ' field as in FormatFirstRecord.
        Temp = Temp & StringTable.StringTable.GetString(76624) & CStr(id) & StringTable.StringTable.GetString(76642) & Pre & StringTable.StringTable.GetString(76648) & CStr(id) & StringTable.StringTable.GetString(76668)
        Temp = Temp & StringTable.StringTable.GetString(76674) & CStr(id) & StringTable.StringTable.GetString(76686) & Setting & StringTable.StringTable.GetString(76692) & CStr(id) & StringTable.StringTable.GetString(76706)
        Temp = Temp & StringTable.StringTable.GetString(76712) & CStr(id) & StringTable.StringTable.GetString(76726) & Value & StringTable.StringTable.GetString(76732) & CStr(id) & StringTable.StringTable.GetString(76748)
        Temp = Temp & StringTable.StringTable.GetString(76754) & CStr(id) & StringTable.StringTable.GetString(76770) & Unit & StringTable.StringTable.GetString(76776) & CStr(id) & StringTable.StringTable.GetString(76794)

        Temp = Temp & StringTable.StringTable.GetString(76800)

        ' The fixed status is written only after the record has been fully built.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(76860)

        Return Temp

    End Function

    ''' <summary>
    ''' Parses only the part of the response that starts at a required marker. It emits Setting,
    ''' Value and Unit.
    ''' </summary>
    Private Function FormatMarkedRecord(id As Integer, result As String) As String
        Dim Setting As String = ""
        Dim Pre As String = ""
        Dim Value As String = ""
        Dim Unit As String = ""
        Dim Type As String = ""
        Dim Min As String = ""
        Dim Max As String = ""
        Dim DefaultNotesPresent As String = ""
        Dim Index As Integer = 0

        ' Without the marker the function returns a fixed string at once and leaves LastResult
        ' unchanged.
        Index = result.IndexOf(StringTable.StringTable.GetString(76870))
        If (Index < 0) Then Return StringTable.StringTable.GetString(76892)

        ' All later searches run on the tail that begins at the marker. For example, a marker at
        ' position 40 of a 100-character response leaves 60 characters, and delimiters before
        ' position 40 are ignored.
        result = result.Substring(Index)

        TryExtractBetween(result, StringTable.StringTable.GetString(76936), StringTable.StringTable.GetString(76958), Setting)
        Setting = Setting.Trim
        ' The name is cut before a looked-up string only when that string starts after position 0.
        ' If it starts at 5, the first five characters are kept and trimmed; if it starts at 0,
        ' the name is unchanged.
        Index = Setting.IndexOf(StringTable.StringTable.GetString(76964))
        If (Index > 0) Then
            Setting = Setting.Substring(0, Index).Trim
        End If
        ' Two further looked-up strings are removed from the name before the shared cleanup steps
        ' run.
        Setting = Setting.Replace(StringTable.StringTable.GetString(76970), "")
        Setting = Setting.Replace(StringTable.StringTable.GetString(76978), "")

        Setting = SanitizeResponse(Setting)
        Setting = TrimUnwantedEdges(Setting)
        Setting = CollapseRepeats(Setting)

        TryExtractBetween(result, StringTable.StringTable.GetString(76984), StringTable.StringTable.GetString(77006), Value)
        ' The fallback delimiter pair is tried only when the first one yields an empty Value.
        If Value.Equals("") Then TryExtractBetween(result, StringTable.StringTable.GetString(77022), StringTable.StringTable.GetString(77044), Value)
        Value = Value.Replace(StringTable.StringTable.GetString(77050), "").Replace(StringTable.StringTable.GetString(77056), StringTable.StringTable.GetString(77062)).Trim
        Value = SanitizeResponse(Value)
        Value = CollapseRepeats(Value)

        ' Unit has a single delimiter pair here, with no fallback.
        TryExtractBetween(result, StringTable.StringTable.GetString(77068), StringTable.StringTable.GetString(77086), Unit)
        Unit = SanitizeResponse(Unit)
        Unit = CollapseRepeats(Unit).Trim
        Unit = TrimUnwantedEdges(Unit)
        If Unit.Equals(StringTable.StringTable.GetString(77092)) Then
            Pre = StringTable.StringTable.GetString(77098)
        Else
            Pre = StringTable.StringTable.GetString(77104)
        End If

        Dim Temp As String = ""

        ' Only Setting, Value and Unit blocks are emitted; Pre is computed above but does not
        ' appear in the output.
        Temp = Temp & StringTable.StringTable.GetString(77110) & CStr(id) & StringTable.StringTable.GetString(77122) & Setting & StringTable.StringTable.GetString(77128) & CStr(id) & StringTable.StringTable.GetString(77142)
        Temp = Temp & StringTable.StringTable.GetString(77148) & CStr(id) & StringTable.StringTable.GetString(77162) & Value & StringTable.StringTable.GetString(77168) & CStr(id) & StringTable.StringTable.GetString(77184)
        Temp = Temp & StringTable.StringTable.GetString(77190) & CStr(id) & StringTable.StringTable.GetString(77206) & Unit & StringTable.StringTable.GetString(77212) & CStr(id) & StringTable.StringTable.GetString(77230)

        Temp = Temp & StringTable.StringTable.GetString(77236)

        ' LastResult is set only on the success path, after the closing string has been appended.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(77308)

        Return Temp

    End Function

    ''' <summary>
    ''' Like FormatMarkedRecord, it works on the text from its own marker onward. Unit is read
    ''' first, and neither Unit nor Value has a fallback delimiter pair.
    ''' </summary>
    Private Function FormatTrailingRecord(id As Integer, result As String) As String
        Dim Setting As String = ""
        Dim Pre As String = ""
        Dim Value As String = ""
        Dim Unit As String = ""
        Dim Type As String = ""
        Dim Min As String = ""
        Dim Max As String = ""
        Dim DefaultNotesPresent As String = ""
        Dim Index As Integer = 0

        ' A missing marker returns a fixed string and skips all parsing and the LastResult update.
        Index = result.IndexOf(StringTable.StringTable.GetString(77318))
        If (Index < 0) Then Return StringTable.StringTable.GetString(77344)

        result = result.Substring(Index)

        ' Extraction order does not affect the results, because every search reads the same
        ' marker-based tail of the response.
        TryExtractBetween(result, StringTable.StringTable.GetString(77388), StringTable.StringTable.GetString(77400), Unit)
        Unit = SanitizeResponse(Unit)
        Unit = CollapseRepeats(Unit).Trim
        Unit = TrimUnwantedEdges(Unit)
        If Unit.Equals(StringTable.StringTable.GetString(77406)) Then
            Pre = StringTable.StringTable.GetString(77412)
        Else
            Pre = StringTable.StringTable.GetString(77418)
        End If

        TryExtractBetween(result, StringTable.StringTable.GetString(77424), StringTable.StringTable.GetString(77438), Setting)
        Setting = Setting.Trim
        ' The same cut as in FormatMarkedRecord: only a match after position 0 shortens the name.
        Index = Setting.IndexOf(StringTable.StringTable.GetString(77444))
        If (Index > 0) Then
            Setting = Setting.Substring(0, Index).Trim
        End If
        Setting = Setting.Replace(StringTable.StringTable.GetString(77450), "")
        Setting = Setting.Replace(StringTable.StringTable.GetString(77458), "")

        Setting = SanitizeResponse(Setting)
        Setting = TrimUnwantedEdges(Setting)
        Setting = CollapseRepeats(Setting)

        ' Value gets the same delete-and-replace step as the other functions, then sanitizing and
        ' collapsing, but no edge trimming.
        TryExtractBetween(result, StringTable.StringTable.GetString(77464), StringTable.StringTable.GetString(77478), Value)
        Value = Value.Replace(StringTable.StringTable.GetString(77484), "").Replace(StringTable.StringTable.GetString(77490), StringTable.StringTable.GetString(77496)).Trim
        Value = SanitizeResponse(Value)
        Value = CollapseRepeats(Value)

        Dim Temp As String = ""

        ' Blocks are emitted in Setting, Value, Unit order, regardless of the order in which the
        ' fields were extracted above.
        Temp = Temp & StringTable.StringTable.GetString(77502) & CStr(id) & StringTable.StringTable.GetString(77514) & Setting & StringTable.StringTable.GetString(77520) & CStr(id) & StringTable.StringTable.GetString(77534)
        Temp = Temp & StringTable.StringTable.GetString(77540) & CStr(id) & StringTable.StringTable.GetString(77554) & Value & StringTable.StringTable.GetString(77560) & CStr(id) & StringTable.StringTable.GetString(77576)
        Temp = Temp & StringTable.StringTable.GetString(77582) & CStr(id) & StringTable.StringTable.GetString(77598) & Unit & StringTable.StringTable.GetString(77604) & CStr(id) & StringTable.StringTable.GetString(77622)

        Temp = Temp & StringTable.StringTable.GetString(77628)

        ' A distinct table string marks this record kind in the shared session state.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(77700)

        Return Temp

    End Function

End Class

End Namespace

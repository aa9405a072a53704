' Turns one raw gateway message text into a single row string for a monitor view, in a detailed
' and a short variant that follow the same pattern. Each field is cut out of the message between a
' start and an end marker, usually trying a DD marker first and a DDL marker second. The field is
' then cleaned with SanitizeResponse, CollapseRepeats and edge trimming before it is placed
' between string-table fragments that carry the id. The acknowledge value from ClassifyMessage is
' overridden when the channel does not parse to a nonzero integer. Both functions end by writing
' to Monitoring.SessionState.LastResult, so calling either one changes that shared state.
Imports System.Management
Imports System.Reflection.Emit
Imports System.Data.OleDb
Imports System.Web.HttpUtility
Imports System.Runtime.CompilerServices
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
#Region "PPS_GW_TYPE0 Support"

    ''' <summary>
    ''' Builds the detailed row of six cells: acknowledge, telegram, a code-plus-time cell, a value
    ''' cell from the DD5 and DD6 counters, channel and error number.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining)> _
    Private Function BuildMonitorReport(id As Integer, jammsg As String) As String
        Dim telegramString As String = ""
        Dim messageTime As String = ""
        Dim messageDate As String = ""
        Dim functionCode As String = ""
        Dim lastHourCounter As String = ""
        Dim currentHourCounter As String = ""
        Dim errorNumber As String = ""

        Dim channel As String = ""

        Dim commandlength As Integer = 0
        Dim lengthcheckonce As Boolean = False
        Dim acknowledge As String = ""

        'get acknowledge code
        ClassifyMessage(jammsg, errorNumber, acknowledge)

        ' The channel is read between "DD4:" and "VALUES". The "DDL4:" form is tried only when
        ' that leaves it empty, so a message with both markers uses the DD4 one.
        TryExtractBetween(jammsg, "DD4:", "VALUES", channel)
        If (channel.Equals("")) Then
            TryExtractBetween(jammsg, "DDL4:", "VALUES", channel)
        End If
        ' Cleaning runs in this order: sanitize, edge trim, removal of any leftover "VALUES=",
        ' then repeat collapsing, all before the numeric check.
        channel = SanitizeResponse(channel)
        channel = TrimUnwantedEdges(channel).Replace("VALUES=", "")
        channel = CollapseRepeats(channel).Trim()
        ' If the cleaned channel parses to 0, acknowledge becomes "Fehler" regardless of what
        ' ClassifyMessage set.
        If (ParseIntegerOrZero(channel) = 0) Then
            acknowledge = "Fehler"
        End If

        Dim lastHourCounter_ As String = ""

        Dim currentHourCounter_ As String = ""
        'lastHourCounter_
        TryExtractBetween(jammsg, "DD5:", "VALUES", lastHourCounter_)
        ' Both counters use the same DD-then-DDL fallback as the channel, with fields 5 and 6.
        If (lastHourCounter_.Equals("")) Then
            TryExtractBetween(jammsg, "DDL5:", "VALUES", lastHourCounter_)
        End If
        'currentHourCounter_
        TryExtractBetween(jammsg, "DD6:", "VALUES", currentHourCounter_)
        If (currentHourCounter_.Equals("")) Then
            TryExtractBetween(jammsg, "DDL6:", "VALUES", currentHourCounter_)
        End If

        ' The marker text with its trailing space is removed in case the extracted span still
        ' carries it. Then "VALUES=" is dropped and the value is sanitized and collapsed, with the
        ' same chain applied to both counters.
        currentHourCounter_ = currentHourCounter_.Replace("DD6: ", "").Replace("DDL6: ", "").Trim()
        currentHourCounter_ = currentHourCounter_.Replace("VALUES=", "")
        currentHourCounter_ = SanitizeResponse(currentHourCounter_)
        currentHourCounter_ = CollapseRepeats(currentHourCounter_).Trim()
        lastHourCounter_ = lastHourCounter_.Replace("DD5: ", "").Replace("DDL5: ", "").Trim()
        lastHourCounter_ = lastHourCounter_.Replace("VALUES=", "")
        lastHourCounter_ = SanitizeResponse(lastHourCounter_)
        lastHourCounter_ = CollapseRepeats(lastHourCounter_).Trim()
        ' functionCode merges both counters with MergeUniqueLines and then strips "OTF" and "OT".
        ' "OTF" must go first: for "OTF12", removing "OT" first would leave "F12" instead of "12".
        functionCode = MergeUniqueLines(currentHourCounter_, lastHourCounter_)
        functionCode = functionCode.Replace("OTF", "").Replace("OT", "").Trim()
        functionCode = functionCode.Replace("VALUES=", "")
        functionCode = SanitizeResponse(functionCode)
        functionCode = CollapseRepeats(functionCode).Trim()

        functionCode = TrimResponsePrefix(functionCode).Trim()

        Dim valueCell = ""

        ' The value cell is the last-hour counter alone when the current-hour counter is empty.
        ' Otherwise both are joined, with string-table fragments around the last-hour part.
        If (currentHourCounter_.Equals("")) Then
            valueCell = lastHourCounter_
        Else
            valueCell = currentHourCounter_ + StringTable.StringTable.GetString(139146) + lastHourCounter_ + StringTable.StringTable.GetString(139152)
        End If

        ' Several string-table fragments are removed from the value cell before a final sanitize.
        valueCell = valueCell.Replace(StringTable.StringTable.GetString(139158), "").Trim()
        valueCell = valueCell.Replace(StringTable.StringTable.GetString(139166), "").Replace(StringTable.StringTable.GetString(139172), "").Trim()
        valueCell = valueCell.Replace(StringTable.StringTable.GetString(139178), "")
        valueCell = SanitizeResponse(valueCell)

        'get the telegram string
        TryExtractBetween(jammsg, "Telegramm:", "Sendetelegramm", telegramString)
        ' The telegram lies between "Telegramm:" and "Sendetelegramm"; unlike the channel, it has
        ' no fallback marker pair.
        telegramString = telegramString.Replace("VALUES=", "")
        telegramString = SanitizeResponse(telegramString)
        telegramString = CollapseRepeats(telegramString)
        telegramString = TrimUnwantedEdges(telegramString)

        ' Time and date are extracted separately and joined with a string-table separator, so the
        ' time comes before the date.
        TryExtractBetween(jammsg, "PDT1:", "PDT2:", messageTime)
        TryExtractBetween(jammsg, StringTable.StringTable.GetString(139274), StringTable.StringTable.GetString(139298), messageDate)
        messageTime = messageTime + StringTable.StringTable.GetString(139314) + messageDate
        messageTime = SanitizeResponse(messageTime)
        messageTime = CollapseRepeats(messageTime)

        ' The combined timestamp is appended to functionCode, so the code cell shows the code
        ' followed by the time.
        functionCode = functionCode + StringTable.StringTable.GetString(139320) + messageTime
        functionCode = CollapseRepeats(functionCode)

        Dim CellValue As String = ""
        ' Each cell is built as fragment, id, fragment, content, fragment, id, fragment, so the id
        ' appears twice per cell. The cell order here fixes the column order of the row.
        CellValue = CellValue & StringTable.StringTable.GetString(139326) & id & StringTable.StringTable.GetString(139344) & acknowledge & StringTable.StringTable.GetString(139350) & id & StringTable.StringTable.GetString(139370)

        CellValue = CellValue & StringTable.StringTable.GetString(139376) & id & StringTable.StringTable.GetString(139388) & telegramString & StringTable.StringTable.GetString(139394) & id & StringTable.StringTable.GetString(139408)

        CellValue = CellValue & StringTable.StringTable.GetString(139414) & id & StringTable.StringTable.GetString(139428) & functionCode & StringTable.StringTable.GetString(139434) & id & StringTable.StringTable.GetString(139450)

        CellValue = CellValue & StringTable.StringTable.GetString(139456) & id & StringTable.StringTable.GetString(139478) & valueCell & StringTable.StringTable.GetString(139484) & id & StringTable.StringTable.GetString(139508)

        CellValue = CellValue & StringTable.StringTable.GetString(139514) & id & StringTable.StringTable.GetString(139530) & channel & StringTable.StringTable.GetString(139536) & id & StringTable.StringTable.GetString(139554)

        CellValue = CellValue & StringTable.StringTable.GetString(139560) & id & StringTable.StringTable.GetString(139574) & errorNumber & StringTable.StringTable.GetString(139580) & id & StringTable.StringTable.GetString(139596)

        ' A closing fragment ends the row after the sixth cell.
        CellValue &= StringTable.StringTable.GetString(139602)

        ' LastResult is overwritten with a fixed string-table value on every call, independent of
        ' the message content.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(139674)

        Return CellValue

    End Function

    ''' <summary>
    ''' Builds the short row of five cells. It has no value cell, its code cell comes from field 5
    ''' plus extra data, and acknowledge is forced to "OK" for messages containing "Typ 0".
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining)> _
    Private Function BuildMonitorSummary(id As Integer, jammsg As String) As String
        Dim telegramString As String = ""
        Dim functionCode As String = ""
        Dim lastHourCounter As String = ""
        Dim currentHourCounter As String = ""
        Dim errorNumber As String = ""

        Dim channel As String = ""

        Dim commandlength As Integer = 0
        Dim lengthcheckonce As Boolean = False
        Dim acknowledge As String = ""
        Dim key As String = ""
        Dim additionalData As String = ""

        'get acknowledge code
        ClassifyMessage(jammsg, errorNumber, acknowledge)

        ' "OK" is set before the channel check, so a channel that parses to 0 still turns
        ' acknowledge into "Fehler".
        If jammsg.IndexOf("Typ 0") >= 0 Then
            acknowledge = "OK"
        End If

        TryExtractBetween(jammsg, "DD4:", "VALUES", channel)
        If (channel.Equals("")) Then
            TryExtractBetween(jammsg, "DDL4:", "VALUES", channel)
        End If
        channel = SanitizeResponse(channel)
        channel = TrimUnwantedEdges(channel).Replace("VALUES=", "")
        channel = CollapseRepeats(channel).Trim()
        If (ParseIntegerOrZero(channel) = 0) Then
            acknowledge = "Fehler"
        End If

        ' Here functionCode comes only from the DD5 or DDL5 field, without the merge with field 6
        ' used in BuildMonitorReport.
        TryExtractBetween(jammsg, "DD5:", "VALUES", functionCode)
        If (functionCode.Equals("")) Then
            TryExtractBetween(jammsg, "DDL5:", "VALUES", functionCode)
        End If

        functionCode = SanitizeResponse(functionCode)
        functionCode = CollapseRepeats(functionCode).Trim()

        'get the telegram string
        TryExtractBetween(jammsg, StringTable.StringTable.GetString(139830), StringTable.StringTable.GetString(139846), telegramString)
        ' The telegram markers come from the string table here, and unlike the detailed variant,
        ' no "VALUES=" removal is done.
        telegramString = SanitizeResponse(telegramString)
        telegramString = CollapseRepeats(telegramString)
        telegramString = TrimUnwantedEdges(telegramString)

        ' The extra data starts at a string-table marker and ends at "Felddaten: ". It falls back
        ' to "Feldwerte: " when the first end marker yields nothing.
        Dim telegramString_beg_marker As String = StringTable.StringTable.GetString(139854)
        additionalData = ""
        TryExtractBetween(jammsg, telegramString_beg_marker, "Felddaten: ", key)
        If (key.Equals("")) Then
            TryExtractBetween(jammsg, telegramString_beg_marker, "Feldwerte: ", key)
        End If

        ' additionalData always starts with "<br>", and the code line adds another. For a field-5
        ' value "12" and key "AB", the cell reads "12<br><br>AB" before CollapseRepeats.
        additionalData = additionalData + "<br>" + key
        additionalData = SanitizeResponse(additionalData)
        additionalData = CollapseRepeats(additionalData)

        functionCode = functionCode + "<br>" + additionalData
        functionCode = CollapseRepeats(functionCode)

        Dim CellValue As String = ""

        ' The cells follow the order acknowledge, telegram, code, channel, error number, each
        ' wrapped with the id as in BuildMonitorReport.
        CellValue = CellValue & StringTable.StringTable.GetString(139906) & id & StringTable.StringTable.GetString(139924) & acknowledge & StringTable.StringTable.GetString(139930) & id & StringTable.StringTable.GetString(139950)

        CellValue = CellValue & StringTable.StringTable.GetString(139956) & id & StringTable.StringTable.GetString(139968) & telegramString & StringTable.StringTable.GetString(139974) & id & StringTable.StringTable.GetString(139988)

        CellValue = CellValue & StringTable.StringTable.GetString(139994) & id & StringTable.StringTable.GetString(140008) & functionCode & StringTable.StringTable.GetString(140014) & id & StringTable.StringTable.GetString(140030)

        CellValue = CellValue & StringTable.StringTable.GetString(140036) & id & StringTable.StringTable.GetString(140052) & channel & StringTable.StringTable.GetString(140058) & id & StringTable.StringTable.GetString(140076)

        CellValue = CellValue & StringTable.StringTable.GetString(140082) & id & StringTable.StringTable.GetString(140096) & errorNumber & StringTable.StringTable.GetString(140102) & id & StringTable.StringTable.GetString(140118)

        CellValue &= StringTable.StringTable.GetString(140124)

        ' As in the detailed variant, LastResult is overwritten with a fixed string-table value on
        ' every call.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(140196)

        Return CellValue

    End Function

#End Region

End Class
End Namespace

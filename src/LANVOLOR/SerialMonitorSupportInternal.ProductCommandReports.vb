' Turns a captured reply text into a four-line report for one numbered entry, in three layouts
' that differ in which markers they look for and which fields they show. Each builder finds a
' marker with IndexOf, cuts reply down to start there, then pulls each field out with
' TryExtractBetween and cleans it in a fixed order through SanitizeResponse, TrimUnwantedEdges,
' CollapseRepeats and TrimResponsePrefix. A status value is picked by comparing one cleaned field
' with a fixed text or with another field. When a required marker is absent the builder returns a
' message text at once, and only a finished report sets Monitoring.SessionState.LastResult.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    ''' <summary>
    ''' Builds a four-line labelled report for entry entryNo from the captured text in reply. It
    ''' returns a message string instead of a report when a required marker is missing.
    ''' </summary>
    Private Function BuildDetailedReport(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim status As String
        Dim result As String
        ' The field variables start as empty strings, so a field that no extraction fills is
        ' printed as an empty value.
        Dim command As String = ""
        Dim product_description As String = ""
        Dim info As String = ""
        Dim idx As Integer = 0

        ' IndexOf(String) compares using the current culture. Each Substring keeps the found marker
        ' at the start of reply, so every later search only sees text from that marker on, and the
        ' order of these steps decides which occurrence is used.
        idx = reply.IndexOf(StringTable.StringTable.GetString(85124))
        If idx < 0 Then
            Return StringTable.StringTable.GetString(85134)
        End If
        reply = reply.Substring(idx)
        idx = reply.IndexOf(StringTable.StringTable.GetString(85178))
        If idx < 0 Then
            Return StringTable.StringTable.GetString(85188)
        End If
        reply = reply.Substring(idx)
        ' command is read from the text after the second marker; it is the one field this builder
        ' requires.
        TryExtractBetween(reply, StringTable.StringTable.GetString(85232), StringTable.StringTable.GetString(85242), command)

        ' An empty command ends the build with a message, while an empty product_description or
        ' info later still gives a report.
        If command.Equals("") Then
            Return StringTable.StringTable.GetString(85252)
        End If

        ' The first replacement deletes a text outright and the second swaps one text for another;
        ' outer whitespace is then trimmed before the cleaning helpers run.
        command = command.Replace(StringTable.StringTable.GetString(85296), "").Replace(StringTable.StringTable.GetString(85302), StringTable.StringTable.GetString(85308)).Trim()

        command = SanitizeResponse(command)
        ' Trim runs again after CollapseRepeats, so TrimResponsePrefix sees the value without
        ' outer whitespace.
        command = CollapseRepeats(command).Trim()
        command = TrimResponsePrefix(command)

        ' The next two markers narrow reply further, so product_description and info are searched
        ' only after both of them, which in turn lie after the second marker.
        idx = reply.IndexOf(StringTable.StringTable.GetString(85314))
        If idx < 0 Then
            Return StringTable.StringTable.GetString(85324)
        End If
        reply = reply.Substring(idx)

        idx = reply.IndexOf(StringTable.StringTable.GetString(85368))
        If idx < 0 Then
            Return StringTable.StringTable.GetString(85374)
        End If
        ' Unlike the other cuts, idx + 1 drops the marker's first character: if the marker is
        ' found at index 7, reply now starts at index 8 of the old text, so a one-character marker
        ' is removed entirely.
        reply = reply.Substring(idx + 1)

        ' A prefix is put in front only for this extraction, so an opening delimiter can match at
        ' the very start of reply. The info search below uses reply without it.
        TryExtractBetween(StringTable.StringTable.GetString(85418) & reply, StringTable.StringTable.GetString(85428), StringTable.StringTable.GetString(85438), product_description)
        product_description = SanitizeResponse(product_description)
        product_description = TrimUnwantedEdges(product_description)
        ' product_description gets no final Trim here, unlike info below.
        product_description = CollapseRepeats(product_description)

        TryExtractBetween(reply, StringTable.StringTable.GetString(85444), StringTable.StringTable.GetString(85464), info)
        info = SanitizeResponse(info)
        info = TrimUnwantedEdges(info).Replace(StringTable.StringTable.GetString(85470), "")
        info = CollapseRepeats(info).Trim()
        ' String.Equals(String) is ordinal and case-sensitive, so the first status text is chosen
        ' only when the fully cleaned info matches the fixed text exactly.
        If info.Equals(StringTable.StringTable.GetString(85476)) Then
            status = StringTable.StringTable.GetString(85482)
        Else
            status = StringTable.StringTable.GetString(85488)
        End If
        result = ""
        ' The entry number appears twice on each line, once in each label around the value.
        result &= StringTable.StringTable.GetString(85494) & entryNo & StringTable.StringTable.GetString(85512) & status & StringTable.StringTable.GetString(85518) & entryNo & StringTable.StringTable.GetString(85538)
        result &= StringTable.StringTable.GetString(85544) & entryNo & StringTable.StringTable.GetString(85556) & product_description & StringTable.StringTable.GetString(85562) & entryNo & StringTable.StringTable.GetString(85576)
        result &= StringTable.StringTable.GetString(85582) & entryNo & StringTable.StringTable.GetString(85596) & command & StringTable.StringTable.GetString(85602) & entryNo & StringTable.StringTable.GetString(85618)
        result &= StringTable.StringTable.GetString(85624) & entryNo & StringTable.StringTable.GetString(85640) & info & StringTable.StringTable.GetString(85646) & entryNo & StringTable.StringTable.GetString(85664)

        result &= StringTable.StringTable.GetString(85670)

        ' LastResult is set only after every early return has been passed, so a build that returns
        ' a message leaves the previous value in place.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(85742)
        Return result
    End Function
    ''' <summary>
    ''' Builds a report of status, command, company and product_description. Only one marker is
    ''' required; after it every field is searched in the same text, so the fields need not appear
    ''' in a set order. Unlike BuildDetailedReport, an empty command does not stop the build.
    ''' </summary>
    Private Function BuildCompactReport(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim status As String
        Dim result As String
        Dim command As String = ""
        Dim company As String = ""
        Dim product_description As String = ""
        Dim g_product_description As String = ""
        Dim idx As Integer = 0

        idx = reply.IndexOf(StringTable.StringTable.GetString(85752))
        If idx < 0 Then
            Return StringTable.StringTable.GetString(85778)
        End If
        reply = reply.Substring(idx)
        ' Delimiter pairs are tried in turn, and a later pair is used only while command is still
        ' empty, so the first non-empty result wins.
        TryExtractBetween(reply, StringTable.StringTable.GetString(85822), StringTable.StringTable.GetString(85844), command)
        If command.Equals("") Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(85850), StringTable.StringTable.GetString(85868), command)
        End If
        If command.Equals("") Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(85874), StringTable.StringTable.GetString(85900), command)
        End If

        ' Both removals happen before SanitizeResponse, and command skips CollapseRepeats in this
        ' builder.
        command = command.Replace(StringTable.StringTable.GetString(85908), "")
        command = command.Replace(StringTable.StringTable.GetString(85916), "")
        command = SanitizeResponse(command)
        command = TrimUnwantedEdges(command)
        ' Five delimiter pairs are tried in turn for company, the first non-empty result winning;
        ' the VB = comparison also treats Nothing as empty.
        TryExtractBetween(reply, StringTable.StringTable.GetString(85924), StringTable.StringTable.GetString(85934), company)
        If company = "" Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(85946), StringTable.StringTable.GetString(85956), company)
        End If
        If company = "" Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(85964), StringTable.StringTable.GetString(85976), company)
        End If
        If company = "" Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(85984), StringTable.StringTable.GetString(85994), company)
        End If
        If company = "" Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(86000), StringTable.StringTable.GetString(86012), company)
        End If

        company = company.Replace(StringTable.StringTable.GetString(86018), "").Replace(StringTable.StringTable.GetString(86024), StringTable.StringTable.GetString(86030)).Trim()

        company = SanitizeResponse(company)
        company = CollapseRepeats(company).Trim()
        company = TrimResponsePrefix(company).Trim()

        ' Two delimiter pairs are tried for product_description, the second only when the first
        ' yields nothing.
        TryExtractBetween(reply, StringTable.StringTable.GetString(86036), StringTable.StringTable.GetString(86050), product_description)
        If product_description = "" Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(86056), StringTable.StringTable.GetString(86070), product_description)
        End If

        product_description = SanitizeResponse(product_description)
        product_description = TrimUnwantedEdges(product_description).Replace(StringTable.StringTable.GetString(86076), "")
        product_description = CollapseRepeats(product_description).Trim()

        ' g_product_description is extracted on its own and cleaned without CollapseRepeats or a
        ' final Trim.
        TryExtractBetween(reply, StringTable.StringTable.GetString(86082), StringTable.StringTable.GetString(86094), g_product_description)
        g_product_description = SanitizeResponse(g_product_description)
        g_product_description = TrimUnwantedEdges(g_product_description).Replace(StringTable.StringTable.GetString(86100), "")

        ' The ordinal comparison sees product_description after CollapseRepeats and Trim but
        ' g_product_description without them, so text that differs only in what those two steps
        ' change gives the second status.
        If product_description.Equals(g_product_description) Then
            status = StringTable.StringTable.GetString(86106)
        Else
            status = StringTable.StringTable.GetString(86112)
        End If
        result = ""
        result &= StringTable.StringTable.GetString(86118) & entryNo & StringTable.StringTable.GetString(86136) & status & StringTable.StringTable.GetString(86142) & entryNo & StringTable.StringTable.GetString(86162)
        result &= StringTable.StringTable.GetString(86168) & entryNo & StringTable.StringTable.GetString(86180) & command & StringTable.StringTable.GetString(86186) & entryNo & StringTable.StringTable.GetString(86200)
        result &= StringTable.StringTable.GetString(86206) & entryNo & StringTable.StringTable.GetString(86220) & company & StringTable.StringTable.GetString(86226) & entryNo & StringTable.StringTable.GetString(86242)
        result &= StringTable.StringTable.GetString(86248) & entryNo & StringTable.StringTable.GetString(86264) & product_description & StringTable.StringTable.GetString(86270) & entryNo & StringTable.StringTable.GetString(86288)

        result &= StringTable.StringTable.GetString(86294)

        ' As in the other builders, LastResult changes only when a full report is returned.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(86342)
        Return result
    End Function
    ''' <summary>
    ''' Builds a report of status, product_description, company and info from two markers. info and
    ''' status come from the text after the first marker, before the second is looked for;
    ''' product_description and company come only from the text after the second.
    ''' </summary>
    Private Function BuildSimpleReport(ByVal entryNo As Integer, ByVal reply As String) As String
        Dim status As String
        Dim result As String
        Dim company As String = ""
        Dim product_description As String = ""
        Dim info As String = ""
        Dim idx As Integer = 0

        idx = reply.IndexOf(StringTable.StringTable.GetString(86352))
        If idx < 0 Then
            Return StringTable.StringTable.GetString(86376)
        End If
        reply = reply.Substring(idx)

        TryExtractBetween(reply, StringTable.StringTable.GetString(86420), StringTable.StringTable.GetString(86444), info)
        info = SanitizeResponse(info)
        info = TrimUnwantedEdges(info).Replace(StringTable.StringTable.GetString(86450), "")
        info = CollapseRepeats(info).Trim()

        ' status is decided before the second marker check, but if that marker is missing the
        ' message return discards it.
        If info.Equals(StringTable.StringTable.GetString(86456)) Then
            status = StringTable.StringTable.GetString(86462)
        Else
            status = StringTable.StringTable.GetString(86468)
        End If

        ' Cutting reply here keeps the marker at its start, so the searches below can match text
        ' that begins at the marker itself.
        idx = reply.IndexOf(StringTable.StringTable.GetString(86474))
        If idx < 0 Then
            Return StringTable.StringTable.GetString(86492)
        End If
        reply = reply.Substring(idx)

        TryExtractBetween(reply, StringTable.StringTable.GetString(86536), StringTable.StringTable.GetString(86552), product_description)
        product_description = SanitizeResponse(product_description)
        ' product_description skips CollapseRepeats in this builder, unlike in the other two.
        product_description = TrimUnwantedEdges(product_description)

        ' Two delimiter pairs are tried for company, the second only when the first leaves it
        ' empty.
        TryExtractBetween(reply, StringTable.StringTable.GetString(86558), StringTable.StringTable.GetString(86574), company)
        If company = "" Then
            TryExtractBetween(reply, StringTable.StringTable.GetString(86584), StringTable.StringTable.GetString(86600), company)
        End If
        ' Both texts are deleted here, whereas the other builders swap the second one for a
        ' replacement text.
        company = company.Replace(StringTable.StringTable.GetString(86612), "").Replace(StringTable.StringTable.GetString(86618), "").Trim()

        company = SanitizeResponse(company)
        company = CollapseRepeats(company).Trim()
        company = TrimResponsePrefix(company).Trim()

        result = ""
        result &= StringTable.StringTable.GetString(86624) & entryNo & StringTable.StringTable.GetString(86642) & status & StringTable.StringTable.GetString(86648) & entryNo & StringTable.StringTable.GetString(86668)
        result &= StringTable.StringTable.GetString(86674) & entryNo & StringTable.StringTable.GetString(86686) & product_description & StringTable.StringTable.GetString(86692) & entryNo & StringTable.StringTable.GetString(86706)
        result &= StringTable.StringTable.GetString(86712) & entryNo & StringTable.StringTable.GetString(86726) & company & StringTable.StringTable.GetString(86732) & entryNo & StringTable.StringTable.GetString(86748)
        result &= StringTable.StringTable.GetString(86754) & entryNo & StringTable.StringTable.GetString(86770) & info & StringTable.StringTable.GetString(86776) & entryNo & StringTable.StringTable.GetString(86794)

        ' A closing text follows the four labelled lines, as in the other two builders.
        result &= StringTable.StringTable.GetString(86800)

        ' LastResult is set only on this success path, after both marker checks have passed.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(86872)
        Return result
    End Function
End Class
End Namespace

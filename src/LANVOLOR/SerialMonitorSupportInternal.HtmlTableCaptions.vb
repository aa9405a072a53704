' Three private functions that each turn an HTML fragment holding a table into a block of text
' tagged with a table number. Each one finds "<table" and then narrows the string with repeated
' IndexOf and Substring cuts. It pulls caption, title, header or detail text through
' TryExtractBetween and cleans each piece with SanitizeResponse, TrimUnwantedEdges,
' CollapseRepeats and TrimResponsePrefix. The pieces are then wrapped in StringTable strings with
' tableNo placed next to each wrapper, and the block ends with a line break. A missing marker
' returns an empty string, except in ParseSecondFormat, where a missing "</table>" returns a fixed
' Korean message; ParseThirdFormat falls back to ParseSecondFormat when no "<caption>" follows the
' table start.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


    Private Function ParseFirstTableFormat(tableNo As Integer, html As String) As String
        Dim pos As Integer
        Dim title, temp1, temp2, temp3, infoText As String
        Dim caption As String = ""
        title = ""
        Dim detail As String = ""
        temp2 = ""
        infoText = ""
        temp3 = ""
        Dim header As String = ""
        temp1 = ""
        pos = 0
        pos = html.IndexOf("<table")
        If pos < 0 Then
            Return "" 'not found header table. exit
        End If
        ' The text before the table is dropped, so later searches cannot match earlier markup; for
        ' example "ab<table x>" gives pos 2 and leaves "<table x>".
        html = html.Substring(pos)
        pos = html.IndexOf(">")
        If pos < 0 Then
            Return "" 'not found tag end
        End If
        html = html.Substring(pos + 1)
        pos = html.IndexOf("<caption>")
        If pos < 0 Then
            Return "" 'not found table caption start
        End If
        ' Caption is the content of the caption element.
        TryExtractBetween(html, "<caption>", "</caption>", caption)
        ' The caption is extracted and cleaned before the "</caption>" check below, so a caption
        ' without a closing tag still ends the function with an empty string.
        caption = SanitizeResponse(caption)
        caption = TrimUnwantedEdges(caption)
        pos = html.IndexOf("</caption>")
        If pos < 0 Then
            Return "" 'not found table caption end
        End If
        ' The remaining text starts with "</caption>"; "<root>" is then put in front before the
        ' searches below.
        html = html.Substring(pos)
        html = "<root>" & html
        ' Two attribute spellings are tried, first quoted and then unquoted; the second search
        ' runs only when the first left title empty.
        TryExtractBetween(html, "<span class=""important2"">", "</span>", title)
        If title.Equals("") Then
            TryExtractBetween(html, "<span class=important2>", "</span>", title)
        End If
        title = title.Replace("<Bold>", "")
        title = title.Replace("#", "").Replace(vbCrLf, "").Trim
        title = SanitizeResponse(title)
        title = CollapseRepeats(title).Trim
        title = TrimResponsePrefix(title).Trim
        ' Because the cut above kept "</caption>" at the front, this first "</caption>" is the one
        ' that closed the caption, so detail spans from the caption's end to the next "<h3>".
        TryExtractBetween(html, "</caption>", "<h3>", detail)
        detail = SanitizeResponse(detail)
        detail = TrimUnwantedEdges(detail).Replace("#", "")
        detail = CollapseRepeats(detail).Trim
        If detail.Equals("") Then
            infoText = ""
        Else
            infoText = ""
        End If
        Dim instxt As String = ""
        ' Each of the four fields (infoText, caption, title, detail) sits between an opening and a
        ' closing StringTable string, and tableNo follows each of them, so every field is labelled
        ' with the same table number.
        instxt = instxt & StringTable.GetString(191678) & tableNo & StringTable.GetString(191696) & infoText & StringTable.GetString(191702) & tableNo & StringTable.GetString(191722)
        instxt = instxt & StringTable.GetString(191728) & tableNo & StringTable.GetString(191740) & caption & StringTable.GetString(191746) & tableNo & StringTable.GetString(191760)
        instxt = instxt & StringTable.GetString(191766) & tableNo & StringTable.GetString(191780) & title & StringTable.GetString(191786) & tableNo & StringTable.GetString(191802)
        instxt = instxt & StringTable.GetString(191808) & tableNo & StringTable.GetString(191824) & detail & StringTable.GetString(191830) & tableNo & StringTable.GetString(191848)
        instxt = instxt & vbCrLf
        Monitoring.SessionState.LastResult = "test 47"
        Return instxt
    End Function


    Private Function ParseSecondFormat(tableNo As Integer, html As String) As String
        Dim pos As Integer
        Dim title, temp1, temp2, temp3, body, caption, captionText As String
        Dim temp4 As String = ""
        title = ""
        captionText = ""
        temp2 = ""
        caption = ""
        temp3 = ""
        Dim header As String = ""
        temp1 = ""
        pos = 0

        'find table start
        body = html
        ' html itself is not changed; body holds the working copy that is cut down step by step.
        pos = body.IndexOf("<table")
        If pos < 0 Then
            Return "" 'not found table start tag
        End If
        body = body.Substring(pos)
        'find table end
        pos = body.IndexOf("</table>")
        If pos < 0 Then
            Return "옵션정보 없음."
        End If
        ' body now starts at "</table>", so the caption, "<h3>" and "</thead>" searches below look
        ' only at markup after the table's end.
        body = body.Substring(pos)
        TryExtractBetween(body, "<caption>", "</caption>", captionText)
        captionText = SanitizeResponse(captionText)
        captionText = TrimUnwantedEdges(captionText).Replace("#", "")
        captionText = CollapseRepeats(captionText).Trim
        ' Exactly one of caption and captionText carries text in the output: the fixed Korean text
        ' when no caption was found, and otherwise the cleaned caption.
        If captionText.Equals("") Then
            caption = "상품옵션 입니다."
        Else
            caption = ""
        End If
        'find table caption start
        pos = body.IndexOf("<h3>")
        If pos < 0 Then
            Return "" 'not found table caption start
        End If
        body = body.Substring(pos)
        'find table caption end
        pos = body.IndexOf("</h3>")
        If pos < 0 Then
            Return "" 'not found table caption end
        End If
        body = body.Substring(pos + 1)

        'find table header end
        pos = body.IndexOf("</thead>")
        If pos < 0 Then
            Return "" 'not found table header end
        End If
        ' header is everything before the first "</thead>" after "</h3>"; it is used as the select
        ' name.
        header = body.Substring(0, pos)
        If header.IndexOf("<span class=""mul"">") >= 0 Then
            ' The search runs on body, not header; body then starts just past the "<" of the first
            ' "</span>", and header becomes the text up to the second "</span>".
            pos = body.IndexOf("</span>") 'nested select. start delete
            If pos < 0 Then
                Return "" 'not found span end tag
            End If
            body = body.Substring(pos + 1)
            pos = body.IndexOf("</span>")
            If pos < 0 Then
                Return "" 'not found span end tag
            End If
            header = body.Substring(0, pos)
        End If

        header = SanitizeResponse(header)
        header = TrimUnwantedEdges(header) 'select name
        'find table header end
        pos = body.IndexOf("</thead>")
        If pos < 0 Then
            Return "" 'not found table header end
        End If
        body = body.Substring(pos + 1)
        'get caption: First/Second
        TryExtractBetween(body, "<caption>", "</caption>", title)
        If title.Equals("") Then
            TryExtractBetween(body, "<caption>", "</caption>", title)
        End If
        ' Cuts at the first "(", then at "&amp", then at "mul", in that order; "Size (XL)" becomes
        ' "Size " before the trim below.
        If title.IndexOf("(") >= 0 Then
            pos = title.IndexOf("(")
            title = title.Substring(0, pos)
        End If
        If title.IndexOf("&amp") >= 0 Then
            pos = title.IndexOf("&amp")
            title = title.Substring(0, pos)
        End If
        If title.IndexOf("mul") >= 0 Then
            pos = title.IndexOf("mul")
            title = title.Substring(0, pos)
        End If
        ' Double quotes and CRLF pairs are removed before cleaning, so quoted option names come
        ' out bare.
        title = title.Replace("""", "").Replace(vbCrLf, "").Trim
        title = SanitizeResponse(title)
        title = CollapseRepeats(title).Trim
        title = TrimResponsePrefix(title).Trim
        Dim instxt As String = ""
        instxt = instxt & StringTable.GetString(192552) & tableNo & StringTable.GetString(192570) & caption & StringTable.GetString(192576) & tableNo & StringTable.GetString(192596)
        instxt = instxt & StringTable.GetString(192602) & tableNo & StringTable.GetString(192614) & header & StringTable.GetString(192620) & tableNo & StringTable.GetString(192634)
        instxt = instxt & StringTable.GetString(192640) & tableNo & StringTable.GetString(192654) & title & StringTable.GetString(192660) & tableNo & StringTable.GetString(192676)
        ' captionText comes from the caption element found after "</table>", while title comes
        ' from the one after "</thead>"; both are written out.
        instxt = instxt & StringTable.GetString(192682) & tableNo & StringTable.GetString(192698) & captionText & StringTable.GetString(192704) & tableNo & StringTable.GetString(192722)
        instxt = instxt & vbCrLf
        Monitoring.SessionState.LastResult = StringTable.GetString(192800)
        Return instxt
    End Function


    Private Function ParseThirdFormat(tableNo As Integer, html As String) As String
        Dim pos As Integer
        Dim title, temp1, temp2, temp3, body, caption, captionText As String
        Dim temp4 As String = ""
        title = ""
        captionText = ""
        temp2 = ""
        caption = ""
        temp3 = ""
        Dim header As String = ""
        temp1 = ""
        pos = 0
        body = html
        pos = body.IndexOf("<table")
        If pos < 0 Then
            Return "" 'not found table start tag
        End If
        body = body.Substring(pos)
        ' The check looks only at text after "<table", but the original html is passed on, and
        ' ParseSecondFormat finds "<table" again by itself.
        If body.IndexOf("<caption>") < 0 Then
            Return ParseSecondFormat(tableNo, html)
        End If
        'find table start
        pos = body.IndexOf(">")
        If pos < 0 Then
            Return ""
        End If
        body = body.Substring(pos + 1)
        pos = body.IndexOf("</thead>")
        If pos < 0 Then
            Return "" 'not found table header end
        End If
        ' Here no "</h3>" step comes first, so header runs from the end of the "<table" tag to the
        ' first "</thead>".
        header = body.Substring(0, pos)
        If header.IndexOf("<span class=""mul"">") >= 0 Then
            pos = body.IndexOf("</span>") 'nested select. start delete
            If pos < 0 Then
                Return "" 'not found span end tag
            End If
            body = body.Substring(pos + 1)
            pos = body.IndexOf("</span>")
            If pos < 0 Then
                Return "" 'not found span end tag
            End If
            header = body.Substring(0, pos)
        End If

        header = SanitizeResponse(header)
        header = TrimUnwantedEdges(header) 'select name
        'find table header end
        pos = body.IndexOf("</thead>")
        If pos < 0 Then
            Return "" 'not found table header end
        End If
        body = body.Substring(pos + 1)
        'get First caption/ two types
        TryExtractBetween(body, "<caption>", "</caption>", title)
        If title.Equals("") Then
            TryExtractBetween(body, "<caption>", "</caption>", title)
        End If
        title = title.Replace("""", "").Replace(vbCrLf, "").Trim
        title = SanitizeResponse(title)
        title = CollapseRepeats(title).Trim
        title = TrimResponsePrefix(title).Trim

        'find table caption end
        TryExtractBetween(body, "<caption>", "</caption>", captionText)
        captionText = SanitizeResponse(captionText)
        captionText = TrimUnwantedEdges(captionText).Replace("#", "")
        captionText = CollapseRepeats(captionText).Trim
        If captionText.Equals("") Then
            caption = "상품옵션 입니다."
        Else
            caption = ""
        End If


        Dim instxt As String = ""
        ' The output has the same four-field layout as ParseSecondFormat, but with its own
        ' StringTable entries, so the two formats can be told apart in the result.
        instxt = instxt & StringTable.GetString(193230) & tableNo & StringTable.GetString(193248) & caption & StringTable.GetString(193254) & tableNo & StringTable.GetString(193274)
        instxt = instxt & StringTable.GetString(193280) & tableNo & StringTable.GetString(193292) & header & StringTable.GetString(193298) & tableNo & StringTable.GetString(193312)
        instxt = instxt & StringTable.GetString(193318) & tableNo & StringTable.GetString(193332) & title & StringTable.GetString(193338) & tableNo & StringTable.GetString(193354)
        instxt = instxt & StringTable.GetString(193360) & tableNo & StringTable.GetString(193376) & captionText & StringTable.GetString(193382) & tableNo & StringTable.GetString(193400)
        instxt = instxt & vbCrLf
        Monitoring.SessionState.LastResult = StringTable.GetString(193478)
        Return instxt
    End Function

End Class
End Namespace

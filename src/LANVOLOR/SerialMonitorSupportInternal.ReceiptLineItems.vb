' Builds one tagged receipt-line record from a block of tag-delimited terminal text.
' ExtractReceiptLine reads the product code, description, discount text, quantity or VAT code from
' the source. Each value goes through the same helper chain: TryExtractBetween, then
' SanitizeResponse, CollapseRepeats and usually TrimUnwantedEdges. The description pieces are
' joined with a ChrW(65292) separator, and markers in the source then choose a parameter name and
' an amount label. The result is a string of bracketed fields numbered by protocolIndex, or a
' short fallback word when no description survives.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


#Region "Support del Terminale"

    ''' <summary>
    ''' protocolIndex only numbers the output tags, so index 2 gives [Quantita2]...[/Quantita2]. On
    ''' the tagged path the method also writes Monitoring.SessionState.LastResult.
    ''' </summary>
    Private Function ExtractReceiptLine(ByVal protocolIndex As Integer, ByVal source As String) As String
        Dim pos As Integer, description, vatValue, descriptionHead, baseDescription, amountInfo, lineAmount, paramName, quantity, result As String
        Dim productCode As String = ""
        description = ""
        quantity = ""
        amountInfo = ""
        paramName = ""
        baseDescription = ""
        Dim temp = ""
        lineAmount = ""

        pos = 0
        'Recupera ID
        TryExtractBetween(source, "<price>", "</price>", productCode)
        productCode = SanitizeResponse(productCode)
        productCode = productCode.Replace("<price>", "").Replace("</price>", "").Trim
        productCode = CollapseRepeats(productCode).Trim
        productCode = TrimUnwantedEdges(productCode)

        ' The price tag is tried first, and the perunita tag fills productCode only when the price
        ' pass leaves it empty.
        If productCode.Equals("") Then
            TryExtractBetween(source, "<perunita>", "</perunita>", productCode)
            productCode = SanitizeResponse(productCode)
            productCode = productCode.Replace("<perunita>", "").Replace("</perunita>", "").Trim
            productCode = CollapseRepeats(productCode).Trim
            productCode = TrimUnwantedEdges(productCode)
        End If

        vatValue = ""
        descriptionHead = ""
        TryExtractBetween(source, "<description>", "</description>", description)
        description = SanitizeResponse(description)
        ' Leftover description tags become the separator so their text cannot run into
        ' neighbouring words before repeats are collapsed.
        description = description.Replace("<description>", ChrW(65292)).Replace("</description>", ChrW(65292)).Trim
        description = CollapseRepeats(description).Trim

        pos = description.IndexOf("</vatValue>")

        ' When a closing vatValue tag is present, the text before it is kept as the head and
        ' merged with the cleaned VAT value, replacing the raw description.
        If pos >= 0 Then
            TryExtractBetween(description, "<vatValue>", "</vatValue>", temp)
            descriptionHead = description.Substring(0, pos)
            temp = CleanDelimitedValue(temp)
            vatValue = temp
            description = MergeUniqueLines(vatValue, descriptionHead)
        End If

        baseDescription = description

        ' Text containing "Reparto: 001" is kept as is, and any other description goes through
        ' CleanLine.
        If baseDescription.IndexOf("Reparto: 001") >= 0 Then
        Else
            baseDescription = CleanLine(baseDescription)
        End If

        ' From here description holds the discount block, not the product description.
        TryExtractBetween(source, "<discount>", "</discount>", description)
        ' Only this source and discount combination may override productCode with the slice that
        ' starts at "[Lordo". And evaluates all three tests.
        If source.IndexOf("F126305") >= 0 And description.IndexOf("11.00") >= 0 And description.IndexOf("PEZZI]") >= 0 Then
            pos = description.IndexOf("[Lordo")
            Dim endPos As Integer
            endPos = description.LastIndexOf("[Nett")

            ' If "[Lordo" does not come before the last "[Nett", the slice end becomes the text
            ' end. For example, pos 40 and endPos 12 set endPos to the length, and a missing
            ' "[Lordo" (pos -1) still skips the slice.
            If pos >= endPos Then endPos = description.Length
            If pos < 0 Or pos >= endPos Then
            Else
                temp = description.Substring(pos, endPos - pos)
                temp = SanitizeResponse(temp)
                temp = TrimUnwantedEdges(temp)
                ' Only a cleaned slice of 9 to 13 characters replaces the code, so a length of 8
                ' or 14 keeps the earlier value.
                If temp.Length >= 9 And temp.Length <= 13 Then productCode = temp
            End If
        End If

        description = SanitizeResponse(description)
        description = description.Replace("[Lordo:  0,6 +", ChrW(65292)).Replace(" = [Netto:", ChrW(65292)).Trim
        description = CollapseRepeats(description).Trim
        ' Everything up to and including the first closing bracket is dropped, so "[x] rest" keeps
        ' "rest" after trimming.
        pos = description.IndexOf("]")

        If pos >= 0 Then
            description = description.Substring(pos + 1).Replace("<discount>", ChrW(65292))
            description = CollapseRepeats(description).Trim
        End If

        ' Discount text already found in the base description is cleared to avoid repeating it. An
        ' empty discount also matches at index 0.
        If baseDescription.IndexOf(description) >= 0 Then
            description = ""
        End If

        description = baseDescription & ChrW(65292) & description
        description = SanitizeResponse(description)
        description = CollapseRepeats(description).Trim

        ' The fallback words are returned without tags and leave LastResult unchanged.
        If description.Equals("") Then
            If source.IndexOf("SCONTO A BUONI") >= 0 Then
                Return "buono"
            Else
                Return "prezzo non noto"
            End If
        Else
            'Sconto/Maggiorazione
            TryExtractBetween(source, "<discount_ration>", "</discount_ration>", lineAmount)
            lineAmount = lineAmount.Replace("<discount_ration>", "")
            lineAmount = SanitizeResponse(lineAmount)
            lineAmount = lineAmount.Replace(vbCrLf, " ").Replace(vbLf, " ").Trim
            lineAmount = CollapseRepeats(lineAmount).Trim
            ' The product code is removed from the amount both as is and with spaces stripped, so
            ' code "AB 12" also removes "AB12".
            If Not productCode.Equals("") AndAlso (lineAmount.IndexOf(productCode) >= 0 Or lineAmount.IndexOf(productCode.Replace(" ", "")) >= 0) Then
                lineAmount = lineAmount.Replace(productCode, "").Replace(productCode.Replace(" ", ""), "")
                lineAmount = CollapseRepeats(lineAmount).Trim
            End If
            If lineAmount.IndexOf("aline:") >= 0 Then
                amountInfo = "Sconto percentuale"
                paramName = "Sconto1"
                lineAmount = lineAmount.Replace("aline: ", "")
                lineAmount = CollapseRepeats(lineAmount).Trim
            End If
            If Not lineAmount.Equals("") Then
                pos = lineAmount.IndexOf("Taxpayer number: ")
                ' When the taxpayer label appears, only the text after it is kept.
                If pos >= 0 Then lineAmount = lineAmount.Substring(pos).Replace("Taxpayer number: ", "")
                description = description & " " & lineAmount
                description = CollapseRepeats(description)
            End If

            TryExtractBetween(source, "<vatCode>", "</vatCode>", quantity)
            quantity = SanitizeResponse(quantity)
            quantity = quantity.Replace("<vatCode>", "").Replace("</vatCode>", "").Trim
            quantity = TrimUnwantedEdges(quantity)
            quantity = CollapseRepeats(quantity).Trim

            ' With no VAT code, quantity falls back to the quantity tag, then stepValue, then "1",
            ' and paramName becomes CodIVA. With a VAT code, quantity holds that code and
            ' paramName becomes stepValue.
            If quantity.Replace("<vatCode>", "").Replace("</vatCode>", "").Equals("") Then
                paramName = "CodIVA"
                TryExtractBetween(source, "<quantity>", "</quantity>", quantity)
                If quantity.Equals("") Then TryExtractBetween(source, "<stepValue>", "</stepValue>", quantity)
                If quantity.Equals("") Then quantity = "1"
                quantity = TrimUnwantedEdges(quantity)
                quantity = CollapseRepeats(quantity).Trim
            Else
                paramName = "stepValue"
            End If

            'Sconto a buoni
            pos = source.IndexOf("SCONTO A BUONI")
            ' Later markers override earlier choices. Buono replaces CodIVA or stepValue, and a
            ' lineDescription tag (searched after removing discount tags) replaces both with
            ' revocabonus and sets amountInfo to MATRICOLA.
            If pos >= 0 Then
                paramName = "Buono"
            End If

            pos = source.Replace("<discount>", "").IndexOf("<lineDescription>")
            If pos >= 0 Then
                amountInfo = "MATRICOLA"
                paramName = "revocabonus"
            End If


            result = ""
            ' Fields are appended in a fixed order: parameter, code, description, quantity, amount
            ' label and amount, followed by a CRLF.
            result = result & "[NomeParam" & protocolIndex & "]" & paramName & "[/NomeParam" & protocolIndex & "]"
            result = result & "[CodiceProdotto" & protocolIndex & "]" & productCode & "[/CodiceProdotto" & protocolIndex & "]"
            result = result & "[DescrizioneProdotto" & protocolIndex & "]" & description & "[/DescrizioneProdotto" & protocolIndex & "]"
            result = result & "[Quantita" & protocolIndex & "]" & quantity & "[/Quantita" & protocolIndex & "]"
            result = result & "[DatiImportoRiga" & protocolIndex & "]" & amountInfo & "[/DatiImportoRiga" & protocolIndex & "]"
            result = result & "[ImportoRiga" & protocolIndex & "]" & lineAmount & "[/ImportoRiga" & protocolIndex & "]"
            result = result & vbCrLf
            ' This status is set on every tagged result.
            Monitoring.SessionState.LastResult = "sconto non trovato"
            Return result

        End If

    End Function

#End Region

End Class
End Namespace

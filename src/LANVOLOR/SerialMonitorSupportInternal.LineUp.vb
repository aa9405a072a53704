Imports System.Text
Imports System.Text.RegularExpressions

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Code page of the printer text (Korean, KS C 5601 / CP949).
    ''' </summary>
    Private Const PrinterCodePage As Integer = 949

    ''' <summary>
    ''' Telephone numbers as printed: area or mobile prefix, then two groups, with or without
    ''' dashes, dots or spaces (02-123-4567, 010-1234-5678, 0504-123-4567).
    ''' </summary>
    Private Shared ReadOnly PhonePattern As New Regex("(?<![0-9])0[0-9]{1,3}[-. ]?[0-9]{3,4}[-. ]?[0-9]{4}(?![0-9])")

    ''' <summary>
    ''' Turns one captured block into tagged text. The printer's bytes (ESC/POS) are decoded, or the
    ''' text handed over by message (copyData) is taken as it is; the text is then lined up, one
    ''' printed line a line: tabs become spaces, runs of spaces one space, and blank lines and
    ''' ruled lines go. The result is
    ''' &lt;DATAn&gt;&lt;TEL&gt;numbers&lt;/TEL&gt;&lt;TEXT&gt;lines&lt;/TEXT&gt;&lt;/DATAn&gt;
    ''' with n the block number, the telephone numbers found in the text (comma separated, in
    ''' order) and the lines joined by CRLF. A block with no text gives "".
    ''' </summary>
    Private Function GetStrToLineUpAndCleanup(ByVal blockNo As Integer, ByVal printBytes As Byte(), ByVal copyData As String) As String
        Dim text As String

        If copyData Is Nothing OrElse copyData.Equals("") Then
            text = DecodePrintBytes(printBytes)
        Else
            text = copyData
        End If

        Dim lines As New List(Of String)
        For Each printedLine As String In text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10))
            Dim line As String = FilterControlChars(printedLine.Replace(vbTab, " "))
            line = CollapseRepeats(line)
            If line.Equals("") OrElse IsRuledLine(line) Then Continue For
            lines.Add(line)
        Next

        If lines.Count = 0 Then Return ""

        Dim lineText As String = String.Join(vbCrLf, lines)
        Dim phones As New List(Of String)
        For Each found As Match In PhonePattern.Matches(lineText)
            If Not phones.Contains(found.Value) Then phones.Add(found.Value)
        Next

        Return "<DATA" & blockNo & ">" &
               "<TEL>" & String.Join(",", phones) & "</TEL>" &
               "<TEXT>" & lineText & "</TEXT>" &
               "</DATA" & blockNo & ">"
    End Function

    ''' <summary>
    ''' The printable text of the bytes sent to a receipt printer: ESC/POS commands (ESC, GS, FS
    ''' and DLE sequences with their parameters and image or barcode data) are left out, line feed
    ''' and form feed end a line, and the rest is read in the printer's code page.
    ''' </summary>
    Private Function DecodePrintBytes(ByVal printBytes As Byte()) As String
        If printBytes Is Nothing Then Return ""

        Dim textBytes As New List(Of Byte)(printBytes.Length)
        Dim i As Integer = 0

        While i < printBytes.Length
            Dim b As Byte = printBytes(i)
            Select Case b
                Case &H1B, &H1D, &H1C, &H10
                    i += Math.Max(1, EscPosCommandLength(printBytes, i))
                Case &HA, &HC
                    textBytes.Add(&HA)
                    i += 1
                Case &HD, &H9
                    textBytes.Add(b)
                    i += 1
                Case Is < &H20, &H7F
                    i += 1
                Case Else
                    textBytes.Add(b)
                    i += 1
            End Select
        End While

        Return Encoding.GetEncoding(PrinterCodePage).GetString(textBytes.ToArray())
    End Function

    ''' <summary>
    ''' Length in bytes of the ESC/POS command that starts at start (ESC, GS, FS or DLE), its
    ''' parameters and data included; never past the end of data.
    ''' </summary>
    Private Function EscPosCommandLength(ByVal data As Byte(), ByVal start As Integer) As Integer
        Dim remain As Integer = data.Length - start
        If remain < 2 Then Return remain

        Dim prefix As Byte = data(start)
        Dim cmd As Char = ChrW(data(start + 1))
        Dim length As Integer = 2

        ' Byte at offset k from start, 0 past the end.
        Dim at As Func(Of Integer, Integer) = Function(k As Integer) If(start + k < data.Length, CInt(data(start + k)), 0)

        Select Case prefix
            Case &H1B   ' ESC
                Select Case cmd
                    Case "@"c, "2"c, "<"c, "L"c, "S"c, "i"c, "m"c, "v"c
                        length = 2
                    Case "$"c, "\"c, "B"c
                        length = 4
                    Case "*"c
                        Dim dots As Integer = at(3) + at(4) * 256
                        length = 5 + dots * If(at(2) >= 32, 3, 1)
                    Case "p"c
                        length = 5
                    Case "c"c
                        length = 4
                    Case "W"c
                        length = 10
                    Case "D"c
                        ' Tab positions, ended by NUL.
                        length = 2
                        While start + length < data.Length AndAlso data(start + length) <> 0
                            length += 1
                        End While
                        length += 1
                    Case "&"c
                        ' User-defined characters: height y, codes c1 to c2, each with its width x and y * x bytes.
                        Dim y As Integer = at(2)
                        length = 5
                        For c As Integer = at(3) To at(4)
                            Dim x As Integer = at(length)
                            length += 1 + y * x
                            If start + length >= data.Length Then Exit For
                        Next
                    Case Else
                        length = 3
                End Select

            Case &H1D   ' GS
                Select Case cmd
                    Case ":"c
                        length = 2
                    Case "$"c, "L"c, "P"c, "W"c, "\"c
                        length = 4
                    Case "("c
                        length = 5 + at(3) + at(4) * 256
                    Case "*"c
                        length = 4 + at(2) * at(3) * 8
                    Case "^"c
                        length = 5
                    Case "g"c
                        length = 6
                    Case "V"c
                        length = If(at(2) >= 65, 4, 3)
                    Case "k"c
                        If at(2) <= 6 Then
                            ' Barcode data ended by NUL.
                            length = 3
                            While start + length < data.Length AndAlso data(start + length) <> 0
                                length += 1
                            End While
                            length += 1
                        Else
                            length = 4 + at(3)
                        End If
                    Case "v"c
                        length = 8 + (at(4) + at(5) * 256) * (at(6) + at(7) * 256)
                    Case "8"c
                        length = 7 + at(3) + at(4) * 256 + at(5) * 65536 + at(6) * 16777216
                    Case Else
                        length = 3
                End Select

            Case &H1C   ' FS
                Select Case cmd
                    Case "&"c, "."c
                        length = 2
                    Case "S"c, "p"c
                        length = 4
                    Case "2"c
                        length = 4 + 72
                    Case Else
                        length = 3
                End Select

            Case &H10   ' DLE
                length = If(data(start + 1) = &H14, 5, 3)
        End Select

        Return Math.Min(length, remain)
    End Function

    ''' <summary>
    ''' The line without control characters.
    ''' </summary>
    Private Function FilterControlChars(ByVal line As String) As String
        Dim sb As New StringBuilder(line.Length)
        For Each c As Char In line
            If Not Char.IsControl(c) Then sb.Append(c)
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' A line drawn only with rule characters (-, =, *, _, ~, ., #, box lines), as between the
    ''' parts of a receipt.
    ''' </summary>
    Private Function IsRuledLine(ByVal line As String) As Boolean
        For Each c As Char In line
            If "-=*_~.# ─━═".IndexOf(c) < 0 Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Lines of first, then the lines of second that first lacks; each line trimmed, blank lines
    ''' and repeats left out, joined by CRLF.
    ''' </summary>
    Private Function MergeUniqueLines(ByVal first As String, ByVal second As String) As String
        Dim lines As New List(Of String)

        For Each part As String In New String() {first, second}
            If part Is Nothing Then Continue For
            For Each line As String In part.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10))
                Dim trimmed As String = line.Trim()
                If trimmed.Length > 0 AndAlso Not lines.Contains(trimmed) Then lines.Add(trimmed)
            Next
        Next

        Return String.Join(vbCrLf, lines)
    End Function

    ''' <summary>
    ''' A value the printer wrapped over several lines, as one line: the trimmed lines joined by a
    ''' space.
    ''' </summary>
    Private Function MergeWrappedLines(ByVal text As String) As String
        Dim lines As New List(Of String)

        For Each line As String In text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10))
            If line.Trim().Length > 0 Then lines.Add(line.Trim())
        Next

        Return String.Join(" ", lines)
    End Function

    ''' <summary>
    ''' The text between &lt;tag&gt; and the next &lt;/tag&gt;, the tag's case not minded; "" when
    ''' either is missing.
    ''' </summary>
    Private Function ExtractTaggedValue(ByVal text As String, ByVal tag As String) As String
        If text Is Nothing Then Return ""

        Dim openTag As String = "<" & tag & ">"
        Dim closeTag As String = "</" & tag & ">"
        Dim valueStart As Integer = text.IndexOf(openTag, StringComparison.OrdinalIgnoreCase)
        If valueStart < 0 Then Return ""
        valueStart += openTag.Length

        Dim valueEnd As Integer = text.IndexOf(closeTag, valueStart, StringComparison.OrdinalIgnoreCase)
        If valueEnd < 0 Then Return ""

        Return text.Substring(valueStart, valueEnd - valueStart)
    End Function

    ''' <summary>
    ''' Starting values for a parser, taken from the message: kind is its first line, status its
    ''' last (both trimmed, "" for an empty message).
    ''' </summary>
    Private Sub ClassifyMessage(ByVal message As String, ByRef kind As String, ByRef status As String)
        Dim lines As New List(Of String)

        If message IsNot Nothing Then
            For Each line As String In message.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10))
                If line.Trim().Length > 0 Then lines.Add(line.Trim())
            Next
        End If

        If lines.Count = 0 Then
            kind = ""
            status = ""
        Else
            kind = lines(0)
            status = lines(lines.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Hidden-string call form of the parsers: the strings are not in the tree, so every key
    ''' answers "" (as StringTable does).
    ''' </summary>
    Private Shared Function LOP(ByVal key As String) As String
        Return ""
    End Function

End Class
End Namespace

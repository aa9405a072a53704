' Stand-in for Microsoft SQL Server (not part of the program): T-SQL tokens, and a tree of them in which each
' parenthesis and each CASE ... END is one group node.

Namespace SqlServerStandIn

    Friend Enum TokKind
        Word        ' identifier or keyword
        Quoted      ' [name] or "name"
        Str         ' 'text' or N'text'
        Number
        Variable    ' @name or @@name
        Op          ' symbols
        Group       ' ( ... ) or CASE ... END
    End Enum

    Friend Class Tok
        Public Kind As TokKind
        Public Text As String          ' Word/Op/Number/Variable as written; Quoted/Str: the value
        Public Children As List(Of Tok) ' Group: the tokens inside (without the brackets)
        Public IsCase As Boolean       ' Group opened by CASE

        Public Sub New(kind As TokKind, text As String)
            Me.Kind = kind
            Me.Text = text
        End Sub

        Public Function IsWord(ParamArray words As String()) As Boolean
            If Kind <> TokKind.Word Then Return False
            For Each w In words
                If String.Equals(Text, w, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Public Function IsOp(s As String) As Boolean
            Return Kind = TokKind.Op AndAlso Text = s
        End Function

        Public ReadOnly Property IsParen As Boolean
            Get
                Return Kind = TokKind.Group AndAlso Not IsCase
            End Get
        End Property

        ''' <summary>The name of a Word or Quoted token as written, else "".</summary>
        Public ReadOnly Property Name As String
            Get
                If Kind = TokKind.Word OrElse Kind = TokKind.Quoted Then Return Text
                Return ""
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return SqlLexer.Render(New List(Of Tok) From {Me})
        End Function
    End Class

    Friend Class SqlSyntaxException
        Inherits Exception
        Public Sub New(msg As String)
            MyBase.New(msg)
        End Sub
    End Class

    Friend Module SqlLexer

        Private Function IsIdentChar(c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c OrElse AscW(c) > 127
        End Function

        ''' <summary>Flat list of tokens; comments and blanks dropped.</summary>
        Public Function Tokenize(sql As String) As List(Of Tok)
            Dim toks As New List(Of Tok)
            Dim i = 0
            Dim n = sql.Length
            While i < n
                Dim c = sql(i)
                If Char.IsWhiteSpace(c) OrElse c = ControlChars.NullChar Then
                    i += 1
                ElseIf c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                    While i < n AndAlso sql(i) <> vbLf
                        i += 1
                    End While
                ElseIf c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                    Dim e = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                    i = If(e < 0, n, e + 2)
                ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c) Then
                    If c <> "'"c Then i += 1
                    Dim sb As New StringBuilder()
                    i += 1
                    Dim closed = False
                    While i < n
                        If sql(i) = "'"c Then
                            If i + 1 < n AndAlso sql(i + 1) = "'"c Then
                                sb.Append("'"c)
                                i += 2
                            Else
                                i += 1
                                closed = True
                                Exit While
                            End If
                        Else
                            sb.Append(sql(i))
                            i += 1
                        End If
                    End While
                    If Not closed Then Throw New SqlSyntaxException("Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
                    toks.Add(New Tok(TokKind.Str, sb.ToString()))
                ElseIf c = "["c Then
                    Dim sb As New StringBuilder()
                    i += 1
                    While i < n
                        If sql(i) = "]"c Then
                            If i + 1 < n AndAlso sql(i + 1) = "]"c Then
                                sb.Append("]"c)
                                i += 2
                            Else
                                i += 1
                                Exit While
                            End If
                        Else
                            sb.Append(sql(i))
                            i += 1
                        End If
                    End While
                    toks.Add(New Tok(TokKind.Quoted, sb.ToString()))
                ElseIf c = """"c Then
                    Dim e = sql.IndexOf(""""c, i + 1)
                    If e < 0 Then e = n
                    toks.Add(New Tok(TokKind.Quoted, sql.Substring(i + 1, e - i - 1)))
                    i = e + 1
                ElseIf c = "@"c Then
                    Dim s = i
                    i += 1
                    If i < n AndAlso sql(i) = "@"c Then i += 1
                    While i < n AndAlso IsIdentChar(sql(i))
                        i += 1
                    End While
                    toks.Add(New Tok(TokKind.Variable, sql.Substring(s, i - s)))
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                    Dim s = i
                    If c = "0"c AndAlso i + 1 < n AndAlso (sql(i + 1) = "x"c OrElse sql(i + 1) = "X"c) Then
                        i += 2
                        While i < n AndAlso Uri.IsHexDigit(sql(i))
                            i += 1
                        End While
                    Else
                        While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c)
                            i += 1
                        End While
                        If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < n AndAlso
                           (Char.IsDigit(sql(i + 1)) OrElse ((sql(i + 1) = "-"c OrElse sql(i + 1) = "+"c) AndAlso i + 2 < n AndAlso Char.IsDigit(sql(i + 2)))) Then
                            i += 2
                            While i < n AndAlso Char.IsDigit(sql(i))
                                i += 1
                            End While
                        End If
                    End If
                    ' A number glued to letters (e.g. 1동) is a name.
                    If i < n AndAlso IsIdentChar(sql(i)) AndAlso Not sql.Substring(s, i - s).Contains("."c) Then
                        While i < n AndAlso IsIdentChar(sql(i))
                            i += 1
                        End While
                        toks.Add(New Tok(TokKind.Word, sql.Substring(s, i - s)))
                    Else
                        toks.Add(New Tok(TokKind.Number, sql.Substring(s, i - s)))
                    End If
                ElseIf IsIdentChar(c) Then
                    Dim s = i
                    While i < n AndAlso IsIdentChar(sql(i))
                        i += 1
                    End While
                    toks.Add(New Tok(TokKind.Word, sql.Substring(s, i - s)))
                Else
                    Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                    If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "!<" OrElse two = "!>" OrElse
                       two = "||" OrElse two = "+=" OrElse two = "-=" OrElse two = "*=" OrElse two = "/=" OrElse two = "==" Then
                        toks.Add(New Tok(TokKind.Op, two))
                        i += 2
                    Else
                        toks.Add(New Tok(TokKind.Op, c.ToString()))
                        i += 1
                    End If
                End If
            End While
            Return toks
        End Function

        ''' <summary>Nests parentheses and CASE ... END into group tokens.</summary>
        Public Function Nest(flat As List(Of Tok)) As List(Of Tok)
            Dim pos = 0
            Return NestUntil(flat, pos, Nothing)
        End Function

        Private Function NestUntil(flat As List(Of Tok), ByRef pos As Integer, closer As String) As List(Of Tok)
            Dim list As New List(Of Tok)
            While pos < flat.Count
                Dim t = flat(pos)
                pos += 1
                If t.IsOp("(") Then
                    Dim g As New Tok(TokKind.Group, "(")
                    g.Children = NestUntil(flat, pos, ")")
                    list.Add(g)
                ElseIf t.IsWord("CASE") Then
                    Dim g As New Tok(TokKind.Group, "CASE")
                    g.IsCase = True
                    g.Children = NestUntil(flat, pos, "END")
                    list.Add(g)
                ElseIf closer IsNot Nothing AndAlso ((closer = ")" AndAlso t.IsOp(")")) OrElse (closer = "END" AndAlso t.IsWord("END"))) Then
                    Return list
                ElseIf t.IsOp(")") Then
                    Throw New SqlSyntaxException("Incorrect syntax near ')'.")
                Else
                    list.Add(t)
                End If
            End While
            If closer = ")" Then Throw New SqlSyntaxException("Incorrect syntax near '('.")
            If closer = "END" Then Throw New SqlSyntaxException("Incorrect syntax near 'CASE'.")
            Return list
        End Function

        Public Function QuoteIdent(name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function

        Public Function QuoteString(s As String) As String
            Return "'" & s.Replace("'", "''") & "'"
        End Function

        ''' <summary>SQLite text of a token list.</summary>
        Public Function Render(toks As IEnumerable(Of Tok)) As String
            Dim sb As New StringBuilder()
            For Each t In toks
                If sb.Length > 0 Then sb.Append(" "c)
                Select Case t.Kind
                    Case TokKind.Quoted : sb.Append(QuoteIdent(t.Text))
                    Case TokKind.Str : sb.Append(QuoteString(t.Text))
                    Case TokKind.Group
                        If t.IsCase Then
                            sb.Append("CASE ").Append(Render(t.Children)).Append(" END")
                        Else
                            sb.Append("(").Append(Render(t.Children)).Append(")")
                        End If
                    Case Else : sb.Append(t.Text)
                End Select
            Next
            Return sb.ToString()
        End Function
    End Module

End Namespace

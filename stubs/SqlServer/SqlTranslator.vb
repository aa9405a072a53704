' Stand-in for Microsoft SQL Server (not part of the program): turns the T-SQL of one statement into SQLite
' where the two differ (names, table hints, TOP, functions, string +, SELECT alias = expr, IDENTITY and types
' in CREATE TABLE).

Namespace SqlServerStandIn

    Friend Module SqlTranslator

        Private ReadOnly HintWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "NOLOCK", "READUNCOMMITTED", "UPDLOCK", "ROWLOCK", "HOLDLOCK", "TABLOCK", "TABLOCKX", "PAGLOCK",
            "READPAST", "XLOCK", "SERIALIZABLE", "READCOMMITTED", "REPEATABLEREAD", "NOWAIT", "INDEX", "FORCESEEK", "NOEXPAND"}

        ''' <summary>Words that never start or continue an operand of + (so a + next to them is unary).</summary>
        Private ReadOnly NonOperandWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "THEN", "ELSE", "WHEN", "SET", "VALUES", "BY",
            "HAVING", "IS", "IN", "LIKE", "BETWEEN", "ESCAPE", "UNION", "ALL", "DISTINCT", "INTO", "JOIN", "RETURN",
            "EXISTS", "TOP", "ORDER", "GROUP", "LIMIT", "PRINT", "IF", "WHILE", "INNER", "LEFT", "RIGHT", "OUTER",
            "CROSS", "FULL", "UPDATE", "INSERT", "DELETE", "EXCEPT", "INTERSECT", "ASC", "DESC", "OVER", "PARTITION"}

        ''' <summary>Where a select list ends.</summary>
        Private ReadOnly SelectListEnd As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "FROM", "INTO", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT", "FOR", "OPTION", "LIMIT"}

        ''' <summary>T-SQL function names that are SQLite functions of this stand-in under another name.</summary>
        Private ReadOnly Renames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"ISNULL", "ifnull"}, {"LEN", "t_len"}, {"LEFT", "t_left"}, {"RIGHT", "t_right"},
            {"GETDATE", "t_getdate"}, {"SYSDATETIME", "t_getdate"}, {"CURRENT_TIMESTAMP", "t_getdate"},
            {"GETUTCDATE", "t_getutcdate"}, {"SYSUTCDATETIME", "t_getutcdate"},
            {"SCOPE_IDENTITY", "last_insert_rowid"}, {"NEWID", "t_newid"}, {"YEAR", "t_year"},
            {"MONTH", "t_month"}, {"DAY", "t_day"}, {"DATALENGTH", "t_datalength"}, {"CEILING", "t_ceiling"},
            {"FLOOR", "t_floor"}, {"CHARINDEX", "t_charindex"}, {"REPLICATE", "t_replicate"}, {"SPACE", "t_space"},
            {"ISNUMERIC", "t_isnumeric"}, {"STR", "t_str"}, {"SUBSTRING", "t_substring"}, {"REVERSE", "t_reverse"},
            {"POWER", "t_power"}, {"SQUARE", "t_square"}, {"SQRT", "t_sqrt"}, {"SIGN", "sign"}, {"ROUND", "t_round"},
            {"PATINDEX", "t_patindex"}, {"STUFF", "t_stuff"}, {"ISDATE", "t_isdate"}, {"EOMONTH", "t_eomonth"},
            {"FORMAT", "t_format"}, {"CONCAT", "t_concat"}, {"RAND", "t_rand"}, {"LOG", "t_log"}, {"LOG10", "t_log10"},
            {"TRIM", "trim"}, {"COUNT_BIG", "count"}, {"LOWER", "lower"}, {"UPPER", "upper"}}

        Private ReadOnly DatePartFns As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"DATEADD", "t_dateadd"}, {"DATEDIFF", "t_datediff"}, {"DATEPART", "t_datepart"}, {"DATENAME", "t_datename"}}

        ''' <summary>What a SELECT statement's translation found out about its top-level select list.</summary>
        Friend Class SelectInfo
            ''' <summary>Columns that SQL Server leaves without a name (expressions without alias), or Nothing.</summary>
            Public Unnamed As List(Of Boolean)
            ''' <summary>@variables assigned by SELECT @v = expr, in column order, or Nothing.</summary>
            Public Assigned As List(Of String)
        End Class

        Public Function IsNameTok(t As Tok) As Boolean
            Return t IsNot Nothing AndAlso (t.Kind = TokKind.Word OrElse t.Kind = TokKind.Quoted)
        End Function

        Private Function Word(s As String) As Tok
            Return New Tok(TokKind.Word, s)
        End Function

        Private Function Op(s As String) As Tok
            Return New Tok(TokKind.Op, s)
        End Function

        Private Function Paren(children As List(Of Tok)) As Tok
            Dim g As New Tok(TokKind.Group, "(")
            g.Children = children
            Return g
        End Function

        ''' <summary>Splits a list at top-level commas.</summary>
        Public Function SplitCommas(list As List(Of Tok)) As List(Of List(Of Tok))
            Dim parts As New List(Of List(Of Tok))
            Dim cur As New List(Of Tok)
            For Each t In list
                If t.IsOp(",") Then
                    parts.Add(cur)
                    cur = New List(Of Tok)
                Else
                    cur.Add(t)
                End If
            Next
            parts.Add(cur)
            Return parts
        End Function

        Public Function JoinCommas(parts As IEnumerable(Of List(Of Tok))) As List(Of Tok)
            Dim list As New List(Of Tok)
            Dim first = True
            For Each p In parts
                If Not first Then list.Add(Op(","))
                list.AddRange(p)
                first = False
            Next
            Return list
        End Function

        ''' <summary>Type text of a T-SQL type written as tokens, e.g. "NVARCHAR(50)".</summary>
        Public Function TypeText(toks As IEnumerable(Of Tok)) As String
            Dim sb As New StringBuilder()
            For Each t In toks
                If t.Kind = TokKind.Group Then
                    sb.Append("(").Append(String.Join(",", t.Children.Where(Function(c) Not c.IsOp(",")).Select(Function(c) c.Text))).Append(")")
                Else
                    If sb.Length > 0 Then sb.Append(" ")
                    sb.Append(t.Text)
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Translates the tokens of an expression or a DML statement (recursively).</summary>
        Public Function Translate(list As List(Of Tok), Optional info As SelectInfo = Nothing) As List(Of Tok)
            Dim l = FixNames(list)
            l = FixFunctions(l)
            l = FixTop(l)
            l = FixSelectLists(l, info)
            l = FixPlus(l)
            Return l
        End Function

        ''' <summary>Multi-part names lose their database and schema; table hints go.</summary>
        Private Function FixNames(list As List(Of Tok)) As List(Of Tok)
            Dim outp As New List(Of Tok)
            Dim i = 0
            While i < list.Count
                Dim t = list(i)
                If t.Kind = TokKind.Group Then
                    ' table hints: (NOLOCK), WITH (NOLOCK, INDEX(x))
                    If t.IsParen AndAlso t.Children.Count > 0 AndAlso IsHintList(t.Children) AndAlso outp.Count > 0 AndAlso
                       (IsNameTok(outp(outp.Count - 1)) OrElse outp(outp.Count - 1).IsWord("WITH")) Then
                        If outp(outp.Count - 1).IsWord("WITH") Then outp.RemoveAt(outp.Count - 1)
                        i += 1
                        Continue While
                    End If
                    Dim g As New Tok(TokKind.Group, t.Text)
                    g.IsCase = t.IsCase
                    g.Children = FixNames(t.Children)
                    outp.Add(g)
                    i += 1
                    Continue While
                End If
                If t.Kind = TokKind.Variable Then
                    outp.Add(VariableTok(t))
                    i += 1
                    Continue While
                End If
                ' #name, a temporary table, is a SQLite name only in quotes
                If t.Kind = TokKind.Word AndAlso t.Text.StartsWith("#") Then t = New Tok(TokKind.Quoted, t.Text)
                ' a leading dot (".dbo.t", "..t": an empty database name, after a keyword such as FROM) or a dotted chain
                Dim afterName = outp.Count > 0 AndAlso IsNameTok(outp(outp.Count - 1)) AndAlso Not IsKeyword(outp(outp.Count - 1))
                If (IsNameTok(t) AndAlso Not IsKeyword(t)) OrElse (t.IsOp(".") AndAlso Not afterName) Then
                    Dim parts As New List(Of Tok)
                    Dim j = i
                    If t.IsOp(".") Then
                        parts.Add(Nothing)
                    Else
                        parts.Add(t)
                        j += 1
                    End If
                    While j < list.Count AndAlso list(j).IsOp(".")
                        j += 1
                        If j < list.Count AndAlso (IsNameTok(list(j)) OrElse list(j).IsOp("*")) Then
                            parts.Add(list(j))
                            j += 1
                        Else
                            parts.Add(Nothing)   ' db..table
                        End If
                    End While
                    If parts.Count = 1 Then
                        outp.Add(t)
                    Else
                        Dim keep As List(Of Tok)
                        If parts.Count >= 3 Then
                            keep = New List(Of Tok) From {parts(parts.Count - 1)}
                            ' db.dbo.t.col? keep the last two when the third-last is a schema
                            If parts.Count >= 4 Then keep = New List(Of Tok) From {parts(parts.Count - 2), parts(parts.Count - 1)}
                        ElseIf parts(0) Is Nothing OrElse parts(0).IsWord("dbo") OrElse (parts(0).Kind = TokKind.Quoted AndAlso parts(0).Text.Equals("dbo", StringComparison.OrdinalIgnoreCase)) Then
                            keep = New List(Of Tok) From {parts(1)}
                        Else
                            keep = parts
                        End If
                        Dim first = True
                        For Each p In keep
                            If p Is Nothing Then Continue For
                            If Not first Then outp.Add(Op("."))
                            outp.Add(p)
                            first = False
                        Next
                    End If
                    i = j
                    Continue While
                End If
                outp.Add(t)
                i += 1
            End While
            Return outp
        End Function

        Private Function IsKeyword(t As Tok) As Boolean
            Return t.Kind = TokKind.Word AndAlso NonOperandWords.Contains(t.Text)
        End Function

        Private Function IsHintList(children As List(Of Tok)) As Boolean
            Dim sawHint = False
            For Each c In children
                If c.IsOp(",") OrElse c.IsParen Then Continue For
                If c.Kind = TokKind.Word AndAlso HintWords.Contains(c.Text) Then
                    sawHint = True
                Else
                    Return False
                End If
            Next
            Return sawHint
        End Function

        Private Function VariableTok(t As Tok) As Tok
            Select Case t.Text.ToUpperInvariant()
                Case "@@IDENTITY" : Return Word("last_insert_rowid()")
                Case "@@ROWCOUNT" : Return New Tok(TokKind.Variable, "@__rowcount")
                Case "@@ERROR" : Return New Tok(TokKind.Number, "0")
                Case "@@TRANCOUNT" : Return New Tok(TokKind.Variable, "@__trancount")
                Case "@@SPID" : Return New Tok(TokKind.Variable, "@__spid")
                Case "@@VERSION" : Return New Tok(TokKind.Str, "Microsoft SQL Server stand-in on SQLite")
                Case "@@SERVERNAME" : Return New Tok(TokKind.Str, Environment.MachineName)
                Case "@@FETCH_STATUS" : Return New Tok(TokKind.Number, "-1")
                Case Else : Return t
            End Select
        End Function

        ''' <summary>Function calls: renamed, CONVERT/CAST/DATEADD/... given their type or part as text.</summary>
        Private Function FixFunctions(list As List(Of Tok)) As List(Of Tok)
            Dim outp As New List(Of Tok)
            Dim i = 0
            While i < list.Count
                Dim t = list(i)
                If t.Kind = TokKind.Group Then
                    Dim g As New Tok(TokKind.Group, t.Text)
                    g.IsCase = t.IsCase
                    g.Children = FixFunctions(t.Children)
                    outp.Add(g)
                    i += 1
                    Continue While
                End If
                Dim nextIsParen = i + 1 < list.Count AndAlso list(i + 1).IsParen
                Dim prevIsDot = outp.Count > 0 AndAlso outp(outp.Count - 1).IsOp(".")
                If t.Kind = TokKind.Word AndAlso nextIsParen AndAlso Not prevIsDot Then
                    Dim args = list(i + 1).Children
                    Dim up = t.Text.ToUpperInvariant()
                    If up = "CONVERT" OrElse up = "TRY_CONVERT" Then
                        Dim parts = SplitCommas(args)
                        Dim newArgs As New List(Of List(Of Tok))
                        newArgs.Add(New List(Of Tok) From {New Tok(TokKind.Str, TypeText(parts(0)))})
                        For k = 1 To parts.Count - 1
                            newArgs.Add(FixFunctions(parts(k)))
                        Next
                        outp.Add(Word("t_convert"))
                        outp.Add(Paren(JoinCommas(newArgs)))
                        i += 2
                        Continue While
                    ElseIf up = "CAST" OrElse up = "TRY_CAST" Then
                        Dim asAt = -1
                        For k = args.Count - 1 To 0 Step -1
                            If args(k).IsWord("AS") Then
                                asAt = k
                                Exit For
                            End If
                        Next
                        If asAt > 0 Then
                            Dim expr = FixFunctions(args.GetRange(0, asAt))
                            Dim typ = TypeText(args.Skip(asAt + 1))
                            Dim a As New List(Of Tok) From {New Tok(TokKind.Str, typ), Op(",")}
                            a.AddRange(expr)
                            outp.Add(Word("t_convert"))
                            outp.Add(Paren(a))
                            i += 2
                            Continue While
                        End If
                    ElseIf DatePartFns.ContainsKey(up) AndAlso args.Count > 0 AndAlso args(0).Kind <> TokKind.Str Then
                        Dim parts = SplitCommas(args)
                        Dim newArgs As New List(Of List(Of Tok))
                        newArgs.Add(New List(Of Tok) From {New Tok(TokKind.Str, TypeText(parts(0)))})
                        For k = 1 To parts.Count - 1
                            newArgs.Add(FixFunctions(parts(k)))
                        Next
                        outp.Add(Word(DatePartFns(up)))
                        outp.Add(Paren(JoinCommas(newArgs)))
                        i += 2
                        Continue While
                    ElseIf Renames.ContainsKey(up) Then
                        outp.Add(Word(Renames(up)))
                        Dim g As New Tok(TokKind.Group, "(")
                        g.Children = FixFunctions(args)
                        outp.Add(g)
                        i += 2
                        Continue While
                    End If
                End If
                If t.IsWord("CURRENT_TIMESTAMP") AndAlso Not prevIsDot Then
                    outp.Add(Word("t_getdate"))
                    outp.Add(Paren(New List(Of Tok)))
                    i += 1
                    Continue While
                End If
                outp.Add(t)
                i += 1
            End While
            Return outp
        End Function

        ''' <summary>SELECT TOP n ... becomes SELECT ... LIMIT n, in each query and sub-query.</summary>
        Private Function FixTop(list As List(Of Tok)) As List(Of Tok)
            Dim outp As New List(Of Tok)
            For Each t In list
                If t.Kind = TokKind.Group Then
                    Dim g As New Tok(TokKind.Group, t.Text)
                    g.IsCase = t.IsCase
                    g.Children = FixTop(t.Children)
                    outp.Add(g)
                Else
                    outp.Add(t)
                End If
            Next
            Dim i = 0
            While i < outp.Count
                If outp(i).IsWord("SELECT") Then
                    Dim j = i + 1
                    If j < outp.Count AndAlso outp(j).IsWord("DISTINCT", "ALL") Then j += 1
                    If j + 1 < outp.Count AndAlso outp(j).IsWord("TOP") Then
                        Dim limitToks As New List(Of Tok) From {outp(j + 1)}
                        Dim remove = 2
                        If j + remove < outp.Count AndAlso outp(j + remove).IsWord("PERCENT") Then remove += 1
                        If j + remove + 1 < outp.Count AndAlso outp(j + remove).IsWord("WITH") AndAlso outp(j + remove + 1).IsWord("TIES") Then remove += 2
                        outp.RemoveRange(j, remove)
                        ' the end of this query: the next UNION/EXCEPT/INTERSECT at this level, or the end
                        Dim e = j
                        While e < outp.Count AndAlso Not outp(e).IsWord("UNION", "EXCEPT", "INTERSECT") AndAlso Not outp(e).IsOp(";")
                            e += 1
                        End While
                        outp.Insert(e, Word("LIMIT"))
                        outp.Insert(e + 1, limitToks(0))
                    End If
                End If
                i += 1
            End While
            Return outp
        End Function

        ''' <summary>SELECT name = expr becomes expr AS name; SELECT @v = expr is noted as an assignment.</summary>
        Private Function FixSelectLists(list As List(Of Tok), info As SelectInfo) As List(Of Tok)
            Dim outp As New List(Of Tok)
            For Each t In list
                If t.Kind = TokKind.Group Then
                    Dim g As New Tok(TokKind.Group, t.Text)
                    g.IsCase = t.IsCase
                    g.Children = FixSelectLists(t.Children, Nothing)
                    outp.Add(g)
                Else
                    outp.Add(t)
                End If
            Next
            Dim result As New List(Of Tok)
            Dim i = 0
            Dim firstSelect = True
            While i < outp.Count
                Dim t = outp(i)
                result.Add(t)
                i += 1
                If Not t.IsWord("SELECT") Then Continue While
                If i < outp.Count AndAlso outp(i).IsWord("DISTINCT", "ALL") Then
                    result.Add(outp(i))
                    i += 1
                End If
                Dim e = i
                While e < outp.Count AndAlso Not (outp(e).Kind = TokKind.Word AndAlso SelectListEnd.Contains(outp(e).Text)) AndAlso Not outp(e).IsOp(";")
                    e += 1
                End While
                Dim items = SplitCommas(outp.GetRange(i, e - i))
                Dim unnamed As New List(Of Boolean)
                Dim assigned As New List(Of String)
                Dim hasStar = False
                Dim newItems As New List(Of List(Of Tok))
                For Each it In items
                    If it.Count >= 3 AndAlso it(1).IsOp("=") AndAlso (IsNameTok(it(0)) OrElse it(0).Kind = TokKind.Str) Then
                        Dim expr = it.GetRange(2, it.Count - 2)
                        expr.Add(Word("AS"))
                        expr.Add(New Tok(TokKind.Quoted, it(0).Text))
                        newItems.Add(expr)
                        unnamed.Add(False)
                    ElseIf it.Count >= 3 AndAlso it(1).IsOp("=") AndAlso it(0).Kind = TokKind.Variable Then
                        assigned.Add(it(0).Text)
                        newItems.Add(it.GetRange(2, it.Count - 2))
                        unnamed.Add(False)
                    Else
                        newItems.Add(it)
                        If it.Any(Function(x) x.IsOp("*")) AndAlso (it.Count = 1 OrElse (it.Count >= 3 AndAlso it(it.Count - 2).IsOp("."))) Then hasStar = True
                        unnamed.Add(Not IsNamedItem(it))
                    End If
                Next
                result.AddRange(JoinCommas(newItems))
                i = e
                If firstSelect AndAlso info IsNot Nothing Then
                    info.Unnamed = If(hasStar, Nothing, unnamed)
                    If assigned.Count > 0 Then info.Assigned = assigned
                End If
                firstSelect = False
            End While
            Return result
        End Function

        Private Function IsNamedItem(it As List(Of Tok)) As Boolean
            If it.Count = 0 Then Return True
            ' plain column or alias.column
            If it.Count = 1 AndAlso IsNameTok(it(0)) Then Return True
            If it.Count = 3 AndAlso IsNameTok(it(0)) AndAlso it(1).IsOp(".") AndAlso IsNameTok(it(2)) Then Return True
            ' "expr AS alias", "expr alias" or "expr 'alias'"
            Dim last = it(it.Count - 1)
            If it.Count >= 2 AndAlso (IsNameTok(last) OrElse last.Kind = TokKind.Str) Then
                Dim prev = it(it.Count - 2)
                If prev.IsWord("AS") Then Return True
                If IsNameTok(last) AndAlso Not prev.IsOp(".") AndAlso Not (prev.Kind = TokKind.Op) Then Return True
            End If
            Return False
        End Function

        ''' <summary>String + : each a + b becomes t_add(a, b), which joins text and adds numbers.</summary>
        Private Function FixPlus(list As List(Of Tok)) As List(Of Tok)
            Dim items As New List(Of Tok)
            For Each t In list
                If t.Kind = TokKind.Group Then
                    Dim g As New Tok(TokKind.Group, t.Text)
                    g.IsCase = t.IsCase
                    g.Children = FixPlus(t.Children)
                    items.Add(g)
                Else
                    items.Add(t)
                End If
            Next
            If Not items.Any(Function(x) x.IsOp("+")) Then Return items
            Dim outp As New List(Of Tok)
            Dim i = 0
            While i < items.Count
                Dim start = i
                Dim expr = ParseAdditive(items, i)
                If i = start Then
                    outp.Add(items(i))
                    i += 1
                Else
                    outp.AddRange(expr)
                End If
            End While
            Return outp
        End Function

        Private Function ParseAdditive(items As List(Of Tok), ByRef i As Integer) As List(Of Tok)
            Dim start = i
            Dim acc = ParseTerm(items, i)
            If acc Is Nothing Then
                i = start
                Return Nothing
            End If
            While i < items.Count AndAlso (items(i).IsOp("+") OrElse items(i).IsOp("-"))
                Dim save = i
                Dim opTok = items(i)
                i += 1
                Dim rhs = ParseTerm(items, i)
                If rhs Is Nothing Then
                    i = save
                    Exit While
                End If
                If opTok.Text = "+" Then
                    Dim args As New List(Of Tok)(acc)
                    args.Add(Op(","))
                    args.AddRange(rhs)
                    acc = New List(Of Tok) From {Word("t_add"), Paren(args)}
                Else
                    Dim e As New List(Of Tok)(acc)
                    e.Add(opTok)
                    e.AddRange(rhs)
                    acc = New List(Of Tok) From {Paren(e)}
                End If
            End While
            Return acc
        End Function

        Private Function ParseTerm(items As List(Of Tok), ByRef i As Integer) As List(Of Tok)
            Dim res = ParseUnary(items, i)
            If res Is Nothing Then Return Nothing
            While i < items.Count AndAlso (items(i).IsOp("*") OrElse items(i).IsOp("/") OrElse items(i).IsOp("%") OrElse items(i).IsOp("&") OrElse items(i).IsOp("|") OrElse items(i).IsOp("^"))
                Dim save = i
                Dim opTok = items(i)
                i += 1
                Dim rhs = ParseUnary(items, i)
                If rhs Is Nothing Then
                    i = save
                    Exit While
                End If
                res.Add(opTok)
                res.AddRange(rhs)
            End While
            Return res
        End Function

        Private Function ParseUnary(items As List(Of Tok), ByRef i As Integer) As List(Of Tok)
            Dim res As New List(Of Tok)
            Dim start = i
            While i < items.Count AndAlso (items(i).IsOp("-") OrElse items(i).IsOp("+") OrElse items(i).IsOp("~"))
                If Not items(i).IsOp("+") Then res.Add(items(i))
                i += 1
            End While
            Dim p = ParsePrimary(items, i)
            If p Is Nothing Then
                i = start
                Return Nothing
            End If
            res.AddRange(p)
            Return res
        End Function

        Private Function ParsePrimary(items As List(Of Tok), ByRef i As Integer) As List(Of Tok)
            If i >= items.Count Then Return Nothing
            Dim t = items(i)
            Select Case t.Kind
                Case TokKind.Str, TokKind.Number, TokKind.Variable
                    i += 1
                    Return New List(Of Tok) From {t}
                Case TokKind.Group
                    i += 1
                    Return New List(Of Tok) From {t}
                Case TokKind.Word, TokKind.Quoted
                    If t.Kind = TokKind.Word AndAlso NonOperandWords.Contains(t.Text) Then Return Nothing
                    Dim res As New List(Of Tok) From {t}
                    i += 1
                    While i + 1 < items.Count AndAlso items(i).IsOp(".") AndAlso (IsNameTok(items(i + 1)) OrElse items(i + 1).IsOp("*"))
                        res.Add(items(i))
                        res.Add(items(i + 1))
                        i += 2
                    End While
                    If i < items.Count AndAlso items(i).IsParen Then
                        res.Add(items(i))
                        i += 1
                        If i + 1 < items.Count AndAlso items(i).IsWord("OVER") AndAlso items(i + 1).IsParen Then
                            res.Add(items(i))
                            res.Add(items(i + 1))
                            i += 2
                        End If
                    End If
                    Return res
            End Select
            Return Nothing
        End Function

    End Module

End Namespace

' Stand-in for Microsoft SQL Server (not part of the program): T-SQL CREATE TABLE / CREATE INDEX / ALTER TABLE
' turned into SQLite. IDENTITY columns become INTEGER PRIMARY KEY AUTOINCREMENT; text columns get the TSQL
' collation; the declared T-SQL types stay, so that result columns keep their SQL Server types. A sequence
' (CREATE SEQUENCE) is a row of the table __sequences; a column whose DEFAULT is NEXT VALUE FOR it gets
' the sequence's next value from a trigger when a row leaves it out.

Namespace SqlServerStandIn

    Friend Module DdlTranslator

        Private ReadOnly TextTypes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "CHAR", "NCHAR", "VARCHAR", "NVARCHAR", "TEXT", "NTEXT", "SYSNAME", "UNIQUEIDENTIFIER", "XML"}

        Private ReadOnly DropWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "CLUSTERED", "NONCLUSTERED", "ROWGUIDCOL", "SPARSE", "FILESTREAM", "ASC", "DESC"}

        Public Function CreateTable(toks As List(Of Tok)) As String
            ' CREATE TABLE name ( defs ) [ON x] [TEXTIMAGE_ON x] [WITH (...)]
            Dim g = toks.FindIndex(Function(x) x.IsParen)
            If g < 3 Then Throw New TSqlException(102, "Incorrect syntax near 'TABLE'.")
            Dim nameToks = SqlTranslator.Translate(toks.Skip(2).Take(g - 2).ToList())
            Dim tableName = nameToks.Last().Text
            Dim temp = tableName.StartsWith("#")
            Dim defs = SqlTranslator.SplitCommas(toks(g).Children)
            Dim identityCol As String = Nothing
            For Each d In defs
                If d.Count > 1 AndAlso Not IsConstraintStart(d(0)) AndAlso d.Any(Function(x) x.IsWord("IDENTITY")) Then identityCol = d(0).Text
            Next
            Dim outDefs As New List(Of String)
            Dim triggers As New StringBuilder()
            For Each d In defs
                If d.Count = 0 Then Continue For
                If IsConstraintStart(d(0)) Then
                    Dim c = TableConstraint(d, identityCol)
                    If c IsNot Nothing Then outDefs.Add(c)
                Else
                    Dim seq = NextValueDefault(d)
                    If seq IsNot Nothing Then triggers.Append(SequenceTrigger(tableName, d(0).Text, seq))
                    outDefs.Add(ColumnDef(d, d(0).Text = identityCol))
                End If
            Next
            Return "CREATE " & If(temp, "TEMP ", "") & "TABLE " & SqlLexer.QuoteIdent(tableName) & " (" & String.Join(", ", outDefs) & ")" & triggers.ToString()
        End Function

        ''' <summary>
        ''' Takes DEFAULT (NEXT VALUE FOR seq) out of a column definition and returns seq; Nothing when
        ''' the column has no such default.
        ''' </summary>
        Private Function NextValueDefault(d As List(Of Tok)) As String
            For i = 1 To d.Count - 2
                If Not d(i).IsWord("DEFAULT") OrElse Not d(i + 1).IsParen Then Continue For
                Dim x = d(i + 1).Children
                If x.Count = 4 AndAlso x(0).IsWord("NEXT") AndAlso x(1).IsWord("VALUE") AndAlso x(2).IsWord("FOR") Then
                    d.RemoveRange(i, 2)
                    Return x(3).Text
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>The trigger that numbers a row inserted without the column, as SQL Server's default does.</summary>
        Private Function SequenceTrigger(tableName As String, column As String, seq As String) As String
            Dim t = SqlLexer.QuoteIdent(tableName), c = SqlLexer.QuoteIdent(column), n = SqlLexer.QuoteString(seq)
            Return "; CREATE TRIGGER " & SqlLexer.QuoteIdent(tableName & "_" & column & "_next") & " AFTER INSERT ON " & t &
                   " WHEN NEW." & c & " IS NULL BEGIN UPDATE " & t & " SET " & c & " = (SELECT next FROM __sequences WHERE name = " & n &
                   ") WHERE rowid = NEW.rowid; UPDATE __sequences SET next = next + step WHERE name = " & n & "; END"
        End Function

        Public Function CreateSequence(toks As List(Of Tok)) As String
            ' CREATE SEQUENCE name [AS type] [START WITH n] [INCREMENT BY n]
            Dim nameToks = SqlTranslator.Translate(toks.Skip(2).TakeWhile(Function(x) Not x.IsWord("AS", "START", "INCREMENT")).ToList())
            If nameToks.Count = 0 Then Throw New TSqlException(102, "Incorrect syntax near 'SEQUENCE'.")
            Dim number = Function(word As String) As String
                             Dim k = toks.FindIndex(Function(x) x.IsWord(word))
                             If k < 0 OrElse k + 2 >= toks.Count Then Return "1"
                             Return If(toks(k + 2).IsOp("-") AndAlso k + 3 < toks.Count, "-" & toks(k + 3).Text, toks(k + 2).Text)
                         End Function
            Return "CREATE TABLE IF NOT EXISTS __sequences (name TEXT PRIMARY KEY COLLATE NOCASE, next INTEGER, step INTEGER); " &
                   "INSERT OR REPLACE INTO __sequences VALUES (" & SqlLexer.QuoteString(nameToks.Last().Text) & ", " &
                   CLng(number("START")) & ", " & CLng(number("INCREMENT")) & ")"
        End Function

        Private Function IsConstraintStart(t As Tok) As Boolean
            Return t.IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX")
        End Function

        Private Function TableConstraint(d As List(Of Tok), identityCol As String) As String
            Dim k = 0
            If d(0).IsWord("CONSTRAINT") Then k = 2
            If k >= d.Count Then Return Nothing
            Dim cols = d.Skip(k).FirstOrDefault(Function(x) x.IsParen)
            If cols Is Nothing Then Return Nothing
            Dim colNames = SqlTranslator.SplitCommas(cols.Children).Where(Function(c) c.Count > 0).Select(Function(c) SqlLexer.QuoteIdent(c(0).Text)).ToList()
            If d(k).IsWord("PRIMARY") Then
                If identityCol IsNot Nothing Then Return "UNIQUE (" & String.Join(", ", colNames) & ")"
                Return "PRIMARY KEY (" & String.Join(", ", colNames) & ")"
            End If
            If d(k).IsWord("UNIQUE") Then Return "UNIQUE (" & String.Join(", ", colNames) & ")"
            Return Nothing   ' FOREIGN KEY, CHECK, INDEX: left out in this plain form
        End Function

        Private Function ColumnDef(d As List(Of Tok), isIdentity As Boolean) As String
            Dim sb As New StringBuilder()
            sb.Append(SqlLexer.QuoteIdent(d(0).Text))
            Dim i = 1
            ' computed column: name AS (expr)
            If i < d.Count AndAlso d(i).IsWord("AS") Then
                Return sb.Append(" AS ").Append(SqlLexer.Render(SqlTranslator.Translate(d.Skip(i + 1).Where(Function(x) Not x.IsWord("PERSISTED")).ToList()))).ToString()
            End If
            Dim typeToks As New List(Of Tok)
            While i < d.Count AndAlso (typeToks.Count = 0 OrElse (d(i).IsParen AndAlso typeToks.Count = 1) OrElse (typeToks.Count = 1 AndAlso d(i).IsWord("PRECISION", "VARYING")))
                typeToks.Add(d(i))
                i += 1
            End While
            ' SQLite takes only numbers in a type's parentheses: NVARCHAR(MAX) is kept as NVARCHAR
            Dim typeText = SqlTranslator.TypeText(typeToks).ToUpperInvariant().Replace("(MAX)", "")
            Dim baseType = If(typeToks.Count > 0, typeToks(0).Text, "")
            If isIdentity Then
                sb.Append(" INTEGER PRIMARY KEY AUTOINCREMENT")
            Else
                sb.Append(" ").Append(typeText)
            End If
            Dim collate = False
            While i < d.Count
                Dim t = d(i)
                If t.IsWord("IDENTITY") Then
                    i += 1
                    If i < d.Count AndAlso d(i).IsParen Then i += 1
                    Continue While
                End If
                If t.IsWord("CONSTRAINT") Then
                    i += 2
                    Continue While
                End If
                If t.IsWord("PRIMARY") AndAlso i + 1 < d.Count AndAlso d(i + 1).IsWord("KEY") Then
                    If Not isIdentity Then sb.Append(" PRIMARY KEY")
                    i += 2
                    Continue While
                End If
                If t.IsWord("DEFAULT") AndAlso i + 1 < d.Count Then
                    sb.Append(" DEFAULT ").Append(DefaultExpr(d(i + 1), If(i + 2 < d.Count AndAlso d(i + 2).IsParen AndAlso d(i + 1).Kind = TokKind.Word, d(i + 2), Nothing)))
                    i += If(i + 2 < d.Count AndAlso d(i + 2).IsParen AndAlso d(i + 1).Kind = TokKind.Word, 3, 2)
                    Continue While
                End If
                If t.IsWord("COLLATE") Then
                    sb.Append(" COLLATE TSQL")
                    collate = True
                    i += 2
                    Continue While
                End If
                If t.IsWord("REFERENCES") Then
                    i += 2
                    If i < d.Count AndAlso d(i).IsParen Then i += 1
                    While i + 1 < d.Count AndAlso d(i).IsWord("ON")
                        i += 3
                        If i < d.Count AndAlso d(i).IsWord("NULL", "DEFAULT", "ACTION") Then i += 1
                    End While
                    Continue While
                End If
                If t.IsWord("CHECK") Then
                    i += 2
                    Continue While
                End If
                If t.Kind = TokKind.Word AndAlso DropWords.Contains(t.Text) Then
                    i += 1
                    Continue While
                End If
                If t.IsWord("NOT") OrElse t.IsWord("NULL") OrElse t.IsWord("UNIQUE") Then
                    sb.Append(" ").Append(t.Text.ToUpperInvariant())
                    i += 1
                    Continue While
                End If
                i += 1
            End While
            If Not collate AndAlso Not isIdentity AndAlso TextTypes.Contains(baseType) Then sb.Append(" COLLATE TSQL")
            Return sb.ToString()
        End Function

        Private Function DefaultExpr(t As Tok, args As Tok) As String
            ' unwrap ((0)), (getdate()), ('x')
            Dim inner = t
            While inner.IsParen AndAlso inner.Children.Count = 1
                inner = inner.Children(0)
            End While
            If inner.IsParen AndAlso inner.Children.Count = 2 AndAlso inner.Children(0).Kind = TokKind.Word AndAlso inner.Children(1).IsParen Then
                args = inner.Children(1)
                inner = inner.Children(0)
            End If
            If inner.Kind = TokKind.Word Then
                Select Case inner.Text.ToUpperInvariant()
                    Case "GETDATE", "CURRENT_TIMESTAMP", "SYSDATETIME"
                        Return "(strftime('%Y-%m-%d %H:%M:%f','now','localtime'))"
                    Case "GETUTCDATE", "SYSUTCDATETIME"
                        Return "(strftime('%Y-%m-%d %H:%M:%f','now'))"
                    Case "NEWID"
                        Return "(upper(hex(randomblob(16))))"
                    Case "NULL"
                        Return "NULL"
                End Select
            End If
            If inner.Kind = TokKind.Str Then Return SqlLexer.QuoteString(inner.Text)
            If inner.Kind = TokKind.Number Then Return inner.Text
            If inner.IsOp("-") Then Return "(" & SqlLexer.Render(t.Children) & ")"
            Dim expr As New List(Of Tok) From {inner}
            If args IsNot Nothing Then expr.Add(args)
            Return "(" & SqlLexer.Render(SqlTranslator.Translate(expr)) & ")"
        End Function

        Public Function CreateIndex(toks As List(Of Tok)) As String
            ' CREATE [UNIQUE] [CLUSTERED|NONCLUSTERED] INDEX name ON table (cols) [INCLUDE (...)] [WITH ...]
            Dim unique = toks.Any(Function(x) x.IsWord("UNIQUE"))
            Dim ix = toks.FindIndex(Function(x) x.IsWord("INDEX"))
            Dim onAt = toks.FindIndex(Function(x) x.IsWord("ON"))
            If ix < 0 OrElse onAt < 0 Then Throw New TSqlException(102, "Incorrect syntax near 'INDEX'.")
            Dim idxName = toks(ix + 1).Text
            Dim g = toks.FindIndex(onAt, Function(x) x.IsParen)
            If g < 0 Then Throw New TSqlException(102, "Incorrect syntax near 'ON'.")
            Dim tableToks = SqlTranslator.Translate(toks.Skip(onAt + 1).Take(g - onAt - 1).ToList())
            Dim tableName = tableToks.Last().Text
            Dim cols = SqlTranslator.SplitCommas(toks(g).Children).Where(Function(c) c.Count > 0).Select(Function(c) SqlLexer.QuoteIdent(c(0).Text) & If(c.Count > 1 AndAlso c(1).IsWord("DESC"), " DESC", ""))
            Return "CREATE " & If(unique, "UNIQUE ", "") & "INDEX IF NOT EXISTS " & SqlLexer.QuoteIdent(tableName & "_" & idxName) &
                   " ON " & SqlLexer.QuoteIdent(tableName) & " (" & String.Join(", ", cols) & ")"
        End Function

        Public Function AlterTable(toks As List(Of Tok)) As List(Of String)
            ' ALTER TABLE t ADD col type [, col type] | ALTER TABLE t DROP COLUMN c
            Dim outp As New List(Of String)
            Dim addAt = toks.FindIndex(Function(x) x.IsWord("ADD", "DROP"))
            If addAt < 3 Then Throw New TSqlException(102, "Incorrect syntax near 'ALTER'.")
            Dim tableName = SqlTranslator.Translate(toks.Skip(2).Take(addAt - 2).ToList()).Last().Text
            If toks(addAt).IsWord("DROP") Then
                Dim rest = toks.Skip(addAt + 1).ToList()
                If rest.Count > 0 AndAlso rest(0).IsWord("COLUMN") Then rest = rest.Skip(1).ToList()
                For Each c In SqlTranslator.SplitCommas(rest)
                    If c.Count > 0 Then outp.Add("ALTER TABLE " & SqlLexer.QuoteIdent(tableName) & " DROP COLUMN " & SqlLexer.QuoteIdent(c(0).Text))
                Next
                Return outp
            End If
            Dim defs = toks.Skip(addAt + 1).ToList()
            If defs.Count > 0 AndAlso defs(0).IsWord("COLUMN") Then defs = defs.Skip(1).ToList()
            For Each d In SqlTranslator.SplitCommas(defs)
                If d.Count = 0 OrElse IsConstraintStart(d(0)) Then Continue For
                outp.Add("ALTER TABLE " & SqlLexer.QuoteIdent(tableName) & " ADD COLUMN " & ColumnDef(d, False))
            Next
            Return outp
        End Function

    End Module

End Namespace

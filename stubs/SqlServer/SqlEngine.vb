' Stand-in for Microsoft SQL Server (not part of the program): runs a T-SQL batch against SQLite — splits it into
' statements, follows IF/ELSE, BEGIN/END, WHILE, DECLARE/SET of variables, EXEC of stored procedures (kept as
' T-SQL text in the table __procedures), and answers with result sets, row counts and errors.
Imports System.Globalization
Imports Microsoft.Data.Sqlite

Namespace SqlServerStandIn

    Friend MustInherit Class ResultItem
    End Class

    Friend Class ResultSetItem
        Inherits ResultItem
        Public Columns As New List(Of ResultColumn)
        Public Rows As New List(Of Object())
    End Class

    Friend Class RowCountItem
        Inherits ResultItem
        Public CurCmd As UShort
        Public Count As Long = -1
    End Class

    Friend Class MessageItem
        Inherits ResultItem
        Public IsError As Boolean
        Public Number As Integer
        Public Severity As Byte
        Public Text As String
        Public ProcName As String = ""
    End Class

    Friend Class DatabaseChangeItem
        Inherits ResultItem
        Public NewName As String
        Public OldName As String
    End Class

    ''' <summary>A T-SQL error raised while running a statement.</summary>
    Friend Class TSqlException
        Inherits Exception
        Public Number As Integer
        Public Sub New(number As Integer, msg As String)
            MyBase.New(msg)
            Me.Number = number
        End Sub
    End Class

    Friend Class ReturnSignal
        Inherits Exception
        Public Value As Long
    End Class

    Friend Class LoopSignal
        Inherits Exception
        Public IsBreak As Boolean
    End Class

    Friend Class StmtNode
        Public Toks As List(Of Tok)
        Public Kind As String = "SIMPLE"   ' SIMPLE, IF, WHILE, BLOCK
        Public Cond As List(Of Tok)
        Public Body As StmtNode
        Public ElseBody As StmtNode
        Public Block As List(Of StmtNode)
    End Class

    ''' <summary>The variables of one batch or procedure call.</summary>
    Friend Class Scope
        Public Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public Types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    End Class

    ''' <summary>The SQL side of one client connection.</summary>
    Friend Class SqlEngine
        Implements IDisposable

        Public Shared ConnectionString As String
        Public Shared ReadOnly WriteLock As New Object()

        Public ReadOnly Db As SqliteConnection
        Public Database As String = "master"
        Public NoCount As Boolean
        Public FmtOnly As Boolean
        Public Spid As Integer
        Public LastRowCount As Long
        Private _inTransaction As Boolean
        Private _results As List(Of ResultItem)
        Private _depth As Integer
        ''' <summary>The SQLite text last run, shown with errors under --verbose.</summary>
        Public LastSqliteText As String

        Public Sub New(spid As Integer)
            Me.Spid = spid
            Db = New SqliteConnection(ConnectionString)
            Db.Open()
            SqliteFunctions.Register(Db)
            Using c = Db.CreateCommand()
                c.CommandText = "PRAGMA busy_timeout = 30000; CREATE TABLE IF NOT EXISTS __procedures (name TEXT PRIMARY KEY COLLATE NOCASE, params TEXT, body TEXT)"
                c.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Try
                Db.Dispose()
            Catch ex As Exception
            End Try
        End Sub

        Public Sub ResetState(initialDb As String)
            NoCount = False
            FmtOnly = False
            If _inTransaction Then
                Try
                    Exec("ROLLBACK")
                Catch ex As Exception
                End Try
                _inTransaction = False
            End If
            Database = initialDb
            ' the connection's #temporary tables go with a reset, as with its close
            Dim temps As New List(Of String)
            Using c = Db.CreateCommand()
                c.CommandText = "SELECT name FROM sqlite_temp_master WHERE type = 'table'"
                Using r = c.ExecuteReader()
                    While r.Read()
                        temps.Add(r.GetString(0))
                    End While
                End Using
            End Using
            For Each name In temps
                Exec("DROP TABLE temp." & SqlLexer.QuoteIdent(name))
            Next
        End Sub

        ' ------------------------------------------------------------------ entry points

        ''' <summary>Runs a batch; parameters are those of sp_executesql (names with @).</summary>
        Public Function ExecuteBatch(sql As String, params As IEnumerable(Of KeyValuePair(Of String, Object))) As List(Of ResultItem)
            _results = New List(Of ResultItem)
            LastSqliteText = ""
            Dim scope As New Scope()
            If params IsNot Nothing Then
                For Each p In params
                    scope.Values(p.Key) = p.Value
                Next
            End If
            SyncLock WriteLock
                Try
                    Dim nodes = Parse(sql)
                    RunNodes(nodes, scope)
                Catch ex As ReturnSignal
                Catch ex As Exception
                    AddError(ex)
                End Try
            End SyncLock
            Return _results
        End Function

        ''' <summary>Runs a stored procedure called by RPC.</summary>
        Public Function ExecuteProcedureRpc(name As String, params As IList(Of KeyValuePair(Of String, Object))) As List(Of ResultItem)
            _results = New List(Of ResultItem)
            SyncLock WriteLock
                Try
                    Dim positional As New List(Of Object)
                    Dim named As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                    For Each p In params
                        If String.IsNullOrEmpty(p.Key) Then positional.Add(p.Value) Else named(p.Key) = p.Value
                    Next
                    CallProcedure(name, positional, named)
                Catch ex As Exception
                    AddError(ex)
                End Try
            End SyncLock
            Return _results
        End Function

        Private Sub AddError(ex As Exception)
            Dim number = 50000
            Dim msg = ex.Message
            If TypeOf ex Is TSqlException Then
                number = CType(ex, TSqlException).Number
            ElseIf TypeOf ex Is SqliteException Then
                MapSqliteError(CType(ex, SqliteException), number, msg)
            ElseIf TypeOf ex Is SqlSyntaxException Then
                number = 102
            End If
            _results.Add(New MessageItem With {.IsError = True, .Number = number, .Severity = 16, .Text = msg})
        End Sub

        Private Shared Sub MapSqliteError(ex As SqliteException, ByRef number As Integer, ByRef msg As String)
            Dim m = ex.Message
            Dim p = m.IndexOf("'", StringComparison.Ordinal)
            Dim detail = m
            If m.StartsWith("SQLite Error ", StringComparison.Ordinal) AndAlso p > 0 Then detail = m.Substring(p + 1).TrimEnd("."c, "'"c)
            Dim rx = Text.RegularExpressions.Regex.Match(detail, "^no such table: (?:\w+\.)?(.+)$")
            If rx.Success Then
                number = 208 : msg = "Invalid object name '" & rx.Groups(1).Value & "'." : Return
            End If
            rx = Text.RegularExpressions.Regex.Match(detail, "^no such column: (.+)$")
            If rx.Success Then
                number = 207 : msg = "Invalid column name '" & rx.Groups(1).Value.Split("."c).Last() & "'." : Return
            End If
            rx = Text.RegularExpressions.Regex.Match(detail, "^table (.+) has no column named (.+)$")
            If rx.Success Then
                number = 207 : msg = "Invalid column name '" & rx.Groups(2).Value & "'." : Return
            End If
            rx = Text.RegularExpressions.Regex.Match(detail, "^near ""(.*)"": syntax error$")
            If rx.Success Then
                number = 102 : msg = "Incorrect syntax near '" & rx.Groups(1).Value & "'." : Return
            End If
            rx = Text.RegularExpressions.Regex.Match(detail, "^(?:UNIQUE|PRIMARY KEY) constraint failed: (.+)$")
            If rx.Success Then
                number = 2627 : msg = "Violation of PRIMARY KEY or UNIQUE constraint. Cannot insert duplicate key (" & rx.Groups(1).Value & ")." : Return
            End If
            rx = Text.RegularExpressions.Regex.Match(detail, "^NOT NULL constraint failed: (.+)\.(.+)$")
            If rx.Success Then
                number = 515 : msg = "Cannot insert the value NULL into column '" & rx.Groups(2).Value & "', table '" & rx.Groups(1).Value & "'; column does not allow nulls." : Return
            End If
            rx = Text.RegularExpressions.Regex.Match(detail, "^table (.+) already exists$")
            If rx.Success Then
                number = 2714 : msg = "There is already an object named '" & rx.Groups(1).Value.Trim(""""c) & "' in the database." : Return
            End If
            number = 50000
            msg = detail
        End Sub

        ' ------------------------------------------------------------------ parsing into statements

        Private Shared ReadOnly Starters As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "DROP", "ALTER", "SET", "DECLARE", "IF", "ELSE", "BEGIN",
            "END", "EXEC", "EXECUTE", "USE", "PRINT", "RETURN", "TRUNCATE", "WHILE", "MERGE", "COMMIT", "ROLLBACK",
            "RAISERROR", "BREAK", "CONTINUE", "GOTO", "SAVE"}

        Public Function Parse(sql As String) As List(Of StmtNode)
            Dim toks = SqlLexer.Nest(SqlLexer.Tokenize(sql))
            Dim stmts = Split(toks)
            Dim i = 0
            Return ParseNodes(stmts, i, False)
        End Function

        Private Shared Function Has(cur As List(Of Tok), word As String) As Boolean
            Return cur.Any(Function(t) t.IsWord(word))
        End Function

        Private Shared Function Split(toks As List(Of Tok)) As List(Of List(Of Tok))
            Dim stmts As New List(Of List(Of Tok))
            Dim cur As New List(Of Tok)
            Dim flush = Sub()
                            If cur.Count > 0 Then stmts.Add(cur)
                            cur = New List(Of Tok)
                        End Sub
            Dim i = 0
            While i < toks.Count
                Dim t = toks(i)
                If t.IsOp(";") Then
                    flush()
                    i += 1
                    Continue While
                End If
                ' CREATE PROCEDURE / FUNCTION / TRIGGER / VIEW take the rest of the batch
                If cur.Count = 0 AndAlso t.IsWord("CREATE", "ALTER") AndAlso i + 1 < toks.Count AndAlso
                   toks(i + 1).IsWord("PROCEDURE", "PROC", "FUNCTION", "TRIGGER", "VIEW") Then
                    cur.AddRange(toks.Skip(i))
                    flush()
                    Exit While
                End If
                Dim starts = False
                If t.Kind = TokKind.Word AndAlso Starters.Contains(t.Text) AndAlso cur.Count > 0 Then
                    Dim first = cur(0)
                    Dim prev = cur(cur.Count - 1)
                    Select Case t.Text.ToUpperInvariant()
                        Case "SELECT"
                            starts = Not (prev.IsWord("UNION", "ALL", "EXCEPT", "INTERSECT") OrElse
                                          (first.IsWord("INSERT") AndAlso Not Has(cur, "VALUES") AndAlso Not Has(cur, "SELECT")) OrElse
                                          first.IsWord("WITH") AndAlso Not Has(cur, "SELECT") OrElse
                                          (first.IsWord("DECLARE") AndAlso Has(cur, "CURSOR")))
                        Case "INSERT", "DELETE"
                            starts = Not (prev.IsWord("ON") OrElse first.IsWord("MERGE"))
                        Case "UPDATE"
                            starts = Not (prev.IsWord("ON", "KEY", "FOR") OrElse first.IsWord("MERGE"))
                        Case "IF"
                            starts = Not prev.IsWord("TABLE", "VIEW", "PROCEDURE", "PROC", "INDEX", "FUNCTION", "TRIGGER")
                        Case "SET"
                            starts = Not ((first.IsWord("UPDATE") AndAlso Not Has(cur, "SET")) OrElse prev.IsWord("DELETE", "UPDATE") OrElse first.IsWord("MERGE"))
                        Case Else
                            starts = True
                    End Select
                End If
                If starts Then flush()
                If t.IsWord("ELSE") OrElse (t.IsWord("BEGIN") AndAlso Not (i + 1 < toks.Count AndAlso toks(i + 1).IsWord("TRAN", "TRANSACTION", "DISTRIBUTED"))) OrElse t.IsWord("END") Then
                    flush()
                    cur.Add(t)
                    If (t.IsWord("BEGIN") OrElse t.IsWord("END")) AndAlso i + 1 < toks.Count AndAlso toks(i + 1).IsWord("TRY", "CATCH") Then
                        cur.Add(toks(i + 1))
                        i += 1
                    End If
                    flush()
                    i += 1
                    Continue While
                End If
                cur.Add(t)
                i += 1
            End While
            flush()
            Return stmts
        End Function

        Private Function ParseNodes(stmts As List(Of List(Of Tok)), ByRef i As Integer, untilEnd As Boolean) As List(Of StmtNode)
            Dim nodes As New List(Of StmtNode)
            While i < stmts.Count
                If stmts(i)(0).IsWord("END") Then
                    If untilEnd Then
                        i += 1
                        Return nodes
                    End If
                    Throw New TSqlException(156, "Incorrect syntax near the keyword 'END'.")
                End If
                nodes.Add(ParseOne(stmts, i))
            End While
            If untilEnd Then Throw New TSqlException(102, "Incorrect syntax near 'BEGIN'.")
            Return nodes
        End Function

        Private Function ParseOne(stmts As List(Of List(Of Tok)), ByRef i As Integer) As StmtNode
            If i >= stmts.Count Then Throw New TSqlException(102, "Incorrect syntax near the end of the batch.")
            Dim s = stmts(i)
            Dim n As New StmtNode With {.Toks = s}
            If s(0).IsWord("IF") OrElse s(0).IsWord("WHILE") Then
                n.Kind = s(0).Text.ToUpperInvariant()
                n.Cond = s.Skip(1).ToList()
                If n.Cond.Count = 0 Then Throw New TSqlException(102, "Incorrect syntax near '" & s(0).Text & "'.")
                i += 1
                n.Body = ParseOne(stmts, i)
                If n.Kind = "IF" AndAlso i < stmts.Count AndAlso stmts(i)(0).IsWord("ELSE") Then
                    i += 1
                    n.ElseBody = ParseOne(stmts, i)
                End If
                Return n
            End If
            If s(0).IsWord("BEGIN") AndAlso (s.Count = 1 OrElse s(1).IsWord("TRY")) Then
                i += 1
                n.Kind = "BLOCK"
                n.Block = ParseNodes(stmts, i, True)
                ' BEGIN CATCH ... END CATCH after a TRY block: kept, not run (errors end the batch here)
                If s.Count > 1 AndAlso i < stmts.Count AndAlso stmts(i)(0).IsWord("BEGIN") AndAlso stmts(i).Count > 1 AndAlso stmts(i)(1).IsWord("CATCH") Then
                    i += 1
                    ParseNodes(stmts, i, True)
                End If
                Return n
            End If
            If s(0).IsWord("ELSE") Then Throw New TSqlException(156, "Incorrect syntax near the keyword 'ELSE'.")
            i += 1
            Return n
        End Function

        ' ------------------------------------------------------------------ running

        Private Sub RunNodes(nodes As List(Of StmtNode), scope As Scope)
            For Each n In nodes
                RunNode(n, scope)
            Next
        End Sub

        Private Sub RunNode(n As StmtNode, scope As Scope)
            Select Case n.Kind
                Case "BLOCK"
                    RunNodes(n.Block, scope)
                Case "IF"
                    If EvalCondition(n.Cond, scope) Then
                        RunNode(n.Body, scope)
                    ElseIf n.ElseBody IsNot Nothing Then
                        RunNode(n.ElseBody, scope)
                    End If
                Case "WHILE"
                    Dim guard = 0
                    While EvalCondition(n.Cond, scope)
                        guard += 1
                        If guard > 100000 Then Throw New TSqlException(50000, "WHILE loop stopped after 100000 rounds.")
                        Try
                            RunNode(n.Body, scope)
                        Catch ex As LoopSignal
                            If ex.IsBreak Then Exit While
                        End Try
                    End While
                Case Else
                    RunSimple(n.Toks, scope)
            End Select
        End Sub

        Private Function EvalCondition(cond As List(Of Tok), scope As Scope) As Boolean
            Dim t = SqlTranslator.Translate(cond)
            Dim sql = "SELECT CASE WHEN " & SqlLexer.Render(t) & " THEN 1 ELSE 0 END"
            Dim v = Scalar(sql, t, scope)
            Return Not SqliteFunctions.IsNull(v) AndAlso Convert.ToInt64(v) = 1
        End Function

        Private Function Scalar(sql As String, toks As List(Of Tok), scope As Scope) As Object
            Using c = Db.CreateCommand()
                c.CommandText = sql
                Bind(c, toks, scope)
                Dim v = c.ExecuteScalar()
                Return If(v Is Nothing, DBNull.Value, v)
            End Using
        End Function

        Private Sub Exec(sql As String)
            Using c = Db.CreateCommand()
                c.CommandText = sql
                c.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>Binds every @variable found in the tokens.</summary>
        Private Sub Bind(c As SqliteCommand, toks As List(Of Tok), scope As Scope)
            Dim names As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            CollectVariables(toks, names)
            For Each name In names
                Dim v As Object = Nothing
                Select Case name.ToLowerInvariant()
                    Case "@__rowcount" : v = LastRowCount
                    Case "@__trancount" : v = If(_inTransaction, 1L, 0L)
                    Case "@__spid" : v = CLng(Spid)
                    Case Else
                        If Not scope.Values.TryGetValue(name, v) Then
                            Throw New TSqlException(137, "Must declare the scalar variable """ & name & """.")
                        End If
                End Select
                c.Parameters.AddWithValue(name, ToSqliteValue(v))
            Next
        End Sub

        Private Shared Sub CollectVariables(toks As List(Of Tok), names As HashSet(Of String))
            For Each t In toks
                If t.Kind = TokKind.Variable Then
                    names.Add(t.Text)
                ElseIf t.Kind = TokKind.Group Then
                    CollectVariables(t.Children, names)
                End If
            Next
        End Sub

        Public Shared Function ToSqliteValue(v As Object) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is Date Then Return SqliteFunctions.FormatDate(CDate(v))
            If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
            If TypeOf v Is Decimal Then Return CDbl(v)
            If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return CLng(v)
            Return v
        End Function

        Private Sub RunSimple(toks As List(Of Tok), scope As Scope)
            Dim first = toks(0)
            Dim kw = If(first.Kind = TokKind.Word, first.Text.ToUpperInvariant(), "")
            Select Case kw
                Case "SELECT", "INSERT", "UPDATE", "DELETE", "WITH", "MERGE"
                    RunDml(toks, scope)
                Case "SET" : RunSet(toks, scope)
                Case "DECLARE" : RunDeclare(toks, scope)
                Case "CREATE", "ALTER", "DROP" : RunDdl(toks, scope)
                Case "EXEC", "EXECUTE" : RunExec(toks, scope)
                Case "USE"
                    If toks.Count < 2 Then Throw New TSqlException(102, "Incorrect syntax near 'USE'.")
                    Dim oldDb = Database
                    Database = toks(1).Text
                    _results.Add(New DatabaseChangeItem With {.NewName = Database, .OldName = oldDb})
                    _results.Add(New MessageItem With {.Number = 5701, .Severity = 0, .Text = "Changed database context to '" & Database & "'."})
                    _results.Add(New RowCountItem())
                Case "PRINT"
                    Dim t = SqlTranslator.Translate(toks.Skip(1).ToList())
                    Dim v = Scalar("SELECT " & SqlLexer.Render(t), t, scope)
                    _results.Add(New MessageItem With {.Number = 0, .Severity = 0, .Text = If(SqliteFunctions.IsNull(v), "", Convert.ToString(v, CultureInfo.InvariantCulture))})
                Case "RETURN"
                    Dim sig As New ReturnSignal()
                    If toks.Count > 1 Then
                        Dim t = SqlTranslator.Translate(toks.Skip(1).ToList())
                        Dim v = Scalar("SELECT " & SqlLexer.Render(t), t, scope)
                        If Not SqliteFunctions.IsNull(v) Then sig.Value = Convert.ToInt64(v)
                    End If
                    Throw sig
                Case "TRUNCATE"
                    If toks.Count < 3 Then Throw New TSqlException(102, "Incorrect syntax near 'TRUNCATE'.")
                    Dim t = SqlTranslator.Translate(toks.Skip(2).ToList())
                    Exec("DELETE FROM " & SqlLexer.Render(t))
                    _results.Add(New RowCountItem())
                Case "BEGIN"
                    If Not _inTransaction Then
                        Exec("BEGIN")
                        _inTransaction = True
                    End If
                    _results.Add(New RowCountItem())
                Case "COMMIT"
                    If _inTransaction Then
                        Exec("COMMIT")
                        _inTransaction = False
                    End If
                    _results.Add(New RowCountItem())
                Case "ROLLBACK"
                    If _inTransaction Then
                        Exec("ROLLBACK")
                        _inTransaction = False
                    End If
                    _results.Add(New RowCountItem())
                Case "RAISERROR"
                    Dim args = If(toks.Count > 1 AndAlso toks(1).IsParen, SqlTranslator.SplitCommas(toks(1).Children), New List(Of List(Of Tok)))
                    Dim msg = ""
                    Dim sev As Long = 16
                    If args.Count > 0 Then
                        Dim t = SqlTranslator.Translate(args(0))
                        msg = Convert.ToString(Scalar("SELECT " & SqlLexer.Render(t), t, scope), CultureInfo.InvariantCulture)
                    End If
                    If args.Count > 1 Then
                        Dim t = SqlTranslator.Translate(args(1))
                        sev = Convert.ToInt64(Scalar("SELECT " & SqlLexer.Render(t), t, scope))
                    End If
                    If sev > 10 Then Throw New TSqlException(50000, msg)
                    _results.Add(New MessageItem With {.Number = 50000, .Severity = CByte(sev), .Text = msg})
                Case "BREAK" : Throw New LoopSignal With {.IsBreak = True}
                Case "CONTINUE" : Throw New LoopSignal With {.IsBreak = False}
                Case Else
                    Throw New TSqlException(102, "Incorrect syntax near '" & first.ToString() & "'.")
            End Select
        End Sub

        ' ------------------------------------------------------------------ DML

        Private Sub RunDml(toks0 As List(Of Tok), scope As Scope)
            Dim toks As New List(Of Tok)(toks0)
            Dim kw = toks(0).Text.ToUpperInvariant()
            Dim curCmd = CMD_SELECT
            Select Case kw
                Case "INSERT"
                    curCmd = CMD_INSERT
                    If toks.Count > 1 AndAlso Not toks(1).IsWord("INTO") Then toks.Insert(1, New Tok(TokKind.Word, "INTO"))
                    ' INSERT ... EXEC proc: the procedure's first result set is inserted
                    Dim execAt = toks.FindIndex(Function(x) x.IsWord("EXEC", "EXECUTE"))
                    If execAt > 0 Then
                        RunInsertExec(toks.GetRange(0, execAt), toks.Skip(execAt).ToList(), scope)
                        Return
                    End If
                Case "UPDATE" : curCmd = CMD_UPDATE
                Case "DELETE"
                    curCmd = CMD_DELETE
                    If toks.Count > 1 AndAlso Not toks(1).IsWord("FROM") Then toks.Insert(1, New Tok(TokKind.Word, "FROM"))
                Case "MERGE" : Throw New TSqlException(50000, "MERGE is not supported by this server.")
            End Select

            ' SELECT ... INTO new_table FROM ...
            If kw = "SELECT" Then
                Dim intoAt = -1
                For k = 1 To toks.Count - 1
                    If toks(k).IsWord("FROM") Then Exit For
                    If toks(k).IsWord("INTO") Then
                        intoAt = k
                        Exit For
                    End If
                Next
                If intoAt > 0 AndAlso intoAt + 1 < toks.Count Then
                    Dim target = toks(intoAt + 1)
                    Dim rest As New List(Of Tok)(toks)
                    rest.RemoveRange(intoAt, 2)
                    Dim t = SqlTranslator.Translate(rest)
                    Dim tname = SqlTranslator.Translate(New List(Of Tok) From {target})
                    Dim temp = target.Text.StartsWith("#")
                    Using c = Db.CreateCommand()
                        c.CommandText = "CREATE " & If(temp, "TEMP ", "") & "TABLE " & SqlLexer.QuoteIdent(tname.Last().Text) & " AS " & SqlLexer.Render(t)
                        Bind(c, t, scope)
                        c.ExecuteNonQuery()
                    End Using
                    Dim cnt = Scalar("SELECT count(*) FROM " & SqlLexer.QuoteIdent(tname.Last().Text), New List(Of Tok), scope)
                    LastRowCount = Convert.ToInt64(cnt)
                    _results.Add(New RowCountItem With {.CurCmd = CMD_INSERT, .Count = If(NoCount, -1, LastRowCount)})
                    Return
                End If
            End If

            Dim info As New SqlTranslator.SelectInfo()
            Dim tr = SqlTranslator.Translate(toks, info)
            Dim sql = SqlLexer.Render(tr)
            LastSqliteText = sql
            If FmtOnly AndAlso kw <> "SELECT" Then
                _results.Add(New RowCountItem())
                Return
            End If
            Using c = Db.CreateCommand()
                c.CommandText = sql
                Bind(c, tr, scope)
                Using r = c.ExecuteReader()
                    If r.FieldCount > 0 Then
                        If info.Assigned IsNot Nothing Then
                            Dim n As Long = 0
                            While r.Read()
                                n += 1
                                For k = 0 To Math.Min(r.FieldCount, info.Assigned.Count) - 1
                                    Assign(scope, info.Assigned(k), r.GetValue(k))
                                Next
                            End While
                            LastRowCount = n
                            _results.Add(New RowCountItem With {.CurCmd = CMD_SELECT, .Count = If(NoCount, -1, n)})
                        Else
                            Dim rs = ReadResultSet(r, info)
                            LastRowCount = rs.Rows.Count
                            _results.Add(rs)
                        End If
                    Else
                        While r.NextResult()
                        End While
                        Dim n = r.RecordsAffected
                        LastRowCount = Math.Max(0, n)
                        _results.Add(New RowCountItem With {.CurCmd = curCmd, .Count = If(NoCount OrElse n < 0, -1, n)})
                    End If
                End Using
            End Using
        End Sub

        Private Sub RunInsertExec(insertPart As List(Of Tok), execPart As List(Of Tok), scope As Scope)
            Dim saved = _results
            _results = New List(Of ResultItem)
            Try
                RunExec(execPart, scope)
            Finally
                Dim produced = _results
                _results = saved
                Dim rs = produced.OfType(Of ResultSetItem)().FirstOrDefault()
                Dim n As Long = 0
                If rs IsNot Nothing Then
                    Dim tr = SqlTranslator.Translate(insertPart)
                    For Each row In rs.Rows
                        Using c = Db.CreateCommand()
                            Dim names = Enumerable.Range(0, row.Length).Select(Function(k) "@__v" & k.ToString()).ToList()
                            c.CommandText = SqlLexer.Render(tr) & " VALUES (" & String.Join(", ", names) & ")"
                            For k = 0 To row.Length - 1
                                c.Parameters.AddWithValue(names(k), ToSqliteValue(row(k)))
                            Next
                            n += c.ExecuteNonQuery()
                        End Using
                    Next
                End If
                LastRowCount = n
                _results.Add(New RowCountItem With {.CurCmd = CMD_INSERT, .Count = If(NoCount, -1, n)})
            End Try
        End Sub

        Private Sub Assign(scope As Scope, name As String, value As Object)
            Dim typ As String = Nothing
            If scope.Types.TryGetValue(name, typ) AndAlso Not SqliteFunctions.IsNull(value) Then
                value = SqliteFunctions.TConvert(New Object() {typ, value})
            End If
            scope.Values(name) = If(SqliteFunctions.IsNull(value), Nothing, value)
        End Sub

        ' ------------------------------------------------------------------ result sets and their types

        Private Shared ReadOnly StorageNames As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"INTEGER", "REAL", "TEXT", "BLOB", ""}

        Private Function ReadResultSet(r As SqliteDataReader, info As SqlTranslator.SelectInfo) As ResultSetItem
            Dim rs As New ResultSetItem()
            Dim n = r.FieldCount
            Dim raw As New List(Of Object())
            If Not FmtOnly Then
                While r.Read()
                    Dim vals(n - 1) As Object
                    For k = 0 To n - 1
                        Dim v = r.GetValue(k)
                        vals(k) = If(TypeOf v Is DBNull, Nothing, v)
                    Next
                    raw.Add(vals)
                End While
            End If
            For k = 0 To n - 1
                Dim decl = ""
                Try
                    decl = r.GetDataTypeName(k)
                Catch ex As Exception
                End Try
                Dim name = r.GetName(k)
                If info IsNot Nothing AndAlso info.Unnamed IsNot Nothing AndAlso info.Unnamed.Count = n AndAlso info.Unnamed(k) Then name = ""
                Dim col = DecideColumn(name, decl, raw, k)
                rs.Columns.Add(col)
            Next
            For Each vals In raw
                Dim row(n - 1) As Object
                For k = 0 To n - 1
                    row(k) = ConvertValue(vals(k), rs.Columns(k))
                Next
                rs.Rows.Add(row)
            Next
            Return rs
        End Function

        Private Shared Function DecideColumn(name As String, decl As String, raw As List(Of Object()), k As Integer) As ResultColumn
            Dim col As New ResultColumn With {.Name = name}
            Dim d = If(decl, "").ToUpperInvariant().Trim()
            Dim p = d.IndexOf("("c)
            Dim args = ""
            If p >= 0 Then
                args = d.Substring(p)
                d = d.Substring(0, p).Trim()
            End If
            Dim values = raw.Select(Function(rw) rw(k)).Where(Function(v) v IsNot Nothing).ToList()
            Dim wanted As ColType
            If StorageNames.Contains(d) Then
                wanted = InferFromValues(values)
            Else
                Select Case d
                    Case "BIGINT", "INT8" : wanted = ColType.BigInt
                    Case "INT", "INT4", "MEDIUMINT" : wanted = ColType.Int
                    Case "SMALLINT", "INT2" : wanted = ColType.SmallInt
                    Case "TINYINT" : wanted = ColType.TinyInt
                    Case "BIT", "BOOLEAN" : wanted = ColType.Bit
                    Case "FLOAT", "DOUBLE", "DOUBLE PRECISION" : wanted = ColType.Float
                    Case "DECIMAL", "NUMERIC" : wanted = ColType.Decimal
                    Case "MONEY", "SMALLMONEY" : wanted = ColType.Money
                    Case "DATETIME", "SMALLDATETIME", "DATETIME2", "DATE", "DATETIMEOFFSET" : wanted = ColType.DateTime
                    Case "IMAGE", "VARBINARY", "BINARY", "TIMESTAMP", "ROWVERSION" : wanted = ColType.VarBinaryMax
                    Case Else : wanted = ColType.NVarChar
                End Select
            End If
            ' every value must fit the type; else the column falls back to text
            For Each v In values
                If Not Fits(v, wanted) Then
                    If (wanted = ColType.Int OrElse wanted = ColType.SmallInt OrElse wanted = ColType.TinyInt) AndAlso values.All(Function(x) Fits(x, ColType.BigInt)) Then
                        wanted = If(values.All(Function(x) Fits(x, ColType.Int)), ColType.Int, ColType.BigInt)
                    ElseIf wanted = ColType.Bit AndAlso values.All(Function(x) Fits(x, ColType.Int)) Then
                        wanted = ColType.Int
                    Else
                        wanted = ColType.NVarChar
                    End If
                    Exit For
                End If
            Next
            If wanted = ColType.NVarChar AndAlso values.Any(Function(v) TextOf(v).Length > 4000) Then wanted = ColType.NVarCharMax
            col.Type = wanted
            If wanted = ColType.Decimal Then
                Dim m = Text.RegularExpressions.Regex.Match(args, "\(\s*(\d+)\s*(?:,\s*(\d+))?\s*\)")
                If m.Success Then
                    col.Precision = CByte(Math.Min(38, Integer.Parse(m.Groups(1).Value)))
                    col.Scale = CByte(If(m.Groups(2).Success, Integer.Parse(m.Groups(2).Value), 0))
                Else
                    col.Precision = 38
                    col.Scale = CByte(Math.Min(10, values.Select(Function(v) ScaleOf(v)).DefaultIfEmpty(0).Max()))
                End If
            End If
            Return col
        End Function

        Private Shared Function ScaleOf(v As Object) As Integer
            Dim s = TextOf(v)
            Dim p = s.IndexOf("."c)
            If p < 0 OrElse s.Contains("E"c) Then Return 0
            Return s.Length - p - 1
        End Function

        Private Shared Function InferFromValues(values As List(Of Object)) As ColType
            If values.Count = 0 Then Return ColType.NVarChar
            If values.All(Function(v) TypeOf v Is Long) Then
                Return If(values.All(Function(v) Fits(v, ColType.Int)), ColType.Int, ColType.BigInt)
            End If
            If values.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Double) Then Return ColType.Float
            If values.All(Function(v) TypeOf v Is Byte()) Then Return ColType.VarBinaryMax
            If values.All(Function(v) TypeOf v Is String AndAlso SqliteFunctions.LooksLikeStoredDate(CStr(v))) Then Return ColType.DateTime
            Return ColType.NVarChar
        End Function

        Private Shared Function TextOf(v As Object) As String
            If v Is Nothing Then Return ""
            If TypeOf v Is Double Then Return CDbl(v).ToString("R", CultureInfo.InvariantCulture)
            If TypeOf v Is Byte() Then Return BitConverter.ToString(CType(v, Byte())).Replace("-", "")
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Fits(v As Object, t As ColType) As Boolean
            Try
                ConvertValue(v, New ResultColumn With {.Type = t, .Scale = 10})
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>A stored value as the .NET value the TDS writer expects for the column type (throws when it does not fit).</summary>
        Private Shared Function ConvertValue(v As Object, col As ResultColumn) As Object
            If v Is Nothing Then Return Nothing
            Dim d As Double
            Select Case col.Type
                Case ColType.TinyInt, ColType.SmallInt, ColType.Int, ColType.BigInt
                    Dim l As Long
                    If TypeOf v Is Long Then
                        l = CLng(v)
                    ElseIf TypeOf v Is Double AndAlso CDbl(v) = Math.Floor(CDbl(v)) AndAlso Math.Abs(CDbl(v)) < 9.0E+18 Then
                        l = CLng(v)
                    ElseIf TypeOf v Is String AndAlso Long.TryParse(CStr(v).Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, l) Then
                    Else
                        Throw New InvalidCastException()
                    End If
                    Select Case col.Type
                        Case ColType.TinyInt : If l < 0 OrElse l > 255 Then Throw New OverflowException()
                            Return CByte(l)
                        Case ColType.SmallInt : Return CShort(l)
                        Case ColType.Int : Return CInt(l)
                        Case Else : Return l
                    End Select
                Case ColType.Bit
                    If TypeOf v Is Long Then Return CLng(v) <> 0
                    If TypeOf v Is Double Then Return CDbl(v) <> 0
                    Dim s = CStr(v).Trim()
                    If s = "1" OrElse s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return True
                    If s = "0" OrElse s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return False
                    Throw New InvalidCastException()
                Case ColType.Float, ColType.Real
                    If TypeOf v Is Byte() OrElse Not SqliteFunctions.ToDouble(v, d) Then Throw New InvalidCastException()
                    If TypeOf v Is String AndAlso CStr(v).Trim().Length = 0 Then Throw New InvalidCastException()
                    Return d
                Case ColType.Decimal, ColType.Money
                    Dim m As Decimal
                    If TypeOf v Is Long Then
                        m = CLng(v)
                    ElseIf TypeOf v Is Double Then
                        m = CDec(CDbl(v))
                    ElseIf TypeOf v Is String AndAlso Decimal.TryParse(CStr(v).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, m) Then
                    Else
                        Throw New InvalidCastException()
                    End If
                    If col.Type = ColType.Decimal Then
                        m = Math.Round(m, col.Scale, MidpointRounding.AwayFromZero)
                    Else
                        m = Math.Round(m, 4, MidpointRounding.AwayFromZero)
                    End If
                    Return m
                Case ColType.DateTime
                    Dim dt As Date
                    If TypeOf v Is Byte() OrElse TypeOf v Is Double Then Throw New InvalidCastException()
                    If TypeOf v Is String AndAlso CStr(v).Trim().Length = 0 Then Throw New InvalidCastException()
                    If Not SqliteFunctions.ParseDate(v, dt) Then Throw New InvalidCastException()
                    If dt.Year < 1753 Then Throw New InvalidCastException()
                    Return dt
                Case ColType.VarBinaryMax
                    If TypeOf v Is Byte() Then Return v
                    Throw New InvalidCastException()
                Case Else
                    Return TextOf(v)
            End Select
        End Function

        ' ------------------------------------------------------------------ SET, DECLARE

        Private Sub RunSet(toks As List(Of Tok), scope As Scope)
            If toks.Count >= 2 AndAlso toks(1).Kind = TokKind.Variable Then
                If toks.Count < 4 OrElse Not (toks(2).IsOp("=") OrElse toks(2).IsOp("+=") OrElse toks(2).IsOp("-=")) Then Throw New TSqlException(102, "Incorrect syntax near '" & toks(1).Text & "'.")
                Dim expr = toks.Skip(3).ToList()
                If toks(2).IsOp("+=") OrElse toks(2).IsOp("-=") Then
                    Dim e2 As New List(Of Tok) From {toks(1), New Tok(TokKind.Op, toks(2).Text.Substring(0, 1))}
                    Dim g As New Tok(TokKind.Group, "(") With {.Children = expr}
                    e2.Add(g)
                    expr = e2
                End If
                Dim t = SqlTranslator.Translate(expr)
                Dim v = Scalar("SELECT " & SqlLexer.Render(t), t, scope)
                Assign(scope, toks(1).Text, v)
                _results.Add(New RowCountItem())
                Return
            End If
            Dim opt = If(toks.Count > 1, toks(1).Text.ToUpperInvariant(), "")
            Dim onOff = If(toks.Count > 2, toks(toks.Count - 1).Text.ToUpperInvariant(), "")
            Select Case opt
                Case "NOCOUNT" : NoCount = (onOff = "ON")
                Case "FMTONLY" : FmtOnly = (onOff = "ON")
                Case Else
                    ' ANSI_NULLS, QUOTED_IDENTIFIER, TEXTSIZE, DATEFORMAT, LOCK_TIMEOUT, IDENTITY_INSERT,
                    ' TRANSACTION ISOLATION LEVEL, ...: nothing to do on SQLite
            End Select
            _results.Add(New RowCountItem())
        End Sub

        Private Sub RunDeclare(toks As List(Of Tok), scope As Scope)
            For Each item In SqlTranslator.SplitCommas(toks.Skip(1).ToList())
                If item.Count = 0 OrElse item(0).Kind <> TokKind.Variable Then
                    If item.Count > 0 AndAlso item.Any(Function(x) x.IsWord("CURSOR")) Then Throw New TSqlException(50000, "Cursors are not supported by this server.")
                    Throw New TSqlException(102, "Incorrect syntax near 'DECLARE'.")
                End If
                Dim name = item(0).Text
                Dim k = 1
                If k < item.Count AndAlso item(k).IsWord("AS") Then k += 1
                Dim eq = item.FindIndex(Function(x) x.IsOp("="))
                Dim typeToks = item.Skip(k).Take(If(eq < 0, item.Count, eq) - k).ToList()
                If typeToks.Count > 0 AndAlso typeToks(0).IsWord("TABLE") Then Throw New TSqlException(50000, "Table variables are not supported by this server.")
                scope.Types(name) = SqlTranslator.TypeText(typeToks)
                scope.Values(name) = Nothing
                If eq > 0 Then
                    Dim t = SqlTranslator.Translate(item.Skip(eq + 1).ToList())
                    Assign(scope, name, Scalar("SELECT " & SqlLexer.Render(t), t, scope))
                End If
            Next
            _results.Add(New RowCountItem())
        End Sub

        ' ------------------------------------------------------------------ EXEC and procedures

        Private Sub RunExec(toks As List(Of Tok), scope As Scope)
            Dim i = 1
            If i < toks.Count AndAlso toks(i).IsParen Then
                ' EXEC ('dynamic sql') / EXEC (@sql)
                Dim t = SqlTranslator.Translate(toks(i).Children)
                Dim sql = Convert.ToString(Scalar("SELECT " & SqlLexer.Render(t), t, scope), CultureInfo.InvariantCulture)
                RunNodes(Parse(sql), New Scope())
                Return
            End If
            Dim retVar As String = Nothing
            If i + 1 < toks.Count AndAlso toks(i).Kind = TokKind.Variable AndAlso toks(i + 1).IsOp("=") Then
                retVar = toks(i).Text
                i += 2
            End If
            ' procedure name, possibly db.schema.name
            Dim nameParts As New List(Of String)
            While i < toks.Count
                If SqlTranslator.IsNameTok(toks(i)) Then
                    nameParts.Add(toks(i).Text)
                    i += 1
                    If i < toks.Count AndAlso toks(i).IsOp(".") Then
                        i += 1
                        Continue While
                    End If
                End If
                Exit While
            End While
            If nameParts.Count = 0 Then Throw New TSqlException(102, "Incorrect syntax near 'EXEC'.")
            Dim procName = nameParts.Last()
            Dim positional As New List(Of Object)
            Dim named As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            Dim argToks = toks.Skip(i).ToList()
            If argToks.Count > 0 Then
                For Each a In SqlTranslator.SplitCommas(argToks)
                    If a.Count = 0 Then Continue For
                    Dim valueToks = a
                    Dim pname As String = Nothing
                    If a.Count >= 3 AndAlso a(0).Kind = TokKind.Variable AndAlso a(1).IsOp("=") Then
                        pname = a(0).Text
                        valueToks = a.Skip(2).ToList()
                    End If
                    If valueToks.Count > 0 AndAlso valueToks(valueToks.Count - 1).IsWord("OUTPUT", "OUT") Then valueToks = valueToks.Take(valueToks.Count - 1).ToList()
                    Dim v As Object
                    If valueToks.Count = 1 AndAlso valueToks(0).IsWord("DEFAULT") Then
                        Continue For
                    ElseIf valueToks.Count = 1 AndAlso valueToks(0).Kind = TokKind.Word Then
                        v = valueToks(0).Text           ' bare words are strings in EXEC arguments
                    Else
                        Dim t = SqlTranslator.Translate(valueToks)
                        v = Scalar("SELECT " & SqlLexer.Render(t), t, scope)
                    End If
                    If SqliteFunctions.IsNull(v) Then v = Nothing
                    If pname Is Nothing Then positional.Add(v) Else named(pname) = v
                Next
            End If
            Dim status = CallProcedure(procName, positional, named)
            If retVar IsNot Nothing Then Assign(scope, retVar, status)
        End Sub

        ''' <summary>Runs a procedure: sp_executesql, or one created with CREATE PROCEDURE.</summary>
        Private Function CallProcedure(procName As String, positional As List(Of Object), named As Dictionary(Of String, Object)) As Long
            _depth += 1
            Try
                If _depth > 32 Then Throw New TSqlException(217, "Maximum stored procedure nesting level exceeded (limit 32).")
                If procName.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                    Dim stmt As Object = Nothing
                    If positional.Count > 0 Then stmt = positional(0)
                    If stmt Is Nothing AndAlso named.ContainsKey("@stmt") Then stmt = named("@stmt")
                    Dim sc As New Scope()
                    For Each kv In named
                        If Not kv.Key.Equals("@stmt", StringComparison.OrdinalIgnoreCase) AndAlso Not kv.Key.Equals("@params", StringComparison.OrdinalIgnoreCase) Then sc.Values(kv.Key) = kv.Value
                    Next
                    ' positional values after @stmt and @params follow the order of the declaration list
                    Dim decl = If(positional.Count > 1, TryCast(positional(1), String), If(named.ContainsKey("@params"), TryCast(named("@params"), String), Nothing))
                    If decl IsNot Nothing AndAlso positional.Count > 2 Then
                        Dim declNames = ParseParamDecl(decl).Select(Function(p) p.Item1).ToList()
                        For k = 2 To positional.Count - 1
                            If k - 2 < declNames.Count Then sc.Values(declNames(k - 2)) = positional(k)
                        Next
                    End If
                    If decl IsNot Nothing Then
                        For Each p In ParseParamDecl(decl)
                            If Not sc.Values.ContainsKey(p.Item1) Then sc.Values(p.Item1) = Nothing
                        Next
                    End If
                    If stmt Is Nothing Then Return 0
                    Try
                        RunNodes(Parse(CStr(stmt)), sc)
                    Catch ex As ReturnSignal
                        Return ex.Value
                    End Try
                    Return 0
                End If
                Dim paramsText As String = Nothing
                Dim body As String = Nothing
                Using c = Db.CreateCommand()
                    c.CommandText = "SELECT params, body FROM __procedures WHERE name = @n"
                    c.Parameters.AddWithValue("@n", procName)
                    Using r = c.ExecuteReader()
                        If r.Read() Then
                            paramsText = r.GetString(0)
                            body = r.GetString(1)
                        End If
                    End Using
                End Using
                If body Is Nothing Then Throw New TSqlException(2812, "Could not find stored procedure '" & procName & "'.")
                Dim scope As New Scope()
                Dim decls = ParseParamDecl(paramsText)
                For k = 0 To decls.Count - 1
                    Dim pd = decls(k)
                    scope.Types(pd.Item1) = pd.Item2
                    Dim v As Object = Nothing
                    If named.ContainsKey(pd.Item1) Then
                        v = named(pd.Item1)
                    ElseIf k < positional.Count Then
                        v = positional(k)
                    ElseIf pd.Item3 IsNot Nothing Then
                        Dim t = SqlTranslator.Translate(SqlLexer.Nest(SqlLexer.Tokenize(pd.Item3)))
                        v = Scalar("SELECT " & SqlLexer.Render(t), t, scope)
                    Else
                        Throw New TSqlException(201, "Procedure or function '" & procName & "' expects parameter '" & pd.Item1 & "', which was not supplied.")
                    End If
                    Assign(scope, pd.Item1, v)
                Next
                Dim saveNoCount = NoCount
                Try
                    RunNodes(Parse(body), scope)
                Catch ex As ReturnSignal
                    Return ex.Value
                Finally
                    NoCount = saveNoCount
                End Try
                Return 0
            Finally
                _depth -= 1
            End Try
        End Function

        ''' <summary>"@a INT = 0, @b NVARCHAR(50) OUTPUT" as (name, type, default text).</summary>
        Private Shared Function ParseParamDecl(text As String) As List(Of Tuple(Of String, String, String))
            Dim list As New List(Of Tuple(Of String, String, String))
            If String.IsNullOrWhiteSpace(text) Then Return list
            For Each item In SqlTranslator.SplitCommas(SqlLexer.Nest(SqlLexer.Tokenize(text)))
                If item.Count = 0 OrElse item(0).Kind <> TokKind.Variable Then Continue For
                Dim eq = item.FindIndex(Function(x) x.IsOp("="))
                Dim typeToks = item.Skip(1).Take(If(eq < 0, item.Count, eq) - 1).Where(Function(x) Not x.IsWord("AS", "OUTPUT", "OUT", "READONLY")).ToList()
                Dim def As String = Nothing
                If eq > 0 Then
                    def = SqlLexer.Render(item.Skip(eq + 1).Where(Function(x) Not x.IsWord("OUTPUT", "OUT")))
                End If
                list.Add(Tuple.Create(item(0).Text, SqlTranslator.TypeText(typeToks), def))
            Next
            Return list
        End Function

        ' ------------------------------------------------------------------ DDL

        Private Sub RunDdl(toks As List(Of Tok), scope As Scope)
            Dim verb = toks(0).Text.ToUpperInvariant()
            Dim what = If(toks.Count > 1, toks(1).Text.ToUpperInvariant(), "")
            If (verb = "CREATE" OrElse verb = "ALTER") AndAlso (what = "PROCEDURE" OrElse what = "PROC") Then
                CreateProcedure(toks)
            ElseIf verb = "CREATE" AndAlso what = "TABLE" Then
                Exec(DdlTranslator.CreateTable(toks))
            ElseIf verb = "CREATE" AndAlso what = "SEQUENCE" Then
                Exec(DdlTranslator.CreateSequence(toks))
            ElseIf verb = "CREATE" AndAlso (what = "VIEW" OrElse (what = "OR" AndAlso toks.Any(Function(x) x.IsWord("VIEW")))) Then
                Dim asAt = toks.FindIndex(Function(x) x.IsWord("AS"))
                If asAt < 0 Then Throw New TSqlException(102, "Incorrect syntax near 'VIEW'.")
                Dim nameToks = SqlTranslator.Translate(toks.Skip(2).Take(asAt - 2).ToList())
                Dim sel = SqlTranslator.Translate(toks.Skip(asAt + 1).ToList())
                Exec("CREATE VIEW " & SqlLexer.Render(nameToks) & " AS " & SqlLexer.Render(sel))
            ElseIf verb = "CREATE" AndAlso toks.Any(Function(x) x.IsWord("INDEX")) Then
                Exec(DdlTranslator.CreateIndex(toks))
            ElseIf verb = "DROP" AndAlso (what = "PROCEDURE" OrElse what = "PROC") Then
                Dim nameToks = SqlTranslator.Translate(toks.Skip(2).Where(Function(x) Not x.IsWord("IF", "EXISTS")).ToList())
                Using c = Db.CreateCommand()
                    c.CommandText = "DELETE FROM __procedures WHERE name = @n"
                    c.Parameters.AddWithValue("@n", nameToks.Last().Text)
                    c.ExecuteNonQuery()
                End Using
            ElseIf verb = "DROP" AndAlso (what = "TABLE" OrElse what = "VIEW" OrElse what = "INDEX") Then
                Dim rest = SqlTranslator.Translate(toks.Skip(2).ToList())
                ' DROP INDEX name ON table
                Dim onAt = rest.FindIndex(Function(x) x.IsWord("ON"))
                If onAt > 0 Then rest = rest.Take(onAt).ToList()
                For Each part In SqlTranslator.SplitCommas(rest)
                    Exec("DROP " & what & " " & SqlLexer.Render(part))
                Next
            ElseIf verb = "ALTER" AndAlso what = "TABLE" Then
                For Each s In DdlTranslator.AlterTable(toks)
                    Exec(s)
                Next
            ElseIf verb = "CREATE" AndAlso (what = "FUNCTION" OrElse what = "TRIGGER" OrElse what = "DATABASE" OrElse what = "SCHEMA") Then
                Throw New TSqlException(50000, "CREATE " & what & " is not supported by this server.")
            Else
                Throw New TSqlException(102, "Incorrect syntax near '" & toks(0).Text & "'.")
            End If
            _results.Add(New RowCountItem())
        End Sub

        Private Sub CreateProcedure(toks As List(Of Tok))
            ' CREATE PROC name [ ( ] @p type [= def] [OUTPUT], ... [ ) ] [WITH ...] AS body
            Dim i = 2
            Dim nameToks = SqlTranslator.Translate(New List(Of Tok)(toks.Skip(2).TakeWhile(Function(x) SqlTranslator.IsNameTok(x) OrElse x.IsOp("."))))
            Dim name = nameToks.Last().Text
            i += toks.Skip(2).TakeWhile(Function(x) SqlTranslator.IsNameTok(x) OrElse x.IsOp(".")).Count()
            Dim asAt = -1
            For k = i To toks.Count - 1
                If toks(k).IsWord("AS") Then
                    asAt = k
                    Exit For
                End If
            Next
            If asAt < 0 Then Throw New TSqlException(102, "Incorrect syntax near '" & name & "'.")
            Dim paramToks = toks.Skip(i).Take(asAt - i).ToList()
            If paramToks.Count = 1 AndAlso paramToks(0).IsParen Then paramToks = paramToks(0).Children
            Dim withAt = paramToks.FindIndex(Function(x) x.IsWord("WITH"))
            If withAt >= 0 Then paramToks = paramToks.Take(withAt).ToList()
            Dim paramsText = SqlLexer.Render(paramToks)
            Dim bodyText = SqlLexer.Render(toks.Skip(asAt + 1))
            Using c = Db.CreateCommand()
                c.CommandText = "INSERT OR REPLACE INTO __procedures (name, params, body) VALUES (@n, @p, @b)"
                c.Parameters.AddWithValue("@n", name)
                c.Parameters.AddWithValue("@p", paramsText)
                c.Parameters.AddWithValue("@b", bodyText)
                c.ExecuteNonQuery()
            End Using
        End Sub

    End Class

End Namespace

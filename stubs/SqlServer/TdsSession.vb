' Stand-in for Microsoft SQL Server (not part of the program): one client connection — PRELOGIN (no
' encryption), LOGIN7 (user and password checked), then SQL batches, RPC calls and attention signals.
Imports System.Net.Sockets

Namespace SqlServerStandIn

    Friend Class TdsSession

        ''' <summary>The login names accepted (all with the one password); "sa" when none is given.</summary>
        Public Shared Users As New List(Of String)
        Public Shared Password As String = ""
        Public Shared Verbose As Boolean
        Private Shared _nextSpid As Integer = 51

        Private ReadOnly _client As TcpClient
        Private ReadOnly _io As TdsStream
        Private ReadOnly _spid As Integer
        Private _engine As SqlEngine
        Private _initialDb As String = "master"

        Public Sub New(client As TcpClient)
            _client = client
            _client.NoDelay = True
            _io = New TdsStream(client.GetStream())
            _spid = Threading.Interlocked.Increment(_nextSpid)
        End Sub

        Public Sub Run()
            Try
                Do
                    Dim msg = _io.ReadMessage()
                    If msg Is Nothing Then Exit Do
                    Select Case msg.Type
                        Case PKT_PRELOGIN : Prelogin(msg)
                        Case PKT_LOGIN7
                            If Not Login(msg) Then Exit Do
                        Case PKT_SQLBATCH : Batch(msg)
                        Case PKT_RPC : Rpc(msg)
                        Case PKT_ATTENTION
                            Dim w As New TokenWriter()
                            w.Done(&HFD, DONE_ATTN, 0, 0)
                            _io.WriteMessage(PKT_REPLY, w.ToArray())
                        Case PKT_TRANSMGR
                            Dim w As New TokenWriter()
                            w.Message(True, 50000, 1, 16, "Transaction manager requests are not supported by this server.", "", "", 1)
                            w.Done(&HFD, DONE_ERROR, 0, 0)
                            _io.WriteMessage(PKT_REPLY, w.ToArray())
                        Case Else
                            Exit Do
                    End Select
                Loop
            Catch ex As IO.IOException
            Catch ex As ObjectDisposedException
            Catch ex As Exception
                Console.Error.WriteLine("session " & _spid & ": " & ex.ToString())
            Finally
                If _engine IsNot Nothing Then _engine.Dispose()
                _client.Close()
            End Try
        End Sub

        Private Sub Prelogin(msg As TdsMessage)
            ' options: VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS
            Dim data As New List(Of Byte())
            data.Add(New Byte() {11, 0, &HB, &HB8, 0, 0})
            data.Add(New Byte() {2})
            data.Add(New Byte() {0})
            data.Add(New Byte() {})
            data.Add(New Byte() {0})
            Dim ids As Byte() = {0, 1, 2, 3, 4}
            Dim headerLen = ids.Length * 5 + 1
            Dim ms As New IO.MemoryStream()
            Dim off = headerLen
            For k = 0 To ids.Length - 1
                ms.WriteByte(ids(k))
                ms.WriteByte(CByte((off >> 8) And &HFF))
                ms.WriteByte(CByte(off And &HFF))
                ms.WriteByte(CByte((data(k).Length >> 8) And &HFF))
                ms.WriteByte(CByte(data(k).Length And &HFF))
                off += data(k).Length
            Next
            ms.WriteByte(&HFF)
            For Each d In data
                ms.Write(d, 0, d.Length)
            Next
            _io.WriteMessage(PKT_REPLY, ms.ToArray())
        End Sub

        Private Shared Function Field(d As Byte(), at As Integer) As String
            Dim off = BitConverter.ToUInt16(d, at)
            Dim len = BitConverter.ToUInt16(d, at + 2)
            If len = 0 OrElse off + len * 2 > d.Length Then Return ""
            Return Encoding.Unicode.GetString(d, off, len * 2)
        End Function

        Private Shared Function DecodePassword(d As Byte(), at As Integer) As String
            Dim off = BitConverter.ToUInt16(d, at)
            Dim len = BitConverter.ToUInt16(d, at + 2)
            If len = 0 Then Return ""
            Dim b(len * 2 - 1) As Byte
            For k = 0 To b.Length - 1
                Dim x = d(off + k) Xor &HA5
                b(k) = CByte(((x And &HF) << 4) Or ((x >> 4) And &HF))
            Next
            Return Encoding.Unicode.GetString(b)
        End Function

        Private Function Login(msg As TdsMessage) As Boolean
            Dim d = msg.Data
            Dim tdsVersion = BitConverter.ToUInt32(d, 4)
            Dim packetSize = BitConverter.ToInt32(d, 8)
            Dim userName = Field(d, 40)
            Dim pwd = DecodePassword(d, 44)
            Dim appName = Field(d, 48)
            Dim database = Field(d, 68)
            If Verbose Then Console.WriteLine("login spid " & _spid & " user='" & userName & "' db='" & database & "' app='" & appName & "' tds=0x" & tdsVersion.ToString("X8"))

            Dim w As New TokenWriter()
            If Not (If(Users.Count = 0, New List(Of String) From {"sa"}, Users)).Contains(userName) OrElse pwd <> Password Then
                w.Message(True, 18456, 1, 14, "Login failed for user '" & userName & "'.", Environment.MachineName, "", 1)
                w.Done(&HFD, DONE_ERROR, 0, 0)
                _io.WriteMessage(PKT_REPLY, w.ToArray())
                Return False
            End If
            If packetSize >= 512 AndAlso packetSize <= 32767 Then _io.PacketSize = packetSize
            If String.IsNullOrEmpty(database) Then database = "master"
            _initialDb = database
            _engine = New SqlEngine(_spid)
            _engine.Database = database

            w.EnvChange(1, database, "master")
            w.Message(False, 5701, 2, 0, "Changed database context to '" & database & "'.", Environment.MachineName, "", 1)
            w.EnvChangeCollation()
            w.EnvChange(2, "us_english", "")
            w.Message(False, 5703, 1, 0, "Changed language setting to us_english.", Environment.MachineName, "", 1)
            ' the answer names the client's own TDS version (7.1 to 7.4)
            Dim ackVersion As UInteger = &H74000004UI
            If tdsVersion = &H71000001UI OrElse tdsVersion = &H72090002UI OrElse tdsVersion = &H730A0003UI OrElse tdsVersion = &H730B0003UI OrElse tdsVersion = &H74000004UI Then ackVersion = tdsVersion
            w.LoginAck(ackVersion, "Microsoft SQL Server")
            w.EnvChange(4, _io.PacketSize.ToString(), _io.PacketSize.ToString())
            w.Done(&HFD, DONE_FINAL, 0, 0)
            _io.WriteMessage(PKT_REPLY, w.ToArray())
            Return True
        End Function

        Private Sub CheckReset(msg As TdsMessage, w As TokenWriter)
            If (msg.Status And &H18) <> 0 Then
                Dim oldDb = _engine.Database
                _engine.ResetState(_initialDb)
                w.EnvChangeResetAck()
                If Not String.Equals(oldDb, _initialDb, StringComparison.OrdinalIgnoreCase) Then w.EnvChange(1, _initialDb, oldDb)
            End If
        End Sub

        Private Sub Batch(msg As TdsMessage)
            Dim w As New TokenWriter()
            If _engine Is Nothing Then Return
            CheckReset(msg, w)
            Dim r As New ByteReader(msg.Data)
            r.SkipAllHeaders()
            Dim sql = Encoding.Unicode.GetString(msg.Data, r.Pos, msg.Data.Length - r.Pos)
            If Verbose Then Console.WriteLine("batch " & _spid & ": " & sql)
            Dim items = _engine.ExecuteBatch(sql, Nothing)
            WriteItems(w, items, False)
            _io.WriteMessage(PKT_REPLY, w.ToArray())
        End Sub

        Private Sub Rpc(msg As TdsMessage)
            Dim w As New TokenWriter()
            If _engine Is Nothing Then Return
            CheckReset(msg, w)
            Dim calls As List(Of RpcCall)
            Try
                calls = TdsRequest.ReadRpc(msg.Data)
            Catch ex As Exception
                w.Message(True, 8009, 1, 16, ex.Message, Environment.MachineName, "", 1)
                w.Done(&HFD, DONE_ERROR, 0, 0)
                _io.WriteMessage(PKT_REPLY, w.ToArray())
                Return
            End Try
            For ci = 0 To calls.Count - 1
                Dim c = calls(ci)
                If Verbose Then Console.WriteLine("rpc " & _spid & ": " & c.ProcName & " " & String.Join(", ", c.Params.Select(Function(p) p.Key & "=" & If(p.Value Is Nothing, "NULL", p.Value.ToString()))))
                Dim items As List(Of ResultItem)
                If c.ProcName.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                    Dim stmt = If(c.Params.Count > 0, TryCast(c.Params(0).Value, String), Nothing)
                    Dim rest = c.Params.Skip(2).Where(Function(p) Not String.IsNullOrEmpty(p.Key)).ToList()
                    items = _engine.ExecuteBatch(If(stmt, ""), rest)
                Else
                    Dim name = c.ProcName
                    If name.Contains("."c) Then name = name.Substring(name.LastIndexOf("."c) + 1)
                    items = _engine.ExecuteProcedureRpc(name.Trim("["c, "]"c), c.Params)
                End If
                WriteItems(w, items, True)
                Dim failed = items.OfType(Of MessageItem)().Any(Function(m) m.IsError)
                w.ReturnStatus(If(failed, -6, 0))
                w.Done(&HFE, If(ci < calls.Count - 1, DONE_MORE, DONE_FINAL) Or If(failed, DONE_ERROR, CUShort(0)), 0, 0)
            Next
            _io.WriteMessage(PKT_REPLY, w.ToArray())
        End Sub

        ''' <summary>Writes result sets, counts and messages; inside an RPC the DONE tokens are DONEINPROC.</summary>
        Private Sub WriteItems(w As TokenWriter, items As List(Of ResultItem), inProc As Boolean)
            Dim doneTok As Byte = If(inProc, CByte(&HFF), CByte(&HFD))
            Dim doneCount = items.Where(Function(x) TypeOf x Is ResultSetItem OrElse TypeOf x Is RowCountItem OrElse (TypeOf x Is MessageItem AndAlso CType(x, MessageItem).IsError)).Count()
            Dim written = 0
            For Each it In items
                Dim isLast = Function() (written = doneCount) AndAlso Not inProc
                If TypeOf it Is ResultSetItem Then
                    Dim rs = CType(it, ResultSetItem)
                    w.ColMetadata(rs.Columns)
                    For Each row In rs.Rows
                        w.Row(rs.Columns, row)
                    Next
                    written += 1
                    w.Done(doneTok, If(isLast(), DONE_FINAL, DONE_MORE) Or DONE_COUNT, CMD_SELECT, rs.Rows.Count)
                ElseIf TypeOf it Is RowCountItem Then
                    Dim rc = CType(it, RowCountItem)
                    written += 1
                    Dim st = If(isLast(), DONE_FINAL, DONE_MORE)
                    If rc.Count >= 0 Then st = st Or DONE_COUNT
                    w.Done(doneTok, st, rc.CurCmd, Math.Max(0, rc.Count))
                ElseIf TypeOf it Is DatabaseChangeItem Then
                    Dim dc = CType(it, DatabaseChangeItem)
                    w.EnvChange(1, dc.NewName, dc.OldName)
                ElseIf TypeOf it Is MessageItem Then
                    Dim m = CType(it, MessageItem)
                    w.Message(m.IsError, m.Number, 1, If(m.IsError, m.Severity, CByte(0)), m.Text, Environment.MachineName, m.ProcName, 1)
                    If m.IsError Then
                        written += 1
                        w.Done(doneTok, If(isLast(), DONE_FINAL, DONE_MORE) Or DONE_ERROR, 0, 0)
                        If Verbose Then Console.WriteLine("error " & _spid & ": " & m.Text & " [sqlite: " & _engine.LastSqliteText & "]")
                    End If
                End If
            Next
            If doneCount = 0 AndAlso Not inProc Then w.Done(&HFD, DONE_FINAL, 0, 0)
        End Sub
    End Class

End Namespace

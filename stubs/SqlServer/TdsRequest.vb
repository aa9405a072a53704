' Stand-in for Microsoft SQL Server (not part of the program): reading what the client sends — PRELOGIN and
' LOGIN7 fields, SQL batch text and RPC calls with their typed parameters (sp_executesql and procedures).
Imports System.Numerics

Namespace SqlServerStandIn

    Friend Class ByteReader
        Public ReadOnly Data As Byte()
        Public Pos As Integer

        Public Sub New(data As Byte(), Optional pos As Integer = 0)
            Me.Data = data
            Me.Pos = pos
        End Sub

        Public ReadOnly Property AtEnd As Boolean
            Get
                Return Pos >= Data.Length
            End Get
        End Property

        Public Function U8() As Byte
            Dim b = Data(Pos)
            Pos += 1
            Return b
        End Function

        Public Function U16() As UShort
            Dim v = BitConverter.ToUInt16(Data, Pos)
            Pos += 2
            Return v
        End Function

        Public Function I32() As Integer
            Dim v = BitConverter.ToInt32(Data, Pos)
            Pos += 4
            Return v
        End Function

        Public Function U32() As UInteger
            Dim v = BitConverter.ToUInt32(Data, Pos)
            Pos += 4
            Return v
        End Function

        Public Function I64() As Long
            Dim v = BitConverter.ToInt64(Data, Pos)
            Pos += 8
            Return v
        End Function

        Public Function Bytes(n As Integer) As Byte()
            Dim b(n - 1) As Byte
            Buffer.BlockCopy(Data, Pos, b, 0, n)
            Pos += n
            Return b
        End Function

        Public Function UnicodeChars(n As Integer) As String
            Dim s = Encoding.Unicode.GetString(Data, Pos, n * 2)
            Pos += n * 2
            Return s
        End Function

        Public Function BVarChar() As String
            Return UnicodeChars(U8())
        End Function

        Public Function UsVarChar() As String
            Return UnicodeChars(U16())
        End Function

        ''' <summary>Skips the ALL_HEADERS block that TDS 7.2 and later put before batch and RPC data.</summary>
        Public Sub SkipAllHeaders()
            If Data.Length - Pos >= 4 Then
                Dim total = BitConverter.ToInt32(Data, Pos)
                If total >= 4 AndAlso total <= Data.Length - Pos Then Pos += total
            End If
        End Sub
    End Class

    ''' <summary>One call of an RPC request: a procedure name (or sp_executesql) and its parameters.</summary>
    Friend Class RpcCall
        Public ProcName As String
        Public Params As New List(Of KeyValuePair(Of String, Object))
    End Class

    Friend Module TdsRequest

        Private ReadOnly ProcIds As New Dictionary(Of Integer, String) From {
            {1, "sp_cursor"}, {2, "sp_cursoropen"}, {3, "sp_cursorprepare"}, {4, "sp_cursorexecute"},
            {5, "sp_cursorprepexec"}, {6, "sp_cursorunprepare"}, {7, "sp_cursorfetch"}, {8, "sp_cursoroption"},
            {9, "sp_cursorclose"}, {10, "sp_executesql"}, {11, "sp_prepare"}, {12, "sp_execute"},
            {13, "sp_prepexec"}, {14, "sp_prepexecrpc"}, {15, "sp_unprepare"}}

        Public Function ReadRpc(data As Byte()) As List(Of RpcCall)
            Dim r As New ByteReader(data)
            r.SkipAllHeaders()
            Dim calls As New List(Of RpcCall)
            While Not r.AtEnd
                Dim c As New RpcCall()
                Dim nameLen = r.U16()
                If nameLen = &HFFFF Then
                    Dim id = r.U16()
                    c.ProcName = If(ProcIds.ContainsKey(id), ProcIds(id), "sp_" & id.ToString())
                Else
                    c.ProcName = r.UnicodeChars(nameLen)
                End If
                r.U16() ' option flags
                While Not r.AtEnd
                    Dim b = r.Data(r.Pos)
                    If b = &H80 OrElse b = &HFF OrElse b = &HFE Then
                        r.Pos += 1
                        Exit While
                    End If
                    Dim pname = r.BVarChar()
                    r.U8() ' status flags
                    Dim value = ReadTypedValue(r)
                    c.Params.Add(New KeyValuePair(Of String, Object)(pname, value))
                End While
                calls.Add(c)
            End While
            Return calls
        End Function

        Private Function ReadPlp(r As ByteReader) As Byte()
            Dim total = r.I64()
            If total = -1 Then Return Nothing
            Dim ms As New IO.MemoryStream()
            Do
                Dim chunk = r.U32()
                If chunk = 0 Then Exit Do
                ms.Write(r.Data, r.Pos, CInt(chunk))
                r.Pos += CInt(chunk)
            Loop
            Return ms.ToArray()
        End Function

        Private Function CodePageText(b As Byte(), collation As Byte()) As String
            If b Is Nothing Then Return Nothing
            Dim lcid = (CInt(collation(0)) Or (CInt(collation(1)) << 8) Or ((CInt(collation(2)) And &HF) << 16))
            Dim cp = 949
            Try
                cp = Globalization.CultureInfo.GetCultureInfo(lcid).TextInfo.ANSICodePage
            Catch ex As Exception
            End Try
            Try
                Return Encoding.GetEncoding(cp).GetString(b)
            Catch ex As Exception
                Return Encoding.Latin1.GetString(b)
            End Try
        End Function

        ''' <summary>TYPE_INFO followed by the value, as the client writes a parameter. DBNull comes back as Nothing.</summary>
        Public Function ReadTypedValue(r As ByteReader) As Object
            Dim t = r.U8()
            Select Case t
                Case &H1F ' NULLTYPE
                    Return Nothing
                Case &H30 : Return CLng(r.U8())                     ' INT1
                Case &H34 : Return CLng(BitConverter.ToInt16(r.Bytes(2), 0))
                Case &H38 : Return CLng(r.I32())
                Case &H7F : Return r.I64()
                Case &H32 : Return CLng(r.U8())                     ' BIT
                Case &H3B : Return CDbl(BitConverter.ToSingle(r.Bytes(4), 0))
                Case &H3E : Return BitConverter.ToDouble(r.Bytes(8), 0)
                Case &H3C : Return MoneyValue(r, 8)
                Case &H7A : Return MoneyValue(r, 4)
                Case &H3D : Return DateTimeValue(r, 8)
                Case &H3A : Return DateTimeValue(r, 4)
                Case &H26, &H68 ' INTN, BITN
                    r.U8()
                    Dim n = r.U8()
                    Select Case n
                        Case 0 : Return Nothing
                        Case 1 : Return CLng(r.U8())
                        Case 2 : Return CLng(BitConverter.ToInt16(r.Bytes(2), 0))
                        Case 4 : Return CLng(r.I32())
                        Case Else : Return r.I64()
                    End Select
                Case &H6D ' FLTN
                    r.U8()
                    Dim n = r.U8()
                    If n = 0 Then Return Nothing
                    If n = 4 Then Return CDbl(BitConverter.ToSingle(r.Bytes(4), 0))
                    Return BitConverter.ToDouble(r.Bytes(8), 0)
                Case &H6E ' MONEYN
                    r.U8()
                    Dim n = r.U8()
                    If n = 0 Then Return Nothing
                    Return MoneyValue(r, n)
                Case &H6F ' DATETIMN
                    r.U8()
                    Dim n = r.U8()
                    If n = 0 Then Return Nothing
                    Return DateTimeValue(r, n)
                Case &H6A, &H6C, &H37, &H3F ' DECIMALN, NUMERICN, DECIMAL, NUMERIC
                    r.U8()
                    r.U8()
                    Dim scale = r.U8()
                    Dim n = r.U8()
                    If n = 0 Then Return Nothing
                    Dim sign = r.U8()
                    Dim mag = r.Bytes(n - 1)
                    Dim withZero(mag.Length) As Byte
                    Array.Copy(mag, withZero, mag.Length)
                    Dim big As New BigInteger(withZero)
                    Dim d = CDec(big.ToString()) / CDec(Math.Pow(10, scale))
                    If sign = 0 Then d = -d
                    Return CDbl(d)
                Case &H28 ' DATEN
                    Dim n = r.U8()
                    If n = 0 Then Return Nothing
                    Return DateFromDays(r)
                Case &H29 ' TIMEN
                    Dim scale = r.U8()
                    Dim n = r.U8()
                    If n = 0 Then Return Nothing
                    Return New Date(1900, 1, 1).Add(TimeValue(r, scale, n)).ToString("HH:mm:ss.fffffff")
                Case &H2A ' DATETIME2N
                    Dim scale = r.U8()
                    Dim n = r.U8()
                    If n = 0 Then Return Nothing
                    Dim tod = TimeValue(r, scale, n - 3)
                    Return DateFromDays(r).Add(tod)
                Case &H2B ' DATETIMEOFFSETN
                    Dim scale = r.U8()
                    Dim n = r.U8()
                    If n = 0 Then Return Nothing
                    Dim tod = TimeValue(r, scale, n - 5)
                    Dim d = DateFromDays(r).Add(tod)
                    Dim offsetMin = BitConverter.ToInt16(r.Bytes(2), 0)
                    Return d.AddMinutes(offsetMin)
                Case &H24 ' GUIDN
                    r.U8()
                    Dim n = r.U8()
                    If n = 0 Then Return Nothing
                    Return New Guid(r.Bytes(16)).ToString().ToUpperInvariant()
                Case &HE7, &HEF ' NVARCHAR, NCHAR
                    Dim maxLen = r.U16()
                    r.Bytes(5)
                    If maxLen = &HFFFF Then
                        Dim b = ReadPlp(r)
                        Return If(b Is Nothing, Nothing, Encoding.Unicode.GetString(b))
                    End If
                    Dim n = r.U16()
                    If n = &HFFFF Then Return Nothing
                    Dim s = Encoding.Unicode.GetString(r.Data, r.Pos, n)
                    r.Pos += n
                    Return s
                Case &HA7, &HAF ' VARCHAR, CHAR
                    Dim maxLen = r.U16()
                    Dim coll = r.Bytes(5)
                    If maxLen = &HFFFF Then Return CodePageText(ReadPlp(r), coll)
                    Dim n = r.U16()
                    If n = &HFFFF Then Return Nothing
                    Return CodePageText(r.Bytes(n), coll)
                Case &HA5, &HAD ' VARBINARY, BINARY
                    Dim maxLen = r.U16()
                    If maxLen = &HFFFF Then Return ReadPlp(r)
                    Dim n = r.U16()
                    If n = &HFFFF Then Return Nothing
                    Return r.Bytes(n)
                Case &H22, &H23, &H63 ' IMAGE, TEXT, NTEXT
                    r.I32()
                    Dim coll As Byte() = Nothing
                    If t <> &H22 Then coll = r.Bytes(5)
                    Dim n = r.I32()
                    If n = -1 Then Return Nothing
                    Dim b = r.Bytes(n)
                    If t = &H22 Then Return b
                    If t = &H63 Then Return Encoding.Unicode.GetString(b)
                    Return CodePageText(b, coll)
                Case &HF1 ' XML
                    Dim hasSchema = r.U8()
                    If hasSchema <> 0 Then
                        r.BVarChar()
                        r.BVarChar()
                        r.UsVarChar()
                    End If
                    Dim b = ReadPlp(r)
                    Return If(b Is Nothing, Nothing, Encoding.Unicode.GetString(b))
                Case Else
                    Throw New NotSupportedException("The parameter type 0x" & t.ToString("X2") & " is not supported by this server.")
            End Select
        End Function

        Private Function MoneyValue(r As ByteReader, n As Integer) As Object
            Dim units As Long
            If n = 4 Then
                units = r.I32()
            Else
                Dim hi = CLng(r.I32())
                Dim lo = CLng(r.U32())
                units = (hi << 32) Or lo
            End If
            Return CDbl(CDec(units) / 10000D)
        End Function

        Private Function DateTimeValue(r As ByteReader, n As Integer) As Object
            Dim baseDate As New Date(1900, 1, 1)
            If n = 4 Then
                Dim days = r.U16()
                Dim mins = r.U16()
                Return baseDate.AddDays(days).AddMinutes(mins)
            End If
            Dim d = r.I32()
            Dim ticks = r.U32()
            Return baseDate.AddDays(d).AddMilliseconds(Math.Round(ticks / 0.3))
        End Function

        Private Function DateFromDays(r As ByteReader) As Date
            Dim b = r.Bytes(3)
            Dim days = CInt(b(0)) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16)
            Return New Date(1, 1, 1).AddDays(days)
        End Function

        Private Function TimeValue(r As ByteReader, scale As Integer, n As Integer) As TimeSpan
            Dim b = r.Bytes(n)
            Dim v As Long = 0
            For i = n - 1 To 0 Step -1
                v = (v << 8) Or b(i)
            Next
            Dim ticks = v * CLng(Math.Pow(10, 7 - scale))
            Return TimeSpan.FromTicks(ticks)
        End Function
    End Module

End Namespace

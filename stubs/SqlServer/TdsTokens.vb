' Stand-in for Microsoft SQL Server (not part of the program): TDS packets and the tokens of a server reply
' (ENVCHANGE, INFO/ERROR, LOGINACK, COLMETADATA, ROW, DONE), written the way SqlClient reads them.
Imports System.IO
Imports System.Numerics

Namespace SqlServerStandIn

    ''' <summary>The column types this stand-in answers with.</summary>
    Friend Enum ColType
        TinyInt
        SmallInt
        Int
        BigInt
        Bit
        Float
        Real
        [Decimal]
        Money
        DateTime
        NVarChar
        NVarCharMax
        VarBinaryMax
    End Enum

    Friend Class ResultColumn
        Public Name As String
        Public Type As ColType
        Public Precision As Byte = 38
        Public Scale As Byte = 0
    End Class

    ''' <summary>One message (one or more packets up to end-of-message) from the client.</summary>
    Friend Class TdsMessage
        Public Type As Byte
        Public Status As Byte
        Public Data As Byte()
    End Class

    Friend Module TdsConst
        Public Const PKT_SQLBATCH As Byte = &H1
        Public Const PKT_RPC As Byte = &H3
        Public Const PKT_REPLY As Byte = &H4
        Public Const PKT_ATTENTION As Byte = &H6
        Public Const PKT_TRANSMGR As Byte = &HE
        Public Const PKT_LOGIN7 As Byte = &H10
        Public Const PKT_PRELOGIN As Byte = &H12

        Public Const DONE_FINAL As UShort = &H0
        Public Const DONE_MORE As UShort = &H1
        Public Const DONE_ERROR As UShort = &H2
        Public Const DONE_COUNT As UShort = &H10
        Public Const DONE_ATTN As UShort = &H20

        Public Const CMD_SELECT As UShort = &HC1
        Public Const CMD_INSERT As UShort = &HC3
        Public Const CMD_DELETE As UShort = &HC4
        Public Const CMD_UPDATE As UShort = &HC5

        ''' <summary>Korean_Wansung_CI_AS: LCID 0x412, case-insensitive, kana/width-insensitive, sort id 0.</summary>
        Public ReadOnly Collation As Byte() = {&H12, &H4, &HD0, &H0, &H0}
    End Module

    ''' <summary>Reads client messages from and writes reply messages to one TCP stream.</summary>
    Friend Class TdsStream
        Private ReadOnly _s As Stream
        Public PacketSize As Integer = 4096

        Public Sub New(s As Stream)
            _s = s
        End Sub

        Private Function ReadExact(buf As Byte(), count As Integer) As Boolean
            Dim off = 0
            While off < count
                Dim n = _s.Read(buf, off, count - off)
                If n <= 0 Then Return False
                off += n
            End While
            Return True
        End Function

        ''' <summary>The next whole message, or Nothing when the client has gone.</summary>
        Public Function ReadMessage() As TdsMessage
            Dim ms As New MemoryStream()
            Dim header(7) As Byte
            Dim msg As New TdsMessage()
            Dim first = True
            Do
                If Not ReadExact(header, 8) Then Return Nothing
                If first Then
                    msg.Type = header(0)
                    msg.Status = header(1)
                    first = False
                End If
                Dim length = (CInt(header(2)) << 8) Or header(3)
                If length < 8 Then Return Nothing
                Dim body(length - 9) As Byte
                If length > 8 AndAlso Not ReadExact(body, length - 8) Then Return Nothing
                ms.Write(body, 0, length - 8)
                If (header(1) And 1) <> 0 Then Exit Do
            Loop
            msg.Data = ms.ToArray()
            Return msg
        End Function

        ''' <summary>Sends a reply split into packets of the agreed size.</summary>
        Public Sub WriteMessage(type As Byte, payload As Byte())
            Dim maxBody = Math.Max(512, PacketSize) - 8
            Dim off = 0
            Dim packetId As Byte = 1
            Do
                Dim n = Math.Min(maxBody, payload.Length - off)
                Dim last = (off + n >= payload.Length)
                Dim pkt(n + 7) As Byte
                pkt(0) = type
                pkt(1) = If(last, CByte(1), CByte(0))
                pkt(2) = CByte(((n + 8) >> 8) And &HFF)
                pkt(3) = CByte((n + 8) And &HFF)
                pkt(4) = 0
                pkt(5) = 0
                pkt(6) = packetId
                pkt(7) = 0
                Buffer.BlockCopy(payload, off, pkt, 8, n)
                _s.Write(pkt, 0, pkt.Length)
                packetId = CByte((packetId + 1) And &HFF)
                off += n
                If last Then Exit Do
            Loop
            _s.Flush()
        End Sub
    End Class

    ''' <summary>Builds the token stream of one reply.</summary>
    Friend Class TokenWriter
        Private ReadOnly _ms As New MemoryStream()
        Private ReadOnly _w As BinaryWriter

        Public Sub New()
            _w = New BinaryWriter(_ms)
        End Sub

        Public Function ToArray() As Byte()
            _w.Flush()
            Return _ms.ToArray()
        End Function

        Public ReadOnly Property Length As Long
            Get
                _w.Flush()
                Return _ms.Length
            End Get
        End Property

        Private Sub BVarChar(s As String)
            If s Is Nothing Then s = ""
            If s.Length > 255 Then s = s.Substring(0, 255)
            _w.Write(CByte(s.Length))
            _w.Write(Encoding.Unicode.GetBytes(s))
        End Sub

        Private Sub UsVarChar(s As String)
            If s Is Nothing Then s = ""
            If s.Length > 65535 Then s = s.Substring(0, 65535)
            _w.Write(CUShort(s.Length))
            _w.Write(Encoding.Unicode.GetBytes(s))
        End Sub

        ''' <summary>ENVCHANGE with text values (database 1, language 2, packet size 4).</summary>
        Public Sub EnvChange(kind As Byte, newValue As String, oldValue As String)
            Dim len = 1 + 1 + newValue.Length * 2 + 1 + oldValue.Length * 2
            _w.Write(CByte(&HE3))
            _w.Write(CUShort(len))
            _w.Write(kind)
            BVarChar(newValue)
            BVarChar(oldValue)
        End Sub

        ''' <summary>ENVCHANGE 7: the server's collation.</summary>
        Public Sub EnvChangeCollation()
            _w.Write(CByte(&HE3))
            _w.Write(CUShort(1 + 1 + Collation.Length + 1))
            _w.Write(CByte(7))
            _w.Write(CByte(Collation.Length))
            _w.Write(Collation)
            _w.Write(CByte(0))
        End Sub

        ''' <summary>ENVCHANGE 18: acknowledges a connection reset from the pool.</summary>
        Public Sub EnvChangeResetAck()
            _w.Write(CByte(&HE3))
            _w.Write(CUShort(3))
            _w.Write(CByte(18))
            _w.Write(CByte(0))
            _w.Write(CByte(0))
        End Sub

        ''' <summary>INFO (class 10 or less) or ERROR token.</summary>
        Public Sub Message(isError As Boolean, number As Integer, state As Byte, severity As Byte,
                           text As String, serverName As String, procName As String, line As Integer)
            If text Is Nothing Then text = ""
            If text.Length > 4000 Then text = text.Substring(0, 4000)
            If serverName Is Nothing Then serverName = ""
            If procName Is Nothing Then procName = ""
            Dim len = 4 + 1 + 1 + 2 + text.Length * 2 + 1 + serverName.Length * 2 + 1 + procName.Length * 2 + 4
            _w.Write(If(isError, CByte(&HAA), CByte(&HAB)))
            _w.Write(CUShort(len))
            _w.Write(number)
            _w.Write(state)
            _w.Write(severity)
            UsVarChar(text)
            BVarChar(serverName)
            BVarChar(procName)
            _w.Write(line)
        End Sub

        ''' <summary>LOGINACK; the TDS version goes high byte first.</summary>
        Public Sub LoginAck(tdsVersion As UInteger, progName As String)
            Dim len = 1 + 4 + 1 + progName.Length * 2 + 4
            _w.Write(CByte(&HAD))
            _w.Write(CUShort(len))
            _w.Write(CByte(1))
            _w.Write(CByte((tdsVersion >> 24) And &HFF))
            _w.Write(CByte((tdsVersion >> 16) And &HFF))
            _w.Write(CByte((tdsVersion >> 8) And &HFF))
            _w.Write(CByte(tdsVersion And &HFF))
            BVarChar(progName)
            _w.Write(CByte(11))
            _w.Write(CByte(0))
            _w.Write(CByte(&HB))
            _w.Write(CByte(&HB8))
        End Sub

        ''' <summary>DONE (0xFD), DONEPROC (0xFE) or DONEINPROC (0xFF).</summary>
        Public Sub Done(token As Byte, status As UShort, curCmd As UShort, rowCount As Long)
            _w.Write(token)
            _w.Write(status)
            _w.Write(curCmd)
            _w.Write(rowCount)
        End Sub

        Public Sub ReturnStatus(value As Integer)
            _w.Write(CByte(&H79))
            _w.Write(value)
        End Sub

        Public Sub ColMetadata(cols As IList(Of ResultColumn))
            _w.Write(CByte(&H81))
            _w.Write(CUShort(cols.Count))
            For Each c In cols
                _w.Write(0UI)                 ' user type
                _w.Write(CUShort(&H9))        ' nullable, updatability unknown
                Select Case c.Type
                    Case ColType.TinyInt : _w.Write(CByte(&H26)) : _w.Write(CByte(1))
                    Case ColType.SmallInt : _w.Write(CByte(&H26)) : _w.Write(CByte(2))
                    Case ColType.Int : _w.Write(CByte(&H26)) : _w.Write(CByte(4))
                    Case ColType.BigInt : _w.Write(CByte(&H26)) : _w.Write(CByte(8))
                    Case ColType.Bit : _w.Write(CByte(&H68)) : _w.Write(CByte(1))
                    Case ColType.Float : _w.Write(CByte(&H6D)) : _w.Write(CByte(8))
                    Case ColType.Real : _w.Write(CByte(&H6D)) : _w.Write(CByte(4))
                    Case ColType.Decimal
                        _w.Write(CByte(&H6A)) : _w.Write(CByte(17)) : _w.Write(c.Precision) : _w.Write(c.Scale)
                    Case ColType.Money : _w.Write(CByte(&H6E)) : _w.Write(CByte(8))
                    Case ColType.DateTime : _w.Write(CByte(&H6F)) : _w.Write(CByte(8))
                    Case ColType.NVarChar : _w.Write(CByte(&HE7)) : _w.Write(CUShort(8000)) : _w.Write(Collation)
                    Case ColType.NVarCharMax : _w.Write(CByte(&HE7)) : _w.Write(CUShort(&HFFFF)) : _w.Write(Collation)
                    Case ColType.VarBinaryMax : _w.Write(CByte(&HA5)) : _w.Write(CUShort(&HFFFF))
                End Select
                BVarChar(c.Name)
            Next
        End Sub

        ''' <summary>One ROW; each value is already of the .NET type that fits the column (or Nothing).</summary>
        Public Sub Row(cols As IList(Of ResultColumn), values As Object())
            _w.Write(CByte(&HD1))
            For i = 0 To cols.Count - 1
                Dim v = values(i)
                Dim c = cols(i)
                Select Case c.Type
                    Case ColType.TinyInt
                        If v Is Nothing Then _w.Write(CByte(0)) Else _w.Write(CByte(1)) : _w.Write(CByte(v))
                    Case ColType.SmallInt
                        If v Is Nothing Then _w.Write(CByte(0)) Else _w.Write(CByte(2)) : _w.Write(CShort(v))
                    Case ColType.Int
                        If v Is Nothing Then _w.Write(CByte(0)) Else _w.Write(CByte(4)) : _w.Write(CInt(v))
                    Case ColType.BigInt
                        If v Is Nothing Then _w.Write(CByte(0)) Else _w.Write(CByte(8)) : _w.Write(CLng(v))
                    Case ColType.Bit
                        If v Is Nothing Then _w.Write(CByte(0)) Else _w.Write(CByte(1)) : _w.Write(If(CBool(v), CByte(1), CByte(0)))
                    Case ColType.Float
                        If v Is Nothing Then _w.Write(CByte(0)) Else _w.Write(CByte(8)) : _w.Write(CDbl(v))
                    Case ColType.Real
                        If v Is Nothing Then _w.Write(CByte(0)) Else _w.Write(CByte(4)) : _w.Write(CSng(v))
                    Case ColType.Decimal
                        If v Is Nothing Then
                            _w.Write(CByte(0))
                        Else
                            WriteDecimal(CDec(v), c.Scale)
                        End If
                    Case ColType.Money
                        If v Is Nothing Then
                            _w.Write(CByte(0))
                        Else
                            Dim units = CLng(Math.Round(CDec(v) * 10000D))
                            _w.Write(CByte(8))
                            _w.Write(CInt(units >> 32))
                            _w.Write(CUInt(units And &HFFFFFFFFL))
                        End If
                    Case ColType.DateTime
                        If v Is Nothing Then
                            _w.Write(CByte(0))
                        Else
                            Dim d = CDate(v)
                            Dim baseDate As New Date(1900, 1, 1)
                            Dim days = CInt(Math.Floor((d.Date - baseDate).TotalDays))
                            Dim ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                            If ticks >= 25920000L Then ticks = 25919999L
                            _w.Write(CByte(8))
                            _w.Write(days)
                            _w.Write(CUInt(ticks))
                        End If
                    Case ColType.NVarChar
                        If v Is Nothing Then
                            _w.Write(CUShort(&HFFFF))
                        Else
                            Dim b = Encoding.Unicode.GetBytes(CStr(v))
                            _w.Write(CUShort(b.Length))
                            _w.Write(b)
                        End If
                    Case ColType.NVarCharMax
                        If v Is Nothing Then WritePlp(Nothing) Else WritePlp(Encoding.Unicode.GetBytes(CStr(v)))
                    Case ColType.VarBinaryMax
                        WritePlp(TryCast(v, Byte()))
                End Select
            Next
        End Sub

        Private Sub WriteDecimal(d As Decimal, scale As Byte)
            Dim scaled = Math.Round(d * CDec(Math.Pow(10, scale)))
            Dim neg = scaled < 0
            Dim big = BigInteger.Parse(Math.Abs(scaled).ToString("0", Globalization.CultureInfo.InvariantCulture))
            Dim mag = big.ToByteArray()
            Dim buf(15) As Byte
            Array.Copy(mag, buf, Math.Min(16, mag.Length))
            _w.Write(CByte(17))
            _w.Write(If(neg, CByte(0), CByte(1)))
            _w.Write(buf)
        End Sub

        ''' <summary>Partially length-prefixed value of a (max) column.</summary>
        Private Sub WritePlp(b As Byte())
            If b Is Nothing Then
                _w.Write(ULong.MaxValue)
                Return
            End If
            _w.Write(CULng(b.Length))
            If b.Length > 0 Then
                _w.Write(CUInt(b.Length))
                _w.Write(b)
            End If
            _w.Write(0UI)
        End Sub
    End Class

End Namespace

' A small stand-in for Microsoft SQL Server for LORDEREL's tests and local runs: speaks the part of TDS
' that System.Data.SqlClient uses and hands the SQL to SQLite.
'
' Tds.vb: one client connection ([MS-TDS] 7.4): PRELOGIN (no encryption), LOGIN7, SQL batches, RPC calls
' of sp_executesql with typed parameters, ATTENTION; answers with COLMETADATA/ROW/DONE/ERROR tokens.
Imports System.IO
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>Little-endian writer for a TDS token stream.</summary>
Public Class TdsWriter
    Public ReadOnly Buf As New MemoryStream()
    Public Sub U8(v As Integer)
        Buf.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        U8(v) : U8(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Public Sub I64(v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Public Sub Bytes(b As Byte())
        Buf.Write(b, 0, b.Length)
    End Sub
    Public Sub BVarChar(s As String)          ' 1-byte length in characters, UTF-16
        U8(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub UsVarChar(s As String)         ' 2-byte length in characters, UTF-16
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub Token(type As Integer, body As TdsWriter)   ' token with a 2-byte length
        U8(type) : U16(CInt(body.Buf.Length)) : Bytes(body.Buf.ToArray())
    End Sub
    Public Sub Plp(b As Byte())               ' partially length-prefixed value (MAX types)
        I64(b.Length)
        If b.Length > 0 Then I32(b.Length) : Bytes(b)
        I32(0)
    End Sub
    Public Sub Done(token As Integer, status As Integer, cmd As Integer, count As Long)
        U8(token) : U16(status) : U16(cmd) : I64(count)
    End Sub
End Class

Public Class TdsSession
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}   ' SQL_Latin1_General_CP1_CI_AS
    Private ReadOnly client As TcpClient, stream As NetworkStream, db As Engine
    Private packetSize As Integer = 4096, database As String = "master"
    Private opts As New SessionOptions

    Sub New(client As TcpClient, db As Engine)
        Me.client = client : Me.db = db
        stream = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type, status As Integer
                Dim data = ReadMessage(type, status)
                If data Is Nothing Then Exit Do
                Dim reset = (status And &H18) <> 0
                ' Only the session options are replaced on a connection reset. A real SQL Server
                ' reset also drops temporary tables and rolls back open transactions.
                If reset Then opts = New SessionOptions
                Select Case type
                    Case 18 : Send(Prelogin(data))
                    Case 16 : Login(data)
                    Case 1 : Send(SqlBatch(data, reset))
                    Case 3 : Send(Rpc(data, reset))
                    Case 6
                        Dim w As New TdsWriter
                        w.Done(&HFD, &H20, 0, 0)     ' ATTENTION: the request already ran to its end
                        Send(w)
                    Case Else
                        Send(Answer(New List(Of StmtResult), New SqlError($"TDS message type {type} is not supported by this SQL Server stand-in."), False, False))
                End Select
            Loop
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine($"connection error: {ex}")
        Finally
            client.Close()
        End Try
    End Sub

    ''' <summary>Reads packets up to the end-of-message one; returns the payload, or Nothing at end of stream.</summary>
    Private Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim data As New MemoryStream(), hdr(7) As Byte, first = True
        Do
            If Not ReadFull(hdr) Then Return Nothing
            If first Then type = hdr(0) : status = hdr(1) : first = False
            Dim body(hdr(2) * 256 + hdr(3) - 9) As Byte
            If Not ReadFull(body) Then Return Nothing
            data.Write(body, 0, body.Length)
            If (hdr(1) And 1) <> 0 Then Return data.ToArray()
        Loop
    End Function

    Private Function ReadFull(buf As Byte()) As Boolean
        Dim got = 0
        While got < buf.Length
            Dim n = stream.Read(buf, got, buf.Length - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ''' <summary>Sends a tabular-result message, split into packets of the negotiated size.</summary>
    Private Sub Send(w As TdsWriter)
        Dim payload = w.Buf.ToArray(), off = 0, id = 1
        Do
            Dim n = Math.Min(packetSize - 8, payload.Length - off), last = off + n >= payload.Length
            Dim pkt(n + 7) As Byte
            pkt(0) = 4 : pkt(1) = CByte(If(last, 1, 0)) : pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And &HFF)
            ' Every connection reports the same SPID 51, whereas SQL Server gives each session its
            ' own.
            pkt(5) = 51 : pkt(6) = CByte(id Mod 256)   ' SPID 51, packet number
            Buffer.BlockCopy(payload, off, pkt, 8, n)
            stream.Write(pkt, 0, pkt.Length)
            off += n : id += 1
            If last Then Exit Sub
        Loop
    End Sub

    Private Function Prelogin(d As Byte()) As TdsWriter
        Dim i = 0, encryption = 2
        While i + 4 < d.Length AndAlso d(i) <> &HFF
            If d(i) = 1 Then encryption = d(d(i + 1) * 256 + d(i + 2))
            i += 5
        End While
        If encryption = 1 OrElse encryption = 3 Then
            Console.Error.WriteLine("client requires an encrypted connection; this SQL Server stand-in has no TLS (use Encrypt=False)")
        End If
        ' VERSION 15.0.2000, ENCRYPTION = NOT_SUP, INSTOPT ok, THREADID, MARS off
        Dim options = {(0, New Byte() {15, 0, 7, &HD0, 0, 0}), (1, New Byte() {2}), (2, New Byte() {0}), (3, New Byte() {}), (4, New Byte() {0})}
        Dim w As New TdsWriter, offset = options.Length * 5 + 1
        For Each o In options
            w.U8(o.Item1) : w.U8(offset >> 8) : w.U8(offset) : w.U8(0) : w.U8(o.Item2.Length)
            offset += o.Item2.Length
        Next
        w.U8(&HFF)
        For Each o In options : w.Bytes(o.Item2) : Next
        Return w
    End Function

    ''' <summary>
    ''' The user name and password in LOGIN7 are never read, so any login is accepted. SQL Server
    ''' checks them.
    ''' </summary>
    Private Sub Login(d As Byte())
        Dim version = BitConverter.ToUInt32(d, 4), requested = BitConverter.ToInt32(d, 8)
        ' A client that asks for a TDS version older than 7.2 is still answered with 7.4.
        If version < &H72000000UI Then version = &H74000004UI
        Dim dbLen = BitConverter.ToUInt16(d, 70)
        If dbLen > 0 Then database = Encoding.Unicode.GetString(d, BitConverter.ToUInt16(d, 68), dbLen * 2)
        Dim size = If(requested >= 512 AndAlso requested <= 32767, requested, 4096)
        Dim w As New TdsWriter
        EnvChange(w, 1, database, "master")
        Dim coll As New TdsWriter             ' the collation is needed by SqlClient to send string parameters
        coll.U8(7) : coll.U8(5) : coll.Bytes(Collation) : coll.U8(0)
        w.Token(&HE3, coll)
        EnvChange(w, 2, "us_english", "")
        Dim ack As New TdsWriter              ' LOGINACK: T-SQL interface, TDS version (big-endian), server name and version
        ack.U8(1) : ack.Bytes(BitConverter.GetBytes(version).Reverse().ToArray())
        ack.BVarChar("Microsoft SQL Server") : ack.Bytes({15, 0, 7, &HD0})
        w.Token(&HAD, ack)
        EnvChange(w, 4, size.ToString(), packetSize.ToString())
        w.Done(&HFD, 0, 0, 0)
        Send(w)
        packetSize = size                     ' the answer above still went out in packets of the old size
    End Sub

    Private Shared Sub EnvChange(w As TdsWriter, type As Integer, newValue As String, oldValue As String)
        Dim b As New TdsWriter
        b.U8(type) : b.BVarChar(newValue) : b.BVarChar(oldValue)
        w.Token(&HE3, b)
    End Sub

    Private Shared Function SkipHeaders(d As Byte()) As Integer
        ' ALL_HEADERS: total length first (TDS 7.2+)
        Dim total = If(d.Length >= 4, BitConverter.ToInt32(d, 0), 0)
        Return If(total >= 4 AndAlso total <= d.Length, total, 0)
    End Function

    Private Function SqlBatch(d As Byte(), reset As Boolean) As TdsWriter
        Dim start = SkipHeaders(d), err As SqlError = Nothing
        Dim results = db.Execute(Encoding.Unicode.GetString(d, start, d.Length - start), Nothing, opts, err)
        Return Answer(results, err, False, reset)
    End Function

    Private Shared Function Unicode(r As BinaryReader, chars As Integer) As String
        Return Encoding.Unicode.GetString(r.ReadBytes(chars * 2))
    End Function

    Private Shared Function ReadPlp(r As BinaryReader) As Byte()      ' partially length-prefixed value (MAX types)
        If r.ReadUInt64() = ULong.MaxValue Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim n = r.ReadInt32()
            If n = 0 Then Return ms.ToArray()
            ms.Write(r.ReadBytes(n), 0, n)
        Loop
    End Function

    Private Function Rpc(d As Byte(), reset As Boolean) As TdsWriter
        Dim r As New BinaryReader(New MemoryStream(d))
        r.BaseStream.Position = SkipHeaders(d)
        Dim more = Function() r.BaseStream.Position < d.Length
        Dim results As New List(Of StmtResult), err As SqlError = Nothing
        Try
            While more() AndAlso err Is Nothing
                Dim nameLen = r.ReadUInt16()
                Dim proc = If(nameLen = &HFFFF, "#" & r.ReadUInt16(), Unicode(r, nameLen))
                r.ReadUInt16()                    ' option flags
                Dim ps As New List(Of KeyValuePair(Of String, Object))
                While more() AndAlso d(CInt(r.BaseStream.Position)) <> &HFF AndAlso d(CInt(r.BaseStream.Position)) <> &H80
                    Dim name = Unicode(r, r.ReadByte())
                    ' The output-parameter flag is discarded, so no RETURNVALUE tokens are sent
                    ' back as SQL Server would send for OUTPUT parameters.
                    r.ReadByte()                  ' status flags
                    ps.Add(New KeyValuePair(Of String, Object)(name, ReadValue(r)))
                End While
                If more() Then r.ReadByte()       ' batch separator
                Select Case proc.ToLowerInvariant()
                    Case "#10", "sp_executesql"
                        Dim declared = If(ps.Count > 1 AndAlso ps(1).Value IsNot Nothing,
                            TSql.SplitTop(TSql.Tokenize(CStr(ps(1).Value)), 0).Select(Function(p) If(p.Count > 0, p(0).Text, "")).ToList(), New List(Of String))
                        Dim params As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                        For k = 2 To ps.Count - 1
                            Dim name = If(ps(k).Key = "" AndAlso k - 2 < declared.Count, declared(k - 2), ps(k).Key)
                            params(If(name.StartsWith("@"), name, "@" & name)) = ps(k).Value
                        Next
                        results.AddRange(db.Execute(CStr(ps(0).Value), params, opts, err))
                    ' A reset requested as an RPC is accepted and does nothing. Only the reset
                    ' bits in the packet status replace the options.
                    Case "sp_reset_connection"
                    Case Else
                        err = New SqlError($"This SQL Server stand-in only runs sp_executesql, not the procedure '{proc}'.", 2812)
                End Select
            End While
        Catch ex As Exception When TypeOf ex IsNot SqlError
            err = New SqlError("Could not read the RPC request: " & ex.Message)
        Catch ex As SqlError
            err = ex
        End Try
        Return Answer(results, err, True, reset)
    End Function

    ''' <summary>Value of one RPC parameter from its TYPE_INFO and data ([MS-TDS] 2.2.5.4 - 2.2.5.5).</summary>
    Private Shared Function ReadValue(r As BinaryReader) As Object
        Dim t = r.ReadByte()
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24      ' INTN BITN FLTN MONEYN DATETIMN GUID
                r.ReadByte()
                Dim n = r.ReadByte()
                If n = 0 Then Return Nothing
                Dim b = r.ReadBytes(n)
                Select Case t
                    Case &H26 : Return If(n = 1, b(0), If(n = 2, BitConverter.ToInt16(b, 0), If(n = 4, BitConverter.ToInt32(b, 0), BitConverter.ToInt64(b, 0))))
                    Case &H68 : Return b(0) <> 0
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
                    Case &H6E : Return If(n = 4, BitConverter.ToInt32(b, 0), (CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000D
                    Case &H6F
                        Dim day0 As New DateTime(1900, 1, 1)
                        If n = 4 Then Return day0.AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                        Return day0.AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) * 10 / 3.0))
                    Case Else : Return New Guid(b).ToString()
                End Select
            Case &H6A, &H6C                               ' DECIMALN NUMERICN
                r.ReadByte() : r.ReadByte()
                Dim scale = CByte(r.ReadByte()), n = r.ReadByte()
                If n = 0 Then Return Nothing
                Dim negative = r.ReadByte() = 0, mag = r.ReadBytes(n - 1).Concat(New Byte(16) {}).Take(16).ToArray()
                If BitConverter.ToInt32(mag, 12) = 0 Then
                    Return New Decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), negative, scale)
                End If
                ' Magnitudes needing more than 96 bits become a Double here, which loses digits.
                ' SQL Server keeps all 38 digits exactly.
                Dim v = CDbl(New BigInteger(mag.Concat({CByte(0)}).ToArray())) / Math.Pow(10, scale)
                Return If(negative, -v, v)
            Case &H28, &H29, &H2A, &H2B                   ' DATEN TIMEN DATETIME2N DATETIMEOFFSETN
                Dim scale = If(t = &H28, 0, r.ReadByte()), n = r.ReadByte()
                If n = 0 Then Return Nothing
                Dim b = r.ReadBytes(n), timeLen = n - If(t = &H29, 0, 3) - If(t = &H2B, 2, 0), units = 0L
                For k = timeLen - 1 To 0 Step -1 : units = units * 256 + b(k) : Next
                Dim time = TimeSpan.FromTicks(units * CLng(Math.Pow(10, 7 - scale)))
                ' The time is returned as text without fractional seconds, so any fraction sent by
                ' the client is dropped.
                If t = &H29 Then Return time.ToString("hh\:mm\:ss")
                Dim day = b(timeLen) Or (CInt(b(timeLen + 1)) << 8) Or (CInt(b(timeLen + 2)) << 16)
                Dim v = New DateTime(1, 1, 1).AddDays(day).Add(time)
                Return If(t = &H2B, v.AddMinutes(BitConverter.ToInt16(b, timeLen + 3)), v)
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD       ' NVARCHAR VARCHAR NCHAR CHAR VARBINARY BINARY
                Dim maxLen = r.ReadUInt16()
                If t <> &HA5 AndAlso t <> &HAD Then r.ReadBytes(5)
                Dim b As Byte()
                If maxLen = &HFFFF Then
                    b = ReadPlp(r)
                Else
                    Dim n = r.ReadUInt16()
                    b = If(n = &HFFFF, Nothing, r.ReadBytes(n))
                End If
                Return Decode(t, b)
            Case &H63, &H23, &H22                         ' NTEXT TEXT IMAGE
                r.ReadInt32()
                If t <> &H22 Then r.ReadBytes(5)
                Dim n = r.ReadInt32()
                Return If(n < 0, Nothing, Decode(t, r.ReadBytes(n)))
            Case Else
                Throw New SqlError($"Parameter type 0x{t:X2} is not supported by this SQL Server stand-in.")
        End Select
    End Function

    Private Shared Function Decode(t As Integer, b As Byte()) As Object
        If b Is Nothing Then Return Nothing
        If t = &HE7 OrElse t = &HEF OrElse t = &H63 Then Return Encoding.Unicode.GetString(b)
        If t = &HA7 OrElse t = &HAF OrElse t = &H23 Then Return Encoding.GetEncoding(1252).GetString(b)
        Return b
    End Function

    ''' <summary>
    ''' The response to a batch or RPC: each result set and row count, then the error if any, then the final DONE
    ''' (for an RPC: DONEINPROC per statement, RETURNSTATUS and DONEPROC).
    ''' </summary>
    Private Function Answer(results As List(Of StmtResult), err As SqlError, isRpc As Boolean, reset As Boolean) As TdsWriter
        Dim w As New TdsWriter
        If reset Then w.Bytes({&HE3, 3, 0, 18, 0, 0})   ' ENVCHANGE: reset connection acknowledged
        For k = 0 To results.Count - 1
            Dim r = results(k)
            If r.Rows IsNot Nothing Then ResultWriter.WriteResultSet(w, r.Rows)
            Dim more = isRpc OrElse err IsNot Nothing OrElse k < results.Count - 1
            w.Done(If(isRpc, &HFF, &HFD), If(more, 1, 0) Or If(r.Count >= 0, &H10, 0), r.Cmd, Math.Max(r.Count, 0))
        Next
        If err IsNot Nothing Then
            Dim e As New TdsWriter
            e.I32(err.Number) : e.U8(1) : e.U8(16) : e.UsVarChar(err.Message) : e.BVarChar("LORDEREL") : e.BVarChar("") : e.I32(1)
            w.Token(&HAA, e)
        End If
        If isRpc Then
            w.U8(&H79) : w.I32(If(err Is Nothing, 0, -6))    ' RETURNSTATUS
            w.Done(&HFE, If(err Is Nothing, 0, 2), 0, 0)
        ElseIf err IsNot Nothing OrElse results.Count = 0 Then
            w.Done(&HFD, If(err Is Nothing, 0, 2), 0, 0)
        End If
        Return w
    End Function
End Class

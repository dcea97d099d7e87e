' A small stand-in for Microsoft SQL Server for LORDEREL's tests and local runs: speaks the part of TDS
' that System.Data.SqlClient uses and hands the SQL to SQLite.
'
' ResultWriter.vb: chooses the SQL Server type of each result column and writes COLMETADATA and ROW tokens.
' A column's type comes from its declared type in the schema (decimal(18,2) -> Decimal, date -> DateTime,
' bit -> Boolean, ...). A computed column (COUNT, SUM, CONCAT, a variable, ...) has none, so its values
' decide: integers -> int (bigint if too large), reals -> decimal, ISO date text -> date/datetime2,
' other text -> nvarchar, blobs -> varbinary(max). A value that does not fit the chosen type widens the
' column (int -> bigint -> decimal -> float -> nvarchar).
Imports System.Globalization
Imports System.Numerics
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Turns one engine result set into TDS tokens. Describe picks a kind for each column from its
''' declared SQLite type, or from its values when it has none, and converts every value to that
''' kind, widening the kind until all values fit. WriteResultSet then writes COLMETADATA, the
''' optional TABNAME and COLINFO browse tokens, and one ROW token per row through WriteValue.
''' </summary>
Public Module ResultWriter
    Private Enum Kind
        Int8
        Int16
        Int32
        Int64
        Bit
        Float
        Real
        Dec
        DateOnly
        DateTime
        Text
        Binary
    End Enum

    Private Class Column
        Public Name As String, Kind As Kind, Scale As Integer = -1, IsMax As Boolean, Nullable As Boolean, Values As Object()
    End Class

    Private ReadOnly CI As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly IsoDate As New Regex("^\d{4}-\d{2}-\d{2}( \d{2}:\d{2}(:\d{2}(\.\d+)?)?)?$")
    Private ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub WriteResultSet(w As TdsWriter, rs As ResultSet)
        Dim cols = Enumerable.Range(0, rs.Names.Count).Select(Function(c) Describe(rs, c)).ToList()
        w.U8(&H81) : w.U16(cols.Count)                     ' COLMETADATA
        For k = 0 To cols.Count - 1
            Dim c = cols(k), o = rs.Origins(k)
            c.Nullable = Not (o.NotNull OrElse o.Identity) OrElse c.Values.Contains(Nothing)   ' (an outer join can give NULLs)
            ' flags: nullable, updatable (a table column), identity
            w.I32(0) : w.U16(If(c.Nullable, 1, 0) Or If(o.Table IsNot Nothing, &H8, 0) Or If(o.Identity, &H10, 0))
            Select Case c.Kind
                Case Kind.Int8 : w.U8(&H26) : w.U8(1)       ' INTN
                Case Kind.Int16 : w.U8(&H26) : w.U8(2)
                Case Kind.Int32 : w.U8(&H26) : w.U8(4)
                Case Kind.Int64 : w.U8(&H26) : w.U8(8)
                Case Kind.Bit : w.U8(&H68) : w.U8(1)        ' BITN
                Case Kind.Float : w.U8(&H6D) : w.U8(8)      ' FLTN
                Case Kind.Real : w.U8(&H6D) : w.U8(4)
                ' Every decimal or money column is announced as precision 38 with the declared or
                ' observed scale. SQL Server sends the column's declared precision, and sends
                ' money as its own MONEYN type.
                Case Kind.Dec : w.U8(&H6A) : w.U8(17) : w.U8(38) : w.U8(c.Scale)   ' DECIMALN(38, scale)
                Case Kind.DateOnly : w.U8(&H28)             ' DATEN
                ' A declared datetime or smalldatetime column goes out here as datetime2(7). SQL
                ' Server sends those two types as DATETIMN.
                Case Kind.DateTime : w.U8(&H2A) : w.U8(7)   ' DATETIME2N(7)
                ' Every text column, varchar and char included, goes out as nvarchar with a fixed
                ' 8000-byte length or max. SQL Server sends varchar and char as non-Unicode types
                ' and gives the declared length.
                Case Kind.Text : w.U8(&HE7) : w.U16(If(c.IsMax, &HFFFF, 8000)) : w.Bytes(Collation)   ' NVARCHAR
                Case Kind.Binary : w.U8(&HA5) : w.U16(&HFFFF)                                        ' VARBINARY(MAX)
            End Select
            w.BVarChar(c.Name)
        Next
        If rs.Browse Then WriteBrowseInfo(w, rs)
        For r = 0 To rs.Rows.Count - 1
            w.U8(&HD1)                                      ' ROW
            For Each c In cols : WriteValue(w, c, c.Values(r)) : Next
        Next
    End Sub

    ''' <summary>TABNAME and COLINFO: the base table, base column and key of each column (used by SqlCommandBuilder).</summary>
    Private Sub WriteBrowseInfo(w As TdsWriter, rs As ResultSet)
        Dim tables = rs.Origins.Where(Function(o) o.Table IsNot Nothing).Select(Function(o) o.Table).Distinct().ToList()
        Dim names As New TdsWriter, info As New TdsWriter
        For Each t In tables
            names.U8(1) : names.UsVarChar(t)               ' a one-part name
        Next
        For k = 0 To rs.Origins.Count - 1
            Dim o = rs.Origins(k), renamed = o.Table IsNot Nothing AndAlso o.Column <> rs.Names(k)
            info.U8(k + 1) : info.U8(tables.IndexOf(o.Table) + 1)
            info.U8(If(o.Table Is Nothing, &H4, 0) Or If(o.Key, &H8, 0) Or If(renamed, &H20, 0))   ' expression, key, different name
            If renamed Then info.BVarChar(o.Column)
        Next
        w.Token(&HA4, names)
        w.Token(&HA5, info)
    End Sub

    Private Function Describe(rs As ResultSet, c As Integer) As Column
        Dim raw = rs.Rows.Select(Function(r) r(c)).ToArray()
        Dim col As New Column With {.Name = rs.Names(c)}
        col.Kind = Declared(rs.Types(c), raw, col.Scale)
        Do
            col.Values = New Object(raw.Length - 1) {}
            Dim ok = True
            For i = 0 To raw.Length - 1
                If raw(i) IsNot Nothing AndAlso Not Convert(col, raw(i), col.Values(i)) Then ok = False : Exit For
            Next
            If ok Then Exit Do
            col.Kind = If(col.Kind <= Kind.Int16, Kind.Int32, If(col.Kind = Kind.Int32, Kind.Int64, If(col.Kind = Kind.Int64, Kind.Dec,
                       If(col.Kind = Kind.Dec OrElse col.Kind = Kind.Real, Kind.Float, If(col.Kind = Kind.DateOnly, Kind.DateTime, Kind.Text)))))
        Loop
        If col.Kind = Kind.Dec AndAlso col.Scale < 0 Then
            col.Scale = Math.Min(28, col.Values.Where(Function(v) v IsNot Nothing).Select(Function(v) (Decimal.GetBits(CDec(v))(3) >> 16) And &HFF).DefaultIfEmpty(0).Max())
        End If
        col.IsMax = col.Kind = Kind.Text AndAlso col.Values.Any(Function(v) v IsNot Nothing AndAlso CStr(v).Length > 4000)
        Return col
    End Function

    ''' <summary>The kind for a declared SQLite column type (as written in CREATE TABLE), or inferred from the values.</summary>
    Private Function Declared(decl As String, raw As Object(), ByRef scale As Integer) As Kind
        Dim t = If(decl, "").ToLowerInvariant()
        If t.StartsWith("decimal") OrElse t.StartsWith("numeric") Then
            Dim m = Regex.Match(t, "\(\s*\d+\s*,\s*(\d+)\s*\)")
            scale = If(m.Success, Integer.Parse(m.Groups(1).Value), 0)
            Return Kind.Dec
        End If
        If t.Contains("money") Then scale = 4 : Return Kind.Dec
        If t.Contains("char") OrElse t.Contains("text") OrElse t.Contains("xml") OrElse t.StartsWith("uniqueidentifier") OrElse t.StartsWith("time") Then Return Kind.Text
        If t.StartsWith("bigint") Then Return Kind.Int64
        If t.StartsWith("smallint") Then Return Kind.Int16
        If t.StartsWith("tinyint") Then Return Kind.Int8
        If t.StartsWith("int") Then Return Kind.Int32
        If t.StartsWith("bit") Then Return Kind.Bit
        If t.StartsWith("float") OrElse t.StartsWith("double") Then Return Kind.Float
        If t.StartsWith("real") Then Return Kind.Real
        If t = "date" Then Return Kind.DateOnly
        If t.Contains("datetime") Then Return Kind.DateTime
        If t.Contains("binary") OrElse t.StartsWith("image") OrElse t.StartsWith("blob") Then Return Kind.Binary
        ' no declared type: an expression
        Dim ints = 0, reals = 0, texts = 0, blobs = 0, dates = 0, dateOnly = 0
        For Each v In raw
            If v Is Nothing Then Continue For
            If TypeOf v Is Long Then
                ints += 1
            ElseIf TypeOf v Is Double Then
                reals += 1
            ElseIf TypeOf v Is Byte() Then
                blobs += 1
            Else
                texts += 1
                If IsoDate.IsMatch(CStr(v)) Then dates += 1 : If CStr(v).Length = 10 Then dateOnly += 1
            End If
        Next
        If blobs > 0 Then Return If(ints + reals + texts = 0, Kind.Binary, Kind.Text)
        If texts > 0 Then Return If(ints + reals = 0 AndAlso dates = texts, If(dateOnly = texts, Kind.DateOnly, Kind.DateTime), Kind.Text)
        Return If(reals > 0, Kind.Dec, Kind.Int32)
    End Function

    ''' <summary>Converts a raw SQLite value to the .NET value of the column's kind; False when it does not fit.</summary>
    Private Function Convert(col As Column, v As Object, ByRef o As Object) As Boolean
        Select Case col.Kind
            Case Kind.Int8, Kind.Int16, Kind.Int32, Kind.Int64
                Dim l As Long
                If TypeOf v Is Long Then
                    l = CLng(v)
                ElseIf TypeOf v Is Double AndAlso Math.Abs(CDbl(v)) < 9.2E+18 Then
                    l = CLng(Math.Truncate(CDbl(v)))
                ElseIf Not (TypeOf v Is String AndAlso Long.TryParse(CStr(v).Trim(), NumberStyles.Integer, CI, l)) Then
                    Return False
                End If
                Select Case col.Kind
                    Case Kind.Int8 : If l < 0 OrElse l > 255 Then Return False Else o = CByte(l)
                    Case Kind.Int16 : If l < Short.MinValue OrElse l > Short.MaxValue Then Return False Else o = CShort(l)
                    Case Kind.Int32 : If l < Integer.MinValue OrElse l > Integer.MaxValue Then Return False Else o = CInt(l)
                    Case Else : o = l
                End Select
            Case Kind.Bit
                Dim s = If(TypeOf v Is String, CStr(v).Trim().ToLowerInvariant(), Nothing)
                If TypeOf v Is Long OrElse TypeOf v Is Double Then
                    o = System.Convert.ToDouble(v) <> 0
                ElseIf s = "1" OrElse s = "0" OrElse s = "true" OrElse s = "false" Then
                    o = s = "1" OrElse s = "true"
                Else
                    Return False
                End If
            Case Kind.Float, Kind.Real
                Dim d As Double
                If TypeOf v Is Long OrElse TypeOf v Is Double Then
                    d = System.Convert.ToDouble(v)
                ElseIf Not (TypeOf v Is String AndAlso Double.TryParse(CStr(v), NumberStyles.Float, CI, d)) Then
                    Return False
                End If
                o = If(col.Kind = Kind.Real, CObj(CSng(d)), d)
            Case Kind.Dec
                Dim m As Decimal
                If TypeOf v Is Long Then
                    m = CLng(v)
                ElseIf TypeOf v Is Double Then
                    If Double.IsNaN(CDbl(v)) OrElse Math.Abs(CDbl(v)) > 7.9E+27 Then Return False
                    ' with a declared scale the shortest round-trip text keeps all 17 digits; otherwise 15 digits hide binary noise
                    m = If(col.Scale >= 0, Decimal.Parse(CDbl(v).ToString("R", CI), NumberStyles.Float, CI), CDec(CDbl(v)))
                ElseIf Not (TypeOf v Is String AndAlso Decimal.TryParse(CStr(v), NumberStyles.Float, CI, m)) Then
                    Return False
                End If
                o = If(col.Scale >= 0, Math.Round(m, Math.Min(col.Scale, 28)), m)
            Case Kind.DateOnly, Kind.DateTime
                Dim d As DateTime
                If Not (TypeOf v Is String AndAlso Dates.TryParse(CStr(v), d)) Then Return False
                o = If(col.Kind = Kind.DateOnly, d.Date, d)
            Case Kind.Binary
                If TypeOf v IsNot Byte() Then Return False
                o = v
            Case Else
                o = If(TypeOf v Is Double, CDbl(v).ToString("R", CI), If(TypeOf v Is Byte(), "0x" & System.Convert.ToHexString(CType(v, Byte())), System.Convert.ToString(v, CI)))
        End Select
        Return True
    End Function

    Private Sub WriteValue(w As TdsWriter, c As Column, v As Object)
        If v Is Nothing Then
            If c.Kind = Kind.Binary OrElse (c.Kind = Kind.Text AndAlso c.IsMax) Then
                w.I64(-1)                                   ' PLP NULL
            ElseIf c.Kind = Kind.Text Then
                w.U16(&HFFFF)
            Else
                w.U8(0)
            End If
            Return
        End If
        ' SqlClient reads a NOT NULL int/bit/float column as the fixed-length type: no length byte
        Dim size = Sub(n As Integer) If c.Nullable Then w.U8(n)
        Select Case c.Kind
            Case Kind.Int8 : size(1) : w.U8(CByte(v))
            Case Kind.Int16 : size(2) : w.U16(CShort(v))
            Case Kind.Int32 : size(4) : w.I32(CInt(v))
            Case Kind.Int64 : size(8) : w.I64(CLng(v))
            Case Kind.Bit : size(1) : w.U8(If(CBool(v), 1, 0))
            Case Kind.Float : size(8) : w.Bytes(BitConverter.GetBytes(CDbl(v)))
            Case Kind.Real : size(4) : w.Bytes(BitConverter.GetBytes(CSng(v)))
            Case Kind.Dec
                Dim m = CDec(v), bits = Decimal.GetBits(m)
                Dim part = Function(x As Integer) New BigInteger(CLng(x) And &HFFFFFFFFL)
                Dim mag = (part(bits(2)) << 64) + (part(bits(1)) << 32) + part(bits(0))
                Dim s = (bits(3) >> 16) And &HFF
                mag = If(s <= c.Scale, mag * BigInteger.Pow(10, c.Scale - s), mag / BigInteger.Pow(10, s - c.Scale))
                Dim buf(15) As Byte, b = mag.ToByteArray()
                Array.Copy(b, buf, Math.Min(16, b.Length))
                w.U8(17) : w.U8(If(m < 0, 0, 1)) : w.Bytes(buf)
            Case Kind.DateOnly
                w.U8(3) : WriteDays(w, CDate(v))
            Case Kind.DateTime
                Dim ticks = CDate(v).TimeOfDay.Ticks       ' 100 ns units since midnight, 5 bytes
                w.U8(8)
                For k = 0 To 4 : w.U8(CInt((ticks >> (8 * k)) And &HFF)) : Next
                WriteDays(w, CDate(v))
            Case Kind.Text
                Dim b = Encoding.Unicode.GetBytes(CStr(v))
                If c.IsMax Then
                    w.Plp(b)
                Else
                    w.U16(b.Length) : w.Bytes(b)
                End If
            Case Kind.Binary : w.Plp(CType(v, Byte()))
        End Select
    End Sub

    Private Sub WriteDays(w As TdsWriter, d As DateTime)          ' days since 0001-01-01, 3 bytes
        Dim days = CInt(d.Date.Ticks \ TimeSpan.TicksPerDay)
        w.U8(days) : w.U8(days >> 8) : w.U8(days >> 16)
    End Sub
End Module

' A small stand-in for Microsoft SQL Server for LORDEREL's tests and local runs: speaks the part of TDS
' that System.Data.SqlClient uses and hands the SQL to SQLite.
'
' Engine.vb: runs a T-SQL batch on SQLite, statement by statement: variables (DECLARE/SET/SELECT @v =),
' IF ... BEGIN ... END, transactions, TRUNCATE TABLE, and everything else rewritten by TSql. One SQLite
' connection is shared by all clients; a lock makes every batch run alone.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite
Imports SQLitePCL

Public Class SqlError
    Inherits Exception
    Public ReadOnly Number As Integer
    Sub New(message As String, Optional number As Integer = 50000)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

''' <summary>
''' Rows of one SELECT: column names, declared SQLite types (Nothing for expressions), where each column
''' comes from (table and column, for browse mode and the identity/updatable flags) and the raw values.
''' </summary>
Public Class ResultSet
    Public Names As New List(Of String), Types As New List(Of String), Rows As New List(Of Object())
    Public Origins As New List(Of (Table As String, Column As String, Key As Boolean, Identity As Boolean, NotNull As Boolean))
    Public Browse As Boolean   ' SET NO_BROWSETABLE ON (CommandBehavior.KeyInfo): send TABNAME and COLINFO
End Class

''' <summary>Options a client sets for its connection (SqlClient sets them for SchemaOnly/KeyInfo readers).</summary>
Public Class SessionOptions
    Public FmtOnly As Boolean, Browse As Boolean
End Class

''' <summary>What one statement produced: a result set and/or a row count (-1: none), and its TDS command code.</summary>
Public Class StmtResult
    Public Rows As ResultSet, Count As Long = -1, Cmd As Integer
End Class

Public Class Engine
    Private Shared ReadOnly CI As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly conn As SqliteConnection
    Private ReadOnly gate As New Object()
    Private ReadOnly trace As Boolean = Environment.GetEnvironmentVariable("SQLSERVER_TRACE") = "1"

    ''' <summary>State of one batch: its variables (SQL Server variables live for one batch) and open transactions.</summary>
    Private Class Batch
        Public Vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public VarTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Tran As Integer
        Public Results As New List(Of StmtResult)
        Public Opts As SessionOptions
        Public Current As List(Of Tok)   ' the statement being run, for error reports
    End Class

    Sub New(file As String)
        conn = New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = file, .Pooling = False}.ToString())
        conn.Open()
        conn.CreateFunction(Of Object, Object)("tds_date", Function(v) Dates.Normalize(v, True), True)
        conn.CreateFunction(Of Object, Object)("tds_datetime", Function(v) Dates.Normalize(v, False), True)
        conn.CreateFunction(Of Object, Object)("len", Function(v) If(IsNull(v), Nothing, CObj(CLng(Convert.ToString(v, CI).TrimEnd(" "c).Length))), True)
        Run("PRAGMA synchronous=OFF", Nothing)   ' a test stand-in: no need to wait for the disk
    End Sub

    Public Sub Close()
        conn.Close()
    End Sub

    Private Shared Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    ''' <summary>Runs a .sql file into the database in one transaction ("GO" lines separate batches).</summary>
    Public Function RunScript(text As String) As SqlError
        Dim err As SqlError = Nothing
        text = Regex.Replace(text, "^\s*GO\s*;?\s*$", ";", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
        Execute("BEGIN TRANSACTION;" & vbLf & text & vbLf & ";COMMIT TRANSACTION;", Nothing, New SessionOptions, err)
        Return err
    End Function

    ''' <summary>Runs a batch. Returns what each statement produced; err is set when a statement failed.</summary>
    Public Function Execute(sql As String, params As Dictionary(Of String, Object), opts As SessionOptions, ByRef err As SqlError) As List(Of StmtResult)
        Dim b As New Batch With {.Opts = opts}
        If params IsNot Nothing Then
            For Each kv In params : b.Vars(kv.Key) = kv.Value : Next
        End If
        SyncLock gate
            Try
                Dim stmts = TSql.Split(TSql.Tokenize(sql))
                Dim i = 0
                While i < stmts.Count
                    RunAt(stmts, i, b, True)
                End While
            Catch ex As SqlError
                err = ex
            Catch ex As Exception
                err = New SqlError(ex.Message)
            End Try
            If err IsNot Nothing Then Console.Error.WriteLine($"error {err.Number}: {err.Message}{vbLf}  in: {If(b.Current Is Nothing, sql, TSql.ToSql(b.Current))}")
            If raw.sqlite3_get_autocommit(conn.Handle) = 0 Then
                ' The SQLite connection is shared, so a transaction cannot outlive its batch.
                If err Is Nothing Then Console.Error.WriteLine("note: a batch ended inside a transaction; it was rolled back")
                Try : Run("ROLLBACK", Nothing) : Catch : End Try
            End If
        End SyncLock
        Return b.Results
    End Function

    ''' <summary>Runs statement i (an IF with its branches, or a BEGIN ... END block, counts as one), or skips it.</summary>
    Private Sub RunAt(st As List(Of List(Of Tok)), ByRef i As Integer, b As Batch, exec As Boolean)
        Dim s = st(i)
        b.Current = s
        i += 1
        Dim head = s(0).Up
        If head = "BEGIN" AndAlso s.Count = 1 Then
            While i < st.Count AndAlso Not (st(i)(0).Up = "END" AndAlso st(i).Count = 1)
                RunAt(st, i, b, exec)
            End While
            If i >= st.Count Then Throw New SqlError("Incorrect syntax: BEGIN without END.", 102)
            i += 1
        ElseIf head = "IF" Then
            If i >= st.Count OrElse s.Count < 2 Then Throw New SqlError("Incorrect syntax near 'IF'.", 102)
            Dim cond = exec AndAlso Convert.ToInt64(Eval({New Tok(TK.Word, "CASE"), New Tok(TK.Word, "WHEN")}.Concat(s.Skip(1)).Concat(
                TSql.Tokenize("THEN 1 ELSE 0 END")), b)) = 1
            RunAt(st, i, b, exec AndAlso cond)
            If i < st.Count AndAlso st(i)(0).Up = "ELSE" AndAlso st(i).Count = 1 Then
                i += 1
                If i >= st.Count Then Throw New SqlError("Incorrect syntax near 'ELSE'.", 102)
                RunAt(st, i, b, exec AndAlso Not cond)
            End If
        ElseIf head = "ELSE" OrElse head = "END" Then
            Throw New SqlError($"Incorrect syntax near '{s(0).Text}'.", 156)
        ElseIf exec Then
            RunSimple(s, b)
        End If
    End Sub

    Private Sub RunSimple(s As List(Of Tok), b As Batch)
        Select Case s(0).Up
            Case "DECLARE"
                For Each part In TSql.SplitTop(s, 1)
                    If part.Count < 2 OrElse part(0).Kind <> TK.Var Then Throw New SqlError("Incorrect syntax near 'DECLARE'.", 102)
                    Dim eq = part.FindIndex(Function(x) x.Text = "=")
                    Dim typ = TSql.ToSql(part.GetRange(1, If(eq < 0, part.Count, eq) - 1))
                    If typ.ToUpperInvariant().StartsWith("TABLE") Then Throw New SqlError("Table variables are not supported by this SQL Server stand-in.")
                    b.VarTypes(part(0).Text) = typ
                    Assign(b, part(0).Text, If(eq < 0, Nothing, Eval(part.Skip(eq + 1), b)))
                Next
            Case "SET"
                If s.Count = 3 AndAlso s(1).Up = "FMTONLY" Then b.Opts.FmtOnly = s(2).Up = "ON"
                If s.Count = 3 AndAlso s(1).Up = "NO_BROWSETABLE" Then b.Opts.Browse = s(2).Up = "ON"
                If s.Count < 3 OrElse s(1).Kind <> TK.Var Then Return   ' SET NOCOUNT ON and other options: nothing to do
                If Not b.Vars.ContainsKey(s(1).Text) Then Throw New SqlError($"Must declare the scalar variable ""{s(1).Text}"".", 137)
                If s(2).Text <> "=" Then Throw New SqlError($"Incorrect syntax near '{s(2).Text}'.", 102)
                Assign(b, s(1).Text, Eval(s.Skip(3), b))
            Case "BEGIN"     ' BEGIN TRAN[SACTION]
                If b.Tran = 0 Then Run("BEGIN", b)
                b.Tran += 1
            Case "COMMIT"
                If b.Tran = 0 Then Throw New SqlError("The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.", 3902)
                b.Tran -= 1
                If b.Tran = 0 Then Run("COMMIT", b)
            Case "ROLLBACK"
                If b.Tran = 0 Then Throw New SqlError("The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.", 3903)
                b.Tran = 0
                Run("ROLLBACK", b)
            Case "TRUNCATE"
                Dim table = TSql.ToSql(TSql.Rewrite(s.Skip(2)))
                Run("DELETE FROM " & table, b)
                If Run("SELECT 1 FROM sqlite_master WHERE name = 'sqlite_sequence'", b).Rows.Rows.Count > 0 Then
                    Run("DELETE FROM sqlite_sequence WHERE name = '" & table.Trim(""""c).Replace("'", "''") & "' COLLATE NOCASE", b)
                End If
            Case "PRINT", "USE"
            Case "EXEC", "EXECUTE", "WHILE"
                Throw New SqlError($"{s(0).Up} is not supported by this SQL Server stand-in.", 2812)
            Case "CREATE"
                If s.Count > 2 AndAlso s(1).Up = "TABLE" Then
                    For Each q In TSql.CreateTable(s) : Run(q, b) : Next
                Else
                    Run(TSql.ToSql(TSql.Rewrite(s)), b)
                End If
            Case Else
                If b.Opts.FmtOnly AndAlso s(0).Up <> "SELECT" Then Return    ' SET FMTONLY ON: only describe result sets
                Dim assigns = TakeAssignments(s)
                Dim r = Run(TSql.ToSql(TSql.Rewrite(s)), b, b.Opts.FmtOnly)
                If assigns.Count > 0 Then      ' SELECT @a = x, @b = y ...: the last row wins
                    If r.Rows.Rows.Count > 0 Then
                        For k = 0 To assigns.Count - 1 : Assign(b, assigns(k), r.Rows.Rows.Last()(k)) : Next
                    End If
                    Return
                End If
                ' TDS command codes: SELECT C1, INSERT C3, DELETE C4, UPDATE C5 (other statements report nothing)
                Dim dml = Array.IndexOf({"INSERT", "DELETE", "UPDATE"}, s(0).Up)
                r.Cmd = If(r.Rows IsNot Nothing, &HC1, &HC3 + dml)
                If r.Rows IsNot Nothing OrElse dml >= 0 Then b.Results.Add(r)
        End Select
    End Sub

    ''' <summary>Removes "@v =" from the select list of SELECT @v = expr, ...; returns the variables in order.</summary>
    Private Shared Function TakeAssignments(s As List(Of Tok)) As List(Of String)
        Dim names As New List(Of String)
        If s(0).Up <> "SELECT" Then Return names
        Dim j = 1, d = 0, itemStart = True
        While j < s.Count
            Dim x = s(j)
            If x.Text = "(" Then d += 1
            If x.Text = ")" Then d -= 1
            If d = 0 AndAlso x.Up = "FROM" Then Exit While
            If d = 0 AndAlso itemStart AndAlso x.Kind = TK.Var AndAlso j + 1 < s.Count AndAlso s(j + 1).Text = "=" Then
                names.Add(x.Text)
                s.RemoveRange(j, 2)
                itemStart = False
                Continue While
            End If
            itemStart = d = 0 AndAlso x.Text = ","
            j += 1
        End While
        Return names
    End Function

    ''' <summary>Value of a T-SQL expression (SELECT expr), or Nothing.</summary>
    Private Function Eval(expr As IEnumerable(Of Tok), b As Batch) As Object
        Dim r = Run("SELECT " & TSql.ToSql(TSql.Rewrite(expr)), b).Rows
        Return If(r.Rows.Count = 0, Nothing, r.Rows(0)(0))
    End Function

    ''' <summary>Sets a variable, converting the value to the variable's declared type as SQL Server does.</summary>
    Private Shared Sub Assign(b As Batch, name As String, v As Object)
        Dim t = If(b.VarTypes.ContainsKey(name), b.VarTypes(name).ToLowerInvariant(), "")
        Try
            If IsNull(v) Then
                v = Nothing
            ElseIf t = "date" OrElse t.StartsWith("datetime") OrElse t = "smalldatetime" Then
                v = Dates.Normalize(v, t = "date")
            ElseIf t.Contains("char") OrElse t.Contains("text") Then
                v = If(TypeOf v Is Double, CDbl(v).ToString("R", CI), Convert.ToString(v, CI))
            ElseIf t.Contains("int") OrElse t = "bit" Then
                v = CLng(Math.Truncate(Double.Parse(Convert.ToString(v, CI), CI)))
                If t = "bit" Then v = If(CLng(v) <> 0, 1L, 0L)
            ElseIf t.StartsWith("dec") OrElse t.StartsWith("num") OrElse t.Contains("money") OrElse t = "float" OrElse t = "real" Then
                v = Double.Parse(Convert.ToString(v, CI), CI)
            End If
        Catch ex As FormatException
            Throw New SqlError($"Conversion failed when converting the value '{v}' to data type {t}.", 245)
        End Try
        b.Vars(name) = v
    End Sub

    ''' <summary>Prepares, binds (@names from the batch variables), steps and reads one SQLite statement.</summary>
    Private Function Run(sql As String, b As Batch, Optional metadataOnly As Boolean = False) As StmtResult
        Dim db = conn.Handle, st As sqlite3_stmt = Nothing
        If trace Then Console.Error.WriteLine("sqlite> " & sql)
        If raw.sqlite3_prepare_v2(db, sql, st) <> raw.SQLITE_OK Then Throw Failure(db)
        Try
            Dim res As New StmtResult
            If st Is Nothing OrElse st.IsInvalid Then Return res
            For p = 1 To raw.sqlite3_bind_parameter_count(st)
                Dim name = raw.sqlite3_bind_parameter_name(st, p).utf8_to_string(), v As Object = Nothing
                If b Is Nothing OrElse name Is Nothing OrElse Not b.Vars.TryGetValue(name, v) Then
                    Throw New SqlError($"Must declare the scalar variable ""{name}"".", 137)
                End If
                Bind(st, p, v)
            Next
            Dim n = raw.sqlite3_column_count(st)
            If n > 0 Then
                res.Rows = New ResultSet
                For c = 0 To n - 1
                    Dim name = raw.sqlite3_column_name(st, c).utf8_to_string()
                    ' SQL Server leaves computed columns without an alias unnamed
                    res.Rows.Names.Add(If(Regex.IsMatch(name, "^[\p{L}_#][\p{L}\p{N}_#$@]*$"), name, ""))
                    res.Rows.Types.Add(raw.sqlite3_column_decltype(st, c).utf8_to_string())
                    Dim table = raw.sqlite3_column_table_name(st, c).utf8_to_string(), column = raw.sqlite3_column_origin_name(st, c).utf8_to_string()
                    Dim dataType As String = Nothing, collation As String = Nothing, notNull, key, identity As Integer
                    If table IsNot Nothing Then raw.sqlite3_table_column_metadata(db, "main", table, column, dataType, collation, notNull, key, identity)
                    res.Rows.Origins.Add((table, column, key <> 0, identity <> 0, notNull <> 0))
                Next
                res.Rows.Browse = b IsNot Nothing AndAlso b.Opts.Browse
                If metadataOnly Then Return res
            End If
            Do
                Dim rc = raw.sqlite3_step(st)
                If rc = raw.SQLITE_DONE Then Exit Do
                If rc <> raw.SQLITE_ROW Then Throw Failure(db)
                If n = 0 Then Continue Do
                Dim row(n - 1) As Object
                For c = 0 To n - 1
                    Select Case raw.sqlite3_column_type(st, c)
                        Case raw.SQLITE_INTEGER : row(c) = raw.sqlite3_column_int64(st, c)
                        Case raw.SQLITE_FLOAT : row(c) = raw.sqlite3_column_double(st, c)
                        Case raw.SQLITE_TEXT : row(c) = raw.sqlite3_column_text(st, c).utf8_to_string()
                        Case raw.SQLITE_BLOB : row(c) = raw.sqlite3_column_blob(st, c).ToArray()
                    End Select
                Next
                res.Rows.Rows.Add(row)
            Loop
            res.Count = If(n > 0, res.Rows.Rows.Count, raw.sqlite3_changes(db))
            Return res
        Finally
            st?.Dispose()
        End Try
    End Function

    Private Shared Sub Bind(st As sqlite3_stmt, p As Integer, v As Object)
        If IsNull(v) Then
            raw.sqlite3_bind_null(st, p)
        ElseIf TypeOf v Is Boolean Then
            raw.sqlite3_bind_int64(st, p, If(CBool(v), 1, 0))
        ElseIf TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then
            raw.sqlite3_bind_int64(st, p, Convert.ToInt64(v))
        ElseIf TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then
            raw.sqlite3_bind_double(st, p, Convert.ToDouble(v))
        ElseIf TypeOf v Is DateTime Then
            raw.sqlite3_bind_text(st, p, Dates.Format(CDate(v), False))
        ElseIf TypeOf v Is Byte() Then
            raw.sqlite3_bind_blob(st, p, CType(v, Byte()))
        Else
            raw.sqlite3_bind_text(st, p, Convert.ToString(v, CI))
        End If
    End Sub

    Private Shared Function Failure(db As sqlite3) As SqlError
        Dim msg = raw.sqlite3_errmsg(db).utf8_to_string()
        Dim number = If(msg.Contains("UNIQUE constraint"), 2627, If(msg.Contains("NOT NULL constraint"), 515, If(msg.Contains("no such"), 208, 50000)))
        Return New SqlError(msg, number)
    End Function
End Class

''' <summary>Dates are kept in SQLite as ISO text: 'yyyy-MM-dd' (also for datetimes at midnight) or 'yyyy-MM-dd HH:mm:ss[.fff]'.</summary>
Public Module Dates
    Private ReadOnly CI As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly Formats As String() = {"yyyy-MM-dd", "yyyy-MM-dd HH:mm", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF",
        "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyyMMdd"}

    Public Function Format(d As DateTime, dateOnly As Boolean) As String
        If dateOnly OrElse d.TimeOfDay = TimeSpan.Zero Then Return d.ToString("yyyy-MM-dd", CI)
        Return d.ToString(If(d.Ticks Mod TimeSpan.TicksPerSecond = 0, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.fff"), CI)
    End Function

    Public Function TryParse(s As String, ByRef d As DateTime) As Boolean
        If s Is Nothing Then Return False
        s = s.Trim()
        Return DateTime.TryParseExact(s, Formats, CI, DateTimeStyles.None, d) OrElse
            DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) OrElse DateTime.TryParse(s, CI, DateTimeStyles.None, d)
    End Function

    ''' <summary>Canonical text of a date value (text that is no date is left as it is).</summary>
    Public Function Normalize(v As Object, dateOnly As Boolean) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
        Dim d As DateTime
        If TypeOf v Is String AndAlso TryParse(CStr(v), d) Then Return Format(d, dateOnly)
        Return v
    End Function
End Module

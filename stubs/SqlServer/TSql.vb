' A small stand-in for Microsoft SQL Server for LORDEREL's tests and local runs: speaks the part of TDS
' that System.Data.SqlClient uses and hands the SQL to SQLite.
'
' TSql.vb: turns T-SQL text into tokens, splits a batch into statements (with or without ';'), and
' rewrites the T-SQL dialect into SQLite's (TOP, ISNULL, GETDATE, CAST, COLLATE, CREATE TABLE, ...).
Imports System.Text

Public Enum TK
    Word    ' keyword or name
    Var     ' @name or @@name
    Str     ' 'text' (N prefix dropped) or X'hex'
    Num
    Ident   ' "quoted" name ([bracketed] ones are turned into this form)
    Sym
End Enum

Public Class Tok
    Public ReadOnly Kind As TK, Text As String, Up As String
    Sub New(kind As TK, text As String)
        Me.Kind = kind : Me.Text = text : Up = text.ToUpperInvariant()
    End Sub
    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

Public Module TSql
    Private Function W(text As String) As Tok
        Return New Tok(TK.Word, text)
    End Function

    Private Function Sym(text As String) As Tok
        Return New Tok(TK.Sym, text)
    End Function

    Public Function Tokenize(sql As String) As List(Of Tok)
        Dim r As New List(Of Tok), i = 0, n = sql.Length
        While i < n
            Dim c = sql(i), nx = If(i + 1 < n, sql(i + 1), ControlChars.NullChar)
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso nx = "-"c Then
                While i < n AndAlso sql(i) <> ControlChars.Lf : i += 1 : End While
            ElseIf c = "/"c AndAlso nx = "*"c Then
                Dim e = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(e < 0, n, e + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder("'")
                i += 1
                Do
                    If i >= n Then Throw New SqlError("Unclosed quotation mark after the character string.", 105)
                    If sql(i) = "'"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "'"c Then sb.Append("''") : i += 2 : Continue Do
                        i += 1 : Exit Do
                    End If
                    sb.Append(sql(i)) : i += 1
                Loop
                r.Add(New Tok(TK.Str, sb.Append("'"c).ToString()))
            ElseIf c = "["c OrElse c = """"c Then
                ' The first ']' ends a bracketed name. SQL Server reads ']]' inside brackets as a
                ' literal ']'.
                Dim e = sql.IndexOf(If(c = "["c, "]"c, """"c), i + 1)
                If e < 0 Then e = n
                r.Add(New Tok(TK.Ident, """" & sql.Substring(i + 1, e - i - 1).Replace("""", """""") & """"))
                i = e + 1
            ElseIf c = "0"c AndAlso (nx = "x"c OrElse nx = "X"c) Then   ' 0x1234 binary literal
                Dim j = i + 2
                While j < n AndAlso Uri.IsHexDigit(sql(j)) : j += 1 : End While
                r.Add(New Tok(TK.Str, "X'" & sql.Substring(i + 2, j - i - 2) & "'"))
                i = j
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                Dim j = i
                While j < n AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c) : j += 1 : End While
                If j + 1 < n AndAlso (sql(j) = "e"c OrElse sql(j) = "E"c) AndAlso (Char.IsDigit(sql(j + 1)) OrElse sql(j + 1) = "-"c OrElse sql(j + 1) = "+"c) Then
                    j += 2
                    While j < n AndAlso Char.IsDigit(sql(j)) : j += 1 : End While
                End If
                r.Add(New Tok(TK.Num, sql.Substring(i, j - i)))
                i = j
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                Dim j = i + 1
                While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse "_@#$".IndexOf(sql(j)) >= 0) : j += 1 : End While
                r.Add(New Tok(If(c = "@"c, TK.Var, TK.Word), sql.Substring(i, j - i)))
                i = j
            Else
                Dim two = c & nx
                If {"<=", ">=", "<>", "!=", "||", "+=", "-="}.Contains(two) Then
                    r.Add(Sym(two)) : i += 2
                Else
                    r.Add(Sym(c.ToString())) : i += 1
                End If
            End If
        End While
        Return r
    End Function

    Public Function ToSql(toks As IEnumerable(Of Tok)) As String
        Dim sb As New StringBuilder, prev As Tok = Nothing
        For Each t In toks
            If prev IsNot Nothing AndAlso t.Text <> "." AndAlso prev.Text <> "." AndAlso t.Text <> "," AndAlso t.Text <> ")" AndAlso prev.Text <> "(" Then sb.Append(" "c)
            sb.Append(t.Text)
            prev = t
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Index of the ")" that closes the "(" at index open.</summary>
    Public Function Match(t As List(Of Tok), open As Integer) As Integer
        Dim d = 0
        For j = open To t.Count - 1
            If t(j).Text = "(" Then d += 1
            If t(j).Text = ")" Then
                d -= 1
                If d = 0 Then Return j
            End If
        Next
        Throw New SqlError("Incorrect syntax: missing ')'.", 102)
    End Function

    ''' <summary>Splits t(start..) at the commas outside parentheses.</summary>
    Public Function SplitTop(t As List(Of Tok), start As Integer, Optional stop_ As Integer = -1) As List(Of List(Of Tok))
        Dim parts As New List(Of List(Of Tok)) From {New List(Of Tok)}, d = 0
        For j = start To If(stop_ < 0, t.Count, stop_) - 1
            If t(j).Text = "(" Then d += 1
            If t(j).Text = ")" Then d -= 1
            If d = 0 AndAlso t(j).Text = "," Then parts.Add(New List(Of Tok)) Else parts.Last().Add(t(j))
        Next
        Return parts
    End Function

    Private ReadOnly Starters As New HashSet(Of String) From {
        "SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "IF", "ELSE", "BEGIN", "END", "COMMIT",
        "ROLLBACK", "TRUNCATE", "CREATE", "DROP", "ALTER", "PRINT", "EXEC", "EXECUTE", "WHILE", "USE"}

    ''' <summary>Splits a batch into statements: at ';' and where a statement keyword starts a new statement.</summary>
    Public Function Split(toks As List(Of Tok)) As List(Of List(Of Tok))
        Dim res As New List(Of List(Of Tok)), cur As New List(Of Tok), d = 0, cases = 0
        For Each t In toks
            If t.Text = "(" Then d += 1
            If t.Text = ")" Then d -= 1
            If d = 0 AndAlso t.Kind = TK.Sym AndAlso t.Text = ";" Then
                If cur.Count > 0 Then res.Add(cur) : cur = New List(Of Tok)
                Continue For
            End If
            If d = 0 AndAlso t.Kind = TK.Word Then
                If t.Up = "CASE" Then
                    cases += 1
                ElseIf t.Up = "END" AndAlso cases > 0 Then
                    cases -= 1 : cur.Add(t) : Continue For
                ElseIf cases = 0 AndAlso cur.Count > 0 AndAlso StartsNew(cur, t) Then
                    res.Add(cur) : cur = New List(Of Tok)
                End If
            End If
            cur.Add(t)
        Next
        If cur.Count > 0 Then res.Add(cur)
        Return res
    End Function

    Private Function HasTop(cur As List(Of Tok), word As String) As Boolean
        Dim d = 0
        For Each t In cur
            If t.Text = "(" Then d += 1
            If t.Text = ")" Then d -= 1
            If d = 0 AndAlso t.Kind = TK.Word AndAlso t.Up = word Then Return True
        Next
        Return False
    End Function

    Private Function StartsNew(cur As List(Of Tok), t As Tok) As Boolean
        If Not Starters.Contains(t.Up) Then Return False
        Dim first = cur(0).Up, prev = cur(cur.Count - 1).Up
        If first = "CREATE" OrElse first = "ALTER" Then Return {"CREATE", "ALTER", "DROP", "INSERT", "DECLARE"}.Contains(t.Up)
        If {"UNION", "ALL", "EXCEPT", "INTERSECT", "ON"}.Contains(prev) Then Return False
        If t.Up = "SELECT" AndAlso first = "INSERT" Then Return HasTop(cur, "VALUES") OrElse HasTop(cur, "SELECT")
        If t.Up = "SET" AndAlso first = "UPDATE" Then Return HasTop(cur, "SET")
        Return True
    End Function

    ''' <summary>Rewrites the T-SQL functions and forms of one statement (or expression) into SQLite's.</summary>
    Public Function Rewrite(src As IEnumerable(Of Tok)) As List(Of Tok)
        Dim t As New List(Of Tok)(src), i = 0
        While i < t.Count
            Dim k = t(i), u = k.Up, nx = If(i + 1 < t.Count, t(i + 1).Text, "")
            Dim prev = If(i > 0, t(i - 1).Up, "")
            If (k.Kind = TK.Word AndAlso u = "DBO" OrElse k.Kind = TK.Ident AndAlso u = """DBO""") AndAlso nx = "." Then
                t.RemoveRange(i, 2) : Continue While
            End If
            If k.Kind = TK.Word Then
                Select Case u
                    Case "TOP"
                        ' TOP ... PERCENT and TOP ... WITH TIES are not translated: the words
                        ' after the count stay in place. SQL Server supports both forms.
                        If prev = "SELECT" OrElse prev = "DISTINCT" OrElse prev = "ALL" Then
                            Dim count As List(Of Tok)
                            If nx = "(" Then
                                Dim e = Match(t, i + 1)
                                count = t.GetRange(i + 1, e - i)
                                t.RemoveRange(i, e - i + 1)
                            Else
                                count = New List(Of Tok) From {t(i + 1)}
                                t.RemoveRange(i, 2)
                            End If
                            Dim d = 0, j = i      ' LIMIT goes at the end of this SELECT: end of statement or its ')'
                            While j < t.Count
                                If t(j).Text = "(" Then d += 1
                                If t(j).Text = ")" Then
                                    If d = 0 Then Exit While
                                    d -= 1
                                End If
                                j += 1
                            End While
                            t.InsertRange(j, {W("LIMIT")}.Concat(count))
                            Continue While
                        End If
                    Case "ISNULL"
                        If nx = "(" Then t(i) = W("IFNULL")
                    Case "GETDATE", "SYSDATETIME", "CURRENT_TIMESTAMP", "GETUTCDATE", "SYSUTCDATETIME", "SCOPE_IDENTITY", "NEWID"
                        If nx <> "(" AndAlso u <> "CURRENT_TIMESTAMP" Then Exit Select     ' a column or alias of that name
                        Dim repl = If(u = "SCOPE_IDENTITY", "last_insert_rowid()", If(u = "NEWID", "lower(hex(randomblob(16)))",
                                      If(u.Contains("UTC"), "datetime('now')", "datetime('now','localtime')")))
                        If nx = "(" AndAlso i + 2 < t.Count AndAlso t(i + 2).Text = ")" Then t.RemoveRange(i + 1, 2)
                        t(i) = W(repl)
                    Case "CAST", "CONVERT"
                        If nx = "(" Then
                            Dim e = Match(t, i + 1), expr As List(Of Tok), typ As List(Of Tok)
                            If u = "CAST" Then
                                Dim asAt = -1, d = 0
                                For j = i + 2 To e - 1
                                    If t(j).Text = "(" Then d += 1
                                    If t(j).Text = ")" Then d -= 1
                                    If d = 0 AndAlso t(j).Up = "AS" Then asAt = j
                                Next
                                If asAt < 0 Then Throw New SqlError("Incorrect syntax near 'CAST'.", 102)
                                expr = t.GetRange(i + 2, asAt - i - 2) : typ = t.GetRange(asAt + 1, e - asAt - 1)
                            Else
                                Dim args = SplitTop(t, i + 2, e)
                                typ = args(0) : expr = args(1)
                            End If
                            t.RemoveRange(i, e - i + 1)
                            t.InsertRange(i, CastTo(expr, typ))
                            i += 1 : Continue While   ' the expression inside is rewritten by the next iterations
                        End If
                    Case "DATEADD"      ' DATEADD(part, n, d) -> SQLite date modifier 'n days' etc.
                        If nx = "(" Then
                            Dim e = Match(t, i + 1), args = SplitTop(t, i + 2, e), part = args(0)(0).Up
                            ' QUARTER, MILLISECOND and any other part not listed here fall back to
                            ' days. For example, DATEADD(QUARTER, 1, d) adds one day, where SQL
                            ' Server adds three months.
                            Dim unit = If({"YEAR", "YY", "YYYY"}.Contains(part), "years", If({"MONTH", "MM", "M"}.Contains(part), "months",
                                       If({"HOUR", "HH"}.Contains(part), "hours", If({"MINUTE", "MI", "N"}.Contains(part), "minutes",
                                       If({"SECOND", "SS", "S"}.Contains(part), "seconds", "days")))))
                            If {"WEEK", "WK", "WW"}.Contains(part) Then args(1).AddRange({Sym("*"), New Tok(TK.Num, "7")})
                            Dim repl = Tokenize("tds_datetime(datetime(tds_datetime(").Concat(args(2)).Concat(Tokenize("), (")).Concat(args(1)).Concat(Tokenize($") || ' {unit}'))"))
                            t.RemoveRange(i, e - i + 1)
                            t.InsertRange(i, repl.ToList())
                        End If
                    Case "COLLATE"
                        ' Only '_CS' or 'BIN' in the collation name counts. Every other collation
                        ' becomes NOCASE, so accent, kana and width sensitivity are all ignored.
                        ' SQL Server honours them.
                        If i + 1 < t.Count Then t(i + 1) = W(If(t(i + 1).Up.Contains("_CS") OrElse t(i + 1).Up.Contains("BIN"), "BINARY", "NOCASE"))
                    Case "CLUSTERED", "NONCLUSTERED"
                        t.RemoveAt(i) : Continue While
                End Select
            ElseIf k.Kind = TK.Var AndAlso u.StartsWith("@@") Then
                Select Case u
                    Case "@@IDENTITY" : t(i) = W("last_insert_rowid()")
                    ' SQLite's changes() counts only rows from INSERT, UPDATE and DELETE. SQL
                    ' Server's @@ROWCOUNT also reports the rows returned by a SELECT.
                    Case "@@ROWCOUNT" : t(i) = W("changes()")
                End Select
            ElseIf k.Text = "+" AndAlso k.Kind = TK.Sym Then
                ' '+' next to a string literal is string concatenation
                If (i > 0 AndAlso t(i - 1).Kind = TK.Str) OrElse (i + 1 < t.Count AndAlso t(i + 1).Kind = TK.Str) Then t(i) = Sym("||")
            End If
            i += 1
        End While
        Return t
    End Function

    ''' <summary>CAST(expr AS type) for SQLite: dates through tds_date/tds_datetime, numbers through INTEGER/REAL.</summary>
    Private Function CastTo(expr As List(Of Tok), typ As List(Of Tok)) As List(Of Tok)
        Dim name = typ(0).Up.Trim(""""c), r As New List(Of Tok)
        Dim fn = Function(f As String) {W(f), Sym("(")}.Concat(expr).Concat({Sym(")")}).ToList()
        Select Case name
            Case "DATE" : Return fn("tds_date")
            Case "DATETIME", "DATETIME2", "SMALLDATETIME" : Return fn("tds_datetime")
        End Select
        ' The length of char and varchar types is dropped, so CAST('abcdef' AS varchar(3)) keeps
        ' all six characters, where SQL Server gives 'abc'. Decimal and money values become
        ' floating-point REAL rather than exact decimals.
        Dim target = If(name.Contains("INT") OrElse name = "BIT", "INTEGER",
                     If({"DECIMAL", "NUMERIC", "MONEY", "SMALLMONEY", "FLOAT", "REAL"}.Contains(name), "REAL",
                     If(name.Contains("CHAR") OrElse name.Contains("TEXT"), "TEXT", name)))
        r.AddRange({W("CAST"), Sym("(")}) : r.AddRange(expr) : r.AddRange({W("AS"), W(target), Sym(")")})
        ' decimal(p,s): round to the scale, as SQL Server does
        If target = "REAL" AndAlso typ.Count >= 6 AndAlso typ(3).Text = "," Then
            r.InsertRange(0, {W("ROUND"), Sym("(")}) : r.AddRange({Sym(","), typ(4), Sym(")")})
        End If
        Return r
    End Function

    ''' <summary>
    ''' CREATE TABLE for SQLite. IDENTITY becomes INTEGER PRIMARY KEY AUTOINCREMENT, text columns get
    ''' COLLATE NOCASE (SQL Server's default collation ignores case), decimal/money columns get REAL affinity
    ''' while keeping their declared name, and date columns get triggers that keep them in canonical ISO text.
    ''' Returns the statements to run.
    ''' </summary>
    Public Function CreateTable(stmt As List(Of Tok)) As List(Of String)
        Dim s = Rewrite(stmt)
        Dim open = s.FindIndex(Function(x) x.Text = "("), close = Match(s, open)
        Dim table = s(open - 1).Text, bare = table.Trim(""""c)
        Dim parts = SplitTop(s, open + 1, close)
        Dim hasIdentity = parts.Any(Function(p) p.Any(Function(x) x.Up = "IDENTITY"))
        Dim defs As New List(Of String), dateCols As New List(Of String), dateSets As New List(Of String)
        For Each p In parts
            If p.Count = 0 Then Continue For
            If {"CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX"}.Contains(p(0).Up) Then
                If Not (hasIdentity AndAlso p.Any(Function(x) x.Up = "PRIMARY")) Then defs.Add(ToSql(p))
                Continue For
            End If
            Dim col = p(0).Text, typeName = If(p.Count > 1, p(1).Text.Trim(""""c), ""), low = typeName.ToLowerInvariant()
            Dim j = 2, args = ""
            If j < p.Count AndAlso p(j).Text = "(" Then
                Dim e = Match(p, j)
                If p(j + 1).Up <> "MAX" Then args = ToSql(p.GetRange(j, e - j + 1))
                j = e + 1
            End If
            Dim rest = p.Skip(j).ToList()
            Dim idAt = rest.FindIndex(Function(x) x.Up = "IDENTITY")
            If idAt >= 0 Then
                rest.RemoveRange(idAt, If(idAt + 1 < rest.Count AndAlso rest(idAt + 1).Text = "(", Match(rest, idAt + 1) - idAt + 1, 1))
                Dim pk = rest.FindIndex(Function(x) x.Up = "PRIMARY")
                If pk >= 0 Then rest.RemoveRange(pk, 2)
                defs.Add($"{col} INTEGER PRIMARY KEY AUTOINCREMENT {ToSql(rest)}".TrimEnd())
                Continue For
            End If
            ' DEFAULT f(...) needs parentheses in SQLite
            Dim df = rest.FindIndex(Function(x) x.Up = "DEFAULT")
            If df >= 0 AndAlso df + 1 < rest.Count AndAlso rest(df + 1).Kind = TK.Word AndAlso rest(df + 1).Up <> "NULL" Then
                Dim last = If(df + 2 < rest.Count AndAlso rest(df + 2).Text = "(", Match(rest, df + 2), df + 1)
                rest.Insert(last + 1, Sym(")")) : rest.Insert(df + 1, Sym("("))
            End If
            Dim typ = typeName & args
            If {"decimal", "numeric", "money", "smallmoney"}.Contains(low) Then typ = low & " real" & args
            If (low.Contains("char") OrElse low.Contains("text")) AndAlso Not rest.Any(Function(x) x.Up = "COLLATE") Then rest.AddRange({W("COLLATE"), W("NOCASE")})
            defs.Add($"{col} {typ} {ToSql(rest)}".TrimEnd())
            If low = "date" OrElse low.Contains("datetime") Then
                dateCols.Add(col)
                dateSets.Add($"{col} = {If(low = "date", "tds_date", "tds_datetime")}({col})")
            End If
        Next
        Dim r As New List(Of String) From {$"{ToSql(s.GetRange(0, open))} ({String.Join(", ", defs)})"}
        If dateCols.Count > 0 Then
            Dim body = $"BEGIN UPDATE {table} SET {String.Join(", ", dateSets)} WHERE rowid = NEW.rowid; END"
            r.Add($"CREATE TRIGGER ""tds_{bare}_ins"" AFTER INSERT ON {table} {body}")
            r.Add($"CREATE TRIGGER ""tds_{bare}_upd"" AFTER UPDATE OF {String.Join(", ", dateCols)} ON {table} {body}")
        End If
        Return r
    End Function
End Module

' Stands in for Microsoft SQL Server: rewrites the T-SQL the program sends into SQLite's dialect,
' only as far as SQLite needs it (TOP, ISNULL, CAST/CONVERT, + on strings, OUTER APPLY, catalog views ...).

Public Enum TK
    Word
    Ident
    Str
    Num
    Param
    Sym
End Enum

Public Class Tok
    Public Kind As TK
    Public Text As String

    Public Sub New(kind As TK, text As String)
        Me.Kind = kind : Me.Text = text
    End Sub

    Public Function [Is](s As String) As Boolean
        Return (Kind = TK.Word OrElse Kind = TK.Sym) AndAlso String.Equals(Text, s, StringComparison.OrdinalIgnoreCase)
    End Function

    Public ReadOnly Property IsName As Boolean
        Get
            Return Kind = TK.Word OrElse Kind = TK.Ident
        End Get
    End Property

    ''' <summary>The identifier without its brackets or quotes.</summary>
    Public ReadOnly Property Name As String
        Get
            If Kind = TK.Ident Then
                Dim q = If(Text(0) = "["c, "]", """")
                Return Text.Substring(1, Text.Length - 2).Replace(q & q, q)
            End If
            Return Text
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

''' <summary>What the translator needs to know about the database.</summary>
Public Interface ICatalog
    Function ColumnsOf(table As String) As List(Of String)
    Function IsTextColumn(name As String) As Boolean
End Interface

''' <summary>A column definition of CREATE/ALTER TABLE.</summary>
Public Class ColumnDef
    Public Name As String
    Public Type As SqlType
    Public NotNull, Pk, Identity, Unique As Boolean
    Public DefaultSql As String

    ''' <summary>The SQLite form; the declared T-SQL type stays the column's declared type.</summary>
    Public Function Render(Optional inlinePk As Boolean = True) As String
        Dim s = "[" & Name.Replace("]", "]]") & "] "
        ' IDENTITY takes effect only on an integer primary key here; on any other column the flag
        ' is dropped and the column gets no generated values, unlike SQL Server, which fills any
        ' IDENTITY column itself.
        If Identity AndAlso Pk AndAlso Type.IsInteger Then Return s & "INTEGER PRIMARY KEY AUTOINCREMENT"
        s &= Type.ToString()
        If Pk AndAlso inlinePk Then s &= " PRIMARY KEY"
        If NotNull OrElse Pk Then s &= " NOT NULL"
        If Unique Then s &= " UNIQUE"
        If DefaultSql IsNot Nothing Then s &= " DEFAULT " & DefaultSql
        If Type.IsText OrElse Type.Name = "uniqueidentifier" Then s &= " COLLATE NOCASE"
        Return s
    End Function
End Class

Public Class Translation
    Public Sql As String
    ''' <summary>Result column name (lower case) to the target type of a top-level CAST/CONVERT.</summary>
    Public CastTypes As New Dictionary(Of String, SqlType)
    ''' <summary>Result column names (lower case) of top-level scalar subqueries: expressions, as SQL Server reports them.</summary>
    Public Subqueries As New HashSet(Of String)
    Public UsesDatabaseList As Boolean
End Class

Public Module Translator
    Public Const NoName As String = "__noname"

    ' ---------------- tokens ----------------

    Public Function Tokenize(sql As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0, n = sql.Length
        While i < n
            Dim c = sql(i)
            Dim nx = If(i + 1 < n, sql(i + 1), ChrW(0))
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso nx = "-"c Then
                While i < n AndAlso sql(i) <> vbLf : i += 1 : End While
            ElseIf c = "/"c AndAlso nx = "*"c Then
                Dim e = sql.IndexOf("*/", i + 2)
                i = If(e < 0, n, e + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                If c <> "'"c Then i += 1
                Dim j = i + 1
                Do
                    While j < n AndAlso sql(j) <> "'"c : j += 1 : End While
                    If j + 1 < n AndAlso sql(j + 1) = "'"c Then j += 2 Else Exit Do
                Loop
                r.Add(New Tok(TK.Str, sql.Substring(i, Math.Min(j + 1, n) - i))) : i = j + 1
            ElseIf c = "["c OrElse c = """"c Then
                Dim q = If(c = "["c, "]"c, """"c), j = i + 1
                Do
                    While j < n AndAlso sql(j) <> q : j += 1 : End While
                    If j + 1 < n AndAlso sql(j + 1) = q Then j += 2 Else Exit Do
                Loop
                r.Add(New Tok(TK.Ident, sql.Substring(i, Math.Min(j + 1, n) - i))) : i = j + 1
            ElseIf c = "0"c AndAlso (nx = "x"c OrElse nx = "X"c) Then
                Dim j = i + 2
                While j < n AndAlso Uri.IsHexDigit(sql(j)) : j += 1 : End While
                r.Add(New Tok(TK.Str, "X'" & sql.Substring(i + 2, j - i - 2) & "'")) : i = j
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                Dim j = i
                While j < n AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c OrElse ((sql(j) = "e"c OrElse sql(j) = "E"c) AndAlso j + 1 < n AndAlso (Char.IsDigit(sql(j + 1)) OrElse sql(j + 1) = "-"c OrElse sql(j + 1) = "+"c)))
                    If sql(j) = "e"c OrElse sql(j) = "E"c Then j += 1
                    j += 1
                End While
                r.Add(New Tok(TK.Num, sql.Substring(i, j - i))) : i = j
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                Dim j = i + 1
                While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "@"c OrElse sql(j) = "$"c OrElse sql(j) = "#"c) : j += 1 : End While
                Dim w = sql.Substring(i, j - i)
                If c = "@"c AndAlso Not w.StartsWith("@@") Then
                    r.Add(New Tok(TK.Param, w.ToLowerInvariant()))
                Else
                    r.Add(New Tok(TK.Word, w))
                End If
                i = j
            Else
                Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                If two = "<>" OrElse two = "!=" OrElse two = ">=" OrElse two = "<=" OrElse two = "||" OrElse two = "!<" OrElse two = "!>" Then
                    r.Add(New Tok(TK.Sym, two)) : i += 2
                Else
                    r.Add(New Tok(TK.Sym, c.ToString())) : i += 1
                End If
            End If
        End While
        Return r
    End Function

    Public Function SplitStatements(toks As List(Of Tok)) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok)), cur As New List(Of Tok), depth = 0
        For Each t In toks
            If t.Is("(") Then depth += 1
            If t.Is(")") Then depth -= 1
            If (t.Is(";") AndAlso depth <= 0) OrElse (depth <= 0 AndAlso StartsStatement(cur, t)) Then
                If cur.Count > 0 Then r.Add(cur)
                cur = New List(Of Tok)
                If Not t.Is(";") Then cur.Add(t)
            Else
                cur.Add(t)
            End If
        Next
        If cur.Count > 0 Then r.Add(cur)
        Return r
    End Function

    ''' <summary>T-SQL needs no ';' between statements (the client itself appends "SET FMTONLY OFF" to a
    ''' batch that way): a depth-0 keyword that cannot continue the current statement starts the next.</summary>
    Private Function StartsStatement(cur As List(Of Tok), t As Tok) As Boolean
        If cur.Count = 0 OrElse cur(0).Is("WITH") Then Return False
        If t.Is("INSERT") OrElse t.Is("DELETE") Then Return True
        If t.Is("UPDATE") Then Return Not cur(0).Is("GRANT")
        If t.Is("SET") Then Return Not cur(0).Is("UPDATE") OrElse cur.Any(Function(x) x.Is("SET"))
        If t.Is("SELECT") Then
            Dim prev = cur(cur.Count - 1)
            If prev.Is("UNION") OrElse prev.Is("ALL") OrElse prev.Is("EXCEPT") OrElse prev.Is("INTERSECT") OrElse prev.Is("AS") Then Return False
            Return Not cur(0).Is("INSERT") OrElse cur.Any(Function(x) x.Is("VALUES"))
        End If
        Return False
    End Function

    Public Function Render(toks As IEnumerable(Of Tok)) As String
        Return String.Join(" ", toks.Select(Function(t) t.Text))
    End Function

    Private Function At(toks As List(Of Tok), i As Integer) As Tok
        Return If(i >= 0 AndAlso i < toks.Count, toks(i), New Tok(TK.Sym, ""))
    End Function

    Public Function Match(toks As List(Of Tok), open As Integer) As Integer
        Dim d = 0
        For i = open To toks.Count - 1
            If toks(i).Is("(") Then d += 1
            If toks(i).Is(")") Then d -= 1 : If d = 0 Then Return i
        Next
        Return toks.Count - 1
    End Function

    ''' <summary>Index of the next token at depth 0 (relative to start) that satisfies pred, or stop.</summary>
    Private Function FindAtDepth0(toks As List(Of Tok), start As Integer, stopAt As Integer, pred As Func(Of Tok, Boolean)) As Integer
        Dim d = 0
        For i = start To stopAt - 1
            If d = 0 AndAlso pred(toks(i)) Then Return i
            If toks(i).Is("(") Then d += 1
            If toks(i).Is(")") Then d -= 1 : If d < 0 Then Return i
        Next
        Return stopAt
    End Function

    ''' <summary>Last index of the primary expression (literal, name, call, group, CASE) starting at i; -1 if none.</summary>
    Private Function PrimaryEnd(toks As List(Of Tok), i As Integer) As Integer
        Dim t = At(toks, i)
        If t.Is("(") Then Return Match(toks, i)
        If t.Kind = TK.Str OrElse t.Kind = TK.Num OrElse t.Kind = TK.Param Then Return i
        If t.Is("-") OrElse t.Is("+") Then Return PrimaryEnd(toks, i + 1)
        If Not t.IsName OrElse IsKeyword(t) Then
            If Not t.Is("CASE") Then Return -1
            Dim d = 0
            For j = i To toks.Count - 1
                If toks(j).Is("CASE") Then d += 1
                If toks(j).Is("END") Then d -= 1 : If d = 0 Then Return j
            Next
            Return toks.Count - 1
        End If
        Dim k = i
        While At(toks, k + 1).Is(".") AndAlso (At(toks, k + 2).IsName OrElse At(toks, k + 2).Is("*")) : k += 2 : End While
        If At(toks, k + 1).Is("(") Then Return Match(toks, k + 1)
        Return k
    End Function

    Private ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "JOIN", "LEFT", "RIGHT", "INNER", "OUTER", "CROSS", "FULL",
        "GROUP", "ORDER", "BY", "HAVING", "UNION", "ALL", "DISTINCT", "TOP", "IS", "NULL", "LIKE", "IN", "BETWEEN", "EXISTS",
        "CASE", "WHEN", "THEN", "ELSE", "END", "INSERT", "INTO", "VALUES", "UPDATE", "SET", "DELETE", "ASC", "DESC", "APPLY", "OVER",
        "PARTITION", "WITH", "COLLATE", "ESCAPE", "LIMIT"}

    Private Function IsKeyword(t As Tok) As Boolean
        Return t.Kind = TK.Word AndAlso Keywords.Contains(t.Text)
    End Function

    ' ---------------- DML ----------------

    ''' <summary>Rewrites one statement (no DDL) for SQLite.</summary>
    Public Function Translate(src As List(Of Tok), cat As ICatalog, paramTypes As Dictionary(Of String, SqlType), vars As Dictionary(Of String, Tok)) As Translation
        Dim res As New Translation
        Dim toks = Normalize(src, res)
        ' INSERT T / DELETE T without INTO / FROM
        If At(toks, 0).Is("INSERT") AndAlso Not At(toks, 1).Is("INTO") Then toks.Insert(1, New Tok(TK.Word, "INTO"))
        If At(toks, 0).Is("DELETE") AndAlso Not At(toks, 1).Is("FROM") Then toks.Insert(1, New Tok(TK.Word, "FROM"))
        If At(toks, 0).Is("SELECT") Then AnalyzeSelectList(toks, res)
        RewriteApply(toks, cat)
        RewritePlus(toks, cat, paramTypes)
        For i = toks.Count - 1 To 0 Step -1
            Dim t = toks(i)
            If t.Kind = TK.Word AndAlso t.Text.StartsWith("@@") Then
                Dim v As Tok = Nothing
                If vars.TryGetValue(t.Text.ToUpperInvariant(), v) Then toks(i) = v
                Continue For
            End If
            If t.Kind <> TK.Word Then Continue For
            Dim callNext = At(toks, i + 1).Is("(")
            Select Case t.Text.ToUpperInvariant()
                Case "ISNULL" : If callNext Then toks(i) = New Tok(TK.Word, "IFNULL")
                Case "SCOPE_IDENTITY" : If callNext Then toks(i) = New Tok(TK.Word, "last_insert_rowid")
                Case "DATEADD", "DATEDIFF", "DATEPART", "DATENAME"
                    If callNext AndAlso At(toks, i + 2).Kind = TK.Word Then toks(i + 2) = New Tok(TK.Str, "'" & toks(i + 2).Text & "'")
                Case "CAST", "CONVERT" : If callNext Then RewriteCast(toks, i)
                Case "TOP"
                    If At(toks, i - 1).Is("SELECT") OrElse At(toks, i - 1).Is("DISTINCT") OrElse At(toks, i - 1).Is("ALL") Then RewriteTop(toks, i)
                Case "WITH"
                    ' table hints: WITH (NOLOCK) and the like
                    If callNext AndAlso At(toks, i + 2).Kind = TK.Word AndAlso "NOLOCK ROWLOCK UPDLOCK HOLDLOCK READPAST TABLOCK".Contains(At(toks, i + 2).Text.ToUpperInvariant()) Then
                        ' Table hints such as NOLOCK are simply removed, so they have no effect in
                        ' this stub, unlike SQL Server, which applies the requested locking or
                        ' isolation behaviour.
                        toks.RemoveRange(i, Match(toks, i + 1) - i + 1)
                    End If
            End Select
        Next
        res.Sql = Render(toks)
        Return res
    End Function

    ''' <summary>Drops dbo./database prefixes and maps the catalog views to the session's temp views.</summary>
    Private Function Normalize(src As List(Of Tok), res As Translation) As List(Of Tok)
        Dim toks As New List(Of Tok)
        Dim i = 0
        While i < src.Count
            Dim t = src(i)
            If t.IsName AndAlso At(src, i + 1).Is(".") AndAlso At(src, i + 2).Is(".") Then
                ' A database prefix (db..T, db.dbo.T) is discarded, so every such name resolves in
                ' the one SQLite database, unlike SQL Server, which looks the object up in the
                ' named database.
                i += 3 : Continue While ' master..sysdatabases
            End If
            If t.IsName AndAlso At(src, i + 1).Is(".") AndAlso At(src, i + 2).IsName AndAlso At(src, i + 2).Name.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso At(src, i + 3).Is(".") Then
                i += 4 : Continue While ' db.dbo.T
            End If
            If t.IsName AndAlso t.Name.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso At(src, i + 1).Is(".") AndAlso Not At(src, i - 1).Is(".") Then
                i += 2 : Continue While
            End If
            If t.IsName AndAlso (t.Name.Equals("sys", StringComparison.OrdinalIgnoreCase) OrElse t.Name.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase)) AndAlso At(src, i + 1).Is(".") AndAlso At(src, i + 2).IsName AndAlso Not At(src, i - 1).Is(".") Then
                t = New Tok(TK.Word, t.Name.ToLowerInvariant() & "_" & At(src, i + 2).Name.ToLowerInvariant())
                i += 2
            End If
            If t.IsName AndAlso (t.Name.Equals("sys_databases", StringComparison.OrdinalIgnoreCase) OrElse t.Name.Equals("sysdatabases", StringComparison.OrdinalIgnoreCase) OrElse t.Name.Equals("sys_sysdatabases", StringComparison.OrdinalIgnoreCase)) Then
                res.UsesDatabaseList = True
                t = New Tok(TK.Word, If(t.Name.ToLowerInvariant() = "sys_databases", "sys_databases", "sysdatabases"))
            End If
            toks.Add(t)
            i += 1
        End While
        Return toks
    End Function

    ''' <summary>Records the target types of top-level CAST/CONVERT items and names unnamed expressions,
    ''' so that their result columns come back typed and without a made-up name.</summary>
    Private Sub AnalyzeSelectList(toks As List(Of Tok), res As Translation)
        Dim i = 1
        If At(toks, i).Is("DISTINCT") OrElse At(toks, i).Is("ALL") Then i += 1
        If At(toks, i).Is("TOP") Then i += If(At(toks, i + 1).Is("("), Match(toks, i + 1) - i + 1, 2)
        Dim stopAt = FindAtDepth0(toks, i, toks.Count, Function(t) t.Is("FROM") OrElse t.Is("INTO") OrElse t.Is("WHERE") OrElse t.Is("GROUP") OrElse t.Is("ORDER") OrElse t.Is("UNION") OrElse t.Is("HAVING"))
        Dim n = 0
        While i < stopAt
            Dim e = FindAtDepth0(toks, i, stopAt, Function(t) t.Is(","))
            Dim last = e - 1
            Dim aliasName As String = Nothing
            Dim exprEnd = last
            If last - 1 >= i AndAlso At(toks, last - 1).Is("AS") Then
                aliasName = toks(last).Name : exprEnd = last - 2
            ElseIf last > i AndAlso toks(last).IsName AndAlso Not IsKeyword(toks(last)) AndAlso Not At(toks, last - 1).Is(".") AndAlso PrimaryEnd(toks, i) < last Then
                aliasName = toks(last).Name : exprEnd = last - 1
            End If
            Dim isColumn = PrimaryEnd(toks, i) = exprEnd AndAlso toks(i).IsName AndAlso Not At(toks, exprEnd).Is(")") AndAlso Not toks(i).Text.StartsWith("@@")
            Dim isStar = toks(exprEnd).Is("*")
            If aliasName Is Nothing AndAlso Not isColumn AndAlso Not isStar Then
                n += 1
                aliasName = NoName & n
                toks.Insert(exprEnd + 1, New Tok(TK.Word, "AS"))
                toks.Insert(exprEnd + 2, New Tok(TK.Ident, "[" & aliasName & "]"))
                e += 2 : stopAt += 2
            End If
            If aliasName IsNot Nothing AndAlso (toks(i).Is("CAST") OrElse toks(i).Is("CONVERT")) AndAlso At(toks, i + 1).Is("(") AndAlso Match(toks, i + 1) = exprEnd Then
                res.CastTypes(aliasName.ToLowerInvariant()) = CastTarget(toks, i)
            End If
            If aliasName IsNot Nothing AndAlso toks(i).Is("(") AndAlso At(toks, i + 1).Is("SELECT") AndAlso Match(toks, i) = exprEnd Then res.Subqueries.Add(aliasName.ToLowerInvariant())
            i = e + 1
        End While
    End Sub

    Private Function CastTarget(toks As List(Of Tok), i As Integer) As SqlType
        Dim close = Match(toks, i + 1)
        If toks(i).Is("CAST") Then
            Dim asAt = FindAtDepth0(toks, i + 2, close, Function(t) t.Is("AS"))
            Return SqlType.Parse(Render(toks.GetRange(asAt + 1, close - asAt - 1)))
        End If
        Dim comma = FindAtDepth0(toks, i + 2, close, Function(t) t.Is(","))
        Return SqlType.Parse(Render(toks.GetRange(i + 2, comma - i - 2)))
    End Function

    ''' <summary>CAST(x AS t) / CONVERT(t, x[, style]) to SQLite by target type.</summary>
    Private Sub RewriteCast(toks As List(Of Tok), i As Integer)
        Dim close = Match(toks, i + 1)
        Dim target = CastTarget(toks, i)
        Dim expr As List(Of Tok)
        If toks(i).Is("CAST") Then
            Dim asAt = FindAtDepth0(toks, i + 2, close, Function(t) t.Is("AS"))
            expr = toks.GetRange(i + 2, asAt - i - 2)
        Else
            Dim c1 = FindAtDepth0(toks, i + 2, close, Function(t) t.Is(","))
            ' Any third CONVERT argument (the style) is left out of expr and never used, unlike
            ' SQL Server, where the style selects the date or number format of the result.
            Dim c2 = FindAtDepth0(toks, c1 + 1, close, Function(t) t.Is(","))
            expr = toks.GetRange(c1 + 1, c2 - c1 - 1)
        End If
        Dim outSql As String
        Dim x = Render(expr)
        Select Case target.Name
            Case "date" : outSql = "date ( " & x & " )"
            Case "datetime", "smalldatetime", "uniqueidentifier", "bit" : outSql = "tsql_conv ( " & x & " , '" & target.Name & "' )"
            Case "tinyint", "smallint", "int", "bigint" : outSql = "CAST ( " & x & " AS INTEGER )"
            ' Exact numeric types become REAL, a floating-point value in SQLite, unlike SQL
            ' Server, where decimal and money keep their exact scale and do not pick up rounding
            ' errors.
            Case "decimal", "float", "real", "money", "smallmoney" : outSql = "CAST ( " & x & " AS REAL )"
            Case "varbinary", "binary", "image" : outSql = "CAST ( " & x & " AS BLOB )"
            Case Else : outSql = "CAST ( " & x & " AS TEXT )"
        End Select
        toks.RemoveRange(i, close - i + 1)
        toks.InsertRange(i, Tokenize(outSql))
    End Sub

    ''' <summary>SELECT TOP n ... becomes SELECT ... LIMIT n at the end of that SELECT.</summary>
    Private Sub RewriteTop(toks As List(Of Tok), i As Integer)
        ' Only the row count moves to LIMIT; PERCENT and WITH TIES get no handling here, unlike
        ' SQL Server, where they take a percentage of the rows or add rows tied on the ORDER BY.
        Dim last = If(At(toks, i + 1).Is("("), Match(toks, i + 1), i + 1)
        Dim n = Render(toks.GetRange(i + 1, last - i))
        Dim scopeEnd = FindAtDepth0(toks, last + 1, toks.Count, Function(t) t.Is(")") OrElse t.Is("UNION"))
        toks.Insert(scopeEnd, New Tok(TK.Word, "LIMIT " & n))
        toks.RemoveRange(i, last - i + 1)
    End Sub

    ''' <summary>OUTER/CROSS APPLY (select cols from T [a] where cond) as X, the simple correlated form,
    ''' becomes LEFT JOIN / JOIN T AS X ON cond, with T's own columns qualified by X.</summary>
    Private Sub RewriteApply(toks As List(Of Tok), cat As ICatalog)
        ' The list shrinks as each APPLY is replaced, so the bound is its current length.
        Dim i = -1
        While i + 1 < toks.Count
            i += 1
            If Not ((At(toks, i).Is("OUTER") OrElse At(toks, i).Is("CROSS")) AndAlso At(toks, i + 1).Is("APPLY") AndAlso At(toks, i + 2).Is("(")) Then Continue While
            Dim close = Match(toks, i + 2)
            Dim inner = toks.GetRange(i + 3, close - i - 3)
            Dim k = close + 1
            If At(toks, k).Is("AS") Then k += 1
            If Not At(toks, k).IsName OrElse Not At(inner, 0).Is("SELECT") Then Continue While
            Dim aliasTok = toks(k)
            ' The inner select list is never read: the join exposes every column of T under the
            ' APPLY alias, unlike SQL Server, where only the listed columns are visible through
            ' it. Any APPLY not in this single-table form is left unchanged.
            Dim f = FindAtDepth0(inner, 1, inner.Count, Function(t) t.Is("FROM"))
            If f >= inner.Count OrElse Not At(inner, f + 1).IsName Then Continue While
            Dim table = inner(f + 1)
            Dim w = f + 2, innerAlias As String = Nothing
            If At(inner, w).Is("AS") Then w += 1
            If At(inner, w).IsName AndAlso Not At(inner, w).Is("WHERE") Then innerAlias = inner(w).Name : w += 1
            If w < inner.Count AndAlso Not inner(w).Is("WHERE") Then Continue While
            Dim cond = If(w < inner.Count, inner.GetRange(w + 1, inner.Count - w - 1), Tokenize("1 = 1"))
            Dim cols = New HashSet(Of String)(cat.ColumnsOf(table.Name), StringComparer.OrdinalIgnoreCase)
            Dim outCond As New List(Of Tok)
            For q = 0 To cond.Count - 1
                Dim t = cond(q)
                If t.IsName AndAlso Not At(cond, q - 1).Is(".") AndAlso Not At(cond, q + 1).Is("(") Then
                    If At(cond, q + 1).Is(".") Then
                        If t.Name.Equals(innerAlias, StringComparison.OrdinalIgnoreCase) OrElse t.Name.Equals(table.Name, StringComparison.OrdinalIgnoreCase) Then t = aliasTok
                    ElseIf cols.Contains(t.Name) Then
                        outCond.Add(aliasTok) : outCond.Add(New Tok(TK.Sym, "."))
                    End If
                End If
                outCond.Add(t)
            Next
            Dim repl = New List(Of Tok) From {New Tok(TK.Word, If(toks(i).Is("OUTER"), "LEFT JOIN", "JOIN")), table, New Tok(TK.Word, "AS"), aliasTok, New Tok(TK.Word, "ON"), New Tok(TK.Sym, "(")}
            repl.AddRange(outCond)
            repl.Add(New Tok(TK.Sym, ")"))
            toks.RemoveRange(i, k - i + 1)
            toks.InsertRange(i, repl)
        End While
    End Sub

    ''' <summary>a + b + c becomes a || b || c when any operand of the chain is a string.</summary>
    Private Sub RewritePlus(toks As List(Of Tok), cat As ICatalog, paramTypes As Dictionary(Of String, SqlType))
        If Not toks.Any(Function(t) t.Is("+")) Then Return
        Dim i = 0
        While i < toks.Count
            Dim e = If(toks(i).Is("+") OrElse toks(i).Is("-"), -1, PrimaryEnd(toks, i))
            If e < 0 OrElse At(toks, i - 1).Is(".") Then i += 1 : Continue While
            Dim operands As New List(Of (Integer, Integer)) From {(i, e)}
            Dim pluses As New List(Of Integer)
            While At(toks, e + 1).Is("+")
                Dim ne = PrimaryEnd(toks, e + 2)
                If ne < 0 Then Exit While
                pluses.Add(e + 1) : operands.Add((e + 2, ne)) : e = ne
            End While
            If pluses.Count > 0 AndAlso operands.Any(Function(o) IsStringy(toks, o.Item1, o.Item2, cat, paramTypes)) Then
                For Each p In pluses
                    toks(p) = New Tok(TK.Sym, "||")
                Next
            End If
            i += 1
        End While
    End Sub

    Private ReadOnly TextFunctions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "CHAR", "NCHAR", "REPLACE", "SUBSTRING", "SUBSTR", "LTRIM", "RTRIM", "TRIM", "UPPER", "LOWER", "REVERSE", "PARSENAME",
        "LEFT", "RIGHT", "STR", "SPACE", "REPLICATE", "CONCAT", "QUOTENAME", "STUFF", "DB_NAME", "NEWID", "DATENAME"}

    Private Function IsStringy(toks As List(Of Tok), s As Integer, e As Integer, cat As ICatalog, paramTypes As Dictionary(Of String, SqlType)) As Boolean
        Dim t = toks(s)
        If t.Kind = TK.Str Then Return True
        If t.Kind = TK.Param Then
            Dim pt As SqlType = Nothing
            Return paramTypes IsNot Nothing AndAlso paramTypes.TryGetValue(t.Text, pt) AndAlso pt.IsText
        End If
        If t.Is("(") Then
            Dim j = s + 1
            While j < e
                Dim pe = PrimaryEnd(toks, j)
                If pe < 0 Then j += 1 : Continue While
                If IsStringy(toks, j, pe, cat, paramTypes) Then Return True
                j = pe + 1
            End While
            Return False
        End If
        If Not t.IsName Then Return False
        Dim k = s
        While At(toks, k + 1).Is(".") : k += 2 : End While
        If At(toks, k + 1).Is("(") Then
            Dim fn = toks(k).Name
            If TextFunctions.Contains(fn) Then Return True
            If fn.Equals("CAST", StringComparison.OrdinalIgnoreCase) OrElse fn.Equals("CONVERT", StringComparison.OrdinalIgnoreCase) Then Return CastTarget(toks, k).IsText
            If fn.Equals("ISNULL", StringComparison.OrdinalIgnoreCase) OrElse fn.Equals("COALESCE", StringComparison.OrdinalIgnoreCase) OrElse fn.Equals("IFNULL", StringComparison.OrdinalIgnoreCase) Then
                Return IsStringy(toks, k + 1, e, cat, paramTypes)
            End If
            Return False
        End If
        Return cat.IsTextColumn(toks(k).Name)
    End Function

    ' ---------------- DDL ----------------

    ''' <summary>Parses one column definition of CREATE TABLE / ALTER TABLE.</summary>
    Public Function ParseColumn(toks As List(Of Tok), cat As ICatalog) As ColumnDef
        Dim c As New ColumnDef With {.Name = toks(0).Name}
        Dim i = 2
        Dim typeText = toks(1).Name
        If At(toks, 2).Is("(") Then
            Dim close = Match(toks, 2)
            typeText &= Render(toks.GetRange(2, close - 1))
            i = close + 1
        End If
        c.Type = SqlType.Parse(typeText)
        While i < toks.Count
            Dim t = toks(i)
            If t.Is("NOT") AndAlso At(toks, i + 1).Is("NULL") Then
                c.NotNull = True : i += 2
            ElseIf t.Is("NULL") Then
                i += 1
            ElseIf t.Is("PRIMARY") Then
                c.Pk = True : i += 2
            ElseIf t.Is("UNIQUE") Then
                c.Unique = True : i += 1
            ElseIf t.Is("IDENTITY") Then
                c.Identity = True : i += 1
                ' The IDENTITY seed and increment are skipped, so numbering follows SQLite's
                ' autoincrement rules, unlike SQL Server, which starts at the seed and steps by
                ' the increment.
                If At(toks, i).Is("(") Then i = Match(toks, i) + 1
            ElseIf t.Is("DEFAULT") Then
                Dim e = PrimaryEnd(toks, i + 1)
                If At(toks, i + 1).Is("NULL") Then e = i + 1
                Dim expr = Translate(toks.GetRange(i + 1, e - i), cat, Nothing, New Dictionary(Of String, Tok)).Sql
                c.DefaultSql = If(At(toks, i + 1).Is("("), expr, "(" & expr & ")")
                i = e + 1
            ElseIf t.Is("CONSTRAINT") OrElse t.Is("COLLATE") Then
                i += 2
            ElseIf t.Is("CHECK") OrElse t.Is("REFERENCES") Then
                ' CHECK conditions and REFERENCES clauses are skipped entirely, so the resulting
                ' table does not enforce them, unlike SQL Server, which rejects rows that fail the
                ' check or point to a missing parent row.
                i += 1
                While i < toks.Count AndAlso Not toks(i).Is("(") : i += 1 : End While
                If i < toks.Count Then i = Match(toks, i) + 1
            Else
                i += 1 ' CLUSTERED, NONCLUSTERED, ROWGUIDCOL, KEY ...
            End If
        End While
        Return c
    End Function

    ''' <summary>Splits the inside of CREATE TABLE (...) into items.</summary>
    Public Function SplitItems(toks As List(Of Tok), start As Integer, stopAt As Integer) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok))
        Dim i = start
        While i < stopAt
            Dim e = FindAtDepth0(toks, i, stopAt, Function(t) t.Is(","))
            r.Add(toks.GetRange(i, e - i))
            i = e + 1
        End While
        Return r
    End Function
End Module

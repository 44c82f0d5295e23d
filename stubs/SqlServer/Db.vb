' Stands in for Microsoft SQL Server: one database (Initial Catalog) kept in a SQLite file, its
' T-SQL functions, catalog views, DDL with declared T-SQL column types, and statement execution.
Imports SQLitePCL

Public Class ResultColumn
    Public Name As String
    Public Type As SqlType
    Public BaseTable, BaseColumn As String
    Public IsKey, IsExpression, Hidden, Identity As Boolean
    Public Nullable As Boolean = True
End Class

Public Class QueryResult
    Public Columns As List(Of ResultColumn)
    Public Rows As New List(Of Object())
    Public RowsAffected As Long = -1
End Class

''' <summary>A parameter of sp_executesql.</summary>
Public Class Param
    Public Type As SqlType
    Public Value As Object
    Public IsDefault As Boolean
End Class

Public Class Db
    Implements ICatalog, IDisposable

    Public ReadOnly Name As String
    Private ReadOnly m_Conn As SqliteConnection
    Private ReadOnly m_Handle As sqlite3
    Private m_TextCols As HashSet(Of String)

    ''' <summary>
    ''' sysobjects lists only tables, each with xtype 'U'. SQL Server also lists views, procedures
    ''' and other objects there, with TABLE_TYPE 'VIEW' for views in INFORMATION_SCHEMA.TABLES. A
    ''' view made here therefore never shows in sysobjects, sys.objects or
    ''' INFORMATION_SCHEMA.TABLES. is_identity is 1 for every INTEGER primary key whether or not it
    ''' was declared IDENTITY, while SQL Server sets it only for an IDENTITY column.
    ''' </summary>
    Private Const Views As String =
        "CREATE TEMP VIEW sysobjects AS SELECT name, tsql_objid(name) AS id, 'U' AS xtype, 'U' AS type, 1 AS uid, 0 AS parent_obj FROM main.sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%' AND name NOT LIKE '\_\_%' ESCAPE '\';" &
        "CREATE TEMP VIEW sys_objects AS SELECT name, id AS object_id, 1 AS schema_id, 0 AS parent_object_id, type, 'USER_TABLE' AS type_desc FROM sysobjects;" &
        "CREATE TEMP VIEW sys_tables AS SELECT * FROM sys_objects;" &
        "CREATE TEMP VIEW sys_schemas AS SELECT 'dbo' AS name, 1 AS schema_id;" &
        "CREATE TEMP VIEW sys_columns AS SELECT o.id AS object_id, p.name AS name, p.cid + 1 AS column_id, tsql_type(p.type, 'typeid') AS system_type_id, tsql_type(p.type, 'typeid') AS user_type_id, tsql_type(p.type, 'maxlen') AS max_length, tsql_type(p.type, 'prec') AS precision, tsql_type(p.type, 'scale') AS scale, 1 - p.""notnull"" AS is_nullable, CASE WHEN p.pk > 0 AND upper(p.type) = 'INTEGER' THEN 1 ELSE 0 END AS is_identity, 0 AS is_computed FROM sysobjects o JOIN pragma_table_info(o.name, 'main') p;" &
        "CREATE TEMP VIEW sys_indexes AS SELECT o.id AS object_id, 'PK_' || o.name AS name, 1 AS index_id, 1 AS type, 'CLUSTERED' AS type_desc, 1 AS is_primary_key, 1 AS is_unique FROM sysobjects o WHERE EXISTS (SELECT 1 FROM pragma_table_info(o.name, 'main') WHERE pk > 0);" &
        "CREATE TEMP VIEW sys_index_columns AS SELECT o.id AS object_id, 1 AS index_id, p.cid + 1 AS column_id FROM sysobjects o JOIN pragma_table_info(o.name, 'main') p WHERE p.pk > 0;" &
        "CREATE TEMP VIEW information_schema_tables AS SELECT db_name() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, 'BASE TABLE' AS TABLE_TYPE FROM sysobjects;" &
        "CREATE TEMP VIEW information_schema_columns AS SELECT db_name() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, o.name AS TABLE_NAME, p.name AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, p.dflt_value AS COLUMN_DEFAULT, CASE WHEN p.""notnull"" THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, tsql_type(p.type, 'name') AS DATA_TYPE, tsql_type(p.type, 'charlen') AS CHARACTER_MAXIMUM_LENGTH, tsql_type(p.type, 'octlen') AS CHARACTER_OCTET_LENGTH, tsql_type(p.type, 'numprec') AS NUMERIC_PRECISION, tsql_type(p.type, 'numscale') AS NUMERIC_SCALE FROM sysobjects o JOIN pragma_table_info(o.name, 'main') p;" &
        "CREATE TEMP TABLE sys_databases (name, database_id, create_date, state, state_desc, compatibility_level, collation_name);" &
        "CREATE TEMP VIEW sysdatabases AS SELECT name, database_id AS dbid, create_date AS crdate FROM sys_databases;"

    Public Sub New(name As String, path As String, dbName As Func(Of String))
        Me.Name = name
        m_Conn = New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = path, .Pooling = False}.ToString())
        m_Conn.Open()
        m_Handle = m_Conn.Handle
        raw.sqlite3_busy_timeout(m_Handle, 30000)
        Fn("getdate", Function(a) DateText(DateTime.Now, "datetime"))
        ' SYSDATETIME is rounded to datetime's 1/300 second here, while SQL Server gives a
        ' datetime2 value to 100 nanoseconds.
        Fn("sysdatetime", Function(a) DateText(DateTime.Now, "datetime"))
        Fn("getutcdate", Function(a) DateText(DateTime.UtcNow, "datetime"))
        Fn("newid", Function(a) Guid.NewGuid().ToString("D").ToUpperInvariant())
        Fn("db_name", Function(a) dbName())
        Fn("reverse", Function(a) If(IsNull(a(0)), Nothing, New String(ToText(a(0)).Reverse().ToArray())))
        Fn("len", Function(a) If(IsNull(a(0)), Nothing, CObj(CLng(ToText(a(0)).TrimEnd(" "c).Length))))
        Fn("charindex", AddressOf CharIndex)
        Fn("parsename", AddressOf ParseName)
        ' A negative length gives an empty string here for both LEFT and RIGHT. SQL Server raises
        ' an invalid length error instead.
        Fn("left", Function(a) If(IsNull(a(0)), Nothing, New String(ToText(a(0)).Take(CInt(a(1))).ToArray())))
        Fn("right", Function(a) If(IsNull(a(0)), Nothing, New String(ToText(a(0)).TakeLast(CInt(a(1))).ToArray())))
        Fn("dateadd", AddressOf DateAdd)
        Fn("datediff", AddressOf DateDiff)
        Fn("datepart", Function(a) DatePart(CStr(a(0)), a(1)))
        Fn("year", Function(a) DatePart("yy", a(0)))
        Fn("month", Function(a) DatePart("mm", a(0)))
        Fn("day", Function(a) DatePart("dd", a(0)))
        Fn("tsql_conv", Function(a) ToStorage(a(0), CStr(a(1))))
        Fn("tsql_objid", Function(a) ObjectId(ToText(a(0))))
        ' Ids come from a hash of the lower-cased name, so a table dropped and created again keeps
        ' its id here. SQL Server gives the new table a new object_id.
        Fn("object_id", Function(a) If(Query("SELECT 1 FROM sqlite_master WHERE type IN ('table', 'view') AND name = '" & CleanName(ToText(a(0))).Replace("'", "''") & "' COLLATE NOCASE").Count > 0, ObjectId(ToText(a(0))), Nothing))
        Fn("serverproperty", Function(a) ServerProperty(ToText(a(0))))
        Fn("tsql_type", AddressOf TypeInfoOf)
        Exec("PRAGMA journal_mode = WAL")
        Exec(Views)
    End Sub

    Private Sub Fn(name As String, f As Func(Of Object(), Object))
        m_Conn.CreateFunction(Of Object)(name, Function(args As Object()) As Object
                                                   Dim r = f(args)
                                                   Return If(r, DBNull.Value)
                                               End Function, False)
    End Sub

    Private Shared Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Private Shared Function CleanName(n As String) As String
        Return n.Split("."c).Last().Trim("["c, "]"c, """"c)
    End Function

    Private Shared Function ObjectId(n As String) As Object
        Dim h = 17L
        For Each c In CleanName(n).ToLowerInvariant()
            h = (h * 31 + AscW(c)) Mod 2147483629L
        Next
        Return h
    End Function

    Private Shared Function CharIndex(a As Object()) As Object
        If IsNull(a(0)) OrElse IsNull(a(1)) Then Return Nothing
        Dim start = If(a.Length > 2 AndAlso Not IsNull(a(2)), Math.Max(1, CInt(a(2))), 1)
        Dim s = ToText(a(1))
        If start > s.Length Then Return 0L
        Return CLng(s.IndexOf(ToText(a(0)), start - 1, StringComparison.OrdinalIgnoreCase) + 1)
    End Function

    ''' <summary>PARSENAME: part n counted from the right of a name of at most four dot-separated parts.</summary>
    Private Shared Function ParseName(a As Object()) As Object
        ' This splits at every dot and keeps brackets, so PARSENAME('[a.b].[c]', 1) gives '[c]'
        ' here. SQL Server strips the delimiters and gives 'c'.
        If IsNull(a(0)) OrElse IsNull(a(1)) Then Return Nothing
        Dim parts = ToText(a(0)).Split("."c)
        Dim n = CInt(a(1))
        If parts.Length > 4 OrElse n < 1 OrElse n > parts.Length Then Return Nothing
        Dim p = parts(parts.Length - n)
        Return If(p = "", Nothing, p)
    End Function

    Private Shared Function PartName(p As String) As String
        Select Case p.ToLowerInvariant()
            Case "yy", "yyyy", "year" : Return "y"
            Case "qq", "q", "quarter" : Return "q"
            Case "mm", "m", "month" : Return "m"
            Case "dd", "d", "day", "dy", "y", "dayofyear" : Return "d"
            Case "wk", "ww", "week" : Return "w"
            Case "hh", "hour" : Return "h"
            Case "mi", "n", "minute" : Return "n"
            Case "ss", "s", "second" : Return "s"
            Case Else : Return "ms"
        End Select
    End Function

    Private Shared Function DateAdd(a As Object()) As Object
        Dim d As DateTime
        If IsNull(a(1)) OrElse Not ParseDate(a(2), d) Then Return Nothing
        ' The number is not truncated. DATEADD(day, 1.5, d) adds 36 hours here and one day in SQL
        ' Server. For years, quarters and months, CInt rounds halves to even, so 1.5 months adds 2
        ' here where SQL Server adds 1.
        Dim n = CDbl(a(1))
        Select Case PartName(CStr(a(0)))
            Case "y" : d = d.AddYears(CInt(n))
            Case "q" : d = d.AddMonths(CInt(n) * 3)
            Case "m" : d = d.AddMonths(CInt(n))
            Case "d" : d = d.AddDays(n)
            Case "w" : d = d.AddDays(n * 7)
            Case "h" : d = d.AddHours(n)
            Case "n" : d = d.AddMinutes(n)
            Case "s" : d = d.AddSeconds(n)
            Case Else : d = d.AddMilliseconds(n)
        End Select
        ' The result is always datetime text, even when the argument is a date. SQL Server returns
        ' a value of the date argument's own type.
        Return DateText(d, "datetime")
    End Function

    Private Shared Function DateDiff(a As Object()) As Object
        Dim d1, d2 As DateTime
        If Not ParseDate(a(1), d1) OrElse Not ParseDate(a(2), d2) Then Return Nothing
        Select Case PartName(CStr(a(0)))
            Case "y" : Return CLng(d2.Year - d1.Year)
            Case "q" : Return CLng((d2.Year * 12 + d2.Month - 1) \ 3 - (d1.Year * 12 + d1.Month - 1) \ 3)
            Case "m" : Return CLng((d2.Year - d1.Year) * 12 + d2.Month - d1.Month)
            Case "d" : Return CLng((d2.Date - d1.Date).TotalDays)
            Case "w" : Return CLng(Math.Floor((d2.Date.AddDays(-CInt(d2.DayOfWeek)) - d1.Date.AddDays(-CInt(d1.DayOfWeek))).TotalDays / 7))
            Case "h" : Return CLng(Math.Floor((d2 - d1.Date.AddHours(d1.Hour)).TotalHours - (d2 - d2.Date.AddHours(d2.Hour)).TotalHours + 0.0000001))
            Case "n" : Return CLng(Math.Floor(d2.Ticks / TimeSpan.TicksPerMinute) - Math.Floor(d1.Ticks / TimeSpan.TicksPerMinute))
            Case "s" : Return CLng(Math.Floor(d2.Ticks / TimeSpan.TicksPerSecond) - Math.Floor(d1.Ticks / TimeSpan.TicksPerSecond))
            Case Else : Return CLng((d2 - d1).TotalMilliseconds)
        End Select
    End Function

    Private Shared Function DatePart(part As String, v As Object) As Object
        Dim d As DateTime
        If Not ParseDate(v, d) Then Return Nothing
        ' No case handles weeks or weekdays, so DATEPART with wk, dw or any other unlisted part
        ' gives the millisecond here. SQL Server gives the week number or the weekday.
        Select Case PartName(part)
            Case "y" : Return CLng(d.Year)
            Case "q" : Return CLng((d.Month + 2) \ 3)
            Case "m" : Return CLng(d.Month)
            Case "d" : Return CLng(If(part.ToLowerInvariant().StartsWith("d") AndAlso part.Length <= 3 AndAlso part.ToLowerInvariant() <> "dy", d.Day, d.DayOfYear))
            Case "h" : Return CLng(d.Hour)
            Case "n" : Return CLng(d.Minute)
            Case "s" : Return CLng(d.Second)
            Case Else : Return CLng(d.Millisecond)
        End Select
    End Function

    Private Shared Function ServerProperty(p As String) As Object
        Select Case p.ToLowerInvariant()
            Case "productversion" : Return Server.ProductVersion
            Case "productlevel" : Return "RTM"
            Case "edition" : Return "Express Edition (64-bit)"
            Case "engineedition" : Return 4L
            Case "servername", "machinename" : Return Server.ServerName
            Case "collation" : Return "SQL_Latin1_General_CP1_CI_AS"
            Case Else : Return Nothing
        End Select
    End Function

    ''' <summary>Catalog facts about a declared column type, for sys.columns and INFORMATION_SCHEMA.</summary>
    Private Shared Function TypeInfoOf(a As Object()) As Object
        Dim t = SqlType.Parse(ToText(a(0)))
        Dim fixedLen As New Dictionary(Of String, Long) From {{"int", 4}, {"bigint", 8}, {"smallint", 2}, {"tinyint", 1}, {"bit", 1}, {"uniqueidentifier", 16},
            {"datetime", 8}, {"smalldatetime", 4}, {"date", 3}, {"float", 8}, {"real", 4}, {"decimal", 17}, {"money", 8}, {"ntext", 16}, {"text", 16}, {"image", 16}}
        Dim prec As New Dictionary(Of String, Long) From {{"int", 10}, {"bigint", 19}, {"smallint", 5}, {"tinyint", 3}, {"bit", 1}, {"float", 53}, {"real", 24},
            {"datetime", 23}, {"smalldatetime", 16}, {"date", 10}, {"money", 19}}
        Dim ids As New Dictionary(Of String, Long) From {{"int", 56}, {"bigint", 127}, {"smallint", 52}, {"tinyint", 48}, {"bit", 104}, {"uniqueidentifier", 36},
            {"datetime", 61}, {"smalldatetime", 58}, {"date", 40}, {"float", 62}, {"real", 59}, {"decimal", 106}, {"money", 60}, {"nvarchar", 231}, {"varchar", 167},
            {"nchar", 239}, {"char", 175}, {"ntext", 99}, {"text", 35}, {"varbinary", 165}, {"binary", 173}, {"image", 34}}
        Dim charLen As Object = Nothing
        If t.IsText Then charLen = If(t.Name = "ntext", 1073741823L, If(t.Name = "text", 2147483647L, CLng(t.Length)))
        Dim numeric = t.IsInteger OrElse t.Name = "decimal" OrElse t.Name = "float" OrElse t.Name = "real" OrElse t.Name = "money"
        Select Case CStr(a(1))
            Case "name" : Return t.Name
            Case "typeid" : Return If(ids.ContainsKey(t.Name), ids(t.Name), 231L)
            Case "charlen" : Return charLen
            Case "octlen" : Return If(charLen Is Nothing, Nothing, If(t.IsUnicode AndAlso CLng(charLen) > 0, CObj(CLng(charLen) * 2), charLen))
            Case "maxlen"
                ' Every decimal reports 17 bytes here. SQL Server's storage size follows the
                ' precision, so decimal(9,2) has max_length 5 there.
                If fixedLen.ContainsKey(t.Name) Then Return fixedLen(t.Name)
                Return If(t.Length < 0, -1L, CLng(t.Length * If(t.IsUnicode, 2, 1)))
            Case "prec" : Return If(t.Name = "decimal", CLng(t.Precision), If(prec.ContainsKey(t.Name), prec(t.Name), 0L))
            Case "scale" : Return If(t.Name = "decimal" OrElse t.Name = "money", CLng(t.Scale), If(t.Name = "datetime", 3L, 0L))
            Case "numprec" : Return If(numeric, If(t.Name = "decimal", CLng(t.Precision), prec(t.Name)), Nothing)
            Case "numscale" : Return If(numeric, CObj(If(t.Name = "decimal" OrElse t.Name = "money", CLng(t.Scale), 0L)), Nothing)
        End Select
        Return Nothing
    End Function

    ' ---------------- execution ----------------

    Private Sub Check(rc As Integer)
        If rc <> raw.SQLITE_OK AndAlso rc <> raw.SQLITE_DONE AndAlso rc <> raw.SQLITE_ROW Then Throw MapError(raw.sqlite3_errmsg(m_Handle).utf8_to_string())
    End Sub

    ''' <summary>Turns SQLite's message into the SQL Server error that says the same.</summary>
    Public Shared Function MapError(msg As String) As TdsException
        Dim m As Text.RegularExpressions.Match
        m = Text.RegularExpressions.Regex.Match(msg, "^no such table: (?:\w+\.)?(.+)$")
        If m.Success Then Return New TdsException(208, "Invalid object name '" & m.Groups(1).Value.Replace("sys_", "sys.").Replace("information_schema_", "INFORMATION_SCHEMA.") & "'.")
        m = Text.RegularExpressions.Regex.Match(msg, "^no such column: (?:.*\.)?(.+)$")
        If m.Success Then Return New TdsException(207, "Invalid column name '" & m.Groups(1).Value & "'.")
        m = Text.RegularExpressions.Regex.Match(msg, "^(?:UNIQUE|PRIMARY KEY) constraint failed: (\w+)\.")
        ' UNIQUE and PRIMARY KEY failures both give error 2627 naming PK_ plus the table. SQL
        ' Server reports a unique index violation as 2601 and names a unique constraint by its own
        ' name.
        If m.Success Then Return New TdsException(2627, "Violation of PRIMARY KEY constraint 'PK_" & m.Groups(1).Value & "'. Cannot insert duplicate key in object 'dbo." & m.Groups(1).Value & "'. The statement has been terminated.")
        m = Text.RegularExpressions.Regex.Match(msg, "^NOT NULL constraint failed: (\w+)\.(.+)$")
        If m.Success Then Return New TdsException(515, "Cannot insert the value NULL into column '" & m.Groups(2).Value & "', table '" & m.Groups(1).Value & "'; column does not allow nulls. The statement has been terminated.")
        m = Text.RegularExpressions.Regex.Match(msg, "^near ""(.*)"": syntax error$")
        If m.Success Then Return New TdsException(102, "Incorrect syntax near '" & m.Groups(1).Value & "'.")
        m = Text.RegularExpressions.Regex.Match(msg, "^table (\S+) already exists$")
        If m.Success Then Return New TdsException(2714, "There is already an object named '" & m.Groups(1).Value.Trim(""""c, "["c, "]"c) & "' in the database.")
        m = Text.RegularExpressions.Regex.Match(msg, "^no such function: (.+)$")
        If m.Success Then Return New TdsException(195, "'" & m.Groups(1).Value & "' is not a recognized built-in function name.")
        Return New TdsException(50000, msg)
    End Function

    Public Sub Exec(sql As String)
        Dim err As String = Nothing
        If raw.sqlite3_exec(m_Handle, sql, Nothing, Nothing, err) <> raw.SQLITE_OK Then Throw MapError(err)
    End Sub

    ''' <summary>Runs SQL without parameters and returns its rows (internal catalog queries).</summary>
    Public Function Query(sql As String) As List(Of Object())
        Return Run(sql, Nothing, False, False).Rows
    End Function

    ''' <summary>Prepares, binds, steps and reads one SQLite statement. With fmtOnly a query is described, not run.</summary>
    Public Function Run(sql As String, params As Dictionary(Of String, Param), fmtOnly As Boolean, isDml As Boolean) As QueryResult
        Dim stmt As sqlite3_stmt = Nothing
        Dim tail As String = Nothing
        Check(raw.sqlite3_prepare_v2(m_Handle, sql, stmt, tail))
        Dim res As New QueryResult
        If stmt Is Nothing Then Return res
        Try
            For i = 1 To raw.sqlite3_bind_parameter_count(stmt)
                Dim pn = raw.sqlite3_bind_parameter_name(stmt, i).utf8_to_string()
                Dim p As Param = Nothing
                If params Is Nothing OrElse Not params.TryGetValue(pn.ToLowerInvariant(), p) Then Throw New TdsException(137, "Must declare the scalar variable """ & pn & """.")
                If p.IsDefault Then Throw New TdsException(8178, "The parameterized query expects the parameter '" & pn & "', which was not supplied.")
                Dim v = p.Value
                If IsNull(v) Then
                    raw.sqlite3_bind_null(stmt, i)
                ElseIf TypeOf v Is Long Then
                    raw.sqlite3_bind_int64(stmt, i, CLng(v))
                ElseIf TypeOf v Is Double Then
                    raw.sqlite3_bind_double(stmt, i, CDbl(v))
                ElseIf TypeOf v Is Byte() Then
                    raw.sqlite3_bind_blob(stmt, i, CType(v, Byte()))
                Else
                    raw.sqlite3_bind_text(stmt, i, ToText(v))
                End If
            Next
            Dim n = raw.sqlite3_column_count(stmt)
            If n > 0 Then
                res.Columns = New List(Of ResultColumn)
                For i = 0 To n - 1
                    Dim decl = raw.sqlite3_column_decltype(stmt, i).utf8_to_string()
                    Dim c As New ResultColumn With {.Name = raw.sqlite3_column_name(stmt, i).utf8_to_string(),
                        .BaseTable = raw.sqlite3_column_table_name(stmt, i).utf8_to_string(),
                        .BaseColumn = raw.sqlite3_column_origin_name(stmt, i).utf8_to_string(),
                        .Type = If(decl Is Nothing, Nothing, SqlType.Parse(decl))}
                    c.IsExpression = c.BaseTable Is Nothing
                    res.Columns.Add(c)
                Next
            End If
            If fmtOnly Then Return res
            Do
                Dim rc = raw.sqlite3_step(stmt)
                If rc = raw.SQLITE_DONE Then Exit Do
                If rc <> raw.SQLITE_ROW Then Check(rc) : Exit Do
                Dim row(n - 1) As Object
                For i = 0 To n - 1
                    Select Case raw.sqlite3_column_type(stmt, i)
                        Case raw.SQLITE_INTEGER : row(i) = raw.sqlite3_column_int64(stmt, i)
                        Case raw.SQLITE_FLOAT : row(i) = raw.sqlite3_column_double(stmt, i)
                        Case raw.SQLITE_TEXT : row(i) = raw.sqlite3_column_text(stmt, i).utf8_to_string()
                        Case raw.SQLITE_BLOB : row(i) = raw.sqlite3_column_blob(stmt, i).ToArray()
                        Case Else : row(i) = DBNull.Value
                    End Select
                Next
                res.Rows.Add(row)
            Loop
            If isDml Then res.RowsAffected = raw.sqlite3_changes(m_Handle)
        Finally
            raw.sqlite3_finalize(stmt)
        End Try
        Return res
    End Function

    ''' <summary>Runs a translated query and gives each result column its T-SQL type and origin.</summary>
    Public Function RunTranslated(tr As Translation, params As Dictionary(Of String, Param), fmtOnly As Boolean, browse As Boolean, isDml As Boolean) As QueryResult
        Dim res = Run(tr.Sql, params, fmtOnly, isDml)
        If res.Columns Is Nothing Then Return res
        For ci = 0 To res.Columns.Count - 1
            Dim i = ci, c = res.Columns(ci)
            Dim castType As SqlType = Nothing
            ' SQLite names the origin of a scalar subquery's column; SQL Server calls it an expression.
            If tr.Subqueries.Contains(c.Name.ToLowerInvariant()) Then c.BaseTable = Nothing : c.BaseColumn = Nothing : c.IsExpression = True
            If c.Type Is Nothing AndAlso tr.CastTypes.TryGetValue(c.Name.ToLowerInvariant(), castType) Then c.Type = castType
            ' An expression column without a declared type is typed from the rows it returned, or
            ' as nvarchar(4000) when fmtOnly leaves no rows. SQL Server types it from the
            ' expression alone, so here the same query can report different types as the data
            ' changes.
            If c.Type Is Nothing Then c.Type = If(fmtOnly, SqlType.Make("nvarchar", 4000), TypeFromValues(res.Rows, i))
            If c.Name.StartsWith(NoName) Then c.Name = ""
            If c.Type.IsText AndAlso c.Type.Length > 0 Then
                Dim limit = c.Type.Length
                If res.Rows.Any(Function(r) Not IsNull(r(i)) AndAlso ToText(r(i)).Length > limit) Then c.Type = SqlType.Make(c.Type.Name, -1)
            End If
            If c.BaseTable IsNot Nothing Then
                Dim info = TableInfo(c.BaseTable).FirstOrDefault(Function(x) String.Equals(CStr(x(1)), c.BaseColumn, StringComparison.OrdinalIgnoreCase))
                If info IsNot Nothing Then
                    ' A NOT NULL column is still reported nullable when a returned row holds NULL
                    ' or a value that cannot be sent as its type. SQL Server takes nullability
                    ' from the schema alone.
                    c.Nullable = CLng(info(3)) = 0 OrElse res.Rows.Any(Function(r) IsNull(r(i))) OrElse Convert.ToTdsFails(c.Type, res.Rows, i)
                    c.IsKey = CLng(info(5)) > 0
                    c.Identity = c.IsKey AndAlso CStr(info(2)).ToUpperInvariant() = "INTEGER"
                End If
            End If
        Next
        If browse AndAlso fmtOnly Then
            ' key columns of the base tables that the select list leaves out go as hidden columns
            For Each tbl In res.Columns.Where(Function(x) x.BaseTable IsNot Nothing).Select(Function(x) x.BaseTable).Distinct(StringComparer.OrdinalIgnoreCase).ToList()
                For Each key In TableInfo(tbl).Where(Function(x) CLng(x(5)) > 0)
                    If Not res.Columns.Any(Function(x) String.Equals(x.BaseTable, tbl, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(x.BaseColumn, CStr(key(1)), StringComparison.OrdinalIgnoreCase)) Then
                        res.Columns.Add(New ResultColumn With {.Name = CStr(key(1)), .Type = SqlType.Parse(CStr(key(2))), .BaseTable = tbl, .BaseColumn = CStr(key(1)), .IsKey = True, .Hidden = True, .Nullable = False})
                    End If
                Next
            Next
        End If
        Return res
    End Function

    ''' <summary>PRAGMA table_info rows: cid, name, type, notnull, dflt_value, pk.</summary>
    Public Function TableInfo(table As String) As List(Of Object())
        Return Query("PRAGMA main.table_info([" & table.Replace("]", "]]") & "])")
    End Function

    Public Function ColumnsOf(table As String) As List(Of String) Implements ICatalog.ColumnsOf
        Return TableInfo(table).Select(Function(r) CStr(r(1))).ToList()
    End Function

    Public Function IsTextColumn(name As String) As Boolean Implements ICatalog.IsTextColumn
        If m_TextCols Is Nothing Then
            m_TextCols = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each r In Query("SELECT p.name, p.type FROM sysobjects o JOIN pragma_table_info(o.name, 'main') p")
                If SqlType.Parse(CStr(r(1))).IsText Then m_TextCols.Add(CStr(r(0)))
            Next
        End If
        Return m_TextCols.Contains(name)
    End Function

    Public Sub ResetCatalogCache()
        m_TextCols = Nothing
    End Sub

    Public Sub FillDatabaseList(names As IEnumerable(Of String))
        Exec("DELETE FROM temp.sys_databases")
        Dim id = 1
        For Each n In names
            ' Every database gets the same create_date, state and compatibility_level 120. SQL
            ' Server reports each database's own values.
            Exec("INSERT INTO temp.sys_databases VALUES ('" & n.Replace("'", "''") & "', " & id & ", '2000-01-01 00:00:00.000', 0, 'ONLINE', 120, 'SQL_Latin1_General_CP1_CI_AS')")
            id += 1
        Next
    End Sub

    ' ---------------- DDL ----------------

    Public Function TableExists(table As String) As Boolean
        Return Query("SELECT 1 FROM sqlite_master WHERE type = 'table' AND name = '" & table.Replace("'", "''") & "' COLLATE NOCASE").Count > 0
    End Function

    ''' <summary>CREATE TABLE with the declared T-SQL types kept as the SQLite column types.</summary>
    Public Sub CreateTable(table As String, cols As List(Of ColumnDef), tableConstraints As List(Of String))
        If TableExists(table) Then Throw New TdsException(2714, "There is already an object named '" & table & "' in the database.")
        Exec(CreateSql(table, cols, tableConstraints))
        AddTriggers(table, cols)
    End Sub

    Private Shared Function CreateSql(table As String, cols As List(Of ColumnDef), tableConstraints As List(Of String)) As String
        Dim multiPk = cols.Where(Function(c) c.Pk).Count() > 1
        Dim items = cols.Select(Function(c) c.Render(Not multiPk)).ToList()
        If multiPk Then items.Add("PRIMARY KEY (" & String.Join(", ", cols.Where(Function(c) c.Pk).Select(Function(c) "[" & c.Name & "]")) & ")")
        items.AddRange(tableConstraints)
        Return "CREATE TABLE [" & table.Replace("]", "]]") & "] (" & String.Join(", ", items) & ")"
    End Function

    ''' <summary>Triggers that convert assigned values to the column's storage form, as SQL Server converts
    ''' on assignment (GUID text case, datetime text and precision, bit from text).</summary>
    Private Sub AddTriggers(table As String, cols As List(Of ColumnDef))
        Dim sets = cols.Where(Function(c) c.Type.Name = "uniqueidentifier" OrElse c.Type.IsDate OrElse c.Type.Name = "bit").
                        Select(Function(c) "[" & c.Name & "] = tsql_conv([" & c.Name & "], '" & c.Type.Name & "')").ToList()
        If sets.Count = 0 Then Return
        Dim q = "[" & table.Replace("]", "]]")
        For Each ev In {"INSERT", "UPDATE"}
            Exec("CREATE TRIGGER " & q & "__" & ev & "] AFTER " & ev & " ON " & q & "] BEGIN UPDATE " & q & "] SET " & String.Join(", ", sets) & " WHERE rowid = NEW.rowid; END")
        Next
    End Sub

    ''' <summary>The table's columns as definitions (from the declared types SQLite keeps).</summary>
    Public Function CurrentColumns(table As String) As List(Of ColumnDef)
        Return TableInfo(table).Select(Function(r) New ColumnDef With {.Name = CStr(r(1)), .Type = SqlType.Parse(CStr(r(2))),
            .NotNull = CLng(r(3)) <> 0, .Pk = CLng(r(5)) > 0, .Identity = CLng(r(5)) > 0 AndAlso CStr(r(2)).ToUpperInvariant() = "INTEGER",
            .DefaultSql = If(IsNull(r(4)), Nothing, CStr(r(4)))}).ToList()
    End Function

    ''' <summary>ALTER TABLE by rebuilding the table with the new column list (SQLite cannot alter a column).</summary>
    Public Sub Rebuild(table As String, cols As List(Of ColumnDef), keep As HashSet(Of String))
        Dim realName = CStr(Query("SELECT name FROM sqlite_master WHERE type = 'table' AND name = '" & table.Replace("'", "''") & "' COLLATE NOCASE")(0)(0))
        Dim tmp = "__rebuild_" & realName
        Dim common = String.Join(", ", cols.Where(Function(c) keep.Contains(c.Name)).Select(Function(c) "[" & c.Name.Replace("]", "]]") & "]"))
        Exec("SAVEPOINT rebuild")
        Try
            Exec(CreateSql(tmp, cols, New List(Of String)))
            If common <> "" Then Exec("INSERT INTO [" & tmp & "] (" & common & ") SELECT " & common & " FROM [" & realName & "]")
            Exec("DROP TABLE [" & realName & "]")
            Exec("ALTER TABLE [" & tmp & "] RENAME TO [" & realName & "]")
            AddTriggers(realName, cols)
            Exec("RELEASE rebuild")
        Catch
            Exec("ROLLBACK TO rebuild") : Exec("RELEASE rebuild")
            Throw
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Conn.Dispose()
    End Sub
End Class

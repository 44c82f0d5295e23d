' Reads the zConfiguration table into the typed table clsDtzConfiguration, or into a single typed
' row clsDrzConfiguration. Every method builds a SELECT of the same twelve columns. Some add a
' WHERE clause built from the names of the SqlParameter objects passed in, or bound to one Guid
' key. Some add an ORDER BY clause that must first pass a regular-expression check. Each call
' opens its own connection from g_strConnectionString and fills a new table through a
' SqlDataAdapter. A failure other than a thread abort comes back as an ApplicationException
' wrapping the original error.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBzConfiguration
#Region "Fill Methods"
    ' Updated 02/02/2010 ver:5.00
    Public Shared Overloads Function GetDataRow() As clsDrzConfiguration
        ' Stays Nothing when the query returns no rows, so callers must test for Nothing before
        ' reading any field.
        Dim newDataRow As clsDrzConfiguration = Nothing
        Try
            ' With no WHERE or ORDER BY clause the whole table is read, and the server decides
            ' which row comes first when there are several. The column list must stay in step with
            ' clsDtzConfiguration, because Fill matches result columns to table columns by name.
            Dim strSQL As String = "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            ' Each call opens and disposes its own connection; no connection or transaction is
            ' shared between the methods here.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using Cmd As New SqlCommand(strSQL, sqlConn)
                    Using Adp As New SqlDataAdapter(Cmd)
                        Using dtAny As New clsDtzConfiguration
                            ' Fill loads every returned row into the temporary typed table, even
                            ' though only the first row is kept.
                            Adp.Fill(dtAny)
                            If dtAny.Rows.Count > 0 Then
                                ' Only the first row is kept; any further rows are dropped along
                                ' with the temporary table.
                                newDataRow = dtAny.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' The explicit Close runs only on success; on an exception, the Using block's
                ' Dispose still closes the connection.
                sqlConn.Close()
            End Using
        Catch expt As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged, so it is not caught by the general handler
            ' below and turned into an ApplicationException.
            Throw
        Catch expt As Exception
            ' Any other failure is wrapped with the method and table name in the message, and the
            ' original kept as InnerException. Callers therefore see ApplicationException, not
            ' SqlException.
            Throw New System.ApplicationException("clsDBzConfiguration.GetDataRow: Error retrieving data from table ""zConfiguration"": " & expt.Message, expt)
        End Try
        Return newDataRow
    End Function

    ' Updated 02/02/2010 ver:5.00
    Public Shared Overloads Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrzConfiguration
        ' Returns Nothing when no row satisfies every condition.
        Dim newDataRow As clsDrzConfiguration = Nothing
        Try
            ' Collects one equality condition per parameter; the conditions are joined with AND.
            Dim asWhere As New List(Of String)
            Dim strSQL As String = "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            ' Each parameter's name is taken as a column name. For example, "@MenuConfigID" yields
            ' "[MenuConfigID] = @MenuConfigID", so the caller picks the column by naming the
            ' parameter.
            For Each param As SqlParameter In aspParams
                ' A name without the leading '@' is rejected before any SQL runs; the exception is
                ' then wrapped by the Catch below.
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                asWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
            Next
            ' With no parameters, the ParamArray is empty, no WHERE is added, and this behaves
            ' like the parameterless overload. Two parameters give "WHERE [A] = @A AND [B] = @B".
            If asWhere.Count > 0 Then strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using Cmd As New SqlCommand(strSQL, sqlConn)
                    ' The same parameter objects are bound to the command, so each placeholder
                    ' written into the WHERE text finds its value by the same name.
                    Cmd.Parameters.AddRange(aspParams)
                    Using Adp As New SqlDataAdapter(Cmd)
                        Using dtAny As New clsDtzConfiguration
                            Adp.Fill(dtAny)
                            If dtAny.Rows.Count > 0 Then
                                newDataRow = dtAny.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' The connection is closed here on success; the Using still disposes it if the
                ' fill throws.
                sqlConn.Close()
            End Using
        Catch expt As System.Threading.ThreadAbortException
            Throw
        Catch expt As Exception
            Throw New System.ApplicationException("clsDBzConfiguration.GetDataRow: Error retrieving data from table ""zConfiguration"": " & expt.Message, expt)
        End Try
        Return newDataRow
    End Function

    ' Updated 02/02/2010 ver:5.00
    Public Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrzConfiguration
        ' Like the parameter overload of GetDataRow, but string values are matched by pattern.
        ' Returns Nothing when nothing matches.
        Dim newDataRow As clsDrzConfiguration = Nothing
        Try
            Dim asWhere As New List(Of String)
            Dim strSQL As String = "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            ' Each parameter adds one condition, with the column named by the parameter name minus
            ' its '@'.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ElseIf TypeOf (param.Value) Is String Then
                    asWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                Else
                    ' Non-string values such as a Guid, a number, Nothing or DBNull.Value use "=".
                    ' A DBNull value therefore matches no row, since a comparison with NULL is
                    ' never true in SQL.
                    asWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next
            ' Conditions are ANDed, so a row must satisfy every pattern and every equality.
            If asWhere.Count > 0 Then strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using Cmd As New SqlCommand(strSQL, sqlConn)
                    ' Parameters are bound after the WHERE text is complete; the names in the text
                    ' and in the collection are identical.
                    Cmd.Parameters.AddRange(aspParams)
                    Using Adp As New SqlDataAdapter(Cmd)
                        Using dtAny As New clsDtzConfiguration
                            Adp.Fill(dtAny)
                            If dtAny.Rows.Count > 0 Then
                                ' The first matching row in server order is returned; with
                                ' wildcards, several rows can match.
                                newDataRow = dtAny.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch expt As System.Threading.ThreadAbortException
            Throw
        Catch expt As Exception
            Throw New System.ApplicationException("clsDBzConfiguration.GetDataRow: Error retrieving data from table ""zConfiguration"": " & expt.Message, expt)
        End Try
        Return newDataRow
    End Function

    ' Updated 02/02/2010 ver:5.00
    Public Shared Overloads Function GetDataRow(ByVal guidConfigID As Guid) As clsDrzConfiguration
        ' Returns Nothing when no row has the given ConfigID.
        Dim newDataRow As clsDrzConfiguration = Nothing
        Try
            ' The key is fixed to ConfigID here, so no name checking is needed, unlike in the
            ' ParamArray overloads.
            Dim strSQL As String = "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration] " & _
                "WHERE " & _
                "[ConfigID] = @ConfigID"
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using Cmd As New SqlCommand(strSQL, sqlConn)
                    ' AddWithValue infers the SQL type from the Guid, so the comparison is against
                    ' a uniqueidentifier value. Guid.Empty is queried like any other value.
                    Cmd.Parameters.AddWithValue("@ConfigID", guidConfigID)
                    Using Adp As New SqlDataAdapter(Cmd)
                        Using dtAny As New clsDtzConfiguration
                            Adp.Fill(dtAny)
                            If dtAny.Rows.Count > 0 Then
                                ' If more than one row carried the same ConfigID, only the first
                                ' would be kept.
                                newDataRow = dtAny.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch expt As System.Threading.ThreadAbortException
            Throw
        Catch expt As Exception
            Throw New System.ApplicationException("clsDBzConfiguration.GetDataRow: Error retrieving data from table ""zConfiguration"": " & expt.Message, expt)
        End Try
        Return newDataRow
    End Function

    ' Updated 02/02/2010 ver:5.00
    Public Shared Overloads Function GetDataTable() As clsDtzConfiguration
        ' Left unassigned on failure; that path always throws, so the Return below is reached only
        ' after a successful fill.
        Dim newDataTable As clsDtzConfiguration
        Try
            Dim strSQL As String = "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using Cmd As New SqlCommand(strSQL, sqlConn)
                    Using Adp As New SqlDataAdapter(Cmd)
                        ' The table is created inside the adapter's Using but is not disposed
                        ' here; ownership passes to the caller.
                        newDataTable = New clsDtzConfiguration
                        ' All rows of zConfiguration are loaded, in no guaranteed order.
                        Adp.Fill(newDataTable)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch expt As System.Threading.ThreadAbortException
            Throw
        Catch expt As Exception
            Throw New System.ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & expt.Message, expt)
        End Try
        ' An empty table, not Nothing, is returned when zConfiguration has no rows.
        Return newDataTable
    End Function

    ' Updated 02/02/2010 ver:5.00
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String) As clsDtzConfiguration
        ' Returns every row, sorted by a caller-supplied ORDER BY list.
        Dim newDataTable As clsDtzConfiguration
        Try
            ' Appending "" turns Nothing into an empty string. An empty string fails the pattern,
            ' because at least one word-character name is required. The pattern accepts only
            ' comma-separated names, each optionally in brackets and optionally followed by ASC or
            ' DESC in any case. For example, "LogoPath desc, [ConfigID]" passes, while "ConfigID;
            ' DELETE" or "1+1" fails.
            If Not Regex.IsMatch(strOrderBy & "", "^\s*\[?\w+\]?(\s+(ASC|DESC))?\s*(,\s*\[?\w+\]?(\s+(ASC|DESC))?\s*)*$", RegexOptions.IgnoreCase) Then
                ' This ArgumentException is raised inside the Try, so the caller receives it
                ' wrapped in an ApplicationException.
                Throw New ArgumentException("Invalid sort order: " & strOrderBy)
            End If
            ' The sort list is concatenated rather than bound, because column names in ORDER BY
            ' cannot be SQL parameters. The regex check above is the only guard on this text.
            Dim strSQL As String = "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration] ORDER BY " & strOrderBy
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using Cmd As New SqlCommand(strSQL, sqlConn)
                    Using Adp As New SqlDataAdapter(Cmd)
                        newDataTable = New clsDtzConfiguration
                        ' Rows arrive in the requested order, and Fill appends them to the new
                        ' table in that order.
                        Adp.Fill(newDataTable)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch expt As System.Threading.ThreadAbortException
            Throw
        Catch expt As Exception
            Throw New System.ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & expt.Message, expt)
        End Try
        ' An empty but valid sort on an empty table still returns an empty table, not Nothing.
        Return newDataTable
    End Function

    ' Updated 02/02/2010 ver:5.00
    Public Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtzConfiguration
        ' Unassigned until the fill starts; every failure path throws, so the Return only follows
        ' success.
        Dim newDataTable As clsDtzConfiguration
        Try
            Dim asWhere As New List(Of String)
            Dim strSQL As String = "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            ' The same name rule as in GetDataRow applies: "@X" must be the column [X]. A name
            ' that is not a real column makes the server reject the query, which surfaces as the
            ' wrapped exception.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                asWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
            Next
            ' With no parameters this returns the whole table, like the parameterless overload.
            If asWhere.Count > 0 Then strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using Cmd As New SqlCommand(strSQL, sqlConn)
                    ' Values travel only as bound parameters; only their names reach the SQL text.
                    Cmd.Parameters.AddRange(aspParams)
                    Using Adp As New SqlDataAdapter(Cmd)
                        newDataTable = New clsDtzConfiguration
                        ' Every row meeting all equality conditions is returned, possibly none,
                        ' giving an empty table.
                        Adp.Fill(newDataTable)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch expt As System.Threading.ThreadAbortException
            Throw
        Catch expt As Exception
            Throw New System.ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & expt.Message, expt)
        End Try
        Return newDataTable
    End Function

    ' Updated 02/02/2010 ver:5.00
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtzConfiguration
        ' Filters by equality and then sorts; the WHERE must precede ORDER BY in the statement.
        Dim newDataTable As clsDtzConfiguration
        Try
            Dim asWhere As New List(Of String)
            Dim strSQL As String = "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            ' Parameter names are checked first, so a missing '@' is reported before a bad sort
            ' order.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                asWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
            Next
            ' The WHERE is appended first, because SQL requires it to come before ORDER BY.
            If asWhere.Count > 0 Then strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
            ' The same sort-list pattern as in GetDataTableSort; Nothing or an empty list is
            ' rejected, so a sort must always be given.
            If Not Regex.IsMatch(strOrderBy & "", "^\s*\[?\w+\]?(\s+(ASC|DESC))?\s*(,\s*\[?\w+\]?(\s+(ASC|DESC))?\s*)*$", RegexOptions.IgnoreCase) Then
                Throw New ArgumentException("Invalid sort order: " & strOrderBy)
            End If
            ' Safe to append only after the pattern check; the caller's sort text becomes the tail
            ' of the statement.
            strSQL &= " ORDER BY " & strOrderBy
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using Cmd As New SqlCommand(strSQL, sqlConn)
                    ' Binding happens after the full text is built; the order of the parameters in
                    ' the array does not matter, because they are matched by name.
                    Cmd.Parameters.AddRange(aspParams)
                    Using Adp As New SqlDataAdapter(Cmd)
                        newDataTable = New clsDtzConfiguration
                        Adp.Fill(newDataTable)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch expt As System.Threading.ThreadAbortException
            Throw
        Catch expt As Exception
            Throw New System.ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & expt.Message, expt)
        End Try
        Return newDataTable
    End Function

    ' Updated 02/02/2010 ver:5.00
    Public Shared Overloads Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtzConfiguration
        ' Like the ParamArray GetDataTable, but string values become LIKE patterns; the result may
        ' be an empty table.
        Dim newDataTable As clsDtzConfiguration
        Try
            Dim asWhere As New List(Of String)
            Dim strSQL As String = "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            ' Each parameter yields one condition named after the parameter without its '@'.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ElseIf TypeOf (param.Value) Is String Then
                    ' A String value is treated as a pattern, so '%' and '_' in it act as
                    ' wildcards. For example, "%Sync%" matches any value containing Sync.
                    asWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                Else
                    ' Any non-string value falls back to equality; Nothing and DBNull.Value are
                    ' not strings and take this branch.
                    asWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next
            ' All conditions are combined with AND; no parameters means every row.
            If asWhere.Count > 0 Then strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using Cmd As New SqlCommand(strSQL, sqlConn)
                    ' The names used in the LIKE and "=" texts are exactly the bound parameter
                    ' names.
                    Cmd.Parameters.AddRange(aspParams)
                    Using Adp As New SqlDataAdapter(Cmd)
                        newDataTable = New clsDtzConfiguration
                        Adp.Fill(newDataTable)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch expt As System.Threading.ThreadAbortException
            Throw
        Catch expt As Exception
            Throw New System.ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & expt.Message, expt)
        End Try
        Return newDataTable
    End Function

    ' Updated 02/02/2010 ver:5.00
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtzConfiguration
        ' Combines pattern filtering with a validated sort list.
        Dim newDataTable As clsDtzConfiguration
        Try
            Dim asWhere As New List(Of String)
            Dim strSQL As String = "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            ' The name check runs before the sort check, so a bad parameter name is the error
            ' reported when both are wrong.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ElseIf TypeOf (param.Value) Is String Then
                    ' String values match by pattern and other values by equality, as in
                    ' GetDataTableLike.
                    asWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                Else
                    asWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next
            ' The WHERE text is complete before ORDER BY is added, keeping the clauses in the
            ' order SQL requires.
            If asWhere.Count > 0 Then strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
            ' The sort list must pass the same bracketed-name pattern; anything else throws before
            ' a connection is opened.
            If Not Regex.IsMatch(strOrderBy & "", "^\s*\[?\w+\]?(\s+(ASC|DESC))?\s*(,\s*\[?\w+\]?(\s+(ASC|DESC))?\s*)*$", RegexOptions.IgnoreCase) Then
                Throw New ArgumentException("Invalid sort order: " & strOrderBy)
            End If
            ' Appended only after validation; the sort list is not bound as a parameter.
            strSQL &= " ORDER BY " & strOrderBy
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using Cmd As New SqlCommand(strSQL, sqlConn)
                    Cmd.Parameters.AddRange(aspParams)
                    Using Adp As New SqlDataAdapter(Cmd)
                        newDataTable = New clsDtzConfiguration
                        ' Rows come back filtered by every condition and ordered as requested.
                        Adp.Fill(newDataTable)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch expt As System.Threading.ThreadAbortException
            Throw
        Catch expt As Exception
            Throw New System.ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & expt.Message, expt)
        End Try
        Return newDataTable
    End Function

    ' Updated 02/02/2010 ver:5.00
    Public Shared Overloads Function GetDataTable(ByVal guidConfigID As Guid) As clsDtzConfiguration
        ' Returns the rows whose ConfigID equals the given Guid, as a table rather than a single
        ' row.
        Dim newDataTable As clsDtzConfiguration
        Try
            Dim strSQL As String = "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration] " & _
                "WHERE " & _
                "[ConfigID] = @ConfigID"
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using Cmd As New SqlCommand(strSQL, sqlConn)
                    ' The Guid is bound through AddWithValue, so the key never enters the SQL
                    ' text.
                    Cmd.Parameters.AddWithValue("@ConfigID", guidConfigID)
                    Using Adp As New SqlDataAdapter(Cmd)
                        newDataTable = New clsDtzConfiguration
                        ' Zero or more matching rows are loaded; a missing ID gives an empty
                        ' table.
                        Adp.Fill(newDataTable)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch expt As System.Threading.ThreadAbortException
            Throw
        Catch expt As Exception
            Throw New System.ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & expt.Message, expt)
        End Try
        ' The table is returned even when empty; Nothing is never returned by this method.
        Return newDataTable
    End Function
#End Region ' "Fill Methods"
End Class

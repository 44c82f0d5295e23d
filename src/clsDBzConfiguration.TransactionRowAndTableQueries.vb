Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBzConfiguration

#Region " Retrieve Data From Database "

    'Columns that may be used to sort the zConfiguration table

    ''' <summary>
    ''' Checks that a sort order only names columns of the zConfiguration table, each
    ''' optionally followed by ASC or DESC.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order to check.</param>
    ''' <returns>The unchanged sort order.</returns>
    Private Shared Function CheckedOrderBy(ByVal strOrderBy As String) As String

        ' Each comma-separated part must be a column name, optionally followed by one direction
        ' word. For example, "DPSVersionID DESC, [LogoPath]" passes, but "LogoPath DESC," fails
        ' because its trailing empty part has no words. An empty string fails the same way, and a
        ' Nothing value throws from Split before any check is made.
        For Each strPart As String In strOrderBy.Split(","c)
            ' Only spaces separate the words. A tab between the column and the direction leaves a
            ' single word that matches no column, so the order is rejected.
            Dim astrWords() As String = strPart.Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' A third word, as in "ConfigID DESC X", is rejected here, so nothing beyond a column
            ' and its direction can reach the ORDER BY clause.
            If astrWords.Length < 1 OrElse astrWords.Length > 2 Then
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            ' Surrounding brackets are removed only for the comparison, so both "[ConfigID]" and
            ' "ConfigID" are accepted.
            Dim strColumn As String = astrWords(0).Trim("["c, "]"c)
            ' The match ignores case, so "configid" passes. The allowed list must follow the
            ' SELECT list below. A column added to the queries but not to astrOrderByColumns
            ' cannot be sorted on.
            If Not Array.Exists(astrOrderByColumns, Function(strName) String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase)) Then
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            ' The direction is optional. When present it must be ASC or DESC, in any case.
            If astrWords.Length = 2 AndAlso Not String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) _
               AndAlso Not String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If
        Next

        ' The check never rewrites the text. The caller's own string, brackets and spacing
        ' included, is what gets appended after ORDER BY.
        Return strOrderBy

    End Function

    ''' <summary>
    ''' Retrieves a data row from the zConfiguration table based on the supplied
    ''' parameter values.
    ''' </summary>
    ''' <param name="scConnection">The SQL Server connection to use for the database 
    ''' query.</param>
    ''' <param name="stTransaction">The SQL Server transaction in which to run the 
    ''' database query.</param>
    ''' <param name="aspParams">A variable-length array of SQL Server parameters to 
    ''' use for the query.</param>
    ''' <returns>A populated zConfiguration table data row 
    ''' (clsDBzConfiguration.clsDrzConfiguration class object) from the database.
    ''' </returns>
    ''' <remarks>
    ''' <para>Pass in SqlParameter objects containing the names, values, and data 
    ''' types of the fields to query. For example:</para>
    ''' 
    ''' <para>Dim drData as clsDBzConfiguration.clsDrzConfiguration = GetDataRow(scMyConnection, Nothing, _</para>
    ''' <para>  New SqlParameter("@SomeField", "SomeName"), _</para>
    ''' <para>  New SqlParameter("@SomeNumber", 100))</para>
    ''' 
    ''' <para>A SELECT command will then be generated that matches each column named by a
    ''' SqlParameter to its value, and will be run against the database. A strongly-typed
    ''' zConfiguration row (the row from the zConfiguration table) object will be returned,
    ''' and the column DataFields can be used to extract the actual row properties.</para>
    ''' 
    ''' <para>If no matching row is found in the database, Nothing is returned.</para>
    ''' </remarks>
    Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrzConfiguration

        Try
            'Create the WHERE clause using the supplied SQL Server parameters
            Dim lstQueryParams As New Generic.List(Of String)
            ' Fill matches result columns to the typed table by name. A column selected here that
            ' the typed table lacks would be added to it as an extra untyped column.
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], " & _
                                   "[LogoPath] FROM [zConfiguration]"
            ' Every parameter object is also added to the command below. A SqlParameter can belong
            ' to only one command's collection, so callers pass new parameter objects on each
            ' call.
            For Each parameter As SqlParameter In aspParams
                'Validate the parameter name
                If parameter.ParameterName.StartsWith("@") = False Then
                    ' The name serves both as the placeholder and as the source of the column
                    ' name, so a name without the leading @ is refused before any SQL is built.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                End If

                ' The column is the parameter name with its @ removed. For example,
                ' "@HQSQLConnection" yields "[HQSQLConnection] = @HQSQLConnection". A name that is
                ' not a column fails only when the query runs. Only the value is sent as data; the
                ' name becomes part of the SQL text.
                lstQueryParams.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
            Next
            ' With no parameters no WHERE clause is added and every row is fetched. Two parameters
            ' give "WHERE [DPSVersionID] = @DPSVersionID AND [MenuConfigID] = @MenuConfigID".
            If lstQueryParams.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParams.ToArray, " AND ")

            ' When scConnection has a pending transaction, SqlCommand requires that same
            ' transaction here and throws InvalidOperationException otherwise. Pass Nothing only
            ' when no transaction is open on the connection.
            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameters to the SELECT statement
                cmdToExecute.Parameters.AddRange(aspParams)

                'Execute the query, fetching the result into a table
                Using adData As New SqlDataAdapter(cmdToExecute)
                    'Fill the table with the data from the DB
                    Using dtData As New clsDtzConfiguration()
                        ' Fill opens a closed connection and closes it again afterwards. An
                        ' already open connection is left open.
                        adData.Fill(dtData)

                        'Nothing will be returned if no data was found
                        If dtData.Rows.Count > 0 Then
                            ' Only the first row is returned. With no ORDER BY, SQL Server does
                            ' not fix which row comes first when several match. The cast requires
                            ' the typed table to build its rows as clsDrzConfiguration; otherwise
                            ' it throws InvalidCastException, which is wrapped below.
                            Return DirectCast(dtData.Rows(0), clsDrzConfiguration)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let ThreadAbortExceptions propagate
            Throw
        Catch ex As Exception
            ' Every failure, including the parameter-name errors thrown above, arrives as one
            ' ApplicationException with the original as InnerException. The ThreadAbortException
            ' clause must stay before this one, or aborts would be wrapped too.
            Throw New ApplicationException("clsDBzConfiguration.GetDataRow: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
        End Try

        ' Reached only when the query returned no rows.
        Return Nothing

    End Function

    ''' <summary>
    ''' Retrieves a data row from the zConfiguration table based on the supplied
    ''' parameter values, allowing for wildcards in string values.
    ''' </summary>
    ''' <param name="scConnection">The SQL Server connection to use for the database 
    ''' query.</param>
    ''' <param name="stTransaction">The SQL Server transaction in which to run the 
    ''' database query.</param>
    ''' <param name="aspParams">A variable-length array of SQL Server parameters to 
    ''' use for the query.</param>
    ''' <returns>A populated zConfiguration table data row 
    ''' (clsDBzConfiguration.clsDrzConfiguration class object) from the database.
    ''' </returns>
    ''' <remarks>
    ''' <para>Pass in SqlParameter objects containing the names, values, and data 
    ''' types of the fields to query. For example:</para>
    ''' 
    ''' <para>Dim drData as clsDBzConfiguration.clsDrzConfiguration = GetDataRowLike(scMyConnection, Nothing, _</para>
    ''' <para>  New SqlParameter("@SomeField", "Some%"), _</para>
    ''' <para>  New SqlParameter("@SomeNumber", 100))</para>
    ''' 
    ''' <para>A SELECT command will then be generated that matches string values with LIKE and
    ''' all other values with =, and will be run against the database. A strongly-typed
    ''' zConfiguration row (the row from the zConfiguration table) object will be returned,
    ''' and the column DataFields can be used to extract the actual row properties.</para>
    ''' 
    ''' <para>If no matching row is found in the database, Nothing is returned.</para>
    ''' </remarks>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrzConfiguration

        Try
            'Create the WHERE clause using the supplied SQL Server parameters
            Dim lstQueryParams As New Generic.List(Of String)
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], " & _
                                   "[LogoPath] FROM [zConfiguration]"
            For Each parameter As SqlParameter In aspParams
                'Validate the parameter name
                If parameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                End If

                ' A Nothing or DBNull value is not a String and falls through to "=". Under the
                ' default ANSI_NULLS setting that comparison matches no row. The exact-match
                ' methods behave the same way for such values.
                If TypeOf parameter.Value Is String Then
                    ' Under LIKE, % and _ in the value act as wildcards even when meant as literal
                    ' characters. A string containing neither matches the whole value, much as "="
                    ' would.
                    lstQueryParams.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
                Else
                    lstQueryParams.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
                End If
            Next
            ' With no parameters no WHERE clause is added, and the first of all rows is returned.
            If lstQueryParams.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParams.ToArray, " AND ")

            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameters to the SELECT statement
                cmdToExecute.Parameters.AddRange(aspParams)

                'Execute the query, fetching the result into a table
                Using adData As New SqlDataAdapter(cmdToExecute)
                    'Fill the table with the data from the DB
                    Using dtData As New clsDtzConfiguration()
                        adData.Fill(dtData)

                        'Nothing will be returned if no data was found
                        If dtData.Rows.Count > 0 Then
                            ' As in GetDataRow, only the first matching row is returned, and its
                            ' choice is not fixed without an ORDER BY.
                            Return DirectCast(dtData.Rows(0), clsDrzConfiguration)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let ThreadAbortExceptions propagate
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataRow: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
        End Try

        ' Reached only when no row matched the filters.
        Return Nothing

    End Function

    ''' <summary>
    ''' Retrieves a data row from the zConfiguration table based on the row's primary key.
    ''' </summary>
    ''' <param name="scConnection">The SQL Server connection to use for the database 
    ''' query.</param>
    ''' <param name="stTransaction">The SQL Server transaction in which to run the 
    ''' database query.</param>
    ''' <param name="guidConfigID">The ConfigID of the row to fetch.</param>
    ''' <returns>A populated clsDrzConfiguration object reflecting the requested row if 
    ''' it exists in the database, or Nothing if it does not.</returns>
    Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidConfigID As Guid) As clsDrzConfiguration

        ' The Guid is bound as a parameter, so only the ConfigID value varies and the SQL text
        ' stays fixed.
        Try
            'Build the SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], " & _
                                   "[LogoPath] FROM [zConfiguration] WHERE [ConfigID] = @ConfigID"

            'Set up the command object for query execution
            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameters
                cmdToExecute.Parameters.AddWithValue("@ConfigID", guidConfigID)

                'Execute the query, fetching the result into a table
                Using adData As New SqlDataAdapter(cmdToExecute)
                    'Fill the table with the data from the DB
                    Using dtData As New clsDtzConfiguration()
                        adData.Fill(dtData)

                        'Nothing will be returned if no data was found
                        If dtData.Rows.Count > 0 Then
                            ' If ConfigID is unique, at most one row can match, so taking the
                            ' first row discards nothing.
                            Return DirectCast(dtData.Rows(0), clsDrzConfiguration)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let ThreadAbortExceptions propagate
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataRow: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
        End Try

        ' Reached when no row has this ConfigID.
        Return Nothing

    End Function

    ''' <summary>
    ''' Retrieves all rows from the database's zConfiguration table and returns
    ''' the values stored in a strongly-typed data table.
    ''' </summary>
    ''' <param name="scConnection">The SQL Server connection to use for the database 
    ''' query.</param>
    ''' <param name="stTransaction">The SQL Server transaction in which to run the 
    ''' database query.</param>
    ''' <returns>A populated typed DataTable object (clsDBzConfiguration.clsDtzConfiguration) with the data
    ''' from the zConfiguration database.</returns>
    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtzConfiguration

        ' No filter and no sort are applied, so the rows arrive in whatever order SQL Server
        ' returns them.
        Try
            'Build the SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], " & _
                                   "[LogoPath] FROM [zConfiguration]"

            'Set up the command object for query execution
            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                'Execute the query, fetching the result into a table
                Using adData As New SqlDataAdapter(cmdToExecute)
                    'Fill the table with the data from the DB
                    Dim dtData As New clsDtzConfiguration()
                    ' When zConfiguration has no rows, an empty table is returned rather than
                    ' Nothing.
                    adData.Fill(dtData)
                    ' The table is created outside any Using block so it outlives this method. The
                    ' caller owns it from here on.
                    Return dtData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let ThreadAbortExceptions propagate
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Retrieves all rows from the database's zConfiguration table, sorted as
    ''' requested, and returns the values stored in a strongly-typed data table.
    ''' </summary>
    ''' <param name="strOrderBy">The columns to sort by, each optionally followed by ASC or DESC.</param>
    ''' <param name="scConnection">The SQL Server connection to use for the database 
    ''' query.</param>
    ''' <param name="stTransaction">The SQL Server transaction in which to run the 
    ''' database query.</param>
    ''' <returns>A populated typed DataTable object (clsDBzConfiguration.clsDtzConfiguration) with the data
    ''' from the zConfiguration database.</returns>
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtzConfiguration

        ' CheckedOrderBy runs while the string is built. A rejected order therefore throws before
        ' any command exists and reaches the caller wrapped by the catch below.
        Try
            'Build the SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], " & _
                                   "[LogoPath] FROM [zConfiguration] ORDER BY " & CheckedOrderBy(strOrderBy)

            'Set up the command object for query execution
            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                'Execute the query, fetching the result into a table
                Using adData As New SqlDataAdapter(cmdToExecute)
                    'Fill the table with the data from the DB
                    Dim dtData As New clsDtzConfiguration()
                    ' The typed table keeps the row order of the result, so the requested sort is
                    ' preserved in dtData.Rows.
                    adData.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let ThreadAbortExceptions propagate
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Retrieves rows from the database's zConfiguration table based on the 
    ''' supplied parameter values and returns the values stored in a strongly-typed
    ''' DataTable object.
    ''' </summary>
    ''' <param name="scConnection">The SQL Server connection to use for the database 
    ''' query.</param>
    ''' <param name="stTransaction">The SQL Server transaction in which to run the 
    ''' database query.</param>
    ''' <param name="aspParams">A variable-length array of SQL Server parameters to 
    ''' use for the query.</param>
    ''' <returns>A populated typed DataTable object (clsDBzConfiguration.clsDtzConfiguration) with the data
    ''' from the zConfiguration database.</returns>
    ''' <remarks>
    ''' <para>Pass in SqlParameter objects containing the names, values, and data 
    ''' types of the fields to query. For example:</para>
    ''' 
    ''' <para>Dim dtData as clsDBzConfiguration.clsDtzConfiguration = GetDataTable(scMyConnection, Nothing, _</para>
    ''' <para>  New SqlParameter("@SomeField", "SomeName"), _</para>
    ''' <para>  New SqlParameter("@SomeNumber", 100))</para>
    ''' 
    ''' <para>For Each drData As clsDBzConfiguration.clsDrzConfiguration In dtData</para>
    ''' 
    ''' <para>  'Use the column DataFields to extract actual row properties</para>
    ''' <para>  Dim sSomeField As String = drData.SomeField</para>
    ''' <para>  Dim sSomeNumber As Int32 = CInt(drData.SomeNumber)</para>
    ''' 
    ''' <para>Next</para>
    ''' 
    ''' <para>A SELECT command will then be generated that matches each column named by a
    ''' SqlParameter to its value, and will be run against the database. The strongly-typed
    ''' DataTable object containing zConfiguration rows will be returned.</para>
    ''' </remarks>
    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtzConfiguration

        Try
            'Create the WHERE clause using the supplied SQL Server parameters
            Dim lstQueryParams As New Generic.List(Of String)
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], " & _
                                   "[LogoPath] FROM [zConfiguration]"
            ' Each name becomes "[Column] = @Column", exactly as in GetDataRow, and all conditions
            ' are joined with AND.
            For Each parameter As SqlParameter In aspParams
                'Validate the parameter name
                If parameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                End If

                lstQueryParams.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
            Next
            ' With no parameters this returns the same rows as the overload without aspParams.
            If lstQueryParams.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParams.ToArray, " AND ")

            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameters to the SELECT statement
                cmdToExecute.Parameters.AddRange(aspParams)

                'Execute the query, fetching the result into a table
                Using adData As New SqlDataAdapter(cmdToExecute)
                    'Fill the table with the data from the DB
                    Dim dtData As New clsDtzConfiguration()
                    ' Every matching row is kept, not just the first. With no matches the table is
                    ' empty rather than Nothing.
                    adData.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let ThreadAbortExceptions propagate
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Retrieves rows from the database's zConfiguration table based on the 
    ''' supplied parameter values, sorted as requested, and returns the values
    ''' stored in a strongly-typed DataTable object.
    ''' </summary>
    ''' <param name="strOrderBy">The columns to sort by, each optionally followed by ASC or DESC.</param>
    ''' <param name="scConnection">The SQL Server connection to use for the database 
    ''' query.</param>
    ''' <param name="stTransaction">The SQL Server transaction in which to run the 
    ''' database query.</param>
    ''' <param name="aspParams">A variable-length array of SQL Server parameters to 
    ''' use for the query.</param>
    ''' <returns>A populated typed DataTable object (clsDBzConfiguration.clsDtzConfiguration) with the data
    ''' from the zConfiguration database.</returns>
    ''' <remarks>
    ''' <para>Pass in SqlParameter objects containing the names, values, and data 
    ''' types of the fields to query. For example:</para>
    ''' 
    ''' <para>Dim dtData as clsDBzConfiguration.clsDtzConfiguration = GetDataTableSort("SomeField DESC", scMyConnection, Nothing, _</para>
    ''' <para>  New SqlParameter("@SomeField", "SomeName"), _</para>
    ''' <para>  New SqlParameter("@SomeNumber", 100))</para>
    ''' 
    ''' <para>A SELECT command will then be generated that matches each column named by a
    ''' SqlParameter to its value, and will be run against the database. The strongly-typed
    ''' DataTable object containing zConfiguration rows will be returned.</para>
    ''' </remarks>
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtzConfiguration

        Try
            'Create the WHERE clause using the supplied SQL Server parameters
            Dim lstQueryParams As New Generic.List(Of String)
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], " & _
                                   "[LogoPath] FROM [zConfiguration]"
            ' The same name rules apply as in GetDataTable, and the parameters are added to the
            ' command only after the text is complete.
            For Each parameter As SqlParameter In aspParams
                'Validate the parameter name
                If parameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                End If

                lstQueryParams.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
            Next
            If lstQueryParams.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParams.ToArray, " AND ")
            ' ORDER BY must follow WHERE in SQL, so it is appended only after the filter is
            ' complete. An empty or invalid order throws even when the filter alone would have
            ' been valid.
            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameters to the SELECT statement
                cmdToExecute.Parameters.AddRange(aspParams)

                'Execute the query, fetching the result into a table
                Using adData As New SqlDataAdapter(cmdToExecute)
                    'Fill the table with the data from the DB
                    Dim dtData As New clsDtzConfiguration()
                    ' Rows come back in the requested order, filtered by every parameter.
                    adData.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let ThreadAbortExceptions propagate
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Retrieves rows from the database's zConfiguration table based on the 
    ''' supplied parameter values, allowing for wildcards and returns the 
    ''' values stored in a strongly-typed DataTable object.
    ''' </summary>
    ''' <param name="scConnection">The SQL Server connection to use for the database 
    ''' query.</param>
    ''' <param name="stTransaction">The SQL Server transaction in which to run the 
    ''' database query.</param>
    ''' <param name="aspParams">A variable-length array of SQL Server parameters to 
    ''' use for the query.</param>
    ''' <returns>A populated typed DataTable object (clsDBzConfiguration.clsDtzConfiguration) with the data
    ''' from the zConfiguration database.</returns>
    ''' <remarks>
    ''' <para>Pass in SqlParameter objects containing the names, values, and data 
    ''' types of the fields to query. For example:</para>
    ''' 
    ''' <para>Dim dtData as clsDBzConfiguration.clsDtzConfiguration = GetDataTableLike(scMyConnection, Nothing, _</para>
    ''' <para>  New SqlParameter("@SomeField", "Some%"), _</para>
    ''' <para>  New SqlParameter("@SomeNumber", 100))</para>
    ''' 
    ''' <para>A SELECT command will then be generated that matches string values with LIKE and
    ''' all other values with =, and will be run against the database. The strongly-typed
    ''' DataTable object containing zConfiguration rows will be returned.</para>
    ''' </remarks>
    Public Overloads Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtzConfiguration

        Try
            'Create the WHERE clause using the supplied SQL Server parameters
            Dim lstQueryParams As New Generic.List(Of String)
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], " & _
                                   "[LogoPath] FROM [zConfiguration]"
            ' String values become LIKE conditions and all other values become "=" conditions, all
            ' joined with AND.
            For Each parameter As SqlParameter In aspParams
                'Validate the parameter name
                If parameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                End If

                ' Only the runtime type of Value decides the operator. A number passed as text,
                ' such as "100", is matched with LIKE.
                If TypeOf parameter.Value Is String Then
                    lstQueryParams.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
                Else
                    lstQueryParams.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
                End If
            Next
            If lstQueryParams.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParams.ToArray, " AND ")

            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameters to the SELECT statement
                cmdToExecute.Parameters.AddRange(aspParams)

                'Execute the query, fetching the result into a table
                Using adData As New SqlDataAdapter(cmdToExecute)
                    'Fill the table with the data from the DB
                    Dim dtData As New clsDtzConfiguration()
                    ' Every matching row is kept. With no matches the table is empty rather than
                    ' Nothing.
                    adData.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let ThreadAbortExceptions propagate
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Retrieves rows from the database's zConfiguration table based on the 
    ''' supplied parameter values, allowing for wildcards, sorted as requested,
    ''' and returns the values stored in a strongly-typed DataTable object.
    ''' </summary>
    ''' <param name="strOrderBy">The columns to sort by, each optionally followed by ASC or DESC.</param>
    ''' <param name="scConnection">The SQL Server connection to use for the database 
    ''' query.</param>
    ''' <param name="stTransaction">The SQL Server transaction in which to run the 
    ''' database query.</param>
    ''' <param name="aspParams">A variable-length array of SQL Server parameters to 
    ''' use for the query.</param>
    ''' <returns>A populated typed DataTable object (clsDBzConfiguration.clsDtzConfiguration) with the data
    ''' from the zConfiguration database.</returns>
    ''' <remarks>
    ''' <para>Pass in SqlParameter objects containing the names, values, and data 
    ''' types of the fields to query. For example:</para>
    ''' 
    ''' <para>Dim dtData as clsDBzConfiguration.clsDtzConfiguration = GetDataTableLikeSort("SomeField", scMyConnection, Nothing, _</para>
    ''' <para>  New SqlParameter("@SomeField", "Some%"), _</para>
    ''' <para>  New SqlParameter("@SomeNumber", 100))</para>
    ''' 
    ''' <para>A SELECT command will then be generated that matches string values with LIKE and
    ''' all other values with =, and will be run against the database. The strongly-typed
    ''' DataTable object containing zConfiguration rows will be returned.</para>
    ''' </remarks>
    Public Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtzConfiguration

        Try
            'Create the WHERE clause using the supplied SQL Server parameters
            Dim lstQueryParams As New Generic.List(Of String)
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], " & _
                                   "[LogoPath] FROM [zConfiguration]"
            ' The same LIKE-or-equals choice is made per parameter as in GetDataTableLike.
            For Each parameter As SqlParameter In aspParams
                'Validate the parameter name
                If parameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                End If

                If TypeOf parameter.Value Is String Then
                    lstQueryParams.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
                Else
                    lstQueryParams.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
                End If
            Next
            ' The WHERE clause must be complete before ORDER BY is appended on the next line.
            If lstQueryParams.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParams.ToArray, " AND ")
            ' The order is checked after the filter text is built but before the command runs, so
            ' a bad order never reaches the database.
            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameters to the SELECT statement
                cmdToExecute.Parameters.AddRange(aspParams)

                'Execute the query, fetching the result into a table
                Using adData As New SqlDataAdapter(cmdToExecute)
                    'Fill the table with the data from the DB
                    Dim dtData As New clsDtzConfiguration()
                    ' Rows come back filtered with wildcards and in the requested order.
                    adData.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let ThreadAbortExceptions propagate
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Retrieves a data row from the database's zConfiguration table based on the row's primary key.
    ''' </summary>
    ''' <param name="scConnection">The SQL Server connection to use for the database 
    ''' query.</param>
    ''' <param name="stTransaction">The SQL Server transaction in which to run the 
    ''' database query.</param>
    ''' <param name="guidConfigID">The ConfigID of the row to fetch.</param>
    ''' <returns>A strongly-typed DataTable object containing the requested data if it was
    ''' found in the database, or an empty DataTable otherwise.</returns>
    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidConfigID As Guid) As clsDtzConfiguration

        Try
            'Build the SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], " & _
                                   "[LogoPath] FROM [zConfiguration] WHERE [ConfigID] = @ConfigID"

            'Set up the command object for query execution
            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameters
                cmdToExecute.Parameters.AddWithValue("@ConfigID", guidConfigID)

                'Execute the query, fetching the result into a table
                Using adData As New SqlDataAdapter(cmdToExecute)
                    'Fill the table with the data from the DB
                    Dim dtData As New clsDtzConfiguration()
                    ' If ConfigID is unique, the table holds zero or one row. It is never Nothing.
                    adData.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let ThreadAbortExceptions propagate
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Retrieves a data row from the database's zConfiguration table based on the row's primary key.
    ''' </summary>
    ''' <param name="strOrderBy">The columns to sort by, each optionally followed by ASC or DESC.</param>
    ''' <param name="scConnection">The SQL Server connection to use for the database 
    ''' query.</param>
    ''' <param name="stTransaction">The SQL Server transaction in which to run the 
    ''' database query.</param>
    ''' <param name="guidConfigID">The ConfigID of the row to fetch.</param>
    ''' <returns>A strongly-typed DataTable object containing the requested data if it was
    ''' found in the database, or an empty DataTable otherwise.</returns>
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidConfigID As Guid) As clsDtzConfiguration

        ' The sort order is validated here too, so an invalid order throws even though a ConfigID
        ' filter leaves at most one row when ConfigID is unique.
        Try
            'Build the SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], " & _
                                   "[LogoPath] FROM [zConfiguration] WHERE [ConfigID] = @ConfigID ORDER BY " & CheckedOrderBy(strOrderBy)

            'Set up the command object for query execution
            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameters
                cmdToExecute.Parameters.AddWithValue("@ConfigID", guidConfigID)

                'Execute the query, fetching the result into a table
                Using adData As New SqlDataAdapter(cmdToExecute)
                    'Fill the table with the data from the DB
                    Dim dtData As New clsDtzConfiguration()
                    ' Fill leaves the connection in the state it found it, as in the other
                    ' methods.
                    adData.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let ThreadAbortExceptions propagate
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Retrieves all rows from the database's zConfiguration table and returns
    ''' the values stored in a strongly-typed DataSet.
    ''' </summary>
    ''' <param name="scConnection">The SQL Server connection to use for the database 
    ''' query.</param>
    ''' <param name="stTransaction">The SQL Server transaction in which to run the 
    ''' database query.</param>
    ''' <returns>A populated DataSet object (clsDszConfiguration) with the data
    ''' from the zConfiguration database.</returns>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDszConfiguration

        Try
            'Build the SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], " & _
                                   "[LogoPath] FROM [zConfiguration]"

            'Set up the command object for query execution
            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                'Execute the query, fetching the result into a data set
                Using adData As New SqlDataAdapter(cmdToExecute)
                    'Fill the data set with the data from the DB
                    Dim dsData As New clsDszConfiguration()
                    ' The name selects which table inside the data set receives the rows. The
                    ' typed data set must hold a table named exactly "zConfiguration", or Fill
                    ' adds a separate untyped table with that name.
                    adData.Fill(dsData, "zConfiguration")
                    ' The data set is returned even when it holds no rows. The caller owns it from
                    ' here on.
                    Return dsData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let ThreadAbortExceptions propagate
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Function

#End Region

End Class

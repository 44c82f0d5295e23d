' Reads rows from the Users table of a SQL Server database into typed containers: a single row, a
' typed table or a typed dataset. Each shared function builds one SELECT over the same ten
' columns. It may add a WHERE clause from a user ID or from caller-supplied SqlParameters, and an
' ORDER BY text that must first match a column-list pattern. It then opens its own connection from
' g_strConnectionString, fills through a SqlDataAdapter and returns the result. Calls share no
' state besides that connection string, so they can be made in any order, and every failure except
' a thread abort reaches the caller as an ApplicationException with the original as
' InnerException.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBUsers

    ''' <summary>
    ''' Looks up one user by ID and returns the first matching row, or Nothing when no row matches,
    ''' so callers must test for Nothing instead of catching an exception.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal guidUserID As System.Guid) As clsDrUsers

        ' Stays Nothing unless the fill below yields at least one row.
        Dim drReturn As clsDrUsers = Nothing

        Try
            ' The ID is passed as the @UserID parameter, so the Guid value is never pasted into
            ' the SQL text.
            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]" & _
                " WHERE [UserID] = @UserID"

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSelect, sqlConnection)
                    ' AddWithValue infers the parameter type from the Guid value, so it is sent as
                    ' a uniqueidentifier.
                    sqlCommand.Parameters.AddWithValue("@UserID", guidUserID)

                    Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                        Using dtReturn As New clsDtUsers

                            sqlDataAdapter.Fill(dtReturn)

                            ' Only row 0 is taken; if several rows matched, the rest are dropped
                            ' with the table when its Using block ends.
                            If dtReturn.Rows.Count > 0 Then drReturn = dtReturn.Rows(0)

                        End Using
                    End Using
                End Using

                ' Close runs only on the success path; when an exception is thrown, the enclosing
                ' Using still disposes and closes the connection.
                sqlConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown as is, so outer handlers still see its real type instead
            ' of the ApplicationException wrapper below.
            Throw

        Catch ex As Exception
            ' Every other failure, whether opening the connection, running the SELECT or filling,
            ' is rewrapped with the method and table name prefixed to the message, and the
            ' original is kept as InnerException.
            Throw New ApplicationException("clsDBUsers.GetDataRow: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try

        ' Reached only when no exception escaped, so a Nothing here means the query ran and
        ' matched no row.
        Return drReturn

    End Function

    ''' <summary>
    ''' Returns every row of Users with no filter or order; an empty table, not Nothing, means the
    ''' table holds no rows.
    ''' </summary>
    Public Shared Function GetDataTable() As clsDtUsers

        Try
            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSelect, sqlConnection)
                    Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                        ' The table is not in a Using block, because ownership passes to the
                        ' caller once it is returned.
                        Dim dtReturn As New clsDtUsers

                        sqlDataAdapter.Fill(dtReturn)

                        ' Assigning to the function name sets the return value, and the enclosing
                        ' Using blocks still dispose the adapter, command and connection as
                        ' control leaves them.
                        GetDataTable = dtReturn
                    End Using
                End Using

                sqlConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Same wrapping as in GetDataRow: thread aborts pass through above, anything else
            ' becomes an ApplicationException holding the original.
            Throw New ApplicationException("clsDBUsers.GetDataTable: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns all rows, sorted by caller-supplied ORDER BY text that must first pass the pattern
    ''' check below.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtUsers

        Try
            ' Only a comma-separated list of column names, each optionally bracketed or dotted and
            ' followed by ASC or DESC, passes, so "[LastName], [FirstName] DESC" is accepted and any
            ' other text is rejected before any SQL is built. Appending "" turns Nothing
            ' into an empty string, so Regex.IsMatch gets no null argument. An empty clause passes
            ' this check, and the server then rejects the bare ORDER BY, which reaches the caller
            ' as the wrapped ApplicationException below.
            If Not Regex.IsMatch(strOrderBy & "", "^\s*(?:(?:(?:\[[\w ]+\]|\w+)\.)*(?:\[[\w ]+\]|\w+)(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:(?:\[[\w ]+\]|\w+)\.)*(?:\[[\w ]+\]|\w+)(?:\s+(?:ASC|DESC))?)*)?\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' The ORDER BY text is spliced into the SQL as is, which is why it must match the
            ' pattern above before this point.
            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
            ' A Nothing, empty or all-blank clause passes the pattern and is skipped here, so no
            ' bare ORDER BY is ever sent and the rows come back in whatever order the server
            ' returns them.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSelect &= " ORDER BY " & strOrderBy

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSelect, sqlConnection)
                    Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dtReturn As New clsDtUsers

                        sqlDataAdapter.Fill(dtReturn)

                        GetDataTableSort = dtReturn
                    End Using
                End Using

                sqlConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' The "Invalid ORDER BY clause" exception thrown above is also inside this Try, so it
            ' is caught here and wrapped again, and the caller sees it behind the
            ' "clsDBUsers.GetDataTable: Error retrieving data..." prefix.
            Throw New ApplicationException("clsDBUsers.GetDataTable: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Filters by equality on one column per parameter, with each column name taken from the
    ''' parameter name, and returns all rows when no parameters are passed.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtUsers

        Try
            ' Collects one condition per parameter, joined into a single WHERE clause below.
            Dim lstWhere As New List(Of String)

            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

            ' Any parameter whose name fails the check throws before a connection is opened.
            For Each spParam As SqlParameter In aspParams
                ' The name doubles as both placeholder and column, so it must start with '@';
                ' "LastName" without it throws here.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim('@') strips every leading and trailing '@', so "@IsActive" gives
                ' "[IsActive] = @IsActive". The rest of the name must be an exact column of Users,
                ' or the server rejects the query.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                ' Conditions are ANDed, so @LastName and @IsActive give "WHERE [LastName] =
                ' @LastName AND [IsActive] = @IsActive"; with no parameters, no WHERE is added and
                ' every row is returned.
                strSelect &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSelect, sqlConnection)
                    ' The caller's SqlParameter objects themselves are attached to this command;
                    ' their names match the placeholders written into the WHERE clause above.
                    sqlCommand.Parameters.AddRange(aspParams)

                    Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dtReturn As New clsDtUsers

                        sqlDataAdapter.Fill(dtReturn)

                        GetDataTable = dtReturn
                    End Using
                End Using

                sqlConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataTable: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Combines the parameter-built equality WHERE clause with a checked ORDER BY, so a call can
    ''' filter and sort in a single query.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtUsers

        Try
            Dim lstWhere As New List(Of String)

            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Same pattern as GetDataTableSort(String). Here it is tested after the WHERE clause
            ' is built but still before any connection is opened, so a bad clause costs no round
            ' trip.
            If Not Regex.IsMatch(strOrderBy & "", "^\s*(?:(?:(?:\[[\w ]+\]|\w+)\.)*(?:\[[\w ]+\]|\w+)(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:(?:\[[\w ]+\]|\w+)\.)*(?:\[[\w ]+\]|\w+)(?:\s+(?:ASC|DESC))?)*)?\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' ORDER BY is appended after the WHERE clause, so the SQL stays valid in SQL order;
            ' blank or Nothing text adds nothing.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSelect &= " ORDER BY " & strOrderBy

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSelect, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)

                    Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dtReturn As New clsDtUsers

                        sqlDataAdapter.Fill(dtReturn)

                        GetDataTableSort = dtReturn
                    End Using
                End Using

                sqlConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataTable: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same as the parameter filter of GetDataTable, except that string-valued parameters match by
    ''' LIKE, letting the caller pass SQL wildcard patterns.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtUsers

        Try
            Dim lstWhere As New List(Of String)

            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The choice depends on the runtime type of Value. @LastName = "Sm%" gives
                ' "[LastName] LIKE @LastName", which matches names starting with "Sm". A string
                ' with no wildcard matches only that text.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values such as a Guid, Boolean or DBNull use plain equality;
                    ' under the default ANSI_NULLS setting a DBNull value compared with = matches
                    ' no rows.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSelect, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)

                    Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dtReturn As New clsDtUsers

                        sqlDataAdapter.Fill(dtReturn)

                        GetDataTableLike = dtReturn
                    End Using
                End Using

                sqlConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataTable: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Pattern filter of GetDataTableLike plus the checked ORDER BY of the sort overloads, built in
    ''' the same order: WHERE first, then validated ORDER BY.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtUsers

        Try
            Dim lstWhere As New List(Of String)

            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The ORDER BY text is checked after the WHERE conditions are built but before the
            ' query runs; a mismatch is rewrapped by the general catch at the end.
            If Not Regex.IsMatch(strOrderBy & "", "^\s*(?:(?:(?:\[[\w ]+\]|\w+)\.)*(?:\[[\w ]+\]|\w+)(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:(?:\[[\w ]+\]|\w+)\.)*(?:\[[\w ]+\]|\w+)(?:\s+(?:ASC|DESC))?)*)?\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSelect &= " ORDER BY " & strOrderBy

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSelect, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)

                    Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dtReturn As New clsDtUsers

                        sqlDataAdapter.Fill(dtReturn)

                        GetDataTableLikeSort = dtReturn
                    End Using
                End Using

                sqlConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataTable: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the matching rows as a table rather than a single row, so a miss yields an empty
    ''' clsDtUsers where GetDataRow returns Nothing.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal guidUserID As System.Guid) As clsDtUsers

        Try
            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]" & _
                " WHERE [UserID] = @UserID"

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSelect, sqlConnection)
                    ' The same parameter name must appear in the SELECT text above, or the server
                    ' reports an undeclared variable.
                    sqlCommand.Parameters.AddWithValue("@UserID", guidUserID)

                    Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dtReturn As New clsDtUsers

                        sqlDataAdapter.Fill(dtReturn)

                        GetDataTable = dtReturn
                    End Using
                End Using

                sqlConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataTable: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Filters by user ID and also applies a checked ORDER BY, which only matters if more than one
    ''' row carries that ID.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidUserID As System.Guid) As clsDtUsers

        Try
            ' Validated before the SELECT text is built, using the same column-list pattern as the
            ' other sort overloads.
            If Not Regex.IsMatch(strOrderBy & "", "^\s*(?:(?:(?:\[[\w ]+\]|\w+)\.)*(?:\[[\w ]+\]|\w+)(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:(?:\[[\w ]+\]|\w+)\.)*(?:\[[\w ]+\]|\w+)(?:\s+(?:ASC|DESC))?)*)?\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]" & _
                " WHERE [UserID] = @UserID"
            ' Appended after the fixed WHERE clause; for blank text the query is identical to
            ' GetDataTable(Guid).
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSelect &= " ORDER BY " & strOrderBy

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSelect, sqlConnection)
                    sqlCommand.Parameters.AddWithValue("@UserID", guidUserID)

                    Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dtReturn As New clsDtUsers

                        sqlDataAdapter.Fill(dtReturn)

                        GetDataTableSort = dtReturn
                    End Using
                End Using

                sqlConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataTable: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Like GetDataTable() but returns a typed dataset, for callers that need a DataSet rather than
    ''' a bare table.
    ''' </summary>
    Public Shared Function GetDataSet() As clsDsUsers

        Try
            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSelect, sqlConnection)
                    Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dsReturn As New clsDsUsers

                        ' The table name "Users" makes Fill load the rows into the dataset table
                        ' of that name instead of creating a new one named "Table".
                        sqlDataAdapter.Fill(dsReturn, "Users")

                        GetDataSet = dsReturn
                    End Using
                End Using

                sqlConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' The prefix names GetDataSet, which sets these failures apart from the
            ' table-returning overloads.
            Throw New ApplicationException("clsDBUsers.GetDataSet: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Dataset counterpart of GetDataTableSort(String): same pattern check and same handling of
    ''' blank order text.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsUsers

        Try
            ' A clause such as "[LastName] DESC, FirstName" passes; anything with characters
            ' outside names, brackets, dots, commas and ASC or DESC, such as "1+1", fails and is
            ' rethrown wrapped below.
            If Not Regex.IsMatch(strOrderBy & "", "^\s*(?:(?:(?:\[[\w ]+\]|\w+)\.)*(?:\[[\w ]+\]|\w+)(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:(?:\[[\w ]+\]|\w+)\.)*(?:\[[\w ]+\]|\w+)(?:\s+(?:ASC|DESC))?)*)?\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSelect &= " ORDER BY " & strOrderBy

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSelect, sqlConnection)
                    Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dsReturn As New clsDsUsers

                        ' Filled into the "Users" table of the dataset, so rows arrive in the
                        ' server's order for the validated ORDER BY.
                        sqlDataAdapter.Fill(dsReturn, "Users")

                        GetDataSetSort = dsReturn
                    End Using
                End Using

                sqlConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataSet: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Dataset counterpart of GetDataTable(ParamArray SqlParameter()): equality conditions joined
    ''' by AND, and every row when no parameters are given.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsUsers

        Try
            Dim lstWhere As New List(Of String)

            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Same rule as the table overloads: "@UserName" becomes "[UserName] = @UserName",
                ' so the name must match a column exactly.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSelect, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)

                    Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dsReturn As New clsDsUsers

                        sqlDataAdapter.Fill(dsReturn, "Users")

                        ' The dataset is returned to the caller undisposed; only the command,
                        ' adapter and connection are disposed on the way out.
                        GetDataSet = dsReturn
                    End Using
                End Using

                sqlConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataSet: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Dataset form of the filtered, sorted query: parameter-built equality WHERE clause, then the
    ''' checked ORDER BY.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsUsers

        Try
            Dim lstWhere As New List(Of String)

            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' A rejected clause throws here, before the connection opens, and reaches the caller
            ' wrapped with the GetDataSet prefix.
            If Not Regex.IsMatch(strOrderBy & "", "^\s*(?:(?:(?:\[[\w ]+\]|\w+)\.)*(?:\[[\w ]+\]|\w+)(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:(?:\[[\w ]+\]|\w+)\.)*(?:\[[\w ]+\]|\w+)(?:\s+(?:ASC|DESC))?)*)?\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSelect &= " ORDER BY " & strOrderBy

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSelect, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)

                    Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dsReturn As New clsDsUsers

                        ' Filled through the command carrying the caller's parameters, into the
                        ' "Users" table of the dataset.
                        sqlDataAdapter.Fill(dsReturn, "Users")

                        GetDataSetSort = dsReturn
                    End Using
                End Using

                sqlConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataSet: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try

    End Function

End Class

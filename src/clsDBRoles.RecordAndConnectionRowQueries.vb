' Builds and runs SELECT queries against the Roles table for its RoleID, Description and SortOrder
' columns, and returns the result as a typed data set, a typed table or a single typed row.
' Filters come from SqlParameter objects whose names, minus the '@', are used as column names.
' Each becomes an equality test, or a LIKE test for string values in the Like variants, and all
' are joined with AND. Optional caller text becomes an ORDER BY clause after passing
' ValidateRolesOrderBy. Data set methods open and close their own connection from the shared
' g_strConnectionString, while row and table methods run on a connection the caller supplies.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBRoles

    ''' <summary>
    '''   Rejects ORDER BY clauses that contain statement separators, comments or quotes.
    ''' </summary>
    ''' <param name="strOrderBy">An SQL "ORDER BY" clause.</param>
    ''' <returns>The unchanged clause.</returns>
    Private Shared Function ValidateRolesOrderBy(strOrderBy As String) As String
        ' Nothing passes straight through, and any clause containing a semicolon, a single quote,
        ' a double dash or a slash-star is refused. Callers here only reach this after checking
        ' that the clause is non-blank. Because the call sits inside their Try, the exception
        ' raised here reaches their caller wrapped in a second ApplicationException carrying that
        ' method's error prefix.
        If strOrderBy IsNot Nothing AndAlso (strOrderBy.Contains(";") OrElse strOrderBy.Contains("'") OrElse strOrderBy.Contains("--") OrElse strOrderBy.Contains("/*")) Then
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' The clause is returned exactly as given, neither trimmed nor rewritten, so "[SortOrder]
        ' DESC" or "[SortOrder], [Description]" is spliced into the SQL text verbatim.
        Return strOrderBy
    End Function

    ''' <summary>
    '''   Retrieves a filtered and sorted data set from the database.
    ''' </summary>
    ''' <param name="strOrderBy">An SQL "ORDER BY" clause.</param>
    ''' <returns>A <see cref="clsDsRoles" /> instance.</returns>
    ''' <remarks>Use the <c>aspParams</c> parameter to specify filter criteria.</remarks>
    Public Overloads Shared Function GetDataSetSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As clsDsRoles
        ' The WHERE text is built from the parameter names before the ORDER BY is appended,
        ' because SQL requires WHERE to precede ORDER BY. The same parameter objects then carry
        ' the values, so only names appear in the SQL text.
        Try
            Dim lstrWhere As New List(Of String)
            Dim lstrSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"

            For Each lprmParam As SqlParameter In aspParams
                ' A name without the leading '@' would leave the column reference with no matching
                ' placeholder, so it is refused before any SQL runs. An empty name fails this test
                ' too.
                If Not lprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lprmParam.ParameterName)
                End If
                ' Trim strips '@' from both ends, so "@Description" yields "[Description] =
                ' @Description". Because the column is taken from the parameter name, each
                ' parameter must be named after a Roles column.
                lstrWhere.Add("[" & lprmParam.ParameterName.Trim("@"c) & "] = " & lprmParam.ParameterName)
            Next

            ' With no parameters there is no WHERE and every row is returned. With @RoleID and
            ' @SortOrder the clause reads "WHERE [RoleID] = @RoleID AND [SortOrder] = @SortOrder".
            If lstrWhere.Count > 0 Then lstrSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
            ' Nothing, empty or whitespace-only text adds no ORDER BY, which leaves the row order
            ' to the server.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then lstrSQL &= " ORDER BY " & ValidateRolesOrderBy(strOrderBy)

            ' Each call opens its own connection from the shared connection string. The Using
            ' blocks dispose the command, adapter and connection even when Fill throws.
            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(lstrSQL, sqlConnection)
                    ' AddRange attaches the caller's own SqlParameter objects. ADO.NET refuses a
                    ' parameter already held by another command's collection, so callers pass
                    ' fresh parameter objects on each call.
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        ' The function name serves as the return variable. The typed data set is
                        ' created just before Fill, which loads it under the table name "Roles".
                        GetDataSetSort = New clsDsRoles
                        sqlAdapter.Fill(GetDataSetSort, "Roles")
                    End Using
                End Using
                sqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so that it is not converted into an
            ' ApplicationException.
            Throw
        Catch ex As Exception
            ' Every other error, including the parameter-name and ORDER BY checks above, is
            ' wrapped with the original kept as the inner exception. The message prefix names
            ' GetDataSet.
            Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    '''   Retrieves a filtered data set from the database, using the LIKE operator instead of equality comparison for all string columns.
    ''' </summary>
    ''' <returns>A <see cref="clsDsRoles" /> instance.</returns>
    ''' <remarks>Use the <c>aspParams</c> parameter to specify filter criteria.</remarks>
    Public Overloads Shared Function GetDataSetLike(ParamArray aspParams() As SqlParameter) As clsDsRoles
        ' Works like the parameter overload of GetDataSetSort, except that string values are
        ' compared with LIKE and no ORDER BY can be given.
        Try
            Dim lstrWhere As New List(Of String)
            Dim lstrSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"

            For Each lprmParam As SqlParameter In aspParams
                If Not lprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lprmParam.ParameterName)
                End If
                ' Only a String value selects LIKE, while Guids, numbers, DBNull and other values
                ' keep plain equality. The caller supplies any wildcards in the value itself. A
                ' Value of "Adm%" on @Description gives "[Description] LIKE @Description" and
                ' matches descriptions that start with "Adm", while "Admin" with no wildcard
                ' matches only that text.
                If TypeOf (lprmParam.Value) Is [String] Then
                    lstrWhere.Add("[" & lprmParam.ParameterName.Trim("@"c) & "] LIKE " & lprmParam.ParameterName)
                Else
                    lstrWhere.Add("[" & lprmParam.ParameterName.Trim("@"c) & "] = " & lprmParam.ParameterName)
                End If
            Next

            ' The conditions are joined with AND. An empty parameter list leaves out the WHERE and
            ' returns all roles.
            If lstrWhere.Count > 0 Then lstrSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(lstrSQL, sqlConnection)
                    ' The values reach the server only through these parameter objects, since the
                    ' SQL text holds just their names.
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        GetDataSetLike = New clsDsRoles
                        sqlAdapter.Fill(GetDataSetLike, "Roles")
                    End Using
                End Using
                sqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures are wrapped with the same GetDataSet prefix as the other data set
            ' overloads.
            Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    '''   Retrieves a filtered and sorted data set from the database, using the LIKE operator instead of equality comparison for all string columns.
    ''' </summary>
    ''' <param name="strOrderBy">An SQL "ORDER BY" clause.</param>
    ''' <returns>A <see cref="clsDsRoles" /> instance.</returns>
    ''' <remarks>Use the <c>aspParams</c> parameter to specify filter criteria.</remarks>
    Public Overloads Shared Function GetDataSetLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As clsDsRoles
        ' Combines the LIKE filtering of GetDataSetLike with the ORDER BY handling of
        ' GetDataSetSort. The WHERE text is finished before any ORDER BY is appended.
        Try
            Dim lstrWhere As New List(Of String)
            Dim lstrSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"

            For Each lprmParam As SqlParameter In aspParams
                If Not lprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lprmParam.ParameterName)
                End If
                ' Mixed filters work per parameter. @Description with "%user%" and @SortOrder with
                ' 3 give "[Description] LIKE @Description AND [SortOrder] = @SortOrder".
                If TypeOf (lprmParam.Value) Is [String] Then
                    lstrWhere.Add("[" & lprmParam.ParameterName.Trim("@"c) & "] LIKE " & lprmParam.ParameterName)
                Else
                    lstrWhere.Add("[" & lprmParam.ParameterName.Trim("@"c) & "] = " & lprmParam.ParameterName)
                End If
            Next

            If lstrWhere.Count > 0 Then lstrSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")
            ' The clause is checked by ValidateRolesOrderBy only when it is non-blank. Otherwise
            ' the result is unordered.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then lstrSQL &= " ORDER BY " & ValidateRolesOrderBy(strOrderBy)

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(lstrSQL, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        GetDataSetLikeSort = New clsDsRoles
                        sqlAdapter.Fill(GetDataSetLikeSort, "Roles")
                    End Using
                End Using
                sqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' A refused ORDER BY shows up here as an inner exception under the GetDataSet prefix.
            Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    '''   Retrieves a data set from the database.
    ''' </summary>
    ''' <returns>A <see cref="clsDsRoles" /> instance.</returns>
    Public Overloads Shared Function GetDataSet(
                        guidRoleID As Guid
                    ) As clsDsRoles
        ' The query is fixed on RoleID. AddWithValue infers the parameter type from the Guid
        ' value.
        Try
            Dim lstrSQL As String = "SELECT [RoleID], [Description], [SortOrder]" _
                                & " FROM [Roles]" _
                                & " WHERE [RoleID] = @RoleID"

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(lstrSQL, sqlConnection)
                    sqlCommand.Parameters.AddWithValue("@RoleID", guidRoleID)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        GetDataSet = New clsDsRoles
                        ' When no row has this RoleID, the returned data set holds an empty Roles
                        ' table rather than being Nothing.
                        sqlAdapter.Fill(GetDataSet, "Roles")
                    End Using
                End Using
                sqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    '''   Retrieves a sorted data set from the database.
    ''' </summary>
    ''' <param name="strOrderBy">An SQL "ORDER BY" clause.</param>
    ''' <returns>A <see cref="clsDsRoles" /> instance.</returns>
    Public Overloads Shared Function GetDataSetSort(
                        strOrderBy As String,
                        guidRoleID As Guid
                    ) As clsDsRoles
        ' A Guid as the second argument selects this overload rather than the ParamArray one,
        ' since a Guid is not a SqlParameter.
        Try
            Dim lstrSQL As String = "SELECT [RoleID], [Description], [SortOrder]" _
                                & " FROM [Roles]" _
                                & " WHERE [RoleID] = @RoleID"
            ' The ORDER BY follows the fixed WHERE on RoleID and is added only for non-blank text
            ' that passes validation.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then lstrSQL &= " ORDER BY " & ValidateRolesOrderBy(strOrderBy)

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(lstrSQL, sqlConnection)
                    sqlCommand.Parameters.AddWithValue("@RoleID", guidRoleID)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        GetDataSetSort = New clsDsRoles
                        sqlAdapter.Fill(GetDataSetSort, "Roles")
                    End Using
                End Using
                sqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    '''   Retrieves a data set from the database.
    ''' </summary>
    ''' <returns>A <see cref="clsDsRoles" /> instance.</returns>
    Public Overloads Shared Function GetRecord(
                        guidRoleID As Guid
                    ) As clsDsRoles
        ' Runs the same query as GetDataSet(Guid) and differs only in the method name used in its
        ' error message.
        Try
            Dim lstrSQL As String = "SELECT [RoleID], [Description], [SortOrder]" _
                                & " FROM [Roles]" _
                                & " WHERE [RoleID] = @RoleID"

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(lstrSQL, sqlConnection)
                    sqlCommand.Parameters.AddWithValue("@RoleID", guidRoleID)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        GetRecord = New clsDsRoles
                        ' The result may hold zero rows, so callers test the Roles table's row
                        ' count rather than testing for Nothing.
                        sqlAdapter.Fill(GetRecord, "Roles")
                    End Using
                End Using
                sqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRoles.GetRecord: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    '''   Retrieves a filtered data set from the database.
    ''' </summary>
    ''' <returns>A <see cref="clsDsRoles" /> instance.</returns>
    ''' <remarks>Use the <c>aspParams</c> parameter to specify filter criteria.</remarks>
    Public Overloads Shared Function GetRecord(ParamArray aspParams() As SqlParameter) As clsDsRoles
        ' Builds the same equality filter as the parameter overload of GetDataSetSort, without
        ' ordering. The returned data set can hold many rows when the filter does not single one
        ' out.
        Try
            Dim lstrWhere As New List(Of String)
            Dim lstrSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"

            For Each lprmParam As SqlParameter In aspParams
                If Not lprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lprmParam.ParameterName)
                End If
                ' "@RoleID" becomes "[RoleID] = @RoleID". A name that is not a Roles column makes
                ' the server reject the query, and that error is wrapped below.
                lstrWhere.Add("[" & lprmParam.ParameterName.Trim("@"c) & "] = " & lprmParam.ParameterName)
            Next

            If lstrWhere.Count > 0 Then lstrSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(lstrSQL, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        GetRecord = New clsDsRoles
                        sqlAdapter.Fill(GetRecord, "Roles")
                    End Using
                End Using
                sqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures are wrapped with the GetRecord prefix, keeping the original as the inner
            ' exception.
            Throw New ApplicationException("clsDBRoles.GetRecord: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    '''   Retrieves a filtered data set from the database, using the LIKE operator instead of equality comparison for all string columns.
    ''' </summary>
    ''' <returns>A <see cref="clsDsRoles" /> instance.</returns>
    ''' <remarks>Use the <c>aspParams</c> parameter to specify filter criteria.</remarks>
    Public Overloads Shared Function GetRecordLike(ParamArray aspParams() As SqlParameter) As clsDsRoles
        ' Gives the LIKE behaviour of GetDataSetLike under the GetRecord name and error prefix.
        Try
            Dim lstrWhere As New List(Of String)
            Dim lstrSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"

            For Each lprmParam As SqlParameter In aspParams
                If Not lprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lprmParam.ParameterName)
                End If
                ' A String value gets LIKE and every other value gets "=". Without a '%' or '_' in
                ' the value, LIKE matches only the literal text.
                If TypeOf (lprmParam.Value) Is [String] Then
                    lstrWhere.Add("[" & lprmParam.ParameterName.Trim("@"c) & "] LIKE " & lprmParam.ParameterName)
                Else
                    lstrWhere.Add("[" & lprmParam.ParameterName.Trim("@"c) & "] = " & lprmParam.ParameterName)
                End If
            Next

            If lstrWhere.Count > 0 Then lstrSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(lstrSQL, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        GetRecordLike = New clsDsRoles
                        sqlAdapter.Fill(GetRecordLike, "Roles")
                    End Using
                End Using
                sqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures report the GetRecord prefix, although this is the Like variant.
            Throw New ApplicationException("clsDBRoles.GetRecord: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    '''   Retrieves a data row from the database, using an existing open connection.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="SqlConnection" /> instance to use.</param>
    ''' <returns>A <see cref="clsDBRoles.clsDrRoles" /> instance.</returns>
    ''' <remarks>The caller is responsible for opening and closing the connection.</remarks>
    Public Overloads Shared Function GetDataRow(
                        scConnection As SqlConnection
                    ) As clsDrRoles
        ' The row starts as Nothing, so an empty table makes the method return Nothing instead of
        ' failing.
        Dim lkdrRow As clsDrRoles = Nothing
        Try
            ' There is no WHERE and no ORDER BY, so the row returned is whichever role the server
            ' sends first.
            Dim lstrSQL As String = "SELECT [RoleID], [Description], [SortOrder]" _
                                & " FROM [Roles]"

            ' The caller's connection is used as given. If it is closed, SqlDataAdapter.Fill opens
            ' it and closes it again afterwards, and this method itself never closes it.
            Using sqlCommand As New SqlCommand(lstrSQL, scConnection)
                Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                    Using sqlData As New clsDtRoles
                        sqlAdapter.Fill(sqlData)
                        ' Only the first row is kept. The table is disposed when its Using block
                        ' ends, but the row object returned here is still reached through this
                        ' reference.
                        If sqlData.Rows.Count > 0 Then
                            lkdrRow = sqlData.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRoles.GetDataRow: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try

        ' The return sits after the Try so that both the found and the Nothing result leave
        ' through one place.
        Return lkdrRow
    End Function

    ''' <summary>
    '''   Retrieves a filtered data row from the database, using an existing open connection.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="SqlConnection" /> instance to use.</param>
    ''' <returns>A <see cref="clsDBRoles.clsDrRoles" /> instance.</returns>
    ''' <remarks>The caller is responsible for opening and closing the connection.  Use the <c>aspParams</c> parameter to specify filter criteria.</remarks>
    Public Overloads Shared Function GetDataRow(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDrRoles
        ' Nothing is returned when no row matches the filter.
        Dim lkdrRow As clsDrRoles = Nothing
        Try
            Dim lstrWhere As New List(Of String)
            Dim lstrSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"

            ' The caller's parameters must start with '@', exactly as in the data set methods. The
            ' check runs before the caller's connection is touched.
            For Each lprmParam As SqlParameter In aspParams
                If Not lprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lprmParam.ParameterName)
                End If
                ' Equality only. With @Description "Admin" the query keeps rows whose Description
                ' equals that text.
                lstrWhere.Add("[" & lprmParam.ParameterName.Trim("@"c) & "] = " & lprmParam.ParameterName)
            Next

            If lstrWhere.Count > 0 Then lstrSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")

            ' The command runs on the caller's connection. Opening, closing and any transaction
            ' stay with the caller.
            Using sqlCommand As New SqlCommand(lstrSQL, scConnection)
                sqlCommand.Parameters.AddRange(aspParams)
                Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                    Using sqlData As New clsDtRoles
                        sqlAdapter.Fill(sqlData)
                        ' When several rows match, only the first in server order is returned,
                        ' since there is no ORDER BY.
                        If sqlData.Rows.Count > 0 Then
                            lkdrRow = sqlData.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRoles.GetDataRow: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try

        Return lkdrRow
    End Function

    ''' <summary>
    '''   Retrieves a filtered data row from the database, using an existing open connection, using the LIKE operator instead of equality comparison for all string columns.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="SqlConnection" /> instance to use.</param>
    ''' <returns>A <see cref="clsDBRoles.clsDrRoles" /> instance.</returns>
    ''' <remarks>The caller is responsible for opening and closing the connection.  Use the <c>aspParams</c> parameter to specify filter criteria.</remarks>
    Public Overloads Shared Function GetDataRowLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDrRoles
        ' Nothing is returned when no row matches.
        Dim lkdrRow As clsDrRoles = Nothing
        Try
            Dim lstrWhere As New List(Of String)
            Dim lstrSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"

            For Each lprmParam As SqlParameter In aspParams
                If Not lprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lprmParam.ParameterName)
                End If
                ' String values use LIKE, so a value of "%" on @Description matches any non-null
                ' description and the first such row is returned.
                If TypeOf (lprmParam.Value) Is [String] Then
                    lstrWhere.Add("[" & lprmParam.ParameterName.Trim("@"c) & "] LIKE " & lprmParam.ParameterName)
                Else
                    lstrWhere.Add("[" & lprmParam.ParameterName.Trim("@"c) & "] = " & lprmParam.ParameterName)
                End If
            Next

            If lstrWhere.Count > 0 Then lstrSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")

            Using sqlCommand As New SqlCommand(lstrSQL, scConnection)
                sqlCommand.Parameters.AddRange(aspParams)
                Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                    Using sqlData As New clsDtRoles
                        sqlAdapter.Fill(sqlData)
                        If sqlData.Rows.Count > 0 Then
                            lkdrRow = sqlData.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures are wrapped under the GetDataRow prefix, the same one the equality
            ' overloads use.
            Throw New ApplicationException("clsDBRoles.GetDataRow: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try

        Return lkdrRow
    End Function

    ''' <summary>
    '''   Retrieves a data row from the database.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="SqlConnection" /> instance to use.</param>
    ''' <returns>A <see cref="clsDBRoles.clsDrRoles" /> instance.</returns>
    ''' <remarks>The caller is responsible for opening and closing the connection.</remarks>
    Public Overloads Shared Function GetDataRow(
                        scConnection As SqlConnection,
                        guidRoleID As Guid
                    ) As clsDrRoles
        ' Nothing is returned when no row has this RoleID.
        Dim lkdrRow As clsDrRoles = Nothing
        Try
            Dim lstrSQL As String = "SELECT [RoleID], [Description], [SortOrder]" _
                                & " FROM [Roles]" _
                                & " WHERE [RoleID] = @RoleID"

            Using sqlCommand As New SqlCommand(lstrSQL, scConnection)
                ' The Guid travels as a typed parameter, never as SQL text.
                sqlCommand.Parameters.AddWithValue("@RoleID", guidRoleID)
                Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                    Using sqlData As New clsDtRoles
                        sqlAdapter.Fill(sqlData)
                        If sqlData.Rows.Count > 0 Then
                            ' If more than one row shares the RoleID, only the first in server
                            ' order is returned.
                            lkdrRow = sqlData.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRoles.GetDataRow: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try

        Return lkdrRow
    End Function

    ''' <summary>
    '''   Retrieves a data table from the database, using an existing open connection.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="SqlConnection" /> instance to use.</param>
    ''' <returns>A <see cref="clsDBRoles.clsDtRoles" /> instance.</returns>
    ''' <remarks>The caller is responsible for opening and closing the connection.</remarks>
    Public Overloads Shared Function GetDataTable(
                        scConnection As SqlConnection
                    ) As clsDtRoles
        ' Returns every role as a typed table, in no guaranteed order. The caller owns the
        ' returned table.
        Try
            Dim lstrSQL As String = "SELECT [RoleID], [Description], [SortOrder]" _
                                & " FROM [Roles]"

            ' Runs on the caller's connection, which this method leaves open or closed as it found
            ' it.
            Using sqlCommand As New SqlCommand(lstrSQL, scConnection)
                Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                    ' The table is created just before Fill. If Fill throws, the caller receives
                    ' the wrapped exception and no table.
                    GetDataTable = New clsDtRoles
                    sqlAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors are wrapped with the GetDataTable prefix, keeping the original as the inner
            ' exception.
            Throw New ApplicationException("clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

End Class

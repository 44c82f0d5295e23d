' Reads and updates rows of the UserPrivilages table through ADO.NET, covering the columns
' UserPrivilagesID, UserID, RoleID, CreateDate and ModifiedDate. The two Update overloads run on a
' connection and optional transaction that the caller supplies, so they can take part in the
' caller's unit of work. Every read opens and closes its own connection from g_strConnectionString
' and fills the typed table clsDtUserPrivilages through a SqlDataAdapter. The GetDataRow methods
' return the first row cast to clsDrUserPrivilages, or Nothing, while the GetDataTable methods
' return the whole table. The ParamArray overloads turn each parameter name, minus its '@', into a
' column name and join the resulting conditions into the SQL text, so parameter names must match
' column names. Every method rethrows ThreadAbortException unchanged and wraps any other failure
' in an ApplicationException that names the method and keeps the original as InnerException.
Partial Friend NotInheritable Class clsDBUserPrivilages

#Region "Methods: public"

    ''' <summary>
    ''' Updates a record in the UserPrivilages table.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object, or Null.</param>
    ''' <param name="guidUserID">A Nullable(Of Guid) object.</param>
    ''' <param name="guidRoleID">A Nullable(Of Guid) object.</param>
    ''' <param name="dtCreateDate">A Nullable(Of DateTime) object.</param>
    ''' <param name="dtModifiedDate">A Nullable(Of DateTime) object.</param>
    Public Overloads Shared Sub Update( _
                                        ByVal scConnection As SqlClient.SqlConnection, _
                                        ByVal stTransaction As SqlClient.SqlTransaction, _
                                        ByVal guidUserPrivilagesID As System.Guid, _
                                        ByVal guidUserID As System.Nullable(Of System.Guid), _
                                        ByVal guidRoleID As System.Nullable(Of System.Guid), _
                                        ByVal dtCreateDate As System.Nullable(Of DateTime), _
                                        ByVal dtModifiedDate As System.Nullable(Of DateTime) _
                                        )

        Dim strSQL As String

        Try

            ' Every column except the key is overwritten, so a Nothing argument clears that column
            ' to NULL rather than leaving it unchanged; to change only some columns, use the
            ' ParamArray overload.
            strSQL = "UPDATE [UserPrivilages] " & _
                     "SET [UserID] = @UserID, " & _
                         "[RoleID] = @RoleID, " & _
                         "[CreateDate] = @CreateDate, " & _
                         "[ModifiedDate] = @ModifiedDate " & _
                     "WHERE [UserPrivilagesID] = @UserPrivilagesID"

            ' Passing the caller's transaction ties the command to it; when stTransaction is
            ' Nothing the command runs outside any transaction. scConnection must already be open,
            ' because this method never opens it.
            Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                With scmCommand

                    ' The key is always supplied and is the only column in the WHERE clause, so
                    ' only rows with this UserPrivilagesID value change.
                    .Parameters.Add("@UserPrivilagesID", SqlDbType.UniqueIdentifier).Value = guidUserPrivilagesID
                    ' A Nullable without a value is sent as DBNull.Value, because a parameter
                    ' whose Value is Nothing counts as not supplied; for example guidUserID =
                    ' Nothing writes NULL into UserID.
                    If Not guidUserID.HasValue Then
                        .Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        ' With a value, the Nullable is boxed as its underlying Guid, which
                        ' matches the UniqueIdentifier type declared for the parameter.
                        .Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                    End If

                    If Not guidRoleID.HasValue Then
                        .Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        .Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                    End If

                    ' Both dates are declared as SqlDbType.DateTime, so their values must fit that
                    ' SQL type's range; the same Nothing-to-DBNull rule applies to each.
                    If Not dtCreateDate.HasValue Then
                        .Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = dtCreateDate
                    End If

                    If Not dtModifiedDate.HasValue Then
                        .Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    ' The affected-row count is ignored, so an ID that matches no row completes
                    ' without error.
                    .ExecuteNonQuery()

                End With
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unwrapped so that callers and the runtime still see the
            ' abort itself.
            Throw

        Catch ex As Exception

            ' Any other failure, including SQL errors and a connection that is not open, is
            ' wrapped with the method and table name, and the original stays reachable as
            ' InnerException.
            Throw New ApplicationException("clsDBUserPrivilages.Update: Error updating record in table ""UserPrivilages"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the UserPrivilages table.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object, or Null.</param>
    ''' <param name="aspParams">One or more SqlParameter objects, passed as an array, which set the fields to be updated and provide the primary key of the record to be updated.</param>
    Public Overloads Shared Sub Update( _
                                        ByVal scConnection As SqlClient.SqlConnection, _
                                        ByVal stTransaction As SqlClient.SqlTransaction, _
                                        ByVal guidUserPrivilagesID As System.Guid, _
                                        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                                        )

        ' Collects one "[column] = @name" fragment per caller parameter for the SET list.
        Dim aList As New List(Of String)
        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter

        Try

            ' Each parameter both names the column to set and carries its value, so the caller
            ' decides which columns change, and all other columns keep their stored values.
            For Each spParam In aspParams

                ' A name without a leading '@' is refused before any SQL is built, because the
                ' name serves both as the placeholder in the text and as the source of the column
                ' name.
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Stripping the '@' gives the column name; for example, a parameter "@RoleID"
                ' yields "[RoleID] = @RoleID".
                aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

            Next

            ' With parameters "@RoleID" and "@ModifiedDate" the statement becomes "UPDATE
            ' [UserPrivilages] SET [RoleID] = @RoleID, [ModifiedDate] = @ModifiedDate WHERE
            ' [UserPrivilagesID] = @UserPrivilagesID".
            strSQL = "UPDATE [UserPrivilages] " & _
                     "SET " & String.Join(", ", aList.ToArray()) & " " & _
                     "WHERE [UserPrivilagesID] = @UserPrivilagesID"

            Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                With scmCommand
                    ' The key parameter is added here, so callers pass only the columns to set.
                    .Parameters.Add("@UserPrivilagesID", SqlDbType.UniqueIdentifier).Value = guidUserPrivilagesID
                    ' The caller's own SqlParameter objects go into this command's collection; a
                    ' parameter can belong to only one collection at a time, so objects still held
                    ' by another command cannot be passed.
                    .Parameters.AddRange(aspParams)
                    ' Runs inside the caller's transaction when one is given; as in the typed
                    ' overload, an ID with no matching row is not reported.
                    .ExecuteNonQuery()
                End With
            End Using
        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBUserPrivilages.Update: Error updating record in table ""UserPrivilages"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Gets a single record from the UserPrivilages table.
    ''' </summary>
    ''' <remarks>
    ''' This method returns the first record in the UserPrivilages table.
    ''' </remarks>
    ''' <returns>A clsDrUserPrivilages object.</returns>
    Public Overloads Shared Function GetDataRow() As clsDrUserPrivilages

        ' Stays Nothing when the query returns no rows, which is how callers detect that no record
        ' exists.
        Dim drReturn As clsDrUserPrivilages = Nothing
        Dim strSQL As String

        Try

            ' The query has no WHERE or ORDER BY, so the row returned is simply the first one the
            ' server sends, and the query does not fix which row that is.
            strSQL = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                     "FROM [UserPrivilages]"

            ' Reads open a private connection instead of taking one from the caller, so they never
            ' join a caller's transaction.
            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                With scnConnection

                    .Open()

                    Using scmCommand As New SqlClient.SqlCommand(strSQL, scnConnection)
                        With scmCommand

                            Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                                With sdaAdapter

                                    ' The typed table defines the columns and row type, which is
                                    ' what lets Rows(0) be cast to clsDrUserPrivilages below.
                                    Using dtTable As New clsDtUserPrivilages()
                                        With dtTable

                                            ' Fill loads every row of the table into memory, even
                                            ' though only the first one is kept.
                                            sdaAdapter.Fill(dtTable)

                                            ' Only row 0 is kept; an empty result leaves drReturn
                                            ' as Nothing.
                                            If .Rows.Count > 0 Then _
                                                drReturn = CType(.Rows(0), clsDrUserPrivilages)

                                        End With
                                    End Using

                                End With
                            End Using

                        End With
                    End Using

                    ' Closes the connection explicitly before the Using block disposes it;
                    ' disposing would also close it.
                    .Close()

                End With
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Failures in opening, querying or casting are all reported through this one wrapper.
            Throw New ApplicationException("clsDBUserPrivilages.GetDataRow: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

        Return drReturn

    End Function

    ''' <summary>
    ''' Gets a single record from the UserPrivilages table.
    ''' </summary>
    ''' <param name="aspParams">One or more SqlParameter objects, passed as an array, which select the requested record.</param>
    ''' <returns>A clsDrUserPrivilages object.</returns>
    Public Overloads Shared Function GetDataRow( _
                                                ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                                                ) As clsDrUserPrivilages

        Dim drReturn As clsDrUserPrivilages = Nothing
        Dim aList As List(Of String)
        Dim spParam As SqlClient.SqlParameter
        Dim strSQL As String

        Try

            aList = New List(Of String)
            strSQL = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                     "FROM [UserPrivilages]"


            ' Each parameter becomes an equality test on the column named after it; for example,
            ' "@UserID" gives "[UserID] = @UserID".
            For Each spParam In aspParams

                ' Checked inside the loop, before any connection is opened, so a misnamed
                ' parameter fails without touching the database.
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Trim removes '@' from both ends of the name, so the column is the parameter name
                ' without its prefix.
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' Conditions are joined with AND, so a row must match every parameter. With no
            ' parameters there is no WHERE clause, and the first row of the whole table is
            ' returned, as in the parameterless overload.
            If aList.Count > 0 Then _
                strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")

            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                With scnConnection

                    .Open()

                    Using scmCommand As New SqlClient.SqlCommand(strSQL, scnConnection)
                        With scmCommand

                            ' Parameters are added after the text is built, so each placeholder in
                            ' the WHERE clause binds to the caller's object of the same name.
                            .Parameters.AddRange(aspParams)

                            Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                                With sdaAdapter

                                    Using dtTable As New clsDtUserPrivilages()
                                        With dtTable

                                            ' Every matching row is loaded but only the first is
                                            ' returned; if several rows match, which one comes
                                            ' first is not fixed, because the query has no ORDER
                                            ' BY.
                                            sdaAdapter.Fill(dtTable)

                                            If .Rows.Count > 0 Then _
                                                drReturn = CType(.Rows(0), clsDrUserPrivilages)

                                        End With
                                    End Using

                                End With
                            End Using

                        End With
                    End Using

                    .Close()

                End With
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBUserPrivilages.GetDataRow: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

        ' Nothing means no row matched the parameters.
        Return drReturn

    End Function

    ''' <summary>
    ''' Gets a single record from the UserPrivilages table.
    ''' </summary>
    ''' <param name="aspParams">One or more SqlParameter objects, passed as an array, which select the requested record.</param>
    ''' <returns>A clsDrUserPrivilages object.</returns>
    Public Overloads Shared Function GetDataRowLike( _
                                                ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                                                ) As clsDrUserPrivilages

        Dim drReturn As clsDrUserPrivilages = Nothing
        Dim aList As List(Of String)
        Dim spParam As SqlClient.SqlParameter
        Dim strSQL As String

        Try

            aList = New List(Of String)
            strSQL = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                     "FROM [UserPrivilages]"


            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Only String values use LIKE, so the caller supplies any wildcards inside the
                ' value. A value "ab%" gives "[col] LIKE @col" and matches text starting with ab,
                ' while a Guid or DateTime value still gives an equality test.
                If TypeOf (spParam.Value) Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values, including DBNull, fall through to an '=' test.
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            ' The conditions are joined with AND, mixing the LIKE and '=' tests chosen above.
            If aList.Count > 0 Then _
                strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")

            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                With scnConnection

                    .Open()

                    Using scmCommand As New SqlClient.SqlCommand(strSQL, scnConnection)
                        With scmCommand

                            ' The value's own type decides both the operator chosen above and how
                            ' the parameter is sent, so a date passed as a String is compared with
                            ' LIKE rather than '='.
                            .Parameters.AddRange(aspParams)

                            Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                                With sdaAdapter

                                    Using dtTable As New clsDtUserPrivilages()
                                        With dtTable

                                            ' Only the first matching row is returned; with
                                            ' wildcards several rows may match, and the query sets
                                            ' no order among them.
                                            sdaAdapter.Fill(dtTable)

                                            If .Rows.Count > 0 Then _
                                                drReturn = CType(.Rows(0), clsDrUserPrivilages)

                                        End With
                                    End Using

                                End With
                            End Using

                        End With
                    End Using

                    .Close()

                End With
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBUserPrivilages.GetDataRow: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

        ' Nothing when no row matches the pattern.
        Return drReturn

    End Function

    ''' <summary>
    ''' Gets a single record from the UserPrivilages table.
    ''' </summary>
    ''' <param name="guidUserPrivilagesID">The primary key value.</param>
    ''' <returns>A clsDrUserPrivilages object.</returns>
    Public Overloads Shared Function GetDataRow( _
                                                ByVal guidUserPrivilagesID As System.Guid _
                                                ) As clsDrUserPrivilages

        Dim drReturn As clsDrUserPrivilages = Nothing
        Dim strSQL As String

        Try

            ' Filters on the UserPrivilagesID column, the same column the Update methods use in
            ' their WHERE clause.
            strSQL = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                     "FROM [UserPrivilages] " & _
                     "WHERE [UserPrivilagesID] = @UserPrivilagesID"

            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                With scnConnection

                    .Open()

                    Using scmCommand As New SqlClient.SqlCommand(strSQL, scnConnection)
                        With scmCommand

                            ' AddWithValue infers the SQL type from the Guid, giving
                            ' UniqueIdentifier, the same type the Update methods declare
                            ' explicitly.
                            .Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)

                            Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                                With sdaAdapter

                                    Using dtTable As New clsDtUserPrivilages()
                                        With dtTable

                                            sdaAdapter.Fill(dtTable)

                                            ' An ID with no row leaves the result Nothing rather
                                            ' than throwing.
                                            If .Rows.Count > 0 Then _
                                                drReturn = CType(.Rows(0), clsDrUserPrivilages)

                                        End With
                                    End Using

                                End With
                            End Using

                        End With
                    End Using

                    .Close()

                End With
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBUserPrivilages.GetDataRow: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

        Return drReturn

    End Function

    ''' <summary>
    ''' Gets multiple records from the UserPrivilages table.
    ''' </summary>
    ''' <returns>A clsDtUserPrivilages object.</returns>
    Public Overloads Shared Function GetDataTable() As clsDtUserPrivilages

        ' Assigned only inside the Try; on any failure the Catch rethrows, so the Return below is
        ' reached only after a successful Fill.
        Dim dtReturn As clsDtUserPrivilages
        Dim strSQL As String

        Try

            ' Returns all rows, in whatever order the server sends them.
            strSQL = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                     "FROM [UserPrivilages]"

            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                With scnConnection

                    .Open()

                    Using scmCommand As New SqlClient.SqlCommand(strSQL, scnConnection)
                        With scmCommand

                            Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                                With sdaAdapter

                                    ' A new typed table is created per call and handed to the
                                    ' caller, which is why it is not in a Using block, unlike the
                                    ' tables in the GetDataRow methods.
                                    dtReturn = New clsDtUserPrivilages()
                                    ' An empty result still yields an empty clsDtUserPrivilages,
                                    ' never Nothing.
                                    .Fill(dtReturn)

                                End With
                            End Using

                        End With
                    End Using

                    .Close()

                End With
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Gets multiple records from the UserPrivilages table.
    ''' </summary>
    ''' <param name="strOrderBy">A string defining the sort order.</param>
    ''' <returns>A clsDtUserPrivilages object.</returns>
    Public Overloads Shared Function GetDataTableSort( _
                                                       ByVal strOrderBy As String _
                                                       ) As clsDtUserPrivilages

        Dim dtReturn As clsDtUserPrivilages
        Dim strSQL As String

        Try

            ' ORDER BY cannot take a SQL parameter, so the text is joined into the statement.
            ' Before that it is limited to column names with an optional ASC or DESC, separated by commas.
            ' For example, "[RoleID], CreateDate DESC" passes, while text with a semicolon, a
            ' quote or a hyphen is refused.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then _
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)

            strSQL = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                     "FROM [UserPrivilages] "
            ' Blank text such as "  " passes the pattern above, since everything in it is
            ' optional, and is left out here, so the rows come back in server order.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                With scnConnection

                    .Open()

                    Using scmCommand As New SqlClient.SqlCommand(strSQL, scnConnection)
                        With scmCommand

                            Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                                With sdaAdapter

                                    ' A new table per call, handed to the caller without being
                                    ' disposed.
                                    dtReturn = New clsDtUserPrivilages()
                                    .Fill(dtReturn)

                                End With
                            End Using

                        End With
                    End Using

                    .Close()

                End With
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Gets multiple records from the UserPrivilages table.
    ''' </summary>
    ''' <param name="aspParams">One or more SqlParameter objects, passed as an array, which select the records to be retrieved.</param>
    ''' <returns>A clsDtUserPrivilages object.</returns>
    Public Overloads Shared Function GetDataTable( _
                                                  ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                                                  ) As clsDtUserPrivilages

        Dim dtReturn As clsDtUserPrivilages
        Dim aList As List(Of String)
        Dim spParam As SqlClient.SqlParameter
        Dim strSQL As String

        Try

            aList = New List(Of String)
            strSQL = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                     "FROM [UserPrivilages]"


            ' Builds one equality test per parameter, on the column named after that parameter.
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' All conditions must hold; an empty array gives no WHERE clause and returns every
            ' row, the same as the parameterless GetDataTable.
            If aList.Count > 0 Then _
                strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")

            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                With scnConnection

                    .Open()

                    Using scmCommand As New SqlClient.SqlCommand(strSQL, scnConnection)
                        With scmCommand

                            ' Binds the caller's objects to the placeholders; as with Update,
                            ' objects still owned by another command's collection cannot be added.
                            .Parameters.AddRange(aspParams)

                            Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                                With sdaAdapter
                                    ' Returns all matching rows, possibly none, as an empty table.
                                    dtReturn = New clsDtUserPrivilages()
                                    .Fill(dtReturn)
                                End With
                            End Using

                        End With
                    End Using

                    .Close()

                End With
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Gets multiple records from the UserPrivilages table.
    ''' </summary>
    ''' <param name="strOrderBy">A string defining the sort order.</param>
    ''' <param name="aspParams">One or more SqlParameter objects, passed as an array, which select the records to be retrieved.</param>
    ''' <returns>A clsDtUserPrivilages object.</returns>
    Public Overloads Shared Function GetDataTableSort( _
                                                       ByVal strOrderBy As String, _
                                                       ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                                                       ) As clsDtUserPrivilages

        Dim dtReturn As clsDtUserPrivilages
        Dim aList As List(Of String)
        Dim spParam As SqlClient.SqlParameter
        Dim strSQL As String

        Try

            aList = New List(Of String)
            strSQL = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                     "FROM [UserPrivilages]"


            ' Each parameter becomes an equality test on the column that shares its name without
            ' the '@'.
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' The WHERE clause is built before ORDER BY because SQL requires that order; for
            ' example, "@RoleID" with "CreateDate DESC" gives "... WHERE [RoleID] = @RoleID ORDER
            ' BY CreateDate DESC".
            If aList.Count > 0 Then _
                strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")

            ' Same column-list check as in the single-argument GetDataTableSort, run before a
            ' connection is opened, so refused text never reaches the server.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then _
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)

            ' Nothing or blank sort text adds no ORDER BY, leaving the rows in server order.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                With scnConnection

                    .Open()

                    Using scmCommand As New SqlClient.SqlCommand(strSQL, scnConnection)
                        With scmCommand

                            ' Only the filter values are parameters; the sort text is already part
                            ' of the statement.
                            .Parameters.AddRange(aspParams)

                            Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                                With sdaAdapter
                                    dtReturn = New clsDtUserPrivilages()
                                    .Fill(dtReturn)
                                End With
                            End Using

                        End With
                    End Using

                    .Close()

                End With
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Gets multiple records from the UserPrivilages table.
    ''' </summary>
    ''' <param name="aspParams">One or more SqlParameter objects, passed as an array, which select the records to be retrieved.</param>
    ''' <returns>A clsDtUserPrivilages object.</returns>
    Public Overloads Shared Function GetDataTableLike( _
                                                      ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                                                      ) As clsDtUserPrivilages

        Dim dtReturn As clsDtUserPrivilages
        Dim aList As List(Of String)
        Dim spParam As SqlClient.SqlParameter
        Dim strSQL As String

        Try

            aList = New List(Of String)
            strSQL = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                     "FROM [UserPrivilages]"


            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' As in GetDataRowLike, String values are matched with LIKE and everything else
                ' with '='; a Guid under "@RoleID" gives "[RoleID] = @RoleID", while a String
                ' under another column name gives "[col] LIKE @col".
                If TypeOf (spParam.Value) Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            ' An empty array adds no WHERE clause and returns the whole table.
            If aList.Count > 0 Then _
                strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")

            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                With scnConnection

                    .Open()

                    Using scmCommand As New SqlClient.SqlCommand(strSQL, scnConnection)
                        With scmCommand

                            .Parameters.AddRange(aspParams)

                            Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                                With sdaAdapter
                                    ' Returns every row that passes all tests, unlike
                                    ' GetDataRowLike, which keeps only the first.
                                    dtReturn = New clsDtUserPrivilages()
                                    .Fill(dtReturn)
                                End With
                            End Using

                        End With
                    End Using

                    .Close()

                End With
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

        Return dtReturn

    End Function

#End Region

End Class

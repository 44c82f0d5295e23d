''' <summary>
''' Stateless static access to table ModeOfFailure. Each operation has up to three forms. One opens
''' its own connection from g_strConnectionString. One runs on a caller's connection. One also
''' enlists in the caller's transaction. The caller-connection forms never open, close or dispose
''' that connection, and never commit or roll back the transaction.
''' </summary>
Friend NotInheritable Class clsDBModeOfFailure

#Region "Insert Statement"

    ''' <summary>
    ''' Insert a record to table "ModeOfFailure", given strDescription
    ''' </summary>
    ''' <param name="strDescription">Column "Description" of the table "ModeOfFailure"</param>
    ''' <returns>New record's GUID.</returns>
    Public Overloads Shared Function Insert(ByVal strDescription As String) As Guid

        Dim strInsertSQL As String
        strInsertSQL = "INSERT INTO [ModeOfFailure] ([ID], [Description]) VALUES (@ID, @Description)"

        ' The key is made on the client before the database call, so the caller gets it without
        ' reading the row back. It is returned only when the INSERT succeeds; any failure throws
        ' instead.
        Insert = System.Guid.NewGuid

        Try
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strInsertSQL, scConnection)
                    scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = Insert
                    ' Size is inferred from the value. Nothing is not sent as NULL: ADO.NET treats
                    ' a parameter whose Value is Nothing as not supplied, so the INSERT fails. A
                    ' NULL description needs DBNull.Value.
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                    scCommand.ExecuteNonQuery()
                End Using
                ' This is skipped if an earlier step throws; End Using still disposes and so
                ' closes the connection.
                scConnection.Close()
            End Using
        Catch ex As Exception
            ' Every failure, including a constraint violation raised by the server, reaches the
            ' caller as ApplicationException. The provider exception is kept as InnerException and
            ' its message follows this prefix.
            Throw New ApplicationException("clsDBModeOfFailure.Insert: Error inserting record to table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Insert a record to table "ModeOfFailure", given strDescription
    ''' </summary>
    ''' <param name="guidID">Column "ID" of the table "ModeOfFailure"</param>
    ''' <param name="strDescription">Column "Description" of the table "ModeOfFailure"</param>
    ''' <remarks>New record's GUID will be same as the given value.</remarks>
    Public Overloads Shared Sub Insert(ByVal guidID As Guid, ByVal strDescription As String)

        Dim strInsertSQL As String
        strInsertSQL = "INSERT INTO [ModeOfFailure] ([ID], [Description]) VALUES (@ID, @Description)"

        Try
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strInsertSQL, scConnection)
                    ' The caller's ID is used as given. No check is made for an existing row, so a
                    ' repeated ID fails only if the table itself rejects it.
                    scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                    scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Insert: Error inserting record to table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert a record to table "ModeOfFailure", given strDescription
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the insert statement.</param>
    ''' <param name="strDescription">Column "Description" of the table "ModeOfFailure"</param>
    ''' <returns>New record's GUID.</returns>
    Public Overloads Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal strDescription As String) As Guid

        Dim strInsertSQL As String
        strInsertSQL = "INSERT INTO [ModeOfFailure] ([ID], [Description]) VALUES (@ID, @Description)"

        Insert = System.Guid.NewGuid

        Try
            ' This overload does not open the connection, and ExecuteNonQuery needs it already
            ' open. If the connection has a pending local transaction, SqlClient refuses a command
            ' that is not given that transaction; the transaction overload covers that case.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strInsertSQL, scConnection)
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = Insert
                scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                ' The generated key is returned only if this statement succeeds.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Insert: Error inserting record to table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Insert a record to table "ModeOfFailure", given strDescription
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the insert statement.</param>
    ''' <param name="guidID">Column "ID" of the table "ModeOfFailure"</param>
    ''' <param name="strDescription">Column "Description" of the table "ModeOfFailure"</param>
    ''' <remarks>New record's GUID will be same as the given value.</remarks>
    Public Overloads Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As Guid, ByVal strDescription As String)

        Dim strInsertSQL As String
        strInsertSQL = "INSERT INTO [ModeOfFailure] ([ID], [Description]) VALUES (@ID, @Description)"

        Try
            ' ExecuteNonQuery needs scConnection already open; it is neither opened nor closed
            ' here.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strInsertSQL, scConnection)
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Insert: Error inserting record to table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert a record to table "ModeOfFailure", given strDescription
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the insert statement.</param>
    ''' <param name="stTransaction">SQL transaction to be used by the insert statement.</param>
    ''' <param name="strDescription">Column "Description" of the table "ModeOfFailure"</param>
    ''' <returns>New record's GUID.</returns>
    Public Overloads Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As sqlclient.sqltransaction, ByVal strDescription As String) As Guid

        Dim strInsertSQL As String
        strInsertSQL = "INSERT INTO [ModeOfFailure] ([ID], [Description]) VALUES (@ID, @Description)"

        Insert = System.Guid.NewGuid

        Try
            ' stTransaction must have been started on scConnection. Commit and rollback stay with
            ' the caller, so the row is not durable until the caller commits and disappears on
            ' rollback.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strInsertSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = Insert
                scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                ' The key is returned even though the row may still be undone by a rollback of
                ' stTransaction.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Insert: Error inserting record to table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Insert a record to table "ModeOfFailure", given strDescription
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the insert statement.</param>
    ''' <param name="stTransaction">SQL transaction to be used by the insert statement.</param>
    ''' <param name="guidID">Column "ID" of the table "ModeOfFailure"</param>
    ''' <param name="strDescription">Column "Description" of the table "ModeOfFailure"</param>
    ''' <remarks>New record's GUID will be same as the given value.</remarks>
    Public Overloads Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As Guid, ByVal strDescription As String)

        Dim strInsertSQL As String
        strInsertSQL = "INSERT INTO [ModeOfFailure] ([ID], [Description]) VALUES (@ID, @Description)"

        Try
            ' stTransaction must have been started on scConnection; the row is kept only if the
            ' caller commits.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strInsertSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ID", SqlDbType.UniqueIdentifier).Value = guidID
                scCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Insert: Error inserting record to table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Update Statement"

    ''' <summary>
    ''' Update a record in table "ModeOfFailure", given strDescription
    ''' </summary>
    ''' <param name="guidID">Column "ID" of the table "ModeOfFailure"</param>
    ''' <param name="strDescription">Column "Description" of the table "ModeOfFailure"</param>
    Public Overloads Shared Sub Update(ByVal guidID As Guid, ByVal strDescription As String)

        Dim strSelectSQL As String
        Dim dtData As DataTable

        ' [ID] is selected along with Description because the command builder needs the key column
        ' in the SELECT to build the UPDATE's WHERE clause.
        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure] WHERE [ID] = @ID"

        Try
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@ID", guidID)
                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                        ' The builder derives the UPDATE from this SELECT and must stay alive
                        ' until sdaAdapter.Update runs, so that call stays inside this Using. It
                        ' needs key information for [ID] from the server; without a key it cannot
                        ' generate the UPDATE and the call throws.
                        Using scbCB As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder(sdaAdapter)
                            dtData = New DataTable("ModeOfFailure")
                            sdaAdapter.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
                                ' The same ID is assigned back, so the key does not change; only
                                ' Description takes a new value.
                                dtData.Rows(0)("ID") = guidID
                                dtData.Rows(0)("Description") = strDescription
                                ' The generated UPDATE finds the row by the values Fill read. A
                                ' row changed or deleted by someone else since Fill is not
                                ' matched, so the adapter raises DBConcurrencyException, which
                                ' reaches the caller wrapped by the Catch below.
                                sdaAdapter.Update(dtData)
                            Else
                                ' This is thrown inside the Try, so the Catch wraps it again. The
                                ' caller sees "clsDBModeOfFailure.Update: Error updating record in
                                ' table "ModeOfFailure": Record not found in table
                                ' "ModeOfFailure"." with this exception as InnerException.
                                Throw New ApplicationException("Record not found in table ""ModeOfFailure"".")
                            End If
                        End Using
                    End Using

                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Update: Error updating record in table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update a record in table "ModeOfFailure", given field values
    ''' </summary>
    ''' <param name="guidID">Column "ID" of the table "ModeOfFailure".</param>
    ''' <param name="aspParams">Field values to be updated.</param>
    Public Overloads Shared Sub Update(ByVal guidID As Guid, ByVal ParamArray aspParams As SqlClient.SqlParameter())

        Dim strSelectSQL As String
        Dim dtData As DataTable

        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure] WHERE [ID] = @ID"

        Try
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@ID", guidID)
                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                        Using scbCB As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder(sdaAdapter)
                            dtData = New DataTable("ModeOfFailure")
                            sdaAdapter.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
                                ' Each parameter name, with '@' trimmed from both ends, must name
                                ' a column the SELECT returned; "@Description" sets column
                                ' Description. Any other name throws when the row is indexed.
                                ' "@ID" rewrites the key itself. An empty array leaves the row
                                ' unchanged, so Update sends nothing, but a missing record still
                                ' throws.
                                For Each scpParam As SqlClient.SqlParameter In aspParams
                                    If scpParam.Value Is Nothing Then
                                        ' Nothing means SQL NULL here, stored as DBNull. Only
                                        ' Value is read; the parameter's SqlDbType, Size and
                                        ' Direction play no part. A value that cannot convert to
                                        ' the column's type throws.
                                        dtData.Rows(0)(scpParam.ParameterName.Trim("@")) = DBNull.Value
                                    Else
                                        dtData.Rows(0)(scpParam.ParameterName.Trim("@")) = scpParam.Value
                                    End If
                                Next scpParam
                                sdaAdapter.Update(dtData)
                            Else
                                Throw New ApplicationException("Record not found in table ""ModeOfFailure"".")
                            End If
                        End Using
                    End Using

                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Update: Error updating record in table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update a record in table "ModeOfFailure", given strDescription
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the update statement.</param>
    ''' <param name="guidID">Column "ID" of the table "ModeOfFailure"</param>
    ''' <param name="strDescription">Column "Description" of the table "ModeOfFailure"</param>
    Public Overloads Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As Guid, ByVal strDescription As String)

        Dim strSelectSQL As String
        Dim dtData As DataTable

        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure] WHERE [ID] = @ID"

        Try
            ' Fill and the adapter's Update open a closed connection themselves and close it again
            ' afterwards. This overload therefore works on a closed or an open connection, and an
            ' open one is left open.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                scCommand.Parameters.AddWithValue("@ID", guidID)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    Using scbCB As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder(sdaAdapter)
                        dtData = New DataTable("ModeOfFailure")
                        sdaAdapter.Fill(dtData)
                        ' A missing row throws here, and the Catch below wraps it a second time.
                        If dtData.Rows.Count > 0 Then
                            dtData.Rows(0)("ID") = guidID
                            dtData.Rows(0)("Description") = strDescription
                            sdaAdapter.Update(dtData)
                        Else
                            Throw New ApplicationException("Record not found in table ""ModeOfFailure"".")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Update: Error updating record in table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update a record in table "ModeOfFailure", given field values
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the update statement.</param>
    ''' <param name="guidID">Column "ID" of the table "ModeOfFailure".</param>
    ''' <param name="aspParams">Field values to be updated.</param>
    Public Overloads Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As Guid, ByVal ParamArray aspParams As SqlClient.SqlParameter())

        Dim strSelectSQL As String
        Dim dtData As DataTable

        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure] WHERE [ID] = @ID"

        Try
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                scCommand.Parameters.AddWithValue("@ID", guidID)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    Using scbCB As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder(sdaAdapter)
                        dtData = New DataTable("ModeOfFailure")
                        sdaAdapter.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            ' Same column rules as the own-connection overload. Names with '@'
                            ' trimmed must be columns of the SELECT, and Nothing becomes DBNull.
                            For Each scpParam As SqlClient.SqlParameter In aspParams
                                If scpParam.Value Is Nothing Then
                                    dtData.Rows(0)(scpParam.ParameterName.Trim("@")) = DBNull.Value
                                Else
                                    dtData.Rows(0)(scpParam.ParameterName.Trim("@")) = scpParam.Value
                                End If
                            Next scpParam
                            sdaAdapter.Update(dtData)
                        Else
                            Throw New ApplicationException("Record not found in table ""ModeOfFailure"".")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Update: Error updating record in table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update a record in table "ModeOfFailure", given strDescription
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the update statement.</param>
    ''' <param name="stTransaction">SQL transaction to be used by the update statement.</param>
    ''' <param name="guidID">Column "ID" of the table "ModeOfFailure"</param>
    ''' <param name="strDescription">Column "Description" of the table "ModeOfFailure"</param>
    Public Overloads Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As Guid, ByVal strDescription As String)

        Dim strSelectSQL As String
        Dim dtData As DataTable

        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure] WHERE [ID] = @ID"

        Try
            ' The SELECT runs inside stTransaction, so it sees that transaction's uncommitted
            ' changes. scConnection must be the connection the transaction was started on.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@ID", guidID)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    Using scbCB As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder(sdaAdapter)
                        dtData = New DataTable("ModeOfFailure")
                        sdaAdapter.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            ' The same ID is assigned back, so the key does not change.
                            dtData.Rows(0)("ID") = guidID
                            dtData.Rows(0)("Description") = strDescription
                            sdaAdapter.Update(dtData)
                        Else
                            Throw New ApplicationException("Record not found in table ""ModeOfFailure"".")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Update: Error updating record in table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update a record in table "ModeOfFailure", given field values
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the update statement.</param>
    ''' <param name="stTransaction">SQL transaction to be used by the update statement.</param>
    ''' <param name="guidID">Column "ID" of the table "ModeOfFailure".</param>
    ''' <param name="aspParams">Field values to be updated.</param>
    Public Overloads Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As Guid, ByVal ParamArray aspParams As SqlClient.SqlParameter())

        Dim strSelectSQL As String
        Dim dtData As DataTable

        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure] WHERE [ID] = @ID"

        Try
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@ID", guidID)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    Using scbCB As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder(sdaAdapter)
                        dtData = New DataTable("ModeOfFailure")
                        sdaAdapter.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            ' Same column rules as the own-connection overload. The read and the
                            ' write both run inside stTransaction, so the change is undone if the
                            ' caller rolls back.
                            For Each scpParam As SqlClient.SqlParameter In aspParams
                                If scpParam.Value Is Nothing Then
                                    dtData.Rows(0)(scpParam.ParameterName.Trim("@")) = DBNull.Value
                                Else
                                    dtData.Rows(0)(scpParam.ParameterName.Trim("@")) = scpParam.Value
                                End If
                            Next scpParam
                            sdaAdapter.Update(dtData)
                        Else
                            Throw New ApplicationException("Record not found in table ""ModeOfFailure"".")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Update: Error updating record in table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Select Statements"

    ''' <summary>
    ''' Selects a single record from table "ModeOfFailure".
    ''' </summary>
    ''' <returns>DataRow object.</returns>
    Public Overloads Shared Function GetDataRow() As DataRow

        GetDataRow = Nothing

        Dim strSelectSQL As String
        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

        Try
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                        Using dtData As DataTable = New DataTable("ModeOfFailure")
                            sdaAdapter.Fill(dtData)
                            ' Without a filter or ORDER BY, which row comes first is up to the
                            ' server, so this is any one row of the table. The result stays
                            ' Nothing when the table is empty.
                            If dtData.Rows.Count > 0 Then GetDataRow = dtData.Rows(0)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataRow: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects a single record from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="aspParams">Filter parameters for the select statement.</param>
    ''' <returns>DataRow object.</returns>
    Public Overloads Shared Function GetDataRow(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataRow

        GetDataRow = Nothing

        Dim strWhere As List(Of String)
        Dim strSelectSQL As String

        Try
            strWhere = New List(Of String)
            strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

            For Each scpParam As SqlClient.SqlParameter In aspParams
                ' Each parameter becomes an equality test on the column of the same name: "@ID"
                ' gives "[ID] = @ID". The name is written into the SQL text as it stands, so it
                ' must be a column of ModeOfFailure.
                strWhere.Add("[" & scpParam.ParameterName.Trim("@") & "] = " & scpParam.ParameterName)
            Next scpParam

            ' Conditions are joined with AND. For @ID and @Description the statement ends "WHERE
            ' [ID] = @ID AND [Description] = @Description". With no parameters there is no WHERE
            ' and every row is read. A DBNull value matches no row, since "= NULL" is never true
            ' under the default ANSI_NULLS setting.
            If strWhere.Count > 0 Then strSelectSQL += " WHERE " & Join(strWhere.ToArray(), " AND ")

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                    ' AddRange attaches the caller's parameter objects to this command, and they
                    ' stay attached after it is disposed. The same SqlParameter instances
                    ' therefore cannot be passed to a second call, because SqlClient rejects a
                    ' parameter that already belongs to another collection.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                        Using dtData As DataTable = New DataTable("ModeOfFailure")
                            sdaAdapter.Fill(dtData)
                            ' Only the first match is returned, and further matches are dropped.
                            ' Nothing means no row matched.
                            If dtData.Rows.Count > 0 Then GetDataRow = dtData.Rows(0)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataRow: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <returns>DataTable object.</returns>
    Public Overloads Shared Function GetDataTable() As DataTable

        Dim strSelectSQL As String
        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

        Try
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                        ' On success the table is never Nothing; with no rows it is empty.
                        GetDataTable = New DataTable("ModeOfFailure")
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataTable: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="aspParams">Filter parameters for the select statement.</param>
    ''' <returns>DataTable object.</returns>
    Public Overloads Shared Function GetDataTable(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable

        Dim strWhere As List(Of String)
        Dim strSelectSQL As String

        Try
            strWhere = New List(Of String)
            strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

            For Each scpParam As SqlClient.SqlParameter In aspParams
                strWhere.Add("[" & scpParam.ParameterName.Trim("@") & "] = " & scpParam.ParameterName)
            Next scpParam

            If strWhere.Count > 0 Then strSelectSQL += " WHERE " & Join(strWhere.ToArray(), " AND ")

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTable = New DataTable("ModeOfFailure")
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataTable: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <returns>DataSet object.</returns>
    Public Overloads Shared Function GetDataSet() As DataSet

        Dim strSelectSQL As String
        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

        Try
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                        ' Filling a DataSet creates a table named "Table", not "ModeOfFailure", so
                        ' callers reach the rows through Tables(0).
                        GetDataSet = New DataSet
                        sdaAdapter.Fill(GetDataSet)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataSet: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="aspParams">Filter parameters for the select statement.</param>
    ''' <returns>DataSet object.</returns>
    Public Overloads Shared Function GetDataSet(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet

        Dim strWhere As List(Of String)
        Dim strSelectSQL As String

        Try
            strWhere = New List(Of String)
            strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

            For Each scpParam As SqlClient.SqlParameter In aspParams
                strWhere.Add("[" & scpParam.ParameterName.Trim("@") & "] = " & scpParam.ParameterName)
            Next scpParam

            If strWhere.Count > 0 Then strSelectSQL += " WHERE " & Join(strWhere.ToArray(), " AND ")

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSet = New DataSet
                        sdaAdapter.Fill(GetDataSet)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataSet: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects a single record from table "ModeOfFailure" given the primary key.
    ''' </summary>
    ''' <param name="guidID">Value of the primary key.</param>
    ''' <returns>DataSet object.</returns>
    Public Overloads Shared Function GetRecord(ByVal guidID As Guid) As DataSet

        Dim strSelectSQL As String
        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure] WHERE [ID] = @ID"

        Try
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                    ' AddWithValue infers UniqueIdentifier from the Guid.
                    scCommand.Parameters.AddWithValue("@ID", guidID)
                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                        GetRecord = New DataSet
                        ' An ID with no match gives an empty result, not Nothing and not an
                        ' exception.
                        sdaAdapter.Fill(GetRecord)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetRecord: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="aspParams">Filter parameters for the select statement.</param>
    ''' <returns>DataSet object.</returns>
    Public Overloads Shared Function GetRecord(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet

        Dim strWhere As List(Of String)
        Dim strSelectSQL As String

        Try
            strWhere = New List(Of String)
            strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

            For Each scpParam As SqlClient.SqlParameter In aspParams
                strWhere.Add("[" & scpParam.ParameterName.Trim("@") & "] = " & scpParam.ParameterName)
            Next scpParam

            If strWhere.Count > 0 Then strSelectSQL += " WHERE " & Join(strWhere.ToArray(), " AND ")

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                        GetRecord = New DataSet
                        sdaAdapter.Fill(GetRecord)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetRecord: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects a single record from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <returns>DataRow object.</returns>
    Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As DataRow

        GetDataRow = Nothing

        Dim strSelectSQL As String
        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

        Try
            ' Fill opens scConnection if it is closed and closes it afterwards; an open connection
            ' is left open.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    Using dtData As DataTable = New DataTable("ModeOfFailure")
                        sdaAdapter.Fill(dtData)
                        If dtData.Rows.Count > 0 Then GetDataRow = dtData.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataRow: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects a single record from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <param name="aspParams">Filter parameters for the select statement.</param>
    ''' <returns>DataRow object.</returns>
    Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataRow

        GetDataRow = Nothing

        Dim strWhere As List(Of String)
        Dim strSelectSQL As String

        Try
            strWhere = New List(Of String)
            strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

            For Each scpParam As SqlClient.SqlParameter In aspParams
                strWhere.Add("[" & scpParam.ParameterName.Trim("@") & "] = " & scpParam.ParameterName)
            Next scpParam

            If strWhere.Count > 0 Then strSelectSQL += " WHERE " & Join(strWhere.ToArray(), " AND ")

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                ' The parameters are attached to this command, so fresh SqlParameter objects are
                ' needed for each call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    Using dtData As DataTable = New DataTable("ModeOfFailure")
                        sdaAdapter.Fill(dtData)
                        If dtData.Rows.Count > 0 Then GetDataRow = dtData.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataRow: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <returns>DataTable object.</returns>
    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As DataTable

        Dim strSelectSQL As String
        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

        Try
            ' Fill opens scConnection if it is closed and closes it afterwards; an open connection
            ' is left open.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("ModeOfFailure")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataTable: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <param name="aspParams">Filter parameters for the select statement.</param>
    ''' <returns>DataTable object.</returns>
    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable

        Dim strWhere As List(Of String)
        Dim strSelectSQL As String

        Try
            strWhere = New List(Of String)
            strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

            For Each scpParam As SqlClient.SqlParameter In aspParams
                strWhere.Add("[" & scpParam.ParameterName.Trim("@") & "] = " & scpParam.ParameterName)
            Next scpParam

            If strWhere.Count > 0 Then strSelectSQL += " WHERE " & Join(strWhere.ToArray(), " AND ")

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                ' The parameters are attached to this command, so fresh SqlParameter objects are
                ' needed for each call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("ModeOfFailure")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataTable: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <returns>DataSet object.</returns>
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As DataSet

        Dim strSelectSQL As String
        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

        Try
            ' Fill opens scConnection if it is closed. The result holds one table named "Table".
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    sdaAdapter.Fill(GetDataSet)
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataSet: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <param name="aspParams">Filter parameters for the select statement.</param>
    ''' <returns>DataSet object.</returns>
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet

        Dim strWhere As List(Of String)
        Dim strSelectSQL As String

        Try
            strWhere = New List(Of String)
            strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

            For Each scpParam As SqlClient.SqlParameter In aspParams
                strWhere.Add("[" & scpParam.ParameterName.Trim("@") & "] = " & scpParam.ParameterName)
            Next scpParam

            If strWhere.Count > 0 Then strSelectSQL += " WHERE " & Join(strWhere.ToArray(), " AND ")

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                ' The parameters are attached to this command, so fresh SqlParameter objects are
                ' needed for each call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet)
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataSet: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects a single record from table "ModeOfFailure" given the primary key.
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <param name="guidID">Value of the primary key.</param>
    ''' <returns>DataSet object.</returns>
    Public Overloads Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As Guid) As DataSet

        Dim strSelectSQL As String
        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure] WHERE [ID] = @ID"

        Try
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)

                ' An ID with no match gives an empty result rather than an exception.
                scCommand.Parameters.AddWithValue("@ID", guidID)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord)
                End Using

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetRecord: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <param name="aspParams">Filter parameters for the select statement.</param>
    ''' <returns>DataSet object.</returns>
    Public Overloads Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet

        Dim strWhere As List(Of String)
        Dim strSelectSQL As String

        Try
            strWhere = New List(Of String)
            strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

            For Each scpParam As SqlClient.SqlParameter In aspParams
                strWhere.Add("[" & scpParam.ParameterName.Trim("@") & "] = " & scpParam.ParameterName)
            Next scpParam

            If strWhere.Count > 0 Then strSelectSQL += " WHERE " & Join(strWhere.ToArray(), " AND ")

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection)
                ' The parameters are attached to this command, so fresh SqlParameter objects are
                ' needed for each call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord)
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetRecord: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects a single record from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <param name="stTransaction">SQL transaction to be used by the select statement.</param>
    ''' <returns>DataRow object.</returns>
    Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataRow

        GetDataRow = Nothing

        Dim strSelectSQL As String
        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

        Try
            ' The read runs inside stTransaction and sees its uncommitted changes. scConnection
            ' must be the open connection the transaction was started on.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    Using dtData As DataTable = New DataTable("ModeOfFailure")
                        sdaAdapter.Fill(dtData)
                        If dtData.Rows.Count > 0 Then GetDataRow = dtData.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataRow: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects a single record from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <param name="stTransaction">SQL transaction to be used by the select statement.</param>
    ''' <param name="aspParams">Filter parameters for the select statement.</param>
    ''' <returns>DataRow object.</returns>
    Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataRow

        GetDataRow = Nothing

        Dim strWhere As List(Of String)
        Dim strSelectSQL As String

        Try
            strWhere = New List(Of String)
            strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

            For Each scpParam As SqlClient.SqlParameter In aspParams
                strWhere.Add("[" & scpParam.ParameterName.Trim("@") & "] = " & scpParam.ParameterName)
            Next scpParam

            If strWhere.Count > 0 Then strSelectSQL += " WHERE " & Join(strWhere.ToArray(), " AND ")

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
                ' Any match seen here includes rows written but not yet committed in
                ' stTransaction.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    Using dtData As DataTable = New DataTable("ModeOfFailure")
                        sdaAdapter.Fill(dtData)
                        If dtData.Rows.Count > 0 Then GetDataRow = dtData.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataRow: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <param name="stTransaction">SQL transaction to be used by the select statement.</param>
    ''' <returns>DataTable object.</returns>
    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable

        Dim strSelectSQL As String
        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

        Try
            ' The read runs inside stTransaction and sees its uncommitted changes.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("ModeOfFailure")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataTable: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <param name="stTransaction">SQL transaction to be used by the select statement.</param>
    ''' <param name="aspParams">Filter parameters for the select statement.</param>
    ''' <returns>DataTable object.</returns>
    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable

        Dim strWhere As List(Of String)
        Dim strSelectSQL As String

        Try
            strWhere = New List(Of String)
            strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

            For Each scpParam As SqlClient.SqlParameter In aspParams
                strWhere.Add("[" & scpParam.ParameterName.Trim("@") & "] = " & scpParam.ParameterName)
            Next scpParam

            If strWhere.Count > 0 Then strSelectSQL += " WHERE " & Join(strWhere.ToArray(), " AND ")

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
                ' The parameters are attached to this command, so fresh SqlParameter objects are
                ' needed for each call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("ModeOfFailure")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataTable: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <param name="stTransaction">SQL transaction to be used by the select statement.</param>
    ''' <returns>DataSet object.</returns>
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

        Dim strSelectSQL As String
        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

        Try
            ' The read runs inside stTransaction. The result holds one table named "Table".
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    sdaAdapter.Fill(GetDataSet)
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataSet: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <param name="stTransaction">SQL transaction to be used by the select statement.</param>
    ''' <param name="aspParams">Filter parameters for the select statement.</param>
    ''' <returns>DataSet object.</returns>
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet

        Dim strWhere As List(Of String)
        Dim strSelectSQL As String

        Try
            strWhere = New List(Of String)
            strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

            For Each scpParam As SqlClient.SqlParameter In aspParams
                strWhere.Add("[" & scpParam.ParameterName.Trim("@") & "] = " & scpParam.ParameterName)
            Next scpParam

            If strWhere.Count > 0 Then strSelectSQL += " WHERE " & Join(strWhere.ToArray(), " AND ")

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
                ' The parameters are attached to this command, so fresh SqlParameter objects are
                ' needed for each call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet)
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataSet: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects a single record from table "ModeOfFailure" given the primary key.
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <param name="stTransaction">SQL transaction to be used by the select statement.</param>
    ''' <param name="guidID">Value of the primary key.</param>
    ''' <returns>DataSet object.</returns>
    Public Overloads Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As Guid) As DataSet

        Dim strSelectSQL As String
        strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure] WHERE [ID] = @ID"

        Try
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)

                ' The read runs inside stTransaction, so a row inserted there but not yet
                ' committed is found.
                scCommand.Parameters.AddWithValue("@ID", guidID)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord)
                End Using

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetRecord: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Selects records from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the select statement.</param>
    ''' <param name="stTransaction">SQL transaction to be used by the select statement.</param>
    ''' <param name="aspParams">Filter parameters for the select statement.</param>
    ''' <returns>DataSet object.</returns>
    Public Overloads Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet

        Dim strWhere As List(Of String)
        Dim strSelectSQL As String

        Try
            strWhere = New List(Of String)
            strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure]"

            For Each scpParam As SqlClient.SqlParameter In aspParams
                strWhere.Add("[" & scpParam.ParameterName.Trim("@") & "] = " & scpParam.ParameterName)
            Next scpParam

            If strWhere.Count > 0 Then strSelectSQL += " WHERE " & Join(strWhere.ToArray(), " AND ")

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
                ' The parameters are attached to this command, so fresh SqlParameter objects are
                ' needed for each call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord)
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetRecord: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "Delete Statement"

    ''' <summary>
    ''' Deletes a record from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="guidID">Value of the primary key.</param>
    Public Overloads Shared Sub Delete(ByVal guidID As Guid)

        Dim strDeleteSQL As String
        strDeleteSQL = "DELETE FROM [ModeOfFailure] WHERE [ID] = @ID"

        Try
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strDeleteSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@ID", guidID)
                    ' The affected-row count is ignored. Deleting an ID that does not exist is not
                    ' an error, unlike Update, which throws when the record is missing.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Delete: Error deleting data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes a record from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the delete statement.</param>
    ''' <param name="guidID">Value of the primary key.</param>
    Public Overloads Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal guidID As Guid)

        Dim strDeleteSQL As String
        strDeleteSQL = "DELETE FROM [ModeOfFailure] WHERE [ID] = @ID"

        Try
            ' ExecuteNonQuery needs scConnection already open. A connection with a pending local
            ' transaction needs the transaction overload instead.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strDeleteSQL, scConnection)
                scCommand.Parameters.AddWithValue("@ID", guidID)
                ' The affected-row count is ignored, so a missing ID is not reported.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Delete: Error deleting data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes a record from table "ModeOfFailure".
    ''' </summary>
    ''' <param name="scConnection">SQL connection to be used by the delete statement.</param>
    ''' <param name="stTransaction">SQL transaction to be used by the delete statement.</param>
    ''' <param name="guidID">Value of the primary key.</param>
    Public Overloads Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidID As Guid)

        Dim strDeleteSQL As String
        strDeleteSQL = "DELETE FROM [ModeOfFailure] WHERE [ID] = @ID"

        Try
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strDeleteSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@ID", guidID)
                ' The delete is part of stTransaction; the row returns if the caller rolls back. A
                ' missing ID is not an error.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.Delete: Error deleting data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Selects records from table "ModeOfFailure" whose description matches the given filter, ordered by description.
    ''' </summary>
    ''' <param name="strConditionFilter">LIKE pattern applied to column "Description".</param>
    ''' <returns>DataTable object.</returns>
    Friend Shared Function GetModeOfFailure(ByVal strConditionFilter As String) As DataTable

        Dim strSelectSQL As String

        Try

            ' Rows come back sorted by Description in ascending order of the column's collation.
            strSelectSQL = "SELECT [ID], [Description] FROM [ModeOfFailure] WHERE " & _
                           "[Description] LIKE @Description ORDER BY [Description] ASC"

            Using scConnect As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnect.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSelectSQL, scConnect)
                    ' strConditionFilter is the whole LIKE pattern, and no wildcards are added
                    ' here. "%pile%" matches any description containing "pile", while "pile" alone
                    ' matches only that exact text, subject to the column's collation. %, _ and [
                    ' in the filter act as pattern characters. Nothing leaves the parameter
                    ' unsupplied and the query fails.
                    scCommand.Parameters.Add(New SqlClient.SqlParameter("@Description", strConditionFilter))

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)
                        GetModeOfFailure = New DataTable("ModeOfFailure")
                        sdaAdapter.Fill(GetModeOfFailure)
                    End Using
                End Using

                ' This is skipped if Fill throws; End Using still disposes and closes the
                ' connection.
                scConnect.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBModeOfFailure.GetDataTable: Error retrieving data from table ""ModeOfFailure"": " & ex.Message, ex)
        End Try
    End Function

End Class

' Reads and writes rows of the mWeldBatch table, using its WeldBatchID (uniqueidentifier) and
' WeldBatchName (nvarchar) columns, through parameterised ADO.NET commands. Insert and Update each
' come in three connection modes. The first opens a private connection from g_strConnectionString
' and closes it on exit. The second uses a caller's connection, which must already be open. The
' third uses a caller's connection plus transaction, and commit or rollback stays with the caller.
' Update and GetDataRow also accept SqlParameter arrays whose names become column names in the SQL
' text, while the values travel only as parameters. Every method lets ThreadAbortException pass
' unchanged and wraps any other failure in an ApplicationException that names the method and keeps
' the original as InnerException.
Partial Friend NotInheritable Class clsDBmWeldBatch

#Region "Insert Functions"

    ''' <summary>
    ''' Adds a record into the mWeldBatch table. 
    ''' </summary>
    ''' <param name="strWeldBatchName">WeldBatchName</param>
    ''' <returns>WeldBatchID</returns>
    Public Shared Function Insert(ByVal strWeldBatchName As String) As Guid
        ' The key is created client-side with Guid.NewGuid, so the caller learns the new
        ' WeldBatchID without a second query. It is returned only after ExecuteNonQuery succeeds.
        ' A failed insert throws instead, so a returned ID names a row this call wrote.
        Try
            ' The SQL text is fixed; only the two parameter values change between calls.
            Dim strSQL As String = "" & _
                "INSERT INTO [mWeldBatch] ([WeldBatchID], [WeldBatchName]) " & _
                "VALUES (@WeldBatchID, @WeldBatchName)"
            Dim guidWeldBatchID As Guid = Guid.NewGuid
            ' The connection lives only for this call, and Using disposes it even when Open or the
            ' insert throws.
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)
                scConn.Open()
                Using scCmd As New SqlClient.SqlCommand(strSQL, scConn)
                    scCmd.Parameters.Add("@WeldBatchID", SqlDbType.UniqueIdentifier).Value = guidWeldBatchID
                    ' A Nothing name is sent as DBNull, so the column receives SQL NULL rather
                    ' than the command failing for a missing parameter value.
                    If strWeldBatchName Is Nothing Then
                        scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = strWeldBatchName
                    End If
                    ' The affected-row count is not read; success is judged only by the absence of
                    ' an exception.
                    scCmd.ExecuteNonQuery()
                End Using
                scConn.Close()
            End Using
            Return guidWeldBatchID
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Example: a server error with text X reaches the caller as 'clsDBmWeldBatch.Insert:
            ' Error inserting record to table "mWeldBatch": X', with the original exception kept
            ' as InnerException.
            Throw New ApplicationException("clsDBmWeldBatch.Insert: Error inserting record to table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The caller supplies the key, so the ID can be known before the row exists, for instance to
    ''' write related rows with it. Nothing here checks that the ID is unused, so a clash is left to
    ''' the database to accept or refuse.
    ''' </summary>
    Public Shared Sub Insert(ByVal guidWeldBatchID As Guid, ByVal strWeldBatchName As String)
        Try
            Dim strSQL As String = "" & _
                "INSERT INTO [mWeldBatch] ([WeldBatchID], [WeldBatchName]) " & _
                "VALUES (@WeldBatchID, @WeldBatchName)"
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)
                scConn.Open()
                Using scCmd As New SqlClient.SqlCommand(strSQL, scConn)
                    scCmd.Parameters.Add("@WeldBatchID", SqlDbType.UniqueIdentifier).Value = guidWeldBatchID
                    If strWeldBatchName Is Nothing Then
                        scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = strWeldBatchName
                    End If
                    scCmd.ExecuteNonQuery()
                End Using
                scConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.Insert: Error inserting record to table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a record into the mWeldBatch table. 
    ''' </summary>
    ''' <param name="scConnection">A valid SqlClient.SqlConnection object</param>
    ''' <param name="strWeldBatchName">WeldBatchName</param>
    ''' <returns>WeldBatchID</returns>
    Public Shared Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal strWeldBatchName As String) As Guid
        ' This overload uses the caller's connection as it is, neither opening nor closing it. The
        ' connection must already be open, because SqlCommand will not execute on a closed one,
        ' and it stays open afterwards. If that connection has a pending local transaction,
        ' SqlClient refuses a command without one, so the transaction overload must be used
        ' instead.
        Try
            Dim strSQL As String = "" & _
                "INSERT INTO [mWeldBatch] ([WeldBatchID], [WeldBatchName]) " & _
                "VALUES (@WeldBatchID, @WeldBatchName)"
            Dim guidWeldBatchID As Guid = Guid.NewGuid
            ' Only the command is disposed here; the connection belongs to the caller.
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                scCmd.Parameters.Add("@WeldBatchID", SqlDbType.UniqueIdentifier).Value = guidWeldBatchID
                If strWeldBatchName Is Nothing Then
                    scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = strWeldBatchName
                End If
                scCmd.ExecuteNonQuery()
            End Using
            ' The ID is returned once the insert has run on the caller's connection.
            Return guidWeldBatchID
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.Insert: Error inserting record to table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same contract as the caller-connection overload above, but with a caller-chosen key as in
    ''' Insert(Guid, String).
    ''' </summary>
    Public Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidWeldBatchID As Guid, _
            ByVal strWeldBatchName As String)
        Try
            Dim strSQL As String = "" & _
                "INSERT INTO [mWeldBatch] ([WeldBatchID], [WeldBatchName]) " & _
                "VALUES (@WeldBatchID, @WeldBatchName)"
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                scCmd.Parameters.Add("@WeldBatchID", SqlDbType.UniqueIdentifier).Value = guidWeldBatchID
                If strWeldBatchName Is Nothing Then
                    scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = strWeldBatchName
                End If
                scCmd.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.Insert: Error inserting record to table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a record into the mWeldBatch table. 
    ''' </summary>
    ''' <param name="scConnection">A valid SqlClient.SqlConnection object</param>
    ''' <param name="stTransaction">A valid SqlClient.SqlTransaction object</param>
    ''' <param name="strWeldBatchName">WeldBatchName</param>
    ''' <returns>WeldBatchID</returns>
    Public Shared Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal strWeldBatchName As String) As Guid
        ' The command joins stTransaction, so the row becomes permanent only when the caller
        ' commits; after a rollback the returned ID names no row. stTransaction must belong to
        ' scConnection, and both stay open for the caller.
        Try
            Dim strSQL As String = "" & _
                "INSERT INTO [mWeldBatch] ([WeldBatchID], [WeldBatchName]) " & _
                "VALUES (@WeldBatchID, @WeldBatchName)"
            Dim guidWeldBatchID As Guid = Guid.NewGuid
            ' Passing the transaction to the constructor is what enlists this insert; without it
            ' SqlClient rejects the command on a connection with a pending transaction.
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCmd.Parameters.Add("@WeldBatchID", SqlDbType.UniqueIdentifier).Value = guidWeldBatchID
                If strWeldBatchName Is Nothing Then
                    scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = strWeldBatchName
                End If
                scCmd.ExecuteNonQuery()
            End Using
            Return guidWeldBatchID
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.Insert: Error inserting record to table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The caller-supplied key variant inside the caller's transaction. Like the others, it leaves
    ''' both connection and transaction untouched when it throws, so the caller decides on rollback.
    ''' </summary>
    Public Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal guidWeldBatchID As Guid, _
            ByVal strWeldBatchName As String)
        Try
            Dim strSQL As String = "" & _
                "INSERT INTO [mWeldBatch] ([WeldBatchID], [WeldBatchName]) " & _
                "VALUES (@WeldBatchID, @WeldBatchName)"
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCmd.Parameters.Add("@WeldBatchID", SqlDbType.UniqueIdentifier).Value = guidWeldBatchID
                If strWeldBatchName Is Nothing Then
                    scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = strWeldBatchName
                End If
                scCmd.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.Insert: Error inserting record to table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Update Functions"

    ''' <summary>
    ''' Updates a record in the mWeldBatch table. 
    ''' </summary>
    ''' <param name="guidWeldBatchID">WeldBatchID</param>
    ''' <param name="strWeldBatchName">WeldBatchName</param>
    Public Shared Sub Update(ByVal guidWeldBatchID As Guid, ByVal strWeldBatchName As String)
        ' This overload overwrites WeldBatchName on the row with this ID, and Nothing sets it to
        ' NULL. The affected-row count is ignored, so an ID that matches no row finishes silently
        ' without error.
        Try
            Dim strSQL As String = "" & _
                "UPDATE [mWeldBatch] SET " & _
                "[WeldBatchName] = @WeldBatchName " & _
                "WHERE [WeldBatchID] = @WeldBatchID"
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)
                scConn.Open()
                Using scCmd As New SqlClient.SqlCommand(strSQL, scConn)
                    ' The key is always bound as UniqueIdentifier and used only in the WHERE
                    ' clause, so the ID itself is never changed.
                    scCmd.Parameters.Add("@WeldBatchID", SqlDbType.UniqueIdentifier).Value = guidWeldBatchID
                    If strWeldBatchName Is Nothing Then
                        scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = strWeldBatchName
                    End If
                    scCmd.ExecuteNonQuery()
                End Using
                scConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.Update: Error updating record in table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the mWeldBatch table. 
    ''' </summary>
    ''' <param name="guidWeldBatchID">WeldBatchID</param>
    Public Shared Sub Update(ByVal guidWeldBatchID As Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Only the columns named by the parameters are updated. Each parameter name, minus its
        ' leading '@', becomes a bracketed column name, so names must match mWeldBatch columns
        ' exactly. Values and types come from the parameter objects themselves. At least one
        ' parameter is needed to fill the SET list.
        Try
            Dim alFields As New List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' This exception is raised inside the Try, so the general handler below wraps it
                ' again. The caller sees 'clsDBmWeldBatch.Update: Error updating record in table
                ' "mWeldBatch": Parameter name missing leading '@'. Parameter: …'.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Example: a parameter named @WeldBatchName yields '[WeldBatchName] =
                ' @WeldBatchName'. TrimStart removes only leading '@' characters.
                alFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With that one parameter the statement reads 'UPDATE [mWeldBatch] SET [WeldBatchName]
            ' = @WeldBatchName WHERE [WeldBatchID] = @WeldBatchID'. Several parameters are joined
            ' with ', ' in the order given.
            Dim strSQL As String = "UPDATE [mWeldBatch] SET " & String.Join(", ", alFields.ToArray()) & " WHERE [WeldBatchID] = @WeldBatchID"
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)
                scConn.Open()
                Using scCmd As New SqlClient.SqlCommand(strSQL, scConn)
                    ' The key parameter is added before the caller's. The caller's own
                    ' SqlParameter objects are attached to this command, so their Value, SqlDbType
                    ' and Size settings are what reach the server.
                    scCmd.Parameters.Add("@WeldBatchID", SqlDbType.UniqueIdentifier).Value = guidWeldBatchID
                    scCmd.Parameters.AddRange(aspParams)
                    scCmd.ExecuteNonQuery()
                End Using
                scConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.Update: Error updating record in table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the mWeldBatch table. 
    ''' </summary>
    ''' <param name="scConnection">A valid SqlClient.SqlConnection object</param>
    ''' <param name="guidWeldBatchID">WeldBatchID</param>
    ''' <param name="strWeldBatchName">WeldBatchName</param>
    Public Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidWeldBatchID As Guid, _
            ByVal strWeldBatchName As String)
        ' Same as Update(Guid, String), but run on the caller's open connection, which is left
        ' open afterwards.
        Try
            Dim strSQL As String = "" & _
                "UPDATE [mWeldBatch] SET " & _
                "[WeldBatchName] = @WeldBatchName " & _
                "WHERE [WeldBatchID] = @WeldBatchID"
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                scCmd.Parameters.Add("@WeldBatchID", SqlDbType.UniqueIdentifier).Value = guidWeldBatchID
                If strWeldBatchName Is Nothing Then
                    scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = strWeldBatchName
                End If
                scCmd.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.Update: Error updating record in table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the mWeldBatch table. 
    ''' </summary>
    ''' <param name="scConnection">A valid SqlClient.SqlConnection object</param>
    ''' <param name="guidWeldBatchID">WeldBatchID</param>
    Public Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidWeldBatchID As Guid, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Builds the SET list exactly as the private-connection ParamArray overload does, then
        ' runs it on the caller's open connection without closing it.
        Try
            Dim alFields As New List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Only parameter names reach the SQL text; every value still travels as a parameter.
            Dim strSQL As String = "UPDATE [mWeldBatch] SET " & String.Join(", ", alFields.ToArray()) & " WHERE [WeldBatchID] = @WeldBatchID"
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                scCmd.Parameters.Add("@WeldBatchID", SqlDbType.UniqueIdentifier).Value = guidWeldBatchID
                scCmd.Parameters.AddRange(aspParams)
                scCmd.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.Update: Error updating record in table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the mWeldBatch table. 
    ''' </summary>
    ''' <param name="scConnection">A valid SqlClient.SqlConnection object</param>
    ''' <param name="stTransaction">A valid SqlClient.SqlTransaction object</param>
    ''' <param name="guidWeldBatchID">WeldBatchID</param>
    ''' <param name="strWeldBatchName">WeldBatchName</param>
    Public Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal guidWeldBatchID As Guid, _
            ByVal strWeldBatchName As String)
        ' Update of the name inside the caller's transaction; the change is visible to other
        ' sessions only after the caller commits.
        Try
            Dim strSQL As String = "" & _
                "UPDATE [mWeldBatch] SET " & _
                "[WeldBatchName] = @WeldBatchName " & _
                "WHERE [WeldBatchID] = @WeldBatchID"
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCmd.Parameters.Add("@WeldBatchID", SqlDbType.UniqueIdentifier).Value = guidWeldBatchID
                If strWeldBatchName Is Nothing Then
                    scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldBatchName", SqlDbType.NVarChar).Value = strWeldBatchName
                End If
                scCmd.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.Update: Error updating record in table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the mWeldBatch table. 
    ''' </summary>
    ''' <param name="scConnection">A valid SqlClient.SqlConnection object</param>
    ''' <param name="stTransaction">A valid SqlClient.SqlTransaction object</param>
    ''' <param name="guidWeldBatchID">WeldBatchID</param>
    Public Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal guidWeldBatchID As Guid, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' The ParamArray update inside the caller's transaction. A bad parameter name throws
        ' before any command is built, so the transaction is left untouched.
        Try
            Dim alFields As New List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            Dim strSQL As String = "UPDATE [mWeldBatch] SET " & String.Join(", ", alFields.ToArray()) & " WHERE [WeldBatchID] = @WeldBatchID"
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCmd.Parameters.Add("@WeldBatchID", SqlDbType.UniqueIdentifier).Value = guidWeldBatchID
                scCmd.Parameters.AddRange(aspParams)
                scCmd.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.Update: Error updating record in table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Select Functions"

    ''' <summary>
    ''' Reads the whole table but keeps only the first row, or returns Nothing when the table is
    ''' empty. With no ORDER BY, which row comes first is not fixed by the query.
    ''' </summary>
    Public Shared Overloads Function GetDataRow() As clsDrmWeldBatch
        Dim clsWeldBatch As clsDrmWeldBatch = Nothing
        Try
            Dim strSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)
                scConn.Open()
                Using scCmd As New SqlClient.SqlCommand(strSQL, scConn)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)
                        ' Filling the typed clsDtmWeldBatch lets the DirectCast below treat its
                        ' rows as clsDrmWeldBatch. A row of any other type would throw
                        ' InvalidCastException, which is wrapped like any other error.
                        Using dtWeldBatch As New clsDtmWeldBatch
                            sdaAdapter.Fill(dtWeldBatch)
                            If dtWeldBatch.Rows.Count > 0 Then clsWeldBatch = DirectCast(dtWeldBatch.Rows(0), clsDrmWeldBatch)
                        End Using
                    End Using
                End Using
                scConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataRow: Error retrieving data from table ""mWeldBatch"": " & ex.Message, ex)
        End Try
        ' The result is returned after all Using blocks have ended; Nothing means no row was
        ' found, not that an error occurred.
        Return clsWeldBatch
    End Function

    ''' <summary>
    ''' Returns the first row matching every parameter, used as equality filters joined with AND, or
    ''' Nothing when none matches. With no parameters no WHERE is added, so it behaves like the
    ''' parameterless overload.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrmWeldBatch
        Dim clsWeldBatch As clsDrmWeldBatch = Nothing
        Try
            Dim alFilters As New List(Of String)
            Dim strSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim removes '@' from both ends, so @WeldBatchName becomes '[WeldBatchName] =
                ' @WeldBatchName'. Because the filters use '=', a parameter whose value is DBNull
                ' matches no rows under SQL Server's default NULL comparison.
                alFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Example with @WeldBatchID and @WeldBatchName: '… FROM [mWeldBatch] WHERE
            ' [WeldBatchID] = @WeldBatchID AND [WeldBatchName] = @WeldBatchName'. Join here is
            ' Visual Basic's Strings.Join, which takes the separator second.
            If alFilters.Count > 0 Then strSQL += " WHERE " & Join(alFilters.ToArray, " AND ")
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)
                scConn.Open()
                Using scCmd As New SqlClient.SqlCommand(strSQL, scConn)
                    ' The text and the parameter collection are built from the same objects, so
                    ' every placeholder in the WHERE clause has a matching parameter.
                    scCmd.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)
                        Using dtWeldBatch As New clsDtmWeldBatch
                            sdaAdapter.Fill(dtWeldBatch)
                            ' As in the parameterless overload, extra matches beyond the first are
                            ' dropped.
                            If dtWeldBatch.Rows.Count > 0 Then clsWeldBatch = DirectCast(dtWeldBatch.Rows(0), clsDrmWeldBatch)
                        End Using
                    End Using
                End Using
                scConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataRow: Error retrieving data from table ""mWeldBatch"": " & ex.Message, ex)
        End Try
        Return clsWeldBatch
    End Function

#End Region

#Region "Delete and List Functions"

    ''' <summary>
    ''' Deletes the record with this WeldBatchID from the mWeldBatch table.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidWeldBatchID As Guid)
        ' Removes the row with this ID. An unknown ID deletes nothing and raises no error, because
        ' the affected-row count is not checked.
        Try
            Dim strSQL As String = "DELETE FROM [mWeldBatch] WHERE [WeldBatchID] = @WeldBatchID"
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)
                scConn.Open()
                Using scCmd As New SqlClient.SqlCommand(strSQL, scConn)
                    scCmd.Parameters.Add("@WeldBatchID", SqlDbType.UniqueIdentifier).Value = guidWeldBatchID
                    scCmd.ExecuteNonQuery()
                End Using
                scConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.Delete: Error deleting data from table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the batch names, sorted, for the weld batch drop-down. The name is the first column.
    ''' </summary>
    Public Shared Function GetWeldBatchList() As DataTable
        Try
            ' Only the name column is read, so callers index it as column 0. An ascending ORDER BY
            ' puts NULL names first on SQL Server.
            Dim strSQL As String = "SELECT [WeldBatchName] FROM [mWeldBatch] ORDER BY [WeldBatchName]"
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)
                scConn.Open()
                Using scCmd As New SqlClient.SqlCommand(strSQL, scConn)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)
                        ' A plain, untyped DataTable named mWeldBatch. It is not wrapped in Using
                        ' because it is handed to the caller, who then owns it.
                        Dim dtWeldBatch As New DataTable("mWeldBatch")
                        sdaAdapter.Fill(dtWeldBatch)
                        ' Returning from inside the Using blocks still disposes the adapter,
                        ' command and connection. The filled DataTable holds its rows in memory
                        ' and stays usable after the connection closes.
                        Return dtWeldBatch
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' An empty table is not an error; it returns a DataTable with the WeldBatchName column
            ' and no rows, and only real failures reach this wrapper.
            Throw New ApplicationException("clsDBmWeldBatch.GetWeldBatchList: Error retrieving data from table ""mWeldBatch"": " & ex.Message, ex)
        End Try
    End Function

#End Region

End Class

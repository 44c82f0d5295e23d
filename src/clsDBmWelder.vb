' Reads and writes rows of the mWelder table (a Guid key column WelderID and a WelderName column)
' through SqlClient commands whose values are always bound as parameters. Insert and Update each
' come in three kinds: ones that open and close their own connection from g_strConnectionString,
' ones that run on an open connection the caller owns, and ones that also enlist in the caller's
' transaction so several writes commit or roll back together. The ParamArray overloads of Update,
' GetDataRow and GetDataRowLike turn each caller parameter name into a bracketed column name, so
' one name serves as both the SQL column and the bound value. Every member rethrows a
' ThreadAbortException unchanged. Every member wraps any other error in an ApplicationException
' that carries the table name and the original message, and keeps the original as its inner
' exception.
Partial Friend NotInheritable Class clsDBmWelder

    ''' <summary>
    ''' Inserts a record into the "mWelder" table.
    ''' </summary>
    Public Shared Function Insert(ByVal strWelderName As String) As System.Guid
        ' Builds its own connection from g_strConnectionString, so this insert runs on its own and
        ' outside any transaction the caller may hold on another connection.
        Dim strSQL As String
        ' The key is made in code rather than by the database, so the caller learns the new row's
        ' WelderID from the return value without reading the row back.
        Dim guidWelderID As System.Guid

        ' Building the SQL, opening the connection and executing all sit inside this Try, so every
        ' failure goes through the same wrapping below.
        Try
            'Get the SQL text.
            strSQL = "INSERT INTO [mWelder] " & _
                     "([WelderID], " & _
                     "[WelderName]) " & _
                     "VALUES " & _
                     "(@WelderID, " & _
                     "@WelderName)"

            'Generate a Primary Key for the operation.
            guidWelderID = System.Guid.NewGuid()

            'Open a connection to DB.
            Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
                ' ExecuteNonQuery needs an open connection, so the connection is opened before the
                ' command is built and run.
                cnDB.Open()

                'Create and setup the command and parameters.
                Using cmdDB As New SqlClient.SqlCommand(strSQL, cnDB)
                    ' SqlClient binds parameters by name, so these names must match the @ markers
                    ' in strSQL exactly.
                    cmdDB.Parameters.Add("@WelderID", SqlDbType.UniqueIdentifier).Value = guidWelderID
                    ' SqlClient treats a parameter whose Value is Nothing as not supplied, not as
                    ' SQL NULL, so a Nothing name is sent as DBNull.Value to store NULL. An empty
                    ' string is not Nothing and is stored as an empty string.
                    If strWelderName Is Nothing Then
                        cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                    End If

                    'Execute.
                    cmdDB.ExecuteNonQuery()
                End Using

                ' Close is called explicitly here. If ExecuteNonQuery throws first, the enclosing
                ' Using still disposes the connection, which also closes it.
                cnDB.Close()
            End Using
        Catch ex1 As System.Threading.ThreadAbortException
            ' ThreadAbortException derives from Exception, so without this handler the general
            ' handler below would catch it. Rethrowing it here lets an abort reach the caller as
            ' itself, not wrapped in an ApplicationException.
            Throw

        Catch ex As Exception
            ' Any other failure, such as a connection, constraint or SQL error, becomes an
            ' ApplicationException whose message begins with the method and table name. ex is kept
            ' as InnerException, so the original error and its stack are not lost.
            Throw New System.ApplicationException("clsDBmWelder.Insert: Error inserting record to table ""mWelder"": " & ex.Message, ex)
        End Try

        ' Reached only when the insert succeeded. On failure the exception above leaves the method
        ' and no Guid is returned.
        Return guidWelderID
    End Function

    ''' <summary>
    ''' Inserts a record into the "mWelder" table.
    ''' </summary>
    Public Shared Sub Insert(ByVal guidWelderID As System.Guid, _
                             ByVal strWelderName As String)
        ' Same statement as the function above, but the caller chooses WelderID and nothing is
        ' returned. The caller is therefore responsible for supplying a key that is not already in
        ' use.
        Dim strSQL As String

        Try
            'Get the SQL text.
            strSQL = "INSERT INTO [mWelder] " & _
                     "([WelderID], " & _
                     "[WelderName]) " & _
                     "VALUES " & _
                     "(@WelderID, " & _
                     "@WelderName)"

            'Open a connection to DB.
            Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
                cnDB.Open()

                'Create and setup the command and parameters.
                Using cmdDB As New SqlClient.SqlCommand(strSQL, cnDB)
                    cmdDB.Parameters.Add("@WelderID", SqlDbType.UniqueIdentifier).Value = guidWelderID
                    If strWelderName Is Nothing Then
                        cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                    End If

                    'Execute.
                    cmdDB.ExecuteNonQuery()
                End Using

                cnDB.Close()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.Insert: Error inserting record to table ""mWelder"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a record into the "mWelder" table.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                                  ByVal strWelderName As String) As System.Guid
        ' Runs on the caller's connection, which must already be open. This method neither opens
        ' nor closes it, so the caller keeps ownership and can issue several commands on one
        ' connection.
        Dim strSQL As String
        Dim guidWelderID As System.Guid

        Try
            'Get the SQL text.
            strSQL = "INSERT INTO [mWelder] " & _
                     "([WelderID], " & _
                     "[WelderName]) " & _
                     "VALUES " & _
                     "(@WelderID, " & _
                     "@WelderName)"

            'Generate a Primary Key for the operation.
            guidWelderID = System.Guid.NewGuid()

            'Create and setup the command and parameters.
            Using cmdDB As New SqlClient.SqlCommand(strSQL, scConnection)
                cmdDB.Parameters.Add("@WelderID", SqlDbType.UniqueIdentifier).Value = guidWelderID
                If strWelderName Is Nothing Then
                    cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                End If

                'Execute.
                cmdDB.ExecuteNonQuery()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.Insert: Error inserting record to table ""mWelder"": " & ex.Message, ex)
        End Try

        Return guidWelderID
    End Function

    ''' <summary>
    ''' Inserts a record into the "mWelder" table.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal guidWelderID As System.Guid, _
                             ByVal strWelderName As String)
        ' SqlClient requires every command on a connection with a pending local transaction to
        ' carry that transaction. This overload sets none, so it cannot be used while the caller
        ' has begun a transaction on scConnection; the transaction overloads below cover that
        ' case.
        Dim strSQL As String

        Try
            'Get the SQL text.
            strSQL = "INSERT INTO [mWelder] " & _
                     "([WelderID], " & _
                     "[WelderName]) " & _
                     "VALUES " & _
                     "(@WelderID, " & _
                     "@WelderName)"

            'Create and setup the command and parameters.
            Using cmdDB As New SqlClient.SqlCommand(strSQL, scConnection)
                cmdDB.Parameters.Add("@WelderID", SqlDbType.UniqueIdentifier).Value = guidWelderID
                If strWelderName Is Nothing Then
                    cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                End If

                'Execute.
                cmdDB.ExecuteNonQuery()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.Insert: Error inserting record to table ""mWelder"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a record into the "mWelder" table.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                                  ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
                                  ByVal strWelderName As String) As System.Guid
        ' Passing stTransaction to the command enlists the insert in the caller's transaction. The
        ' row becomes permanent only when the caller commits, and a rollback removes it even
        ' though its Guid has already been returned.
        Dim strSQL As String
        Dim guidWelderID As System.Guid

        Try
            'Get the SQL text.
            strSQL = "INSERT INTO [mWelder] " & _
                     "([WelderID], " & _
                     "[WelderName]) " & _
                     "VALUES " & _
                     "(@WelderID, " & _
                     "@WelderName)"

            'Generate a Primary Key for the operation.
            guidWelderID = System.Guid.NewGuid()

            'Create and setup the command and parameters.
            Using cmdDB As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdDB.Parameters.Add("@WelderID", SqlDbType.UniqueIdentifier).Value = guidWelderID
                If strWelderName Is Nothing Then
                    cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                End If

                'Execute.
                cmdDB.ExecuteNonQuery()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.Insert: Error inserting record to table ""mWelder"": " & ex.Message, ex)
        End Try

        ' The returned WelderID can be passed to later commands in the same transaction before it
        ' is committed.
        Return guidWelderID
    End Function

    ''' <summary>
    ''' Inserts a record into the "mWelder" table.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
                             ByVal guidWelderID As System.Guid, _
                             ByVal strWelderName As String)
        ' stTransaction must have been started on scConnection. SqlClient rejects a command whose
        ' transaction belongs to another connection or has already completed.
        Dim strSQL As String

        Try
            'Get the SQL text.
            strSQL = "INSERT INTO [mWelder] " & _
                     "([WelderID], " & _
                     "[WelderName]) " & _
                     "VALUES " & _
                     "(@WelderID, " & _
                     "@WelderName)"

            'Create and setup the command and parameters.
            Using cmdDB As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdDB.Parameters.Add("@WelderID", SqlDbType.UniqueIdentifier).Value = guidWelderID
                If strWelderName Is Nothing Then
                    cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                End If

                'Execute.
                cmdDB.ExecuteNonQuery()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.Insert: Error inserting record to table ""mWelder"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "mWelder" table.
    ''' </summary>
    Public Shared Sub Update(ByVal guidWelderID As System.Guid, _
                             ByVal strWelderName As String)
        ' Rewrites only WelderName on the row whose WelderID matches. If no row matches, zero rows
        ' are affected and that count is discarded, so a missing welder is not reported as an
        ' error.
        Dim strSQL As String

        Try
            'Get the SQL text.
            strSQL = "UPDATE [mWelder] " & _
                     "SET " & _
                     "[WelderName] = @WelderName " & _
                     "WHERE [WelderID] = @WelderID"

            'Open a connection to DB.
            Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
                cnDB.Open()

                'Create and setup the command and parameters.
                Using cmdDB As New SqlClient.SqlCommand(strSQL, cnDB)
                    cmdDB.Parameters.Add("@WelderID", SqlDbType.UniqueIdentifier).Value = guidWelderID
                    If strWelderName Is Nothing Then
                        ' Passing Nothing clears the stored name to NULL; it does not leave the
                        ' name unchanged.
                        cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                    End If

                    'Execute.
                    cmdDB.ExecuteNonQuery()
                End Using
                cnDB.Close()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.Update: Error updating record in table ""mWelder"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "mWelder" table.
    ''' </summary>
    Public Shared Sub Update(ByVal guidWelderID As System.Guid, _
                             ByVal ParamArray aspParams As SqlClient.SqlParameter())
        ' Each caller parameter both names a column and carries its new value. For example,
        ' '@WelderName' with value 'Smith' yields the statement 'UPDATE [mWelder] SET [WelderName]
        ' = @WelderName WHERE [WelderID] = @WelderID'.
        Dim lstParamNames As New System.Collections.Generic.List(Of String)
        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter

        Try
            'Build and validate parameter names.
            For Each spParam In aspParams
                ' The name check runs before any connection is opened, so a badly named parameter
                ' costs no database round trip.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' The text after '@' goes into the SQL between brackets exactly as given, so
                    ' it must be an existing column of mWelder. Items are joined with ', ' in the
                    ' order the caller passed them.
                    lstParamNames.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Get the SQL text.
            strSQL = "UPDATE [mWelder] SET " & String.Join(", ", lstParamNames.ToArray) & " " & _
                     "WHERE [WelderID] = @WelderID"

            'Open a connection to DB.
            Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
                cnDB.Open()

                'Create and setup the command and parameters.
                Using cmdDB As New SqlClient.SqlCommand(strSQL, cnDB)
                    ' This method adds @WelderID itself, so callers must not pass a parameter with
                    ' that name; the duplicate would make the command fail.
                    cmdDB.Parameters.Add("@WelderID", SqlDbType.UniqueIdentifier).Value = guidWelderID
                    ' AddRange attaches the caller's own SqlParameter objects. ADO.NET lets a
                    ' parameter belong to only one collection at a time, so pass fresh objects to
                    ' each call rather than reusing ones from an earlier command.
                    cmdDB.Parameters.AddRange(aspParams)

                    'Execute.
                    cmdDB.ExecuteNonQuery()
                End Using

                cnDB.Close()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.Update: Error updating record in table ""mWelder"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "mWelder" table.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                             ByVal guidWelderID As System.Guid, _
                             ByVal strWelderName As String)
        ' Same UPDATE as the self-connecting overload, run on an open connection that the caller
        ' owns and that stays open after the call.
        Dim strSQL As String

        Try
            'Get the SQL text.
            strSQL = "UPDATE [mWelder] " & _
                     "SET " & _
                     "[WelderName] = @WelderName " & _
                     "WHERE [WelderID] = @WelderID"

            'Create and setup the command and parameters.
            Using cmdDB As New SqlClient.SqlCommand(strSQL, scConnection)
                cmdDB.Parameters.Add("@WelderID", SqlDbType.UniqueIdentifier).Value = guidWelderID
                If strWelderName Is Nothing Then
                    cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                End If

                'Execute.
                cmdDB.ExecuteNonQuery()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.Update: Error updating record in table ""mWelder"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "mWelder" table.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal guidWelderID As System.Guid, _
                             ByVal ParamArray aspParams As SqlClient.SqlParameter())
        ' Builds the SET list the same way as the self-connecting ParamArray overload; only the
        ' connection handling differs.
        Dim lstParamNames As New System.Collections.Generic.List(Of String)
        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter

        Try
            'Build and validate parameter names.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    lstParamNames.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Get the SQL text.
            strSQL = "UPDATE [mWelder] SET " & String.Join(", ", lstParamNames.ToArray) & " " & _
                     "WHERE [WelderID] = @WelderID"

            'Create and setup the command and parameters.
            Using cmdDB As New SqlClient.SqlCommand(strSQL, scConnection)
                cmdDB.Parameters.Add("@WelderID", SqlDbType.UniqueIdentifier).Value = guidWelderID
                cmdDB.Parameters.AddRange(aspParams)

                'Execute.
                cmdDB.ExecuteNonQuery()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.Update: Error updating record in table ""mWelder"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "mWelder" table.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
                             ByVal guidWelderID As System.Guid, _
                             ByVal strWelderName As String)
        ' Enlisted in stTransaction, so the new name is undone if the caller rolls the transaction
        ' back.
        Dim strSQL As String

        Try
            'Get the SQL text.
            strSQL = "UPDATE [mWelder] " & _
                     "SET " & _
                     "[WelderName] = @WelderName " & _
                     "WHERE [WelderID] = @WelderID"

            'Create and setup the command and parameters.
            Using cmdDB As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdDB.Parameters.Add("@WelderID", SqlDbType.UniqueIdentifier).Value = guidWelderID
                If strWelderName Is Nothing Then
                    cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                End If

                'Execute.
                cmdDB.ExecuteNonQuery()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.Update: Error updating record in table ""mWelder"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "mWelder" table.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
                             ByVal guidWelderID As System.Guid, _
                             ByVal ParamArray aspParams As SqlClient.SqlParameter())
        ' Combines the caller's connection and transaction with the dynamic SET list. The error
        ' path wraps the failure but does not roll back, leaving that decision to the caller.
        Dim lstParamNames As New System.Collections.Generic.List(Of String)
        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter

        Try
            'Build and validate parameter names.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    lstParamNames.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Get the SQL text.
            strSQL = "UPDATE [mWelder] SET " & String.Join(", ", lstParamNames.ToArray) & " " & _
                     "WHERE [WelderID] = @WelderID"

            'Create and setup the command and parameters.
            Using cmdDB As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdDB.Parameters.Add("@WelderID", SqlDbType.UniqueIdentifier).Value = guidWelderID
                cmdDB.Parameters.AddRange(aspParams)

                'Execute.
                cmdDB.ExecuteNonQuery()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.Update: Error updating record in table ""mWelder"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a "clsDrmWelder" object filled with the data taken from the "mWelder" table.
    ''' </summary>
    Public Shared Function GetDataRow() As clsDrmWelder
        ' Stays Nothing when the query returns no rows, which tells the caller that nothing was
        ' found.
        Dim drmWelder As clsDrmWelder = Nothing
        Dim strSQL As String

        Try
            'Get the SQL text.
            strSQL = "SELECT [WelderID], [WelderName] FROM [mWelder]"

            'Open a connection to DB.
            Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
                cnDB.Open()

                'Create and setup the command and parameters.
                Using cmdDB As New SqlClient.SqlCommand(strSQL, cnDB)

                    'Create and setup the data adapter.
                    Using adDB As New SqlClient.SqlDataAdapter(cmdDB)
                        ' The adapter fills the table type clsDtmWelder, and the CType below
                        ' relies on its rows being clsDrmWelder objects. The row is taken before
                        ' the table's Using block ends.
                        Using tblmWelder As New clsDtmWelder()

                            'Fill the DataTable.
                            adDB.Fill(tblmWelder)

                            'Copy to the return object.
                            If tblmWelder.Rows.Count > 0 Then drmWelder = CType(tblmWelder.Rows(0), clsDrmWelder)
                        End Using
                    End Using
                End Using

                cnDB.Close()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.GetDataRow: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

        ' The query has no WHERE or ORDER BY, so this returns whichever row the adapter placed
        ' first. Only one row is returned, even when mWelder holds many.
        Return drmWelder
    End Function

    ''' <summary>
    ''' Returns a "clsDrmWelder" object filled with the data taken from the "mWelder" table.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDrmWelder
        ' Each caller parameter becomes an equality test, and the tests are joined with AND. For
        ' example, '@WelderID' and '@WelderName' give ' WHERE [WelderID] = @WelderID AND
        ' [WelderName] = @WelderName'. With no parameters no WHERE is added, and the result
        ' matches the parameterless overload.
        Dim drmWelder As clsDrmWelder = Nothing
        Dim lstParamNames As System.Collections.Generic.List(Of String)
        Dim spParam As SqlClient.SqlParameter
        Dim strSQL As String

        Try
            'Build and validate parameter names.
            lstParamNames = New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' Trim removes '@' from both ends of the name. The bracketed result must name
                    ' a column of mWelder.
                    lstParamNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Get the SQL text.
            If lstParamNames.Count > 0 Then
                ' Join here is the Visual Basic Strings.Join, which takes the array first and the
                ' separator second; the ANDed tests are appended after a leading space.
                strSQL &= (" WHERE " & Join(lstParamNames.ToArray, " AND "))
            End If

            'Open a connection to DB.
            Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
                cnDB.Open()

                'Create and setup the command and parameters.
                Using cmdDB As New SqlClient.SqlCommand(strSQL, cnDB)
                    ' Under SQL Server's default ANSI_NULLS setting, comparing a column to NULL
                    ' with '=' is never true. So a DBNull value in these equality filters selects
                    ' no row, even where the column is NULL.
                    cmdDB.Parameters.AddRange(aspParams)

                    'Create and setup the data adapter.
                    Using adDB As New SqlClient.SqlDataAdapter(cmdDB)
                        Using tblmWelder As New clsDtmWelder()

                            'Fill the DataTable.
                            adDB.Fill(tblmWelder)

                            'Copy to the return object.
                            If tblmWelder.Rows.Count > 0 Then drmWelder = CType(tblmWelder.Rows(0), clsDrmWelder)
                        End Using
                    End Using
                End Using

                cnDB.Close()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.GetDataRow: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

        Return drmWelder
    End Function

    ''' <summary>
    ''' Returns a "clsDrmWelder" object filled with the data taken from the "mWelder" table.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDrmWelder
        ' Works like GetDataRow with parameters, except that a String value is matched with LIKE,
        ' so the caller supplies any wildcards. For example, '@WelderName' = 'Sm%' yields
        ' '[WelderName] LIKE @WelderName' and matches names starting with 'Sm'. A value without
        ' '%' or '_' matches much as '=' would.
        Dim drmWelder As clsDrmWelder = Nothing
        Dim lstParamNames As System.Collections.Generic.List(Of String)
        Dim spParam As SqlClient.SqlParameter
        Dim strSQL As String

        Try
            'Build and validate parameter names.
            lstParamNames = New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    lstParamNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParamNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Get the SQL text.
            If lstParamNames.Count > 0 Then
                strSQL &= (" WHERE " & Join(lstParamNames.ToArray, " AND "))
            End If

            'Open a connection to DB.
            Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
                cnDB.Open()

                'Create and setup the command and parameters.
                Using cmdDB As New SqlClient.SqlCommand(strSQL, cnDB)
                    cmdDB.Parameters.AddRange(aspParams)

                    'Create and setup the data adapter.
                    Using adDB As New SqlClient.SqlDataAdapter(cmdDB)
                        Using tblmWelder As New clsDtmWelder()

                            'Fill the DataTable.
                            adDB.Fill(tblmWelder)

                            'Copy to the return object.
                            If tblmWelder.Rows.Count > 0 Then drmWelder = CType(tblmWelder.Rows(0), clsDrmWelder)
                        End Using
                    End Using
                End Using

                cnDB.Close()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.GetDataRow: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

        ' Only the first matching row is returned. A wildcard pattern can match several rows, and
        ' the query does not fix which of them comes first.
        Return drmWelder
    End Function

    ''' <summary>
    ''' Deletes the record with this WelderID from the "mWelder" table.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidWelderID As System.Guid)
        ' Removes the rows whose WelderID equals the key. A key that is not present deletes
        ' nothing and raises no error, because the affected-row count is ignored. If a database
        ' constraint blocks the delete, the SqlException surfaces wrapped in the
        ' ApplicationException below.
        Dim strSQL As String

        Try
            'Get the SQL text.
            strSQL = "DELETE FROM [mWelder] WHERE [WelderID] = @WelderID"

            'Open a connection to DB.
            Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
                cnDB.Open()

                'Create and setup the command and parameters.
                Using cmdDB As New SqlClient.SqlCommand(strSQL, cnDB)
                    cmdDB.Parameters.Add("@WelderID", SqlDbType.UniqueIdentifier).Value = guidWelderID

                    'Execute.
                    cmdDB.ExecuteNonQuery()
                End Using
                cnDB.Close()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.Delete: Error deleting data from table ""mWelder"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the welder names, sorted, for the welder drop-down. The name is the first column.
    ''' </summary>
    Public Shared Function GetWelderList() As DataTable
        ' Starts as Nothing but is created before Fill runs, so a successful call returns a table,
        ' which is empty when mWelder has no rows.
        Dim tblWelder As DataTable = Nothing
        Dim strSQL As String

        Try
            'Get the SQL text.
            strSQL = "SELECT [WelderName] FROM [mWelder] ORDER BY [WelderName]"

            'Open a connection to DB.
            Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
                cnDB.Open()

                'Create and setup the command and the data adapter.
                Using cmdDB As New SqlClient.SqlCommand(strSQL, cnDB)
                    Using adDB As New SqlClient.SqlDataAdapter(cmdDB)

                        'Fill the DataTable.
                        tblWelder = New DataTable("mWelder")
                        ' Fill creates the single WelderName column from the result schema. Rows
                        ' arrive sorted ascending by name, duplicate names stay as separate rows,
                        ' and any NULL names sort first under SQL Server's ordering.
                        adDB.Fill(tblWelder)
                    End Using
                End Using

                cnDB.Close()
            End Using

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmWelder.GetWelderList: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

        Return tblWelder
    End Function

End Class

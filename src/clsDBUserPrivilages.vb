' Writes rows to the UserPrivilages table through parameterized INSERT and UPDATE commands sent
' with SqlClient. Insert comes in three pairs. One pair opens and closes its own connection from
' g_strConnectionString, one runs on a connection the caller supplies, and one also enlists the
' caller's transaction. In each pair the Function form generates the new key with Guid.NewGuid and
' returns it, while the Sub form takes the key from the caller. Update has full-row forms that
' overwrite all four data columns and ParamArray forms that build the SET list from the names of
' the SqlParameters passed in. Every method turns a Nullable without a value into DBNull, rethrows
' ThreadAbortException unchanged, and wraps any other failure in an ApplicationException that
' names the method and the table.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBUserPrivilages

#Region "Methods"

#Region "Insert Methods"

    '''<summary>
    ''' Inserts a record into the UserPrivilages table
    '''</summary>
    Public Shared Function Insert(ByVal guidUserID As System.Nullable(Of System.Guid), ByVal guidRoleID As System.Nullable(Of System.Guid), ByVal dtCreateDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime)) As System.Guid
        ' Everything from building the SQL to executing it sits inside the Try, so a failure to
        ' open the connection is wrapped the same way as a failure of the INSERT itself.
        Try

            Dim strSQL As String
            ' The key is generated on the client before the INSERT, so it can be returned without
            ' reading it back from the database; two calls get two distinct keys.
            Dim Result As Guid = System.Guid.NewGuid
            strSQL = "INSERT INTO [UserPrivilages] " & _
                     "([UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate]) " & _
                     "VALUES " & _
                     "(@UserPrivilagesID, @UserID, @RoleID, @CreateDate, @ModifiedDate)"
            ' Using closes and disposes the connection even when ExecuteNonQuery throws, so the
            ' explicit Close further down is reached only on success and failures still release
            ' the connection.
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The generated key is bound explicitly as UniqueIdentifier, so the value
                    ' returned to the caller is exactly the key stored in the new row.
                    scCommand.Parameters.Add("@UserPrivilagesID", SqlDbType.UniqueIdentifier).Value = Result
                    ' A Nullable without a value is sent as DBNull.Value, which SqlClient writes
                    ' as SQL NULL; with a value, assigning the Nullable boxes it to its underlying
                    ' Guid.
                    If Not guidUserID.HasValue Then
                        scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                    End If
                    If Not guidRoleID.HasValue Then
                        scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                    End If
                    ' SqlDbType.DateTime is the SQL Server datetime type, whose range starts in
                    ' the year 1753, so an earlier .NET date such as DateTime.MinValue fails when
                    ' the command runs and reaches the caller as the wrapped ApplicationException.
                    If Not dtCreateDate.HasValue Then
                        scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = dtCreateDate
                    End If
                    If Not dtModifiedDate.HasValue Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    ' The rows-affected count is discarded; a constraint violation, such as a
                    ' duplicate key if the table enforces one, raises a SqlException that the
                    ' general Catch wraps.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
            ' The key is returned only after ExecuteNonQuery finished without an exception, so a
            ' returned Guid always refers to a row this call inserted.
            Return Result
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException and its message is appended, so
            ' callers can catch one ApplicationException type and still inspect the underlying
            ' SqlException.
            Throw New ApplicationException("clsDBUserPrivilages.Insert: Error inserting record to table ""UserPrivilages"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>
    ''' Inserts a record into the UserPrivilages table
    '''</summary>
    Public Shared Sub Insert(ByVal guidUserPrivilagesID As System.Guid, ByVal guidUserID As System.Nullable(Of System.Guid), ByVal guidRoleID As System.Nullable(Of System.Guid), ByVal dtCreateDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime))
        ' Same flow as the key-generating overload, except that nothing is generated or returned.
        Try

            Dim strSQL As String
            strSQL = "INSERT INTO [UserPrivilages] " & _
                     "([UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate]) " & _
                     "VALUES " & _
                     "(@UserPrivilagesID, @UserID, @RoleID, @CreateDate, @ModifiedDate)"
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The caller supplies the key, so the caller must choose a value not already
                    ' used in the table and keeps it for later Update calls.
                    scCommand.Parameters.Add("@UserPrivilagesID", SqlDbType.UniqueIdentifier).Value = guidUserPrivilagesID
                    If Not guidUserID.HasValue Then
                        scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                    End If
                    If Not guidRoleID.HasValue Then
                        scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                    End If
                    If Not dtCreateDate.HasValue Then
                        scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = dtCreateDate
                    End If
                    If Not dtModifiedDate.HasValue Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    scCommand.ExecuteNonQuery()
                End Using
                ' As in the other self-connecting methods, this Close runs only on success, and
                ' End Using closes the connection on every path.
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.Insert: Error inserting record to table ""UserPrivilages"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>
    ''' Inserts a record into the UserPrivilages table
    '''</summary>
    Public Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidUserID As System.Nullable(Of System.Guid), ByVal guidRoleID As System.Nullable(Of System.Guid), ByVal dtCreateDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime)) As System.Guid
        ' Same column mapping as the self-connecting Function, but on a connection the caller
        ' owns.
        Try

            Dim strSQL As String
            Dim Result As Guid = System.Guid.NewGuid
            strSQL = "INSERT INTO [UserPrivilages] " & _
                     "([UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate]) " & _
                     "VALUES " & _
                     "(@UserPrivilagesID, @UserID, @RoleID, @CreateDate, @ModifiedDate)"

            ' The connection must already be open; this method neither opens nor closes it, so the
            ' caller controls its lifetime. No Transaction is set on the command, and SqlClient
            ' rejects it if a local transaction is pending on that connection; the overload that
            ' takes stTransaction is meant for that case.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@UserPrivilagesID", SqlDbType.UniqueIdentifier).Value = Result
                If Not guidUserID.HasValue Then
                    scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                End If
                If Not guidRoleID.HasValue Then
                    scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                End If
                If Not dtCreateDate.HasValue Then
                    scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = dtCreateDate
                End If
                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                scCommand.ExecuteNonQuery()
            End Using

            ' The generated key is returned while the caller's connection stays open for further
            ' commands.
            Return Result
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.Insert: Error inserting record to table ""UserPrivilages"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>
    ''' Inserts a record into the UserPrivilages table
    '''</summary>
    Public Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidUserPrivilagesID As System.Guid, ByVal guidUserID As System.Nullable(Of System.Guid), ByVal guidRoleID As System.Nullable(Of System.Guid), ByVal dtCreateDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime))
        ' Caller-owned connection and caller-chosen key; nothing is opened, closed, generated or
        ' returned here.
        Try

            Dim strSQL As String
            strSQL = "INSERT INTO [UserPrivilages] " & _
                     "([UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate]) " & _
                     "VALUES " & _
                     "(@UserPrivilagesID, @UserID, @RoleID, @CreateDate, @ModifiedDate)"

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The supplied key is written as given, so a repeated key relies on the table's
                ' constraints to be rejected.
                scCommand.Parameters.Add("@UserPrivilagesID", SqlDbType.UniqueIdentifier).Value = guidUserPrivilagesID
                If Not guidUserID.HasValue Then
                    scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                End If
                If Not guidRoleID.HasValue Then
                    scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                End If
                If Not dtCreateDate.HasValue Then
                    scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = dtCreateDate
                End If
                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.Insert: Error inserting record to table ""UserPrivilages"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>
    ''' Inserts a record into the UserPrivilages table
    '''</summary>
    Public Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidUserID As System.Nullable(Of System.Guid), ByVal guidRoleID As System.Nullable(Of System.Guid), ByVal dtCreateDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime)) As System.Guid
        ' Same column mapping as the other Insert Functions, run inside a transaction the caller
        ' controls.
        Try

            Dim strSQL As String
            Dim Result As Guid = System.Guid.NewGuid
            strSQL = "INSERT INTO [UserPrivilages] " & _
                     "([UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate]) " & _
                     "VALUES " & _
                     "(@UserPrivilagesID, @UserID, @RoleID, @CreateDate, @ModifiedDate)"

            ' Passing stTransaction enlists the command, so the insert commits or rolls back
            ' together with the caller's other work. The transaction must have been started on
            ' scConnection, or SqlClient rejects the command.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@UserPrivilagesID", SqlDbType.UniqueIdentifier).Value = Result
                If Not guidUserID.HasValue Then
                    scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                End If
                If Not guidRoleID.HasValue Then
                    scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                End If
                If Not dtCreateDate.HasValue Then
                    scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = dtCreateDate
                End If
                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                scCommand.ExecuteNonQuery()
            End Using

            ' The returned key names a row that is kept only if the caller later commits
            ' stTransaction; after a rollback the key refers to nothing.
            Return Result
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.Insert: Error inserting record to table ""UserPrivilages"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>
    ''' Inserts a record into the UserPrivilages table
    '''</summary>
    Public Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidUserPrivilagesID As System.Guid, ByVal guidUserID As System.Nullable(Of System.Guid), ByVal guidRoleID As System.Nullable(Of System.Guid), ByVal dtCreateDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime))
        ' Transactional form that writes a caller-chosen key and returns nothing.
        Try

            Dim strSQL As String
            strSQL = "INSERT INTO [UserPrivilages] " & _
                     "([UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate]) " & _
                     "VALUES " & _
                     "(@UserPrivilagesID, @UserID, @RoleID, @CreateDate, @ModifiedDate)"

            ' Both the connection and the transaction belong to the caller; nothing is committed,
            ' rolled back or closed here.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@UserPrivilagesID", SqlDbType.UniqueIdentifier).Value = guidUserPrivilagesID
                If Not guidUserID.HasValue Then
                    scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                End If
                If Not guidRoleID.HasValue Then
                    scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                End If
                If Not dtCreateDate.HasValue Then
                    scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = dtCreateDate
                End If
                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.Insert: Error inserting record to table ""UserPrivilages"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Update Methods"

    '''<summary>
    ''' Updates a record in the UserPrivilages table
    '''</summary>
    Public Shared Overloads Sub Update(ByVal guidUserPrivilagesID As System.Guid, ByVal guidUserID As System.Nullable(Of System.Guid), ByVal guidRoleID As System.Nullable(Of System.Guid), ByVal dtCreateDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime))
        ' Self-connecting full-row update; the row is located by its key, and the other four
        ' columns are rewritten from the arguments.
        Try

            Dim strSQL As String
            ' Every data column is overwritten. An argument without a value writes NULL rather
            ' than leaving the column unchanged, so changing one column with this overload needs
            ' the other current values passed back in; the ParamArray overload touches only the
            ' columns it is given.
            strSQL = "UPDATE [UserPrivilages] " & _
                     "SET [UserID] = @UserID, [RoleID] = @RoleID, [CreateDate] = @CreateDate, [ModifiedDate] = @ModifiedDate " & _
                     "WHERE [UserPrivilagesID] = @UserPrivilagesID"
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@UserPrivilagesID", SqlDbType.UniqueIdentifier).Value = guidUserPrivilagesID
                    If Not guidUserID.HasValue Then
                        scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                    End If
                    If Not guidRoleID.HasValue Then
                        scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                    End If
                    If Not dtCreateDate.HasValue Then
                        scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = dtCreateDate
                    End If
                    If Not dtModifiedDate.HasValue Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    ' If no row has this key, zero rows are affected and no error is raised, so a
                    ' missing record goes unnoticed by the caller.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.Update: Error updating record in table ""UserPrivilages"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>
    ''' Updates a record in the UserPrivilages table using strongly typed SqlParameters
    '''</summary>
    Public Shared Overloads Sub Update(ByVal guidUserPrivilagesID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Partial update that sets only the columns named by the supplied parameters.
        Try
            ' One "[Column] = @Column" entry is built per parameter. For example, parameters named
            ' @RoleID and @ModifiedDate give "SET [RoleID] = @RoleID, [ModifiedDate] =
            ' @ModifiedDate".
            Dim lstFields As New System.Collections.Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' A name without a leading @ is rejected before any connection is opened. That
                ' exception is raised inside the Try, so the Catch below wraps it again, and the
                ' caller sees it nested inside the "Error updating record" ApplicationException.
                If (Not (spParam.ParameterName.StartsWith("@"))) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is taken straight from the parameter name, so each name must
                ' match a real column of the table. TrimStart removes every leading @, so
                ' "@@RoleID" targets [RoleID] while the SQL still references the parameter as
                ' @@RoleID.
                lstFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String
            ' With no parameters the SET list is empty, so the statement has nothing between SET
            ' and WHERE; the server rejects it, and the caller gets the wrapped
            ' ApplicationException.
            strSQL = "UPDATE [UserPrivilages] " & _
                     "SET " & String.Join(", ", lstFields.ToArray) & " " & _
                     "WHERE [UserPrivilagesID] = @UserPrivilagesID"
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key parameter is added before the caller's parameters; only the SET list
                    ' comes from the caller, and the WHERE clause always matches on the key alone.
                    scCommand.Parameters.Add("@UserPrivilagesID", SqlDbType.UniqueIdentifier).Value = guidUserPrivilagesID
                    ' The caller's SqlParameter objects are added themselves, not copies, so each
                    ' must already carry its type and value, with DBNull.Value for NULL. SqlClient
                    ' refuses to add a parameter that another collection already holds, so later
                    ' commands need fresh parameter objects.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using
                ' As in the other self-connecting methods, End Using closes the connection even
                ' when the update fails.
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.Update: Error updating record in table ""UserPrivilages"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>
    ''' Updates a record in the UserPrivilages table
    '''</summary>
    Public Shared Overloads Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidUserPrivilagesID As System.Guid, ByVal guidUserID As System.Nullable(Of System.Guid), ByVal guidRoleID As System.Nullable(Of System.Guid), ByVal dtCreateDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime))
        ' Full-row update on a caller-owned connection, which must already be open; every data
        ' column is overwritten as in the self-connecting form.
        Try

            Dim strSQL As String
            strSQL = "UPDATE [UserPrivilages] " & _
                     "SET [UserID] = @UserID, [RoleID] = @RoleID, [CreateDate] = @CreateDate, [ModifiedDate] = @ModifiedDate " & _
                     "WHERE [UserPrivilagesID] = @UserPrivilagesID"
            ' No transaction is assigned, so this overload cannot run while a local transaction is
            ' pending on scConnection.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@UserPrivilagesID", SqlDbType.UniqueIdentifier).Value = guidUserPrivilagesID
                If Not guidUserID.HasValue Then
                    scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                End If
                If Not guidRoleID.HasValue Then
                    scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                End If
                If Not dtCreateDate.HasValue Then
                    scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreateDate", SqlDbType.DateTime).Value = dtCreateDate
                End If
                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                ' Zero matching rows is not treated as an error; the affected-row count is
                ' discarded.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.Update: Error updating record in table ""UserPrivilages"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>
    ''' Updates a record in the UserPrivilages table using strongly typed SqlParameters
    '''</summary>
    Public Shared Overloads Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidUserPrivilagesID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Partial update on a caller-owned open connection; the SET list is built exactly as in
        ' the self-connecting ParamArray overload.
        Try
            Dim lstFields As New System.Collections.Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The name check runs before any SQL is sent, and its exception is wrapped by the
                ' Catch below like every other failure.
                If (Not (spParam.ParameterName.StartsWith("@"))) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The bracketed column comes from the parameter name with its leading @ characters
                ' trimmed, so a misspelled name fails on the server as an unknown column.
                lstFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String
            strSQL = "UPDATE [UserPrivilages] " & _
                     "SET " & String.Join(", ", lstFields.ToArray) & " " & _
                     "WHERE [UserPrivilagesID] = @UserPrivilagesID"
            ' The command runs on the caller's connection, which is left open afterwards; no
            ' transaction is assigned to it.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@UserPrivilagesID", SqlDbType.UniqueIdentifier).Value = guidUserPrivilagesID
                ' The caller's parameter instances become part of this command's collection, so
                ' they cannot be added to another command afterwards without being removed first.
                scCommand.Parameters.AddRange(aspParams)
                ' Only the listed columns change; other columns keep their stored values, and a
                ' key that matches no row updates nothing without raising an error.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.Update: Error updating record in table ""UserPrivilages"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#End Region

End Class

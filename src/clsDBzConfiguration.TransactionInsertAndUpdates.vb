' Writes rows of the zConfiguration table with parameterized SQL, through one insert and a set of
' update overloads that share the same column list and error handling. The full-row forms bind
' every column and turn each Nothing argument into a SQL NULL. The ParamArray forms build their
' SET list from the names of the SqlParameter objects the caller passes in. Overloads differ in
' who owns the connection: some open and close their own from g_strConnectionString, while the
' others run on the caller's open connection and, where given, its transaction. Every method finds
' its row by ConfigID and rethrows any failure except a thread abort as an ApplicationException
' that keeps the original as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBzConfiguration

    ''' <summary>
    ''' Inserts a record into the "zConfiguration" table.
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. Must already be defined and opened.</param>
    ''' <param name="stTransaction">An SqlTransaction object. Can be Nothing to not use transaction control.</param>
    Public Shared Sub Insert( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal guidConfigID As System.Guid, _
            ByVal intDPSVersionID As System.Nullable(Of Integer), _
            ByVal intMenuConfigID As System.Nullable(Of Integer), _
            ByVal strLocalSQLConnection As String, _
            ByVal strHQSQLConnection As String, _
            ByVal strWebServiceURI As String, _
            ByVal strWebServiceUser As String, _
            ByVal strWebServicePass As String, _
            ByVal strSyncScopeName As String, _
            ByVal strSyncScopeTableNames As String, _
            ByVal strSyncReScopeTableNames As String, _
            ByVal strLogoPath As String _
            )

        ' The Try covers both building the SQL and running it, so any failure, including a
        ' connection the caller left closed, reaches the caller as one wrapped exception.
        Try
            Dim strSQL As String
            ' The column list and the VALUES list must stay aligned one to one. Adding a column
            ' means adding it in both lists and binding a matching parameter below.
            strSQL = _
                "INSERT INTO [zConfiguration] (" & _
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
                    "[LogoPath]) " & _
                "VALUES (" & _
                    "@ConfigID, " & _
                    "@DPSVersionID, " & _
                    "@MenuConfigID, " & _
                    "@LocalSQLConnection, " & _
                    "@HQSQLConnection, " & _
                    "@WebServiceURI, " & _
                    "@WebServiceUser, " & _
                    "@WebServicePass, " & _
                    "@SyncScopeName, " & _
                    "@SyncScopeTableNames, " & _
                    "@SyncReScopeTableNames, " & _
                    "@LogoPath)"

            ' The command uses the caller's connection and transaction and never opens or closes
            ' the connection, so the caller must open it first and still owns it afterwards. If
            ' the transaction is Nothing, the insert runs outside any transaction. If the
            ' connection already has a pending local transaction, SqlClient rejects a command that
            ' does not carry it.
            Using cmd As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
    
                ' CONFIGID 
                cmd.Parameters.Add("@ConfigID", SqlDbType.UniqueIdentifier).Value = guidConfigID
    
                ' DPSVERSIONID 
                If intDPSVersionID Is Nothing Then
                    ' A Nullable with no value boxes to Nothing, and SqlClient treats a parameter
                    ' whose Value is Nothing as not supplied. DBNull.Value is set instead so that
                    ' the column is written as SQL NULL.
                    cmd.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = DBNull.Value
                Else
                    ' A Nullable that holds a value boxes to a plain Integer, so an argument of 5
                    ' is sent as INT 5.
                    cmd.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
                End If

                ' MENUCONFIGID 
                If intMenuConfigID Is Nothing Then
                    cmd.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If

                ' LOCALSQLCONNECTION 
                If strLocalSQLConnection Is Nothing Then
                    ' Only Nothing becomes NULL. An empty string is not Nothing, so "" is stored
                    ' as an empty string. The same rule applies to every string column below.
                    cmd.Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    ' No size is given for NVarChar, so SqlClient takes the parameter length from
                    ' the value itself.
                    cmd.Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = strLocalSQLConnection
                End If

                ' HQSQLCONNECTION 
                If strHQSQLConnection Is Nothing Then
                    cmd.Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = strHQSQLConnection
                End If

                ' WEBSERVICEURI 
                If strWebServiceURI Is Nothing Then
                    cmd.Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = strWebServiceURI
                End If

                ' WEBSERVICEUSER 
                If strWebServiceUser Is Nothing Then
                    cmd.Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = strWebServiceUser
                End If

                ' WEBSERVICEPASS 
                If strWebServicePass Is Nothing Then
                    cmd.Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = strWebServicePass
                End If

                ' SYNCSCOPENAME 
                If strSyncScopeName Is Nothing Then
                    cmd.Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = strSyncScopeName
                End If

                ' SYNCSCOPETABLENAMES 
                If strSyncScopeTableNames Is Nothing Then
                    cmd.Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = strSyncScopeTableNames
                End If

                ' SYNCRESCOPETABLENAMES 
                If strSyncReScopeTableNames Is Nothing Then
                    cmd.Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = strSyncReScopeTableNames
                End If

                ' LOGOPATH 
                If strLogoPath Is Nothing Then
                    cmd.Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = strLogoPath
                End If

                ' The affected-row count returned here is discarded. Reaching the next line means
                ' the server accepted the row, and a server error such as a constraint violation
                ' is thrown from this call.
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is passed on unchanged rather than wrapped, so it keeps its own type
            ' for callers up the stack.
            Throw
        Catch ex As Exception
            ' Any other error is wrapped, with a message made of the method and table name
            ' followed by the original message. The original stays available as InnerException, so
            ' a caller that needs SqlException details such as the error number must unwrap it.
            Throw New ApplicationException("clsDBzConfiguration.Insert: Error inserting record to table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "zConfiguration" table.
    ''' </summary>
    Public Shared Sub Update( _
            ByVal guidConfigID As System.Guid, _
            ByVal intDPSVersionID As System.Nullable(Of Integer), _
            ByVal intMenuConfigID As System.Nullable(Of Integer), _
            ByVal strLocalSQLConnection As String, _
            ByVal strHQSQLConnection As String, _
            ByVal strWebServiceURI As String, _
            ByVal strWebServiceUser As String, _
            ByVal strWebServicePass As String, _
            ByVal strSyncScopeName As String, _
            ByVal strSyncScopeTableNames As String, _
            ByVal strSyncReScopeTableNames As String, _
            ByVal strLogoPath As String _
            )

        ' This overload needs nothing from the caller but the values; it owns its connection for
        ' the length of the call.
        Try
            Dim strSQL As String
            ' ConfigID appears only in the WHERE clause, so the key is never changed. All eleven
            ' other columns are overwritten, which means a Nothing argument clears its column to
            ' NULL instead of leaving the stored value in place.
            strSQL = _
                "UPDATE [zConfiguration] SET " & _
                    "[DPSVersionID] = @DPSVersionID, " & _
                    "[MenuConfigID] = @MenuConfigID, " & _
                    "[LocalSQLConnection] = @LocalSQLConnection, " & _
                    "[HQSQLConnection] = @HQSQLConnection, " & _
                    "[WebServiceURI] = @WebServiceURI, " & _
                    "[WebServiceUser] = @WebServiceUser, " & _
                    "[WebServicePass] = @WebServicePass, " & _
                    "[SyncScopeName] = @SyncScopeName, " & _
                    "[SyncScopeTableNames] = @SyncScopeTableNames, " & _
                    "[SyncReScopeTableNames] = @SyncReScopeTableNames, " & _
                    "[LogoPath] = @LogoPath " & _
                "WHERE [ConfigID] = @ConfigID"

            ' A new connection built from g_strConnectionString runs the update in its own
            ' autocommit, so it cannot join a transaction the caller has open elsewhere. The Using
            ' disposes the connection even when Open or the update throws.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmd As New SqlCommand(strSQL, scConnection)
            
                    ' CONFIGID 
                    cmd.Parameters.Add("@ConfigID", SqlDbType.UniqueIdentifier).Value = guidConfigID
            
                    ' DPSVERSIONID 
                    If intDPSVersionID Is Nothing Then
                        ' The value-less Nullable is mapped to DBNull for the same reason as in
                        ' Insert; the parameter would otherwise count as not supplied.
                        cmd.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
                    End If

                    ' MENUCONFIGID 
                    If intMenuConfigID Is Nothing Then
                        cmd.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                    End If

                    ' LOCALSQLCONNECTION 
                    If strLocalSQLConnection Is Nothing Then
                        cmd.Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = strLocalSQLConnection
                    End If

                    ' HQSQLCONNECTION 
                    If strHQSQLConnection Is Nothing Then
                        cmd.Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = strHQSQLConnection
                    End If

                    ' WEBSERVICEURI 
                    If strWebServiceURI Is Nothing Then
                        cmd.Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = strWebServiceURI
                    End If

                    ' WEBSERVICEUSER 
                    If strWebServiceUser Is Nothing Then
                        cmd.Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = strWebServiceUser
                    End If

                    ' WEBSERVICEPASS 
                    If strWebServicePass Is Nothing Then
                        cmd.Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = strWebServicePass
                    End If

                    ' SYNCSCOPENAME 
                    If strSyncScopeName Is Nothing Then
                        cmd.Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = strSyncScopeName
                    End If

                    ' SYNCSCOPETABLENAMES 
                    If strSyncScopeTableNames Is Nothing Then
                        cmd.Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = strSyncScopeTableNames
                    End If

                    ' SYNCRESCOPETABLENAMES 
                    If strSyncReScopeTableNames Is Nothing Then
                        cmd.Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = strSyncReScopeTableNames
                    End If

                    ' LOGOPATH 
                    If strLogoPath Is Nothing Then
                        cmd.Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = strLogoPath
                    End If

                    ' The row count is ignored. A ConfigID that matches no row updates nothing and
                    ' raises no error.
                    cmd.ExecuteNonQuery()

                End Using
                ' This closes the connection on the success path. On the error path, the Dispose
                ' at End Using closes it.
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapping is the same as in Insert: method and table prefix, original message,
            ' original exception kept as InnerException.
            Throw New ApplicationException("clsDBzConfiguration.Update: Error updating record in table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "zConfiguration" table, based on the SqlParameters passed in.
    ''' </summary>
    Public Shared Sub Update( _
            ByVal guidConfigID As System.Guid, _
            ByVal ParamArray aspParams() As SqlParameter)

        Try
            ' One "[Column] = @Column" fragment is collected for each caller parameter, in array
            ' order.
            Dim alstParams As New List(Of String)
            For Each sp As SqlParameter In aspParams
                ' Each name is used both as the SQL placeholder and, without its "@", as the
                ' column name, so the leading "@" is required. The ApplicationException thrown
                ' here is caught by the general Catch below and wrapped again. For a name of
                ' LogoPath, the caller sees "clsDBzConfiguration.Update: Error updating record in
                ' table "zConfiguration": Parameter name missing leading '@'. Parameter:
                ' LogoPath".
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' For "@LogoPath" this adds "[LogoPath] = @LogoPath". TrimStart strips every
                ' leading "@", not just one.
                alstParams.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next
            Dim strSQL As String
            ' With @LogoPath and @WebServiceURI, the statement is "UPDATE [zConfiguration] SET
            ' [LogoPath] = @LogoPath, [WebServiceURI] = @WebServiceURI WHERE [ConfigID] =
            ' @ConfigID". An empty array leaves no assignments after SET, which the server
            ' rejects, and that error comes back wrapped.
            strSQL = "UPDATE [zConfiguration] SET " & String.Join(", ", alstParams.ToArray()) & " WHERE [ConfigID] = @ConfigID"

            ' This uses its own connection, as in the full-row overload that takes no connection,
            ' so the update commits on its own.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmd As New SqlCommand(strSQL, scConnection)
                    ' The method binds the key itself. A caller parameter named @ConfigID would
                    ' also put [ConfigID] into the SET list.
                    cmd.Parameters.Add("@ConfigID", SqlDbType.UniqueIdentifier).Value = guidConfigID
                    ' The caller's own SqlParameter objects are added, so their SqlDbType, size
                    ' and value are used as given, and a NULL must be passed as DBNull.Value.
                    ' SqlClient refuses a parameter object that already belongs to another
                    ' command's collection, so each call needs fresh instances.
                    cmd.Parameters.AddRange(aspParams)
                    ' Only the listed columns change; all others keep their stored values. A
                    ' ConfigID with no matching row changes nothing and raises no error.
                    cmd.ExecuteNonQuery()
                End Using
                ' This closes on success; the enclosing Using still disposes the connection if
                ' anything above throws.
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors are wrapped with the same prefix as the full-row Update, so the two forms
            ' cannot be told apart by message.
            Throw New ApplicationException("clsDBzConfiguration.Update: Error updating record in table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "zConfiguration" table.
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. Must already be defined and opened.</param>
    Public Shared Sub Update( _
            ByVal scConnection As SqlConnection, _
            ByVal guidConfigID As System.Guid, _
            ByVal intDPSVersionID As System.Nullable(Of Integer), _
            ByVal intMenuConfigID As System.Nullable(Of Integer), _
            ByVal strLocalSQLConnection As String, _
            ByVal strHQSQLConnection As String, _
            ByVal strWebServiceURI As String, _
            ByVal strWebServiceUser As String, _
            ByVal strWebServicePass As String, _
            ByVal strSyncScopeName As String, _
            ByVal strSyncScopeTableNames As String, _
            ByVal strSyncReScopeTableNames As String, _
            ByVal strLogoPath As String _
            )

        ' This builds the same full-row statement as the self-connecting overload but runs it on a
        ' connection the caller supplies.
        Try
            Dim strSQL As String
            ' As before, every non-key column is overwritten and Nothing arguments become NULL.
            strSQL = _
                "UPDATE [zConfiguration] SET " & _
                    "[DPSVersionID] = @DPSVersionID, " & _
                    "[MenuConfigID] = @MenuConfigID, " & _
                    "[LocalSQLConnection] = @LocalSQLConnection, " & _
                    "[HQSQLConnection] = @HQSQLConnection, " & _
                    "[WebServiceURI] = @WebServiceURI, " & _
                    "[WebServiceUser] = @WebServiceUser, " & _
                    "[WebServicePass] = @WebServicePass, " & _
                    "[SyncScopeName] = @SyncScopeName, " & _
                    "[SyncScopeTableNames] = @SyncScopeTableNames, " & _
                    "[SyncReScopeTableNames] = @SyncReScopeTableNames, " & _
                    "[LogoPath] = @LogoPath " & _
                "WHERE [ConfigID] = @ConfigID"

            ' No transaction is attached. The caller must have opened the connection and is
            ' responsible for closing it. If that connection has a pending local transaction,
            ' SqlClient makes this command fail.
            Using cmd As New SqlCommand(strSQL, scConnection)

                    ' CONFIGID 
                    cmd.Parameters.Add("@ConfigID", SqlDbType.UniqueIdentifier).Value = guidConfigID

                    ' DPSVERSIONID 
                    If intDPSVersionID Is Nothing Then
                        cmd.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
                    End If

                    ' MENUCONFIGID 
                    If intMenuConfigID Is Nothing Then
                        cmd.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                    End If

                    ' LOCALSQLCONNECTION 
                    If strLocalSQLConnection Is Nothing Then
                        cmd.Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = strLocalSQLConnection
                    End If

                    ' HQSQLCONNECTION 
                    If strHQSQLConnection Is Nothing Then
                        cmd.Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = strHQSQLConnection
                    End If

                    ' WEBSERVICEURI 
                    If strWebServiceURI Is Nothing Then
                        cmd.Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = strWebServiceURI
                    End If

                    ' WEBSERVICEUSER 
                    If strWebServiceUser Is Nothing Then
                        cmd.Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = strWebServiceUser
                    End If

                    ' WEBSERVICEPASS 
                    If strWebServicePass Is Nothing Then
                        cmd.Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = strWebServicePass
                    End If

                    ' SYNCSCOPENAME 
                    If strSyncScopeName Is Nothing Then
                        cmd.Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = strSyncScopeName
                    End If

                    ' SYNCSCOPETABLENAMES 
                    If strSyncScopeTableNames Is Nothing Then
                        cmd.Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = strSyncScopeTableNames
                    End If

                    ' SYNCRESCOPETABLENAMES 
                    If strSyncReScopeTableNames Is Nothing Then
                        cmd.Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = strSyncReScopeTableNames
                    End If

                    ' LOGOPATH 
                    If strLogoPath Is Nothing Then
                        cmd.Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = strLogoPath
                    End If

                    ' The affected-row count is ignored, so an unknown ConfigID passes silently.
                    cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapping matches the other Update overloads.
            Throw New ApplicationException("clsDBzConfiguration.Update: Error updating record in table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "zConfiguration" table, based on the SqlParameters passed in.
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. Must already be defined and opened.</param>
    Public Shared Sub Update( _
            ByVal scConnection As SqlConnection, _
            ByVal guidConfigID As System.Guid, _
            ByVal ParamArray aspParams() As SqlParameter)

        ' Same SET building as the self-connecting ParamArray overload, including the "@" check,
        ' whose error is wrapped a second time by the general Catch.
        Try
            Dim alstParams As New List(Of String)
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' The column name is the parameter name without its leading "@", so the caller's
                ' names must match zConfiguration column names exactly.
                alstParams.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next
            Dim strSQL As String
            ' The statement shape is the same as in the other ParamArray overloads; an empty array
            ' produces a SET with no assignments and fails at execution.
            strSQL = "UPDATE [zConfiguration] SET " & String.Join(", ", alstParams.ToArray()) & " WHERE [ConfigID] = @ConfigID"

                ' This runs on the caller's open connection with no transaction, and the
                ' connection is left open for the caller.
                Using cmd As New SqlCommand(strSQL, scConnection)
                    cmd.Parameters.Add("@ConfigID", SqlDbType.UniqueIdentifier).Value = guidConfigID
                    ' The caller's parameter objects join this command's collection, so they
                    ' should not be reused while still attached to another command.
                    cmd.Parameters.AddRange(aspParams)
                    cmd.ExecuteNonQuery()
                End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors are wrapped with the same message prefix as the other Update overloads.
            Throw New ApplicationException("clsDBzConfiguration.Update: Error updating record in table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "zConfiguration" table.
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. Must already be defined and opened.</param>
    ''' <param name="stTransaction">An SqlTransaction object. Can be Nothing to not use transaction control.</param>
    Public Shared Sub Update( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal guidConfigID As System.Guid, _
            ByVal intDPSVersionID As System.Nullable(Of Integer), _
            ByVal intMenuConfigID As System.Nullable(Of Integer), _
            ByVal strLocalSQLConnection As String, _
            ByVal strHQSQLConnection As String, _
            ByVal strWebServiceURI As String, _
            ByVal strWebServiceUser As String, _
            ByVal strWebServicePass As String, _
            ByVal strSyncScopeName As String, _
            ByVal strSyncScopeTableNames As String, _
            ByVal strSyncReScopeTableNames As String, _
            ByVal strLogoPath As String _
            )

        ' Full-row update on the caller's connection, enlisted in the caller's transaction when
        ' one is given.
        Try
            Dim strSQL As String
            ' The SQL text matches the other full-row overloads, so a column change has to be made
            ' in each copy and in its parameter bindings.
            strSQL = _
                "UPDATE [zConfiguration] SET " & _
                    "[DPSVersionID] = @DPSVersionID, " & _
                    "[MenuConfigID] = @MenuConfigID, " & _
                    "[LocalSQLConnection] = @LocalSQLConnection, " & _
                    "[HQSQLConnection] = @HQSQLConnection, " & _
                    "[WebServiceURI] = @WebServiceURI, " & _
                    "[WebServiceUser] = @WebServiceUser, " & _
                    "[WebServicePass] = @WebServicePass, " & _
                    "[SyncScopeName] = @SyncScopeName, " & _
                    "[SyncScopeTableNames] = @SyncScopeTableNames, " & _
                    "[SyncReScopeTableNames] = @SyncReScopeTableNames, " & _
                    "[LogoPath] = @LogoPath " & _
                "WHERE [ConfigID] = @ConfigID"

            ' Passing the transaction lets the update commit or roll back together with the
            ' caller's other work. Nothing is accepted and runs the update without a transaction.
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
            
                ' CONFIGID 
                cmd.Parameters.Add("@ConfigID", SqlDbType.UniqueIdentifier).Value = guidConfigID
            
                ' DPSVERSIONID 
                If intDPSVersionID Is Nothing Then
                    cmd.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
                End If

                ' MENUCONFIGID 
                If intMenuConfigID Is Nothing Then
                    cmd.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If

                ' LOCALSQLCONNECTION 
                If strLocalSQLConnection Is Nothing Then
                    cmd.Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = strLocalSQLConnection
                End If

                ' HQSQLCONNECTION 
                If strHQSQLConnection Is Nothing Then
                    cmd.Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = strHQSQLConnection
                End If

                ' WEBSERVICEURI 
                If strWebServiceURI Is Nothing Then
                    cmd.Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = strWebServiceURI
                End If

                ' WEBSERVICEUSER 
                If strWebServiceUser Is Nothing Then
                    cmd.Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = strWebServiceUser
                End If

                ' WEBSERVICEPASS 
                If strWebServicePass Is Nothing Then
                    cmd.Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = strWebServicePass
                End If

                ' SYNCSCOPENAME 
                If strSyncScopeName Is Nothing Then
                    cmd.Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = strSyncScopeName
                End If

                ' SYNCSCOPETABLENAMES 
                If strSyncScopeTableNames Is Nothing Then
                    cmd.Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = strSyncScopeTableNames
                End If

                ' SYNCRESCOPETABLENAMES 
                If strSyncReScopeTableNames Is Nothing Then
                    cmd.Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = strSyncReScopeTableNames
                End If

                ' LOGOPATH 
                If strLogoPath Is Nothing Then
                    cmd.Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = strLogoPath
                End If

                ' Until the caller commits, the change is visible only inside the transaction. A
                ' rollback discards it even though this call returned normally.
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged, as in every method here.
            Throw
        Catch ex As Exception
            ' The wrapping matches the other Update overloads; the caller decides whether to roll
            ' back after catching it.
            Throw New ApplicationException("clsDBzConfiguration.Update: Error updating record in table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "zConfiguration" table, based on the SqlParameters passed in.
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. Must already be defined and opened.</param>
    ''' <param name="stTransaction">An SqlTransaction object. Can be Nothing to not use transaction control.</param>
    Public Shared Sub Update( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal guidConfigID As System.Guid, _
            ByVal ParamArray aspParams() As SqlParameter)

        ' This is the ParamArray form that takes the caller's connection and optional transaction;
        ' its SET list is built the same way as in the other two ParamArray overloads.
        Try
            Dim alstParams As New List(Of String)
            For Each sp As SqlParameter In aspParams
                ' A name lacking "@" stops the call before any SQL is sent, so nothing reaches the
                ' transaction.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' For "@SyncScopeName" this adds "[SyncScopeName] = @SyncScopeName".
                alstParams.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next
            Dim strSQL As String
            ' Fragments are joined with ", " in array order, and the key condition is always
            ' appended last.
            strSQL = "UPDATE [zConfiguration] SET " & String.Join(", ", alstParams.ToArray()) & " WHERE [ConfigID] = @ConfigID"

            ' The command is enlisted in the caller's transaction when one is given; the
            ' connection is neither opened nor closed here.
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.Add("@ConfigID", SqlDbType.UniqueIdentifier).Value = guidConfigID
                ' The caller supplies type, size and DBNull handling for each of these parameters.
                cmd.Parameters.AddRange(aspParams)
                ' Only the named columns change, and an unmatched ConfigID is not reported.
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Same wrapped message as the other Update overloads; the inner exception carries the
            ' original error.
            Throw New ApplicationException("clsDBzConfiguration.Update: Error updating record in table ""zConfiguration"": " & ex.Message, ex)
        End Try

    End Sub

End Class

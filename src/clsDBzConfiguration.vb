' Writes one row to the zConfiguration table through five Insert overloads that differ only in who
' supplies the connection, the transaction and the ConfigID key. Two overloads open and close
' their own SqlConnection from g_strConnectionString, two run on a connection the caller has
' already opened, and one also enlists the command in the caller's SqlTransaction. The overloads
' that return a Guid create ConfigID with Guid.NewGuid before the insert and hand it back only
' after ExecuteNonQuery succeeds, while the Sub overloads take the key from the caller. Every
' overload sends the same parameterized statement, turns each Nothing argument into a database
' NULL, and wraps any failure except a thread abort in an ApplicationException.
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports System.Threading

Partial Friend NotInheritable Class clsDBzConfiguration

#Region " Insert "

  ''' <summary>
  ''' Self-contained form: it generates the key, opens a connection, inserts and returns the key, so
  ''' a caller needs nothing but the column values. Each Integer? and String argument may be
  ''' Nothing, which is stored as NULL, while an empty string is sent as an empty string and not as
  ''' NULL.
  ''' </summary>
  Public Shared Function Insert(ByVal intDPSVersionID As Integer?, _
                                ByVal intMenuConfigID As Integer?, _
                                ByVal strLocalSQLConnection As String, _
                                ByVal strHQSQLConnection As String, _
                                ByVal strWebServiceURI As String, _
                                ByVal strWebServiceUser As String, _
                                ByVal strWebServicePass As String, _
                                ByVal strSyncScopeName As String, _
                                ByVal strSyncScopeTableNames As String, _
                                ByVal strSyncReScopeTableNames As String, _
                                ByVal strLogoPath As String) As Guid

    ' The Try covers the whole body, so a failure at any stage, whether opening, binding or
    ' executing, reaches the same two handlers below.
    Try

      ' The columns and the VALUES placeholders pair up by position, and the placeholders pair by
      ' name with the parameters added below. Adding or renaming a column means changing this text
      ' and the matching Parameters.Add in all five overloads, because each one keeps its own copy
      ' of the statement.
      Const strSQL As String = "INSERT INTO [zConfiguration] ([ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath]) VALUES (@ConfigID, @DPSVersionID, @MenuConfigID, @LocalSQLConnection, @HQSQLConnection, @WebServiceURI, @WebServiceUser, @WebServicePass, @SyncScopeName, @SyncScopeTableNames, @SyncReScopeTableNames, @LogoPath)"

      ' The key is made on the client so the method can return it without reading the row back. If
      ' the insert throws, control leaves before the Return and this value is discarded.
      Dim guidConfigID As Guid = Guid.NewGuid

      ' The Using block disposes the connection even when Open or ExecuteNonQuery throws, which
      ' also releases it back to the connection pool.
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        ' No transaction is attached, so SQL Server commits the single INSERT on its own as soon
        ' as ExecuteNonQuery returns.
        Using scCommand As New SqlCommand(strSQL, scConnection)
          With scCommand
            ' ConfigID is given the UniqueIdentifier type explicitly, so the Guid is sent as a
            ' native uniqueidentifier rather than having its type inferred.
            .Parameters.Add("@ConfigID", SqlDbType.UniqueIdentifier).Value = guidConfigID
            ' A Nullable without a value must be replaced by DBNull.Value, because a SqlParameter
            ' whose Value is Nothing counts as not supplied and the server then rejects the
            ' statement for a missing @DPSVersionID.
            If Not intDPSVersionID.HasValue Then
              .Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = DBNull.Value
            Else
              ' Here HasValue is True, so assigning the Nullable boxes its underlying Integer. For
              ' example, a value of 7 is sent as the Int 7.
              .Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
            End If
            If Not intMenuConfigID.HasValue Then
              .Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
            Else
              .Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
            End If
            ' Strings follow the same rule as the integers but test Is Nothing instead: Nothing
            ' becomes NULL and "" stays an empty string. NVarChar is given no size, so the
            ' provider sizes each parameter from the string it carries.
            If strLocalSQLConnection Is Nothing Then
              .Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = strLocalSQLConnection
            End If
            If strHQSQLConnection Is Nothing Then
              .Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = strHQSQLConnection
            End If
            If strWebServiceURI Is Nothing Then
              .Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = strWebServiceURI
            End If
            If strWebServiceUser Is Nothing Then
              .Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = strWebServiceUser
            End If
            If strWebServicePass Is Nothing Then
              .Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = strWebServicePass
            End If
            If strSyncScopeName Is Nothing Then
              .Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = strSyncScopeName
            End If
            If strSyncScopeTableNames Is Nothing Then
              .Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = strSyncScopeTableNames
            End If
            If strSyncReScopeTableNames Is Nothing Then
              .Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = strSyncReScopeTableNames
            End If
            If strLogoPath Is Nothing Then
              .Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = strLogoPath
            End If
            ' The affected-row count that ExecuteNonQuery returns is ignored, so success is judged
            ' only by the absence of an exception.
            .ExecuteNonQuery()
          End With
        End Using
        ' This Close is reached only when the insert succeeded. On an exception, the enclosing
        ' Using still closes the connection through Dispose.
        scConnection.Close()
      End Using

      Return guidConfigID

    Catch exThreadEx As ThreadAbortException
      ' A ThreadAbortException is rethrown unchanged so that an abort is not reported as a data
      ' error. The runtime re-raises it at the end of the handler in any case, so wrapping it
      ' would only change the type the caller sees.
      Throw
    Catch ex As Exception
      ' Every other failure, including a SqlException from Open or ExecuteNonQuery, is wrapped
      ' with the method and table name prepended, and the original is kept as InnerException. For
      ' a server message "Timeout expired", the caller gets: clsDBzConfiguration.Insert: Error
      ' inserting record to table "zConfiguration": Timeout expired.
      Throw New ApplicationException("clsDBzConfiguration.Insert: Error inserting record to table ""zConfiguration"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Same as the first overload except that the caller chooses ConfigID, and nothing is returned
  ''' because the caller already holds the key. Any server error caused by the supplied key, such as
  ''' a conflict with an existing row, comes back wrapped as an ApplicationException.
  ''' </summary>
  Public Shared Sub Insert(ByVal guidConfigID As Guid, _
                           ByVal intDPSVersionID As Integer?, _
                           ByVal intMenuConfigID As Integer?, _
                           ByVal strLocalSQLConnection As String, _
                           ByVal strHQSQLConnection As String, _
                           ByVal strWebServiceURI As String, _
                           ByVal strWebServiceUser As String, _
                           ByVal strWebServicePass As String, _
                           ByVal strSyncScopeName As String, _
                           ByVal strSyncScopeTableNames As String, _
                           ByVal strSyncReScopeTableNames As String, _
                           ByVal strLogoPath As String)

    Try

      Const strSQL As String = "INSERT INTO [zConfiguration] ([ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath]) VALUES (@ConfigID, @DPSVersionID, @MenuConfigID, @LocalSQLConnection, @HQSQLConnection, @WebServiceURI, @WebServiceUser, @WebServicePass, @SyncScopeName, @SyncScopeTableNames, @SyncReScopeTableNames, @LogoPath)"

      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        ' The command runs on its own connection without a transaction, so the row is committed
        ' the moment ExecuteNonQuery returns.
        Using scCommand As New SqlCommand(strSQL, scConnection)
          With scCommand
            ' Nothing here inspects the supplied key; it is bound to @ConfigID exactly as passed.
            .Parameters.Add("@ConfigID", SqlDbType.UniqueIdentifier).Value = guidConfigID
            If Not intDPSVersionID.HasValue Then
              .Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = DBNull.Value
            Else
              .Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
            End If
            If Not intMenuConfigID.HasValue Then
              .Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
            Else
              .Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
            End If
            If strLocalSQLConnection Is Nothing Then
              .Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = strLocalSQLConnection
            End If
            If strHQSQLConnection Is Nothing Then
              .Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = strHQSQLConnection
            End If
            If strWebServiceURI Is Nothing Then
              .Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = strWebServiceURI
            End If
            If strWebServiceUser Is Nothing Then
              .Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = strWebServiceUser
            End If
            If strWebServicePass Is Nothing Then
              .Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = strWebServicePass
            End If
            If strSyncScopeName Is Nothing Then
              .Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = strSyncScopeName
            End If
            If strSyncScopeTableNames Is Nothing Then
              .Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = strSyncScopeTableNames
            End If
            If strSyncReScopeTableNames Is Nothing Then
              .Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = strSyncReScopeTableNames
            End If
            If strLogoPath Is Nothing Then
              .Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = DBNull.Value
            Else
              .Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = strLogoPath
            End If
            .ExecuteNonQuery()
          End With
        End Using
        ' As in the first overload, the explicit Close runs only on success, and Dispose covers
        ' the failure path.
        scConnection.Close()
      End Using

    Catch exThreadEx As ThreadAbortException
      Throw
    Catch ex As Exception
      ' Wrapped the same way as in the other overloads, with the original exception kept as
      ' InnerException so callers can still reach the SqlException details.
      Throw New ApplicationException("clsDBzConfiguration.Insert: Error inserting record to table ""zConfiguration"": " & ex.Message, ex)
    End Try

  End Sub


  ''' <summary>
  ''' Runs on a connection the caller owns. The connection is neither opened nor closed here, so it
  ''' must already be open; otherwise ExecuteNonQuery throws InvalidOperationException, which
  ''' arrives wrapped in ApplicationException. If that connection has a pending local
  ''' SqlTransaction, this form also fails because the command is not given the transaction, so the
  ''' transactional overload is needed in that case.
  ''' </summary>
  Public Shared Function Insert(ByVal scConnection As SqlConnection, _
                                ByVal intDPSVersionID As Integer?, _
                                ByVal intMenuConfigID As Integer?, _
                                ByVal strLocalSQLConnection As String, _
                                ByVal strHQSQLConnection As String, _
                                ByVal strWebServiceURI As String, _
                                ByVal strWebServiceUser As String, _
                                ByVal strWebServicePass As String, _
                                ByVal strSyncScopeName As String, _
                                ByVal strSyncScopeTableNames As String, _
                                ByVal strSyncReScopeTableNames As String, _
                                ByVal strLogoPath As String) As Guid

    Try

      Const strSQL As String = "INSERT INTO [zConfiguration] ([ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath]) VALUES (@ConfigID, @DPSVersionID, @MenuConfigID, @LocalSQLConnection, @HQSQLConnection, @WebServiceURI, @WebServiceUser, @WebServicePass, @SyncScopeName, @SyncScopeTableNames, @SyncReScopeTableNames, @LogoPath)"

      ' Generated before the command is built, as in the first overload, and returned only once
      ' ExecuteNonQuery has succeeded.
      Dim guidConfigID As Guid = Guid.NewGuid

      ' Only the command is disposed when this block ends; the connection stays open and remains
      ' the caller's to close.
      Using scCommand As New SqlCommand(strSQL, scConnection)
        With scCommand
          .Parameters.Add("@ConfigID", SqlDbType.UniqueIdentifier).Value = guidConfigID
          If Not intDPSVersionID.HasValue Then
            .Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = DBNull.Value
          Else
            .Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
          End If
          If Not intMenuConfigID.HasValue Then
            .Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
          Else
            .Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
          End If
          If strLocalSQLConnection Is Nothing Then
            .Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = strLocalSQLConnection
          End If
          If strHQSQLConnection Is Nothing Then
            .Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = strHQSQLConnection
          End If
          If strWebServiceURI Is Nothing Then
            .Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = strWebServiceURI
          End If
          If strWebServiceUser Is Nothing Then
            .Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = strWebServiceUser
          End If
          If strWebServicePass Is Nothing Then
            .Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = strWebServicePass
          End If
          If strSyncScopeName Is Nothing Then
            .Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = strSyncScopeName
          End If
          If strSyncScopeTableNames Is Nothing Then
            .Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = strSyncScopeTableNames
          End If
          If strSyncReScopeTableNames Is Nothing Then
            .Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = strSyncReScopeTableNames
          End If
          If strLogoPath Is Nothing Then
            .Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = strLogoPath
          End If
          ' SqlConnection instances are not thread-safe, so calls that share one connection must
          ' not overlap. This execution completes synchronously before the method returns.
          .ExecuteNonQuery()
        End With
      End Using

      Return guidConfigID

    Catch exThreadEx As ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBzConfiguration.Insert: Error inserting record to table ""zConfiguration"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Combines a caller-owned connection with a caller-chosen key. The same preconditions as the
  ''' previous overload apply: the connection must be open and must carry no pending transaction.
  ''' The Guid is written exactly as passed.
  ''' </summary>
  Public Shared Sub Insert(ByVal scConnection As SqlConnection, _
                           ByVal guidConfigID As Guid, _
                           ByVal intDPSVersionID As Integer?, _
                           ByVal intMenuConfigID As Integer?, _
                           ByVal strLocalSQLConnection As String, _
                           ByVal strHQSQLConnection As String, _
                           ByVal strWebServiceURI As String, _
                           ByVal strWebServiceUser As String, _
                           ByVal strWebServicePass As String, _
                           ByVal strSyncScopeName As String, _
                           ByVal strSyncScopeTableNames As String, _
                           ByVal strSyncReScopeTableNames As String, _
                           ByVal strLogoPath As String)

    Try

      Const strSQL As String = "INSERT INTO [zConfiguration] ([ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath]) VALUES (@ConfigID, @DPSVersionID, @MenuConfigID, @LocalSQLConnection, @HQSQLConnection, @WebServiceURI, @WebServiceUser, @WebServicePass, @SyncScopeName, @SyncScopeTableNames, @SyncReScopeTableNames, @LogoPath)"

      ' Ownership of the connection stays with the caller; leaving this Using disposes only the
      ' SqlCommand.
      Using scCommand As New SqlCommand(strSQL, scConnection)
        With scCommand
          .Parameters.Add("@ConfigID", SqlDbType.UniqueIdentifier).Value = guidConfigID
          If Not intDPSVersionID.HasValue Then
            .Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = DBNull.Value
          Else
            .Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
          End If
          If Not intMenuConfigID.HasValue Then
            .Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
          Else
            .Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
          End If
          If strLocalSQLConnection Is Nothing Then
            .Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = strLocalSQLConnection
          End If
          If strHQSQLConnection Is Nothing Then
            .Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = strHQSQLConnection
          End If
          If strWebServiceURI Is Nothing Then
            .Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = strWebServiceURI
          End If
          If strWebServiceUser Is Nothing Then
            .Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = strWebServiceUser
          End If
          If strWebServicePass Is Nothing Then
            .Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = strWebServicePass
          End If
          If strSyncScopeName Is Nothing Then
            .Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = strSyncScopeName
          End If
          If strSyncScopeTableNames Is Nothing Then
            .Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = strSyncScopeTableNames
          End If
          If strSyncReScopeTableNames Is Nothing Then
            .Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = strSyncReScopeTableNames
          End If
          If strLogoPath Is Nothing Then
            .Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = strLogoPath
          End If
          ' On success, the connection is left open and in the same state it was passed in.
          .ExecuteNonQuery()
        End With
      End Using

    Catch exThreadEx As ThreadAbortException
      Throw
    Catch ex As Exception
      ' A failure leaves the caller's connection open as well, so the caller must still close it
      ' after catching this ApplicationException.
      Throw New ApplicationException("clsDBzConfiguration.Insert: Error inserting record to table ""zConfiguration"": " & ex.Message, ex)
    End Try

  End Sub


  ''' <summary>
  ''' Transactional form: the command joins stTransaction, so the new row becomes permanent only
  ''' when the caller commits and is discarded if the caller rolls back. stTransaction must belong
  ''' to scConnection, which must be open, and a mismatch makes ExecuteNonQuery throw an error that
  ''' is wrapped like any other. This method never commits or rolls back, even on failure, so the
  ''' caller decides what to do with the transaction after catching the exception.
  ''' </summary>
  Public Shared Function Insert(ByVal scConnection As SqlConnection, _
                                ByVal stTransaction As SqlTransaction, _
                                ByVal intDPSVersionID As Integer?, _
                                ByVal intMenuConfigID As Integer?, _
                                ByVal strLocalSQLConnection As String, _
                                ByVal strHQSQLConnection As String, _
                                ByVal strWebServiceURI As String, _
                                ByVal strWebServiceUser As String, _
                                ByVal strWebServicePass As String, _
                                ByVal strSyncScopeName As String, _
                                ByVal strSyncScopeTableNames As String, _
                                ByVal strSyncReScopeTableNames As String, _
                                ByVal strLogoPath As String) As Guid

    Try

      Const strSQL As String = "INSERT INTO [zConfiguration] ([ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath]) VALUES (@ConfigID, @DPSVersionID, @MenuConfigID, @LocalSQLConnection, @HQSQLConnection, @WebServiceURI, @WebServiceUser, @WebServicePass, @SyncScopeName, @SyncScopeTableNames, @SyncReScopeTableNames, @LogoPath)"

      ' Inside the transaction the returned key refers to the new row at once, so later statements
      ' in the same transaction can use it before the commit. After a rollback it refers to no
      ' row.
      Dim guidConfigID As Guid = Guid.NewGuid

      ' Passing the transaction to the constructor sets SqlCommand.Transaction. Without it, a
      ' connection with a pending transaction refuses to execute the command.
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        With scCommand
          .Parameters.Add("@ConfigID", SqlDbType.UniqueIdentifier).Value = guidConfigID
          If Not intDPSVersionID.HasValue Then
            .Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = DBNull.Value
          Else
            .Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
          End If
          If Not intMenuConfigID.HasValue Then
            .Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
          Else
            .Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
          End If
          If strLocalSQLConnection Is Nothing Then
            .Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@LocalSQLConnection", SqlDbType.NVarChar).Value = strLocalSQLConnection
          End If
          If strHQSQLConnection Is Nothing Then
            .Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@HQSQLConnection", SqlDbType.NVarChar).Value = strHQSQLConnection
          End If
          If strWebServiceURI Is Nothing Then
            .Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@WebServiceURI", SqlDbType.NVarChar).Value = strWebServiceURI
          End If
          If strWebServiceUser Is Nothing Then
            .Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@WebServiceUser", SqlDbType.NVarChar).Value = strWebServiceUser
          End If
          If strWebServicePass Is Nothing Then
            .Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@WebServicePass", SqlDbType.NVarChar).Value = strWebServicePass
          End If
          If strSyncScopeName Is Nothing Then
            .Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = strSyncScopeName
          End If
          If strSyncScopeTableNames Is Nothing Then
            .Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@SyncScopeTableNames", SqlDbType.NVarChar).Value = strSyncScopeTableNames
          End If
          If strSyncReScopeTableNames Is Nothing Then
            .Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@SyncReScopeTableNames", SqlDbType.NVarChar).Value = strSyncReScopeTableNames
          End If
          If strLogoPath Is Nothing Then
            .Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            .Parameters.Add("@LogoPath", SqlDbType.NVarChar).Value = strLogoPath
          End If
          ' The insert takes effect within the transaction only, and other connections' view of it
          ' depends on when the caller commits.
          .ExecuteNonQuery()
        End With
      End Using

      Return guidConfigID

    Catch exThreadEx As ThreadAbortException
      ' The abort passes through untouched here too, leaving the transaction in whatever state the
      ' caller's own handling gives it.
      Throw
    Catch ex As Exception
      ' After this exception the transaction is still open, and the caller must roll it back or
      ' commit it before closing the connection.
      Throw New ApplicationException("clsDBzConfiguration.Insert: Error inserting record to table ""zConfiguration"": " & ex.Message, ex)
    End Try

  End Function

#End Region

End Class

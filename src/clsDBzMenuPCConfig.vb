' Reads and writes rows of the zMenuPCConfig table, keyed by the uniqueidentifier column MenuID,
' through parameterized ADO.NET commands. Insert and Update each come in three connection modes:
' one opens and closes its own connection from g_strConnectionString, one runs on a connection the
' caller has already opened, and one also enlists the command in the caller's SqlTransaction.
' Insert either generates MenuID itself and returns it or takes it from the caller. Update either
' overwrites all three data columns or only those named by caller-built SqlParameters, and
' GetDataRow loads the table into the typed clsDtzMenuPCConfig and hands back its first row. Every
' method rethrows ThreadAbortException unchanged and wraps any other failure in an
' ApplicationException whose message starts with the class and method name and keeps the original
' as InnerException.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsDBzMenuPCConfig

#Region "Inserting Data"

    ''' <summary>
    ''' Inserts one row on a connection it opens itself and returns the MenuID it generated, so the
    ''' caller can find the row again without reading it back.
    ''' </summary>
    Public Shared Function Insert(ByVal intMenuConfigID As Integer?, _
                                   ByVal strMenuName As String, _
                                   ByVal blnIsActive As Boolean?) As System.Guid
        Try

            ' The four placeholders must match the parameter names added below exactly, or SQL
            ' Server rejects the statement for an undeclared variable.
            Const C_STRSQL As String = "INSERT INTO [zMenuPCConfig] ([MenuID], [MenuConfigID], [MenuName], [IsActive]) VALUES (@MenuID, @MenuConfigID, @MenuName, @IsActive)"

            ' The key is made on the client before the connection opens, so the same value is both
            ' sent as @MenuID and returned to the caller.
            Dim guidMenuID As System.Guid = System.Guid.NewGuid()

            ' Using disposes the connection even when Open or the insert throws.
            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(C_STRSQL, scConnection)

                    ' Add parameters.
                    scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID

                    ' A SqlParameter whose Value is Nothing is not sent as SQL NULL, so each
                    ' Nothing argument is mapped to DBNull.Value to store NULL in that column.
                    If intMenuConfigID Is Nothing Then
                        scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        ' HasValue is true on this branch, so boxing the Integer? stores the plain
                        ' Integer; an argument of 7 is written to MenuConfigID as 7.
                        scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                    End If

                    ' Only Nothing becomes NULL; an empty string "" is not Nothing under Is, so it
                    ' is stored as an empty NVarChar value.
                    If strMenuName Is Nothing Then
                        scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' No Size is set, so SqlClient infers the parameter length from the string
                        ' value.
                        scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                    End If

                    If blnIsActive Is Nothing Then
                        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        ' True is written as bit 1 and False as bit 0.
                        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                    End If

                    ' Execute query.
                    scCommand.ExecuteNonQuery()

                End Using

                ' Close runs only on the success path; if anything above throws, disposal at End
                ' Using closes the connection instead.
                scConnection.Close()

            End Using

            ' Return ID
            Return guidMenuID

        Catch ex As System.Threading.ThreadAbortException
            ' Rethrowing ThreadAbortException as is keeps it out of the general handler below, so
            ' a thread abort is not reported as an insert error.
            Throw
        Catch ex As Exception
            ' Any other failure, such as a server constraint violation or an unreachable server,
            ' is wrapped with the table name and original message, and the original exception
            ' stays available as InnerException.
            Throw New System.ApplicationException("clsDBzMenuPCConfig.Insert: Error inserting record to table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same insert as the Guid-returning overload, but the caller chooses the key, so nothing is
    ''' returned; the caller is responsible for passing a MenuID that the table will accept.
    ''' </summary>
    Public Shared Sub Insert(ByVal guidMenuID As System.Guid, _
                             ByVal intMenuConfigID As Integer?, _
                             ByVal strMenuName As String, _
                             ByVal blnIsActive As Boolean?)

        Try

            Const C_STRSQL As String = "INSERT INTO [zMenuPCConfig] ([MenuID], [MenuConfigID], [MenuName], [IsActive]) VALUES (@MenuID, @MenuConfigID, @MenuName, @IsActive)"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(C_STRSQL, scConnection)

                    ' Add parameters.
                    scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID

                    If intMenuConfigID Is Nothing Then
                        scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                    End If

                    If strMenuName Is Nothing Then
                        scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                    End If

                    If blnIsActive Is Nothing Then
                        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                    End If

                    ' Execute query.
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using


        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBzMenuPCConfig.Insert: Error inserting record to table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the insert on a connection the caller owns: it must already be open, and this method
    ''' neither opens, closes nor disposes it, so several calls can share one open connection. If
    ''' that connection has a pending local transaction, SqlClient rejects a command whose
    ''' Transaction is not set, so the overload taking stTransaction must be used instead.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, _
                                  ByVal intMenuConfigID As Integer?, _
                                  ByVal strMenuName As String, _
                                  ByVal blnIsActive As Boolean?) As System.Guid
        Try

            Const C_STRSQL As String = "INSERT INTO [zMenuPCConfig] ([MenuID], [MenuConfigID], [MenuName], [IsActive]) VALUES (@MenuID, @MenuConfigID, @MenuName, @IsActive)"

            ' The Guid is returned only after ExecuteNonQuery completes, so a caller never
            ' receives a key for a row that was not written.
            Dim guidMenuID As System.Guid = System.Guid.NewGuid()

            ' Only the command is disposed here; scConnection stays open for the caller.
            Using scCommand As New SqlCommand(C_STRSQL, scConnection)

                ' Add parameters.
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID

                If intMenuConfigID Is Nothing Then
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If

                If strMenuName Is Nothing Then
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                End If

                If blnIsActive Is Nothing Then
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If

                ' Execute query.
                scCommand.ExecuteNonQuery()

            End Using

            ' Return ID
            Return guidMenuID

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBzMenuPCConfig.Insert: Error inserting record to table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Caller-supplied key on a caller-owned open connection, which lets related rows be written
    ''' with keys known in advance on one shared connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, _
                             ByVal guidMenuID As System.Guid, _
                             ByVal intMenuConfigID As Integer?, _
                             ByVal strMenuName As String, _
                             ByVal blnIsActive As Boolean?)

        Try

            Const C_STRSQL As String = "INSERT INTO [zMenuPCConfig] ([MenuID], [MenuConfigID], [MenuName], [IsActive]) VALUES (@MenuID, @MenuConfigID, @MenuName, @IsActive)"

            Using scCommand As New SqlCommand(C_STRSQL, scConnection)

                ' Add parameters.
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID

                If intMenuConfigID Is Nothing Then
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If

                If strMenuName Is Nothing Then
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                End If

                If blnIsActive Is Nothing Then
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If

                ' Execute query.
                scCommand.ExecuteNonQuery()

            End Using


        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBzMenuPCConfig.Insert: Error inserting record to table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the connection overload, but the command is enlisted in stTransaction, so the row
    ''' becomes permanent only when the caller commits and is removed if the caller rolls back.
    ''' stTransaction must belong to scConnection, and the returned Guid refers to an uncommitted
    ''' row until that commit.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, _
                                  ByVal stTransaction As SqlTransaction, _
                                  ByVal intMenuConfigID As Integer?, _
                                  ByVal strMenuName As String, _
                                  ByVal blnIsActive As Boolean?) As System.Guid
        Try

            Const C_STRSQL As String = "INSERT INTO [zMenuPCConfig] ([MenuID], [MenuConfigID], [MenuName], [IsActive]) VALUES (@MenuID, @MenuConfigID, @MenuName, @IsActive)"

            Dim guidMenuID As System.Guid = System.Guid.NewGuid()

            ' Passing the transaction to the constructor sets SqlCommand.Transaction, which
            ' SqlClient requires while the connection has a pending local transaction.
            Using scCommand As New SqlCommand(C_STRSQL, scConnection, stTransaction)

                ' Add parameters.
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID

                If intMenuConfigID Is Nothing Then
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If

                If strMenuName Is Nothing Then
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                End If

                If blnIsActive Is Nothing Then
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If

                ' Execute query.
                scCommand.ExecuteNonQuery()

            End Using

            ' Return ID
            Return guidMenuID

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapping the exception does not roll back stTransaction; the caller still owns it
            ' and decides whether to roll back after this error.
            Throw New System.ApplicationException("clsDBzMenuPCConfig.Insert: Error inserting record to table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Caller-supplied key inside the caller's connection and transaction; nothing is committed or
    ''' rolled back here.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidMenuID As System.Guid, _
                             ByVal intMenuConfigID As Integer?, _
                             ByVal strMenuName As String, _
                             ByVal blnIsActive As Boolean?)

        Try

            Const C_STRSQL As String = "INSERT INTO [zMenuPCConfig] ([MenuID], [MenuConfigID], [MenuName], [IsActive]) VALUES (@MenuID, @MenuConfigID, @MenuName, @IsActive)"

            Using scCommand As New SqlCommand(C_STRSQL, scConnection, stTransaction)

                ' Add parameters.
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID

                If intMenuConfigID Is Nothing Then
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If

                If strMenuName Is Nothing Then
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                End If

                If blnIsActive Is Nothing Then
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If

                ' Execute query.
                scCommand.ExecuteNonQuery()

            End Using


        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBzMenuPCConfig.Insert: Error inserting record to table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Updating Data"

    ''' <summary>
    ''' Overwrites all three non-key columns of the row whose MenuID equals guidMenuID, on its own
    ''' connection. Every argument is written, so Nothing clears that column to NULL rather than
    ''' leaving it unchanged; the ParamArray overload changes only selected columns. The
    ''' affected-row count from ExecuteNonQuery is discarded, so an unknown MenuID updates nothing
    ''' and raises no error.
    ''' </summary>
    Public Shared Sub Update(ByVal guidMenuID As System.Guid, _
                             ByVal intMenuConfigID As Integer?, _
                             ByVal strMenuName As String, _
                             ByVal blnIsActive As Boolean?)

        Try

            ' MenuID appears only in the WHERE clause, so this statement never changes the key
            ' itself.
            Const C_STRSQL As String = "UPDATE [zMenuPCConfig] SET [MenuConfigID] = @MenuConfigID, [MenuName] = @MenuName, [IsActive] = @IsActive WHERE [MenuID] = @MenuID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(C_STRSQL, scConnection)

                    ' Add parameters.
                    scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID

                    ' Same Nothing-to-DBNull rule as in Insert, but here it sets MenuConfigID to
                    ' NULL on the existing row.
                    If intMenuConfigID Is Nothing Then
                        scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                    End If

                    If strMenuName Is Nothing Then
                        scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                    End If

                    If blnIsActive Is Nothing Then
                        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                    End If

                    ' Execute query.
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBzMenuPCConfig.Update: Error updating record in table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates only the columns named by the caller's parameters, on its own connection. Each
    ''' parameter name without its leading @ is used as the column name, so names must match
    ''' zMenuPCConfig columns, and values must already be set, using DBNull.Value for NULL, because
    ''' this overload does no Nothing mapping.
    ''' </summary>
    Public Shared Sub Update(ByVal guidMenuID As System.Guid, _
                             ByVal ParamArray aspParams() As SqlParameter)

        ' Collects one "[Column] = @Column" fragment per parameter, in the order the parameters
        ' were passed.
        Dim lstSetClauses As New List(Of String)

        Try

            ' The names go into the SQL text itself, not only into parameter values, so they are
            ' checked before any SQL is built or any connection is opened.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try, so the caller sees it wrapped by the general handler;
                    ' a name "MenuName" surfaces as "clsDBzMenuPCConfig.Update: Error updating
                    ' record in table "zMenuPCConfig": Parameter name missing leading '@'.
                    ' Parameter: MenuName".
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For "@MenuName" this yields "[MenuName] = @MenuName"; the bracketed column and
                ' the placeholder come from the same name, so they always agree with each other.
                lstSetClauses.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With parameters @MenuName and @IsActive the text becomes "UPDATE [zMenuPCConfig] SET
            ' [MenuName] = @MenuName, [IsActive] = @IsActive WHERE [MenuID] = @MenuID".
            Dim strSQL As String = "UPDATE [zMenuPCConfig] SET " & String.Join(", ", lstSetClauses.ToArray()) & " WHERE [MenuID] = @MenuID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add parameters.
                    scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                    ' AddRange attaches the caller's SqlParameter objects themselves, and a
                    ' SqlParameter can belong to only one parameter collection at a time, so each
                    ' passed object must not already be attached to another command.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Execute query.
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBzMenuPCConfig.Update: Error updating record in table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Full three-column overwrite like the first Update, but on a caller-owned connection that
    ''' must already be open and is left open afterwards.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal guidMenuID As System.Guid, _
                             ByVal intMenuConfigID As Integer?, _
                             ByVal strMenuName As String, _
                             ByVal blnIsActive As Boolean?)

        Try

            Const C_STRSQL As String = "UPDATE [zMenuPCConfig] SET [MenuConfigID] = @MenuConfigID, [MenuName] = @MenuName, [IsActive] = @IsActive WHERE [MenuID] = @MenuID"

            Using scCommand As New SqlCommand(C_STRSQL, scConnection)

                ' Add parameters.
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID

                If intMenuConfigID Is Nothing Then
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If

                If strMenuName Is Nothing Then
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                End If

                If blnIsActive Is Nothing Then
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If

                ' Execute query.
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBzMenuPCConfig.Update: Error updating record in table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Selected-column update on a caller-owned open connection; the same parameter-name rules
    ''' apply, and the connection is not closed here.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal guidMenuID As System.Guid, _
                             ByVal ParamArray aspParams() As SqlParameter)

        Dim lstSetClauses As New List(Of String)

        Try

            For Each spParam As SqlParameter In aspParams
                ' The check runs for each parameter in turn, so one bad name anywhere in the list
                ' stops the update before the command executes.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstSetClauses.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String = "UPDATE [zMenuPCConfig] SET " & String.Join(", ", lstSetClauses.ToArray()) & " WHERE [MenuID] = @MenuID"

            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add parameters.
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                ' SqlClient matches placeholders to parameters by name, not by position, so it
                ' does not matter that @MenuID is added ahead of the caller's parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Execute query.
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBzMenuPCConfig.Update: Error updating record in table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Full overwrite inside the caller's transaction; stTransaction must belong to scConnection,
    ''' and the change is undone if the caller rolls back.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidMenuID As System.Guid, _
                             ByVal intMenuConfigID As Integer?, _
                             ByVal strMenuName As String, _
                             ByVal blnIsActive As Boolean?)

        Try

            Const C_STRSQL As String = "UPDATE [zMenuPCConfig] SET [MenuConfigID] = @MenuConfigID, [MenuName] = @MenuName, [IsActive] = @IsActive WHERE [MenuID] = @MenuID"

            Using scCommand As New SqlCommand(C_STRSQL, scConnection, stTransaction)

                ' Add parameters.
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID

                If intMenuConfigID Is Nothing Then
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If

                If strMenuName Is Nothing Then
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                End If

                If blnIsActive Is Nothing Then
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If

                ' Execute query.
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBzMenuPCConfig.Update: Error updating record in table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Selected-column update enlisted in stTransaction, for when these column changes must succeed
    ''' or fail together with other statements in that transaction.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidMenuID As System.Guid, _
                             ByVal ParamArray aspParams() As SqlParameter)

        Dim lstSetClauses As New List(Of String)

        Try

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstSetClauses.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String = "UPDATE [zMenuPCConfig] SET " & String.Join(", ", lstSetClauses.ToArray()) & " WHERE [MenuID] = @MenuID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters.
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                scCommand.Parameters.AddRange(aspParams)

                ' Execute query.
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' A failure leaves stTransaction open and uncommitted; rolling it back is the caller's
            ' job.
            Throw New System.ApplicationException("clsDBzMenuPCConfig.Update: Error updating record in table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Retrieving Data"

    ''' <summary>
    ''' Returns the first row of the whole zMenuPCConfig table as a typed clsDrzMenuPCConfig, or
    ''' Nothing when the table is empty. The query has no WHERE or ORDER BY, so when there is more
    ''' than one row, SQL Server decides which one comes first, and that row may differ between
    ''' calls.
    ''' </summary>
    Public Shared Overloads Function GetDataRow() As clsDrzMenuPCConfig

        ' Stays Nothing unless the fill returns at least one row.
        Dim drRow As clsDrzMenuPCConfig = Nothing

        Try

            Const C_STRSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(C_STRSQL, scConnection)

                    ' Fill opens a closed connection and closes it again itself, but this
                    ' connection is already open, so Fill leaves it open and the Close below ends
                    ' it.
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        Using dtTable As New clsDtzMenuPCConfig()

                            ' Fill loads every row of the table into dtTable, although only the
                            ' first is returned.
                            sdaAdapter.Fill(dtTable)

                            ' The Count check keeps Rows(0) from throwing on an empty result.
                            If dtTable.Rows.Count > 0 Then drRow = DirectCast(dtTable.Rows(0), clsDrzMenuPCConfig)

                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors from opening, querying or filling are wrapped here; an empty table is not an
            ' error and yields Nothing instead.
            Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataRow: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try

        ' Reached only when no exception escaped, with either the first row or Nothing.
        Return drRow

    End Function

#End Region

End Class

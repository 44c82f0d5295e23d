' Reads and writes rows of the Roles table (RoleID, Description, SortOrder) with parameterised
' ADO.NET commands. It offers Insert, Update and single-row GetDataRow operations. Each Insert and
' Update comes in up to three forms: one that opens its own connection from g_strConnectionString,
' one that runs on a caller-supplied connection, and one that also enlists the command in a
' caller's SqlTransaction. Any failure except a thread abort is rethrown as an
' ApplicationException naming the method, with the original error kept as InnerException. No state
' is kept between calls.
Imports DigitalPilingSystem.mdlDeclaration
Imports DigitalPilingSystem.clsDBRoles.clsDtRoles
Imports DigitalPilingSystem.clsDBRoles.clsDrRoles
Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDBRoles

#Region "Insert"

    ''' <summary>
    ''' Opens and closes its own connection for this single statement, so it cannot join a caller's
    ''' transaction. The new row's key is chosen here rather than by the database and returned to
    ''' the caller.
    ''' </summary>
    Public Shared Function Insert(ByVal strDescription As String, ByVal shtSortOrder As Short?) As Guid

        Const strSQL As String = "INSERT INTO [Roles] ([RoleID], [Description], [SortOrder]) " & _
            "VALUES (@RoleID, @Description, @SortOrder)"

        ' The key is created before the command runs, so the caller gets it without a second
        ' query; if the insert fails, the exception means this value is never returned.
        Dim guidResult As Guid = Guid.NewGuid()

        Try

            ' A fresh connection per call; connection pooling in SqlClient keeps this from costing
            ' a full login each time.
            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidResult
                    ' A parameter whose Value is Nothing is treated by SqlClient as not supplied,
                    ' so a missing description is sent as DBNull to store SQL NULL instead.
                    If strDescription Is Nothing Then
                        cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                    End If
                    ' An empty Short? stores NULL; a set value is boxed as its Short, which always
                    ' fits SmallInt (-32768 to 32767) because both are 16-bit.
                    If shtSortOrder Is Nothing Then
                        cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                    End If

                    ' The affected-row count is not checked; success is assumed unless the server
                    ' raises an error such as a key or NOT NULL violation.
                    cmdCommand.ExecuteNonQuery()

                End Using

                ' The Using block would also close the connection on dispose; this explicit Close
                ' only runs on the success path.
                scConnection.Close()

            End Using

        Catch theException As ThreadAbortException

            ' A thread abort is rethrown untouched so it is not hidden inside an
            ' ApplicationException; the runtime would re-raise it at the end of the catch anyway.
            Throw

        Catch theException As Exception

            ' Every other error, SQL or otherwise, is wrapped with the method name and table so
            ' the call site is visible, while the original stays reachable through InnerException.
            Throw New ApplicationException("clsDBRoles.Insert: " & _
                "Error inserting record to table ""Roles"": " & _
                theException.Message, theException)

        End Try

        ' Reached only when ExecuteNonQuery returned normally, so a returned Guid always refers to
        ' a row that was written.
        Return guidResult

    End Function

    ''' <summary>
    ''' Same as the generated-key Insert but stores the caller's guidRoleID; reusing an existing key
    ''' makes the server reject the row, surfacing as ApplicationException.
    ''' </summary>
    Public Shared Sub Insert(ByVal guidRoleID As Guid, ByVal strDescription As String, ByVal shtSortOrder As Short?)

        Const strSQL As String = "INSERT INTO [Roles] ([RoleID], [Description], [SortOrder]) " & _
            "VALUES (@RoleID, @Description, @SortOrder)"

        Try

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                    If strDescription Is Nothing Then
                        cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                    End If
                    If shtSortOrder Is Nothing Then
                        cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                    End If

                    cmdCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch theException As ThreadAbortException

            Throw

        Catch theException As Exception

            Throw New ApplicationException("clsDBRoles.Insert: " & _
                "Error inserting record to table ""Roles"": " & _
                theException.Message, theException)

        End Try

    End Sub

    ''' <summary>
    ''' Runs on a connection the caller owns: it must already be open, and it is left open
    ''' afterwards so several statements can share it.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strDescription As String, ByVal shtSortOrder As Short?) As Guid

        Const strSQL As String = "INSERT INTO [Roles] ([RoleID], [Description], [SortOrder]) " & _
            "VALUES (@RoleID, @Description, @SortOrder)"

        Dim guidResult As Guid = Guid.NewGuid()

        Try

            ' Only the command is disposed here; the connection's lifetime stays with the caller.
            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidResult
                If strDescription Is Nothing Then
                    cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                End If
                If shtSortOrder Is Nothing Then
                    cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                End If

                cmdCommand.ExecuteNonQuery()

            End Using

        Catch theException As ThreadAbortException

            Throw

        Catch theException As Exception

            Throw New ApplicationException("clsDBRoles.Insert: " & _
                "Error inserting record to table ""Roles"": " & _
                theException.Message, theException)

        End Try

        Return guidResult

    End Function

    ''' <summary>
    ''' Caller-key variant on a caller-owned, already open connection; nothing here opens, closes or
    ''' disposes scConnection.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidRoleID As Guid, ByVal strDescription As String, ByVal shtSortOrder As Short?)

        Const strSQL As String = "INSERT INTO [Roles] ([RoleID], [Description], [SortOrder]) " & _
            "VALUES (@RoleID, @Description, @SortOrder)"

        Try

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                If strDescription Is Nothing Then
                    cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                End If
                If shtSortOrder Is Nothing Then
                    cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                End If

                cmdCommand.ExecuteNonQuery()

            End Using

        Catch theException As ThreadAbortException

            Throw

        Catch theException As Exception

            Throw New ApplicationException("clsDBRoles.Insert: " & _
                "Error inserting record to table ""Roles"": " & _
                theException.Message, theException)

        End Try

    End Sub

    ''' <summary>
    ''' For use inside a caller's transaction: the row becomes permanent only when the caller
    ''' commits, and is lost on rollback even though the Guid has been returned.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strDescription As String, ByVal shtSortOrder As Short?) As Guid

        Const strSQL As String = "INSERT INTO [Roles] ([RoleID], [Description], [SortOrder]) " & _
            "VALUES (@RoleID, @Description, @SortOrder)"

        Dim guidResult As Guid = Guid.NewGuid()

        Try

            ' SqlClient requires a command on a connection with a pending local transaction to
            ' carry that transaction, so stTransaction must belong to scConnection.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidResult
                If strDescription Is Nothing Then
                    cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                End If
                If shtSortOrder Is Nothing Then
                    cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                End If

                cmdCommand.ExecuteNonQuery()

            End Using

        Catch theException As ThreadAbortException

            Throw

        Catch theException As Exception

            Throw New ApplicationException("clsDBRoles.Insert: " & _
                "Error inserting record to table ""Roles"": " & _
                theException.Message, theException)

        End Try

        Return guidResult

    End Function

    ''' <summary>
    ''' Caller-key insert inside the caller's transaction; commit or rollback decides whether the
    ''' row persists.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRoleID As Guid, ByVal strDescription As String, ByVal shtSortOrder As Short?)

        Const strSQL As String = "INSERT INTO [Roles] ([RoleID], [Description], [SortOrder]) " & _
            "VALUES (@RoleID, @Description, @SortOrder)"

        Try

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                If strDescription Is Nothing Then
                    cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                End If
                If shtSortOrder Is Nothing Then
                    cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                End If

                cmdCommand.ExecuteNonQuery()

            End Using

        Catch theException As ThreadAbortException

            Throw

        Catch theException As Exception

            Throw New ApplicationException("clsDBRoles.Insert: " & _
                "Error inserting record to table ""Roles"": " & _
                theException.Message, theException)

        End Try

    End Sub

#End Region

#Region "Update"

    ''' <summary>
    ''' Overwrites both Description and SortOrder, so passing Nothing for either sets that column to
    ''' NULL rather than leaving it unchanged. A RoleID with no matching row updates zero rows and
    ''' raises no error.
    ''' </summary>
    Public Shared Sub Update(ByVal guidRoleID As Guid, ByVal strDescription As String, ByVal shtSortOrder As Short?)

        Const strSQL As String = "UPDATE [Roles] SET [Description] = @Description, [SortOrder] = @SortOrder " & _
            "WHERE [RoleID] = @RoleID"

        Try

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                    If strDescription Is Nothing Then
                        cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                    End If
                    If shtSortOrder Is Nothing Then
                        cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                    End If

                    cmdCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch theException As ThreadAbortException

            Throw

        Catch theException As Exception

            Throw New ApplicationException("clsDBRoles.Update: " & _
                "Error updating record in table ""Roles"": " & _
                theException.Message, theException)

        End Try

    End Sub

    Public Shared Sub Update(ByVal guidRoleID As Guid, ByVal ParamArray aspParams As SqlParameter())

        Dim alsUpdates As New List(Of String)

        Try

            For Each sprParam As SqlParameter In aspParams

                ' A name without the leading '@' would not match the placeholder written into the
                ' SQL, so it is rejected before any connection is opened.
                If Not sprParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprParam.ParameterName)
                End If

                ' TrimStart strips only leading '@' characters, so "@Description" becomes the
                ' column [Description] and the placeholder keeps the full name.
                alsUpdates.Add("[" & sprParam.ParameterName.TrimStart("@"c) & "] = " & sprParam.ParameterName)

            Next sprParam

            ' With no parameters the list is empty and the text reads "SET  WHERE", which the
            ' server rejects as a syntax error, reported as ApplicationException.
            Dim strSQL As String = "UPDATE [Roles] SET " & _
                String.Join(", ", alsUpdates.ToArray) & _
                " WHERE [RoleID] = @RoleID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    ' @RoleID is added by this method for the WHERE clause; the caller's
                    ' parameters supply only the SET values.
                    cmdCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                    ' The caller's SqlParameter objects are added as given, so their types, sizes
                    ' and values (including DBNull for NULL) go straight to the server.
                    cmdCommand.Parameters.AddRange(aspParams)
                    cmdCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch theException As ThreadAbortException

            Throw

        Catch theException As Exception

            Throw New ApplicationException("clsDBRoles.Update: " & _
                "Error updating record in table ""Roles"": " & _
                theException.Message, theException)

        End Try

    End Sub

    ''' <summary>
    ''' Full two-column update on a caller-owned open connection, which is left open; Nothing values
    ''' again become NULL.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidRoleID As Guid, ByVal strDescription As String, ByVal shtSortOrder As Short?)

        Const strSQL As String = "UPDATE [Roles] SET [Description] = @Description, [SortOrder] = @SortOrder " & _
            "WHERE [RoleID] = @RoleID"

        Try

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                If strDescription Is Nothing Then
                    cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                End If
                If shtSortOrder Is Nothing Then
                    cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                End If

                cmdCommand.ExecuteNonQuery()

            End Using

        Catch theException As ThreadAbortException

            Throw

        Catch theException As Exception

            Throw New ApplicationException("clsDBRoles.Update: " & _
                "Error updating record in table ""Roles"": " & _
                theException.Message, theException)

        End Try

    End Sub

    ''' <summary>
    ''' Column-selective update on a caller-owned open connection; the SET list is built the same
    ''' way as the self-connecting ParamArray form, and an empty list fails the same way.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidRoleID As Guid, ByVal ParamArray aspParams As SqlParameter())

        Dim alsUpdates As New List(Of String)

        Try

            For Each sprParam As SqlParameter In aspParams

                If Not sprParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprParam.ParameterName)
                End If

                alsUpdates.Add("[" & sprParam.ParameterName.TrimStart("@"c) & "] = " & sprParam.ParameterName)

            Next sprParam

            Dim strSQL As String = "UPDATE [Roles] SET " & _
                String.Join(", ", alsUpdates.ToArray) & _
                " WHERE [RoleID] = @RoleID"

            ' Created without a transaction, so this overload fails if scConnection has a pending
            ' local transaction; the transaction overload below covers that case.
            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                cmdCommand.Parameters.AddRange(aspParams)
                cmdCommand.ExecuteNonQuery()

            End Using

        Catch theException As ThreadAbortException

            Throw

        Catch theException As Exception

            Throw New ApplicationException("clsDBRoles.Update: " & _
                "Error updating record in table ""Roles"": " & _
                theException.Message, theException)

        End Try

    End Sub

    ''' <summary>
    ''' Full two-column update enlisted in the caller's transaction; the change is visible to others
    ''' only after the caller commits.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRoleID As Guid, ByVal strDescription As String, ByVal shtSortOrder As Short?)

        Const strSQL As String = "UPDATE [Roles] SET [Description] = @Description, [SortOrder] = @SortOrder " & _
            "WHERE [RoleID] = @RoleID"

        Try

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                If strDescription Is Nothing Then
                    cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@Description", SqlDbType.NVarChar).Value = strDescription
                End If
                If shtSortOrder Is Nothing Then
                    cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                End If

                cmdCommand.ExecuteNonQuery()

            End Using

        Catch theException As ThreadAbortException

            Throw

        Catch theException As Exception

            Throw New ApplicationException("clsDBRoles.Update: " & _
                "Error updating record in table ""Roles"": " & _
                theException.Message, theException)

        End Try

    End Sub

    ''' <summary>
    ''' Column-selective update inside the caller's transaction, combining the dynamic SET list with
    ''' transaction enlistment.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRoleID As Guid, ByVal ParamArray aspParams As SqlParameter())

        Dim alsUpdates As New List(Of String)

        Try

            For Each sprParam As SqlParameter In aspParams

                If Not sprParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprParam.ParameterName)
                End If

                alsUpdates.Add("[" & sprParam.ParameterName.TrimStart("@"c) & "] = " & sprParam.ParameterName)

            Next sprParam

            Dim strSQL As String = "UPDATE [Roles] SET " & _
                String.Join(", ", alsUpdates.ToArray) & _
                " WHERE [RoleID] = @RoleID"

            ' stTransaction must belong to scConnection, otherwise SqlClient refuses to run the
            ' command.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.Add("@RoleID", SqlDbType.UniqueIdentifier).Value = guidRoleID
                cmdCommand.Parameters.AddRange(aspParams)
                cmdCommand.ExecuteNonQuery()

            End Using

        Catch theException As ThreadAbortException

            Throw

        Catch theException As Exception

            Throw New ApplicationException("clsDBRoles.Update: " & _
                "Error updating record in table ""Roles"": " & _
                theException.Message, theException)

        End Try

    End Sub

#End Region

#Region "GetDataRow"

    ''' <summary>
    ''' Reads the entire Roles table and returns only its first row, or Nothing when the table is
    ''' empty. With no ORDER BY, which row comes first is up to the server.
    ''' </summary>
    Public Shared Overloads Function GetDataRow() As clsDrRoles

        Dim drRow As clsDrRoles = Nothing

        Const strSQL As String = "SELECT [RoleID], [Description], [SortOrder] " & _
            "FROM [Roles]"

        Try

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        Using dtTable As New clsDtRoles

                            ' Fill loads every row into the typed table even though only one is
                            ' used.
                            adpAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' Only the first row is kept; any further rows are dropped.
                                drRow = CType(dtTable.Rows(0), clsDrRoles)
                            End If

                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch theException As ThreadAbortException

            Throw

        Catch theException As Exception

            Throw New ApplicationException("clsDBRoles.GetDataRow: " & _
                "Error retrieving data from table ""Roles"": " & _
                theException.Message, theException)

        End Try

        Return drRow

    End Function

    Public Shared Overloads Function GetDataRow(ByVal ParamArray aspParams As SqlParameter()) As clsDrRoles

        Dim drRow As clsDrRoles = Nothing

        Dim alsWheres As New List(Of String)

        Try

            Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] " & _
                "FROM [Roles]"

            For Each sprParam As SqlParameter In aspParams

                ' The '@' check runs before the SQL is built, so a bad name fails without touching
                ' the database.
                If Not sprParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprParam.ParameterName)
                End If

                ' Trim removes '@' from both ends of the name, so a trailing '@' is also dropped
                ' from the column name, while the placeholder keeps the name unchanged.
                alsWheres.Add("[" & sprParam.ParameterName.Trim("@"c) & "] = " & sprParam.ParameterName)

            Next sprParam

            ' The WHERE clause is added only when at least one filter exists. A parameter holding
            ' DBNull compares with "= NULL", which matches no rows under standard NULL comparison
            ' rules.
            If alsWheres.Count > 0 Then strSQL &= " WHERE " & Join(alsWheres.ToArray, " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    ' The filter values are sent as the caller's parameters, so values never
                    ' become part of the SQL text; only the names do.
                    cmdCommand.Parameters.AddRange(aspParams)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        Using dtTable As New clsDtRoles

                            adpAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                drRow = CType(dtTable.Rows(0), clsDrRoles)
                            End If

                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch theException As ThreadAbortException

            Throw

        Catch theException As Exception

            Throw New ApplicationException("clsDBRoles.GetDataRow: " & _
                "Error retrieving data from table ""Roles"": " & _
                theException.Message, theException)

        End Try

        ' Nothing here means no row matched, or the table is empty; errors never reach this line
        ' because they are thrown above.
        Return drRow

    End Function

#End Region

End Class

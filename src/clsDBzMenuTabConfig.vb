Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBzMenuTabConfig

#Region "Table Insert Methods"

    ''' <summary>
    ''' Inserts a record into the "zMenuTabConfig" table. 
    ''' </summary>
    ''' <param name="intMenuConfigID">A Nullable Integer value for the "MenuConfigID" column.</param>
    ''' <param name="strMenuName">A String value for the "MenuName" column.</param>
    ''' <param name="blnIsActive">A Nullable Boolean value for the "IsActive" column.</param>
    Public Shared Function Insert(ByVal intMenuConfigID As System.Nullable(Of System.Int32), ByVal strMenuName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean)) As System.Guid

        Dim strSQL As String
        strSQL = "INSERT INTO [zMenuTabConfig] ([MenuID], [MenuConfigID], [MenuName], [IsActive]) VALUES (@MenuID, @MenuConfigID, @MenuName, @IsActive)"

        ' The key is made here, before the insert runs, so the value returned is the one written.
        ' If the insert fails, the exception stops the method and no key is returned.
        Dim guidMenuID As System.Guid = Guid.NewGuid

        Try
            ' Each call opens, uses and disposes its own connection. The statement runs in
            ' autocommit and cannot join a caller's transaction; use the overloads that take
            ' scConnection and stTransaction for that.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                    ' A parameter whose Value is Nothing counts as not supplied, and the command
                    ' fails. DBNull.Value sends SQL NULL instead. The same rule applies to every
                    ' Nothing check in this class.
                    If (intMenuConfigID Is Nothing) Then
                        scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                    End If
                    If (strMenuName Is Nothing) Then
                        ' NVarChar is given no size here, so SqlClient takes the length from each
                        ' value.
                        scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                    End If
                    If (blnIsActive Is Nothing) Then
                        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                    End If
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as it is so it is not hidden inside an
            ' ApplicationException. Every other failure is wrapped with the original kept as
            ' InnerException.
            Throw
        Catch ex As Exception
            ' The method name leads the message so the failing call can be found from the text
            ' alone. The message of the original error follows.
            Throw New ApplicationException("clsDBzMenuTabConfig.Insert: Error inserting record to table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

        ' This is reached only when ExecuteNonQuery did not throw. The key has been written,
        ' though the row count is not checked.
        Return guidMenuID
        
    End Function

    ''' <summary>
    ''' Inserts a record into the "zMenuTabConfig" table. 
    ''' </summary>
    ''' <param name="guidMenuID">A Guid value for the "MenuID" column.</param>
    ''' <param name="intMenuConfigID">A Nullable Integer value for the "MenuConfigID" column.</param>
    ''' <param name="strMenuName">A String value for the "MenuName" column.</param>
    ''' <param name="blnIsActive">A Nullable Boolean value for the "IsActive" column.</param>
    Public Shared Sub Insert(ByVal guidMenuID As System.Guid, ByVal intMenuConfigID As System.Nullable(Of System.Int32), ByVal strMenuName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean))

        ' The caller supplies the key here instead of getting a new one, so it must not match an
        ' existing MenuID row.
        Dim strSQL As String
        strSQL = "INSERT INTO [zMenuTabConfig] ([MenuID], [MenuConfigID], [MenuName], [IsActive]) VALUES (@MenuID, @MenuConfigID, @MenuName, @IsActive)"

        Try
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                    If (intMenuConfigID Is Nothing) Then
                        scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                    End If
                    If (strMenuName Is Nothing) Then
                        scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                    End If
                    If (blnIsActive Is Nothing) Then
                        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                    End If
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Insert: Error inserting record to table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a record into the "zMenuTabConfig" table. An open SqlConnection object is required.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object.</param>
    ''' <param name="intMenuConfigID">A Nullable Integer value for the "MenuConfigID" column.</param>
    ''' <param name="strMenuName">A String value for the "MenuName" column.</param>
    ''' <param name="blnIsActive">A Nullable Boolean value for the "IsActive" column.</param>
    Public Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal intMenuConfigID As System.Nullable(Of System.Int32), ByVal strMenuName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean)) As System.Guid

        Dim strSQL As String
        strSQL = "INSERT INTO [zMenuTabConfig] ([MenuID], [MenuConfigID], [MenuName], [IsActive]) VALUES (@MenuID, @MenuConfigID, @MenuName, @IsActive)"

        Dim guidMenuID As System.Guid = Guid.NewGuid

        Try
            ' The caller owns scConnection. It must already be open, and it is neither opened nor
            ' closed here. If the connection has a pending local transaction, a command without
            ' that transaction fails in SqlClient, so use the transaction overload then.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                If (intMenuConfigID Is Nothing) Then
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If
                If (strMenuName Is Nothing) Then
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                End If
                If (blnIsActive Is Nothing) Then
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Insert: Error inserting record to table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

        ' This is reached only when ExecuteNonQuery did not throw. Without a transaction the row
        ' is already committed.
        Return guidMenuID
        
    End Function

    ''' <summary>
    ''' Inserts a record into the "zMenuTabConfig" table. An open SqlConnection object is required.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object.</param>
    ''' <param name="guidMenuID">A Guid value for the "MenuID" column.</param>
    ''' <param name="intMenuConfigID">A Nullable Integer value for the "MenuConfigID" column.</param>
    ''' <param name="strMenuName">A String value for the "MenuName" column.</param>
    ''' <param name="blnIsActive">A Nullable Boolean value for the "IsActive" column.</param>
    Public Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidMenuID As System.Guid, ByVal intMenuConfigID As System.Nullable(Of System.Int32), ByVal strMenuName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean))

        Dim strSQL As String
        strSQL = "INSERT INTO [zMenuTabConfig] ([MenuID], [MenuConfigID], [MenuName], [IsActive]) VALUES (@MenuID, @MenuConfigID, @MenuName, @IsActive)"

        Try
            ' scConnection must already be open. It stays open for the caller after this call.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                If (intMenuConfigID Is Nothing) Then
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If
                If (strMenuName Is Nothing) Then
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                End If
                If (blnIsActive Is Nothing) Then
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Insert: Error inserting record to table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a record into the "zMenuTabConfig" table using a SqlTransaction object.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="intMenuConfigID">A Nullable Integer value for the "MenuConfigID" column.</param>
    ''' <param name="strMenuName">A String value for the "MenuName" column.</param>
    ''' <param name="blnIsActive">A Nullable Boolean value for the "IsActive" column.</param>
    Public Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intMenuConfigID As System.Nullable(Of System.Int32), ByVal strMenuName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean)) As System.Guid

        Dim strSQL As String
        strSQL = "INSERT INTO [zMenuTabConfig] ([MenuID], [MenuConfigID], [MenuName], [IsActive]) VALUES (@MenuID, @MenuConfigID, @MenuName, @IsActive)"

        Dim guidMenuID As System.Guid = Guid.NewGuid

        Try
            ' stTransaction must belong to scConnection. Nothing is committed or rolled back here;
            ' that is left to the caller.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                If (intMenuConfigID Is Nothing) Then
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If
                If (strMenuName Is Nothing) Then
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                End If
                If (blnIsActive Is Nothing) Then
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Insert: Error inserting record to table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

        ' The row for this key exists only if the caller later commits stTransaction. After a
        ' rollback the returned key refers to no row.
        Return guidMenuID
        
    End Function

    ''' <summary>
    ''' Inserts a record into the "zMenuTabConfig" table using a SqlTransaction object.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="guidMenuID">A Guid value for the "MenuID" column.</param>
    ''' <param name="intMenuConfigID">A Nullable Integer value for the "MenuConfigID" column.</param>
    ''' <param name="strMenuName">A String value for the "MenuName" column.</param>
    ''' <param name="blnIsActive">A Nullable Boolean value for the "IsActive" column.</param>
    Public Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidMenuID As System.Guid, ByVal intMenuConfigID As System.Nullable(Of System.Int32), ByVal strMenuName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean))

        Dim strSQL As String
        strSQL = "INSERT INTO [zMenuTabConfig] ([MenuID], [MenuConfigID], [MenuName], [IsActive]) VALUES (@MenuID, @MenuConfigID, @MenuName, @IsActive)"

        Try
            ' stTransaction must belong to scConnection. Commit or rollback is left to the caller.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                If (intMenuConfigID Is Nothing) Then
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If
                If (strMenuName Is Nothing) Then
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                End If
                If (blnIsActive Is Nothing) Then
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Insert: Error inserting record to table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Updates a record in the "zMenuTabConfig" table. 
    ''' </summary>
    ''' <param name="guidMenuID">A Guid value for the "MenuID" column.</param>
    ''' <param name="intMenuConfigID">A Nullable Integer value for the "MenuConfigID" column.</param>
    ''' <param name="strMenuName">A String value for the "MenuName" column.</param>
    ''' <param name="blnIsActive">A Nullable Boolean value for the "IsActive" column.</param>
    Public Shared Sub Update(ByVal guidMenuID As System.Guid, ByVal intMenuConfigID As System.Nullable(Of System.Int32), ByVal strMenuName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean))

        Dim strSQL As String
        ' Every column is overwritten. Nothing in any argument writes NULL; it does not leave the
        ' old value unchanged. Use the ParamArray overload to change only some columns.
        strSQL = "UPDATE [zMenuTabConfig] SET [MenuConfigID] = @MenuConfigID, [MenuName] = @MenuName, [IsActive] = @IsActive WHERE [MenuID] = @MenuID"

        Try
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                    If (intMenuConfigID Is Nothing) Then
                        scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                    End If
                    If (strMenuName Is Nothing) Then
                        scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                    End If
                    If (blnIsActive Is Nothing) Then
                        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                    End If
                    ' The affected-row count is discarded, so a MenuID that matches no row
                    ' completes without any error.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Update: Error updating record in table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "zMenuTabConfig" table. 
    ''' </summary>
    ''' <param name="guidMenuID">A Guid value for the "MenuID" column.</param>
    Public Shared Sub Update(ByVal guidMenuID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Dim alColumns As New List(Of String)

        Try
            ' Validate that each parameter name starts with @ and checks that the parameter matches a column name
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' Only the three names in the list below can reach the SQL text. @MenuID is not
                ' among them, so a caller can neither change the key nor supply the WHERE
                ' parameter a second time.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This is thrown inside the Try, so it reaches the caller wrapped a second
                    ' time by the Catch below, with the Update prefix in front of this message.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf Not {"@MenuConfigID", "@MenuName", "@IsActive"}.Contains(spParam.ParameterName, StringComparer.OrdinalIgnoreCase) Then
                    Throw New ApplicationException("Parameter name does not match a column name. Parameter: " & spParam.ParameterName)
                Else
                    ' The column name is taken from the caller's spelling, not from the list. For
                    ' example, @MenuName and @IsActive build "[MenuName] = @MenuName, [IsActive] =
                    ' @IsActive", and "@menuname" is accepted and builds "[menuname] = @menuname".
                    alColumns.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSQL As String
            ' With no parameters the SET list is empty and the statement does not parse. Passing
            ' the same name twice sets one column twice, which SQL Server rejects. Either way the
            ' call fails with the wrapped error.
            strSQL = "UPDATE [zMenuTabConfig] SET " & String.Join(", ", alColumns.ToArray) & " WHERE [MenuID] = @MenuID"

            ' Each call opens and disposes its own connection, so this partial update is committed
            ' on its own.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                    ' A SqlParameter can belong to only one command's collection at a time.
                    ' Passing one that is still attached to another command makes AddRange throw.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Update: Error updating record in table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "zMenuTabConfig" table.  An open SqlConnection object is required.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object.</param>
    ''' <param name="guidMenuID">A Guid value for the "MenuID" column.</param>
    ''' <param name="intMenuConfigID">A Nullable Integer value for the "MenuConfigID" column.</param>
    ''' <param name="strMenuName">A String value for the "MenuName" column.</param>
    ''' <param name="blnIsActive">A Nullable Boolean value for the "IsActive" column.</param>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidMenuID As System.Guid, ByVal intMenuConfigID As System.Nullable(Of System.Int32), ByVal strMenuName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean))

        Dim strSQL As String
        strSQL = "UPDATE [zMenuTabConfig] SET [MenuConfigID] = @MenuConfigID, [MenuName] = @MenuName, [IsActive] = @IsActive WHERE [MenuID] = @MenuID"

        Try
            ' This overwrites all columns on the caller's open connection. A pending transaction
            ' on that connection makes this command fail, as in the Insert overloads.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                If (intMenuConfigID Is Nothing) Then
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If
                If (strMenuName Is Nothing) Then
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                End If
                If (blnIsActive Is Nothing) Then
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Update: Error updating record in table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "zMenuTabConfig" table.  An open SqlConnection object is required.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object.</param>
    ''' <param name="guidMenuID">A Guid value for the "MenuID" column.</param>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidMenuID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Dim alColumns As New List(Of String)

        Try
            ' Validate that each parameter name starts with @ and checks that the parameter matches a column name
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf Not {"@MenuConfigID", "@MenuName", "@IsActive"}.Contains(spParam.ParameterName, StringComparer.OrdinalIgnoreCase) Then
                    Throw New ApplicationException("Parameter name does not match a column name. Parameter: " & spParam.ParameterName)
                Else
                    alColumns.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSQL As String
            ' Same SQL-building rules as in the first ParamArray Update: the names are checked
            ' above, and an empty list does not parse.
            strSQL = "UPDATE [zMenuTabConfig] SET " & String.Join(", ", alColumns.ToArray) & " WHERE [MenuID] = @MenuID"

            ' SQL is built the same way as in the ParamArray Update above. The connection must be
            ' open and have no pending transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Update: Error updating record in table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "zMenuTabConfig" table using a SQLTransaction object.  An open SqlConnection object is required.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="guidMenuID">A Guid value for the "MenuID" column.</param>
    ''' <param name="intMenuConfigID">A Nullable Integer value for the "MenuConfigID" column.</param>
    ''' <param name="strMenuName">A String value for the "MenuName" column.</param>
    ''' <param name="blnIsActive">A Nullable Boolean value for the "IsActive" column.</param>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidMenuID As System.Guid, ByVal intMenuConfigID As System.Nullable(Of System.Int32), ByVal strMenuName As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean))

        Dim strSQL As String
        strSQL = "UPDATE [zMenuTabConfig] SET [MenuConfigID] = @MenuConfigID, [MenuName] = @MenuName, [IsActive] = @IsActive WHERE [MenuID] = @MenuID"

        Try
            ' All columns are overwritten inside the caller's transaction. The change is undone if
            ' the caller rolls back.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                If (intMenuConfigID Is Nothing) Then
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuConfigID", SqlDbType.Int).Value = intMenuConfigID
                End If
                If (strMenuName Is Nothing) Then
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@MenuName", SqlDbType.NVarChar).Value = strMenuName
                End If
                If (blnIsActive Is Nothing) Then
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Update: Error updating record in table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "zMenuTabConfig" table using a SQLTransaction object.  An open SqlConnection object is required.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="guidMenuID">A Guid value for the "MenuID" column.</param>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidMenuID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Dim alColumns As New List(Of String)

        Try
            ' Validate that each parameter name starts with @ and checks that the parameter matches a column name
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf Not {"@MenuConfigID", "@MenuName", "@IsActive"}.Contains(spParam.ParameterName, StringComparer.OrdinalIgnoreCase) Then
                    Throw New ApplicationException("Parameter name does not match a column name. Parameter: " & spParam.ParameterName)
                Else
                    alColumns.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSQL As String
            ' Same SQL-building rules as in the first ParamArray Update: the names are checked
            ' above, and an empty list does not parse.
            strSQL = "UPDATE [zMenuTabConfig] SET " & String.Join(", ", alColumns.ToArray) & " WHERE [MenuID] = @MenuID"

            ' stTransaction must belong to scConnection. Validation failures above happen before
            ' any command runs, so they leave the transaction untouched.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@MenuID", SqlDbType.UniqueIdentifier).Value = guidMenuID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Update: Error updating record in table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Select Methods"
    ''' <summary>
    ''' Gets a single record from the "zMenuTabConfig" table and returns the data as a clsDrzMenuTabConfig object. 
    ''' </summary>
    ''' <returns>A clsDrzMenuTabConfig object.</returns>
    ''' <remarks>Returns Nothing if a record is not found.</remarks>
    Public Shared Function GetDataRow() As clsDrzMenuTabConfig

        Dim drReturn As clsDrzMenuTabConfig = Nothing

        Dim strSQL As String
        ' There is no WHERE clause, so this reads the whole table and keeps only the first row the
        ' server returns. With no ORDER BY, SQL does not fix which row that is when the table
        ' holds more than one.
        strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"

        Try
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtResults As New clsDtzMenuTabConfig
                            daAdapter.Fill(dtResults)
                            ' An empty table leaves drReturn as Nothing, so callers must check for
                            ' Nothing before reading columns.
                            If dtResults.Rows.Count > 0 Then
                                ' The row is still reachable through drReturn after dtResults is
                                ' disposed at the end of its Using. DirectCast throws
                                ' InvalidCastException if the row is not a clsDrzMenuTabConfig,
                                ' and that reaches the caller wrapped by the Catch below.
                                drReturn = DirectCast(dtResults.Rows(0), clsDrzMenuTabConfig)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataRow: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

        Return drReturn

    End Function

#End Region


End Class

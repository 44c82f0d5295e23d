' Writes and reads rows of the PreDrilling table through SqlClient commands, as part of the shared
' clsDBPreDrilling class. Updates come in three connection modes: a connection built from
' g_strConnectionString, a caller's open connection, or a caller's connection plus its
' transaction. In each mode a method either rewrites every column from typed arguments or sets
' only the columns named by the SqlParameter objects passed in. The row queries fill a
' clsDtPreDrilling table and return its first row, or Nothing when no row came back. Each method
' rethrows ThreadAbortException as is. Any other failure, including the method's own
' parameter-name check, is wrapped in an ApplicationException that names the method and the table.
Imports System.Data.SqlTypes

Partial Friend NotInheritable Class clsDBPreDrilling

#Region "MSSQL Update Methods"

    ''' <summary>
    ''' Overwrites every column of the row whose PreDrillingID matches, on a connection it opens and
    ''' closes itself. The call returns normally even when no row has that ID, because the count
    ''' returned by ExecuteNonQuery is not checked.
    ''' </summary>
    Public Shared Sub Update(ByVal guidPreDrillingID As System.Guid, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, ByVal strRigNo As String, ByVal strTargetDepth As String, ByVal strActualDepth As String, ByVal strAugerDiameter As String, ByVal strSpoil As String, ByVal dtCreatedDate As System.Nullable(Of Date), ByVal dtModifiedDate As System.Nullable(Of Date), ByVal strZone As String, ByVal blnIsActive As Boolean)
        Try

            ' The SET list and the parameters below must stay in step: every @name used here needs
            ' a matching Parameters.Add, or the server reports an undeclared variable at
            ' execution.
            Dim strSQL As String = "UPDATE [PreDrilling] SET " & _
                                        "[LocationID] = @LocationID, " & _
                                        "[PileNumber] = @PileNumber, " & _
                                        "[RigNo] = @RigNo, " & _
                                        "[TargetDepth] = @TargetDepth, " & _
                                        "[ActualDepth] = @ActualDepth, " & _
                                        "[AugerDiameter] = @AugerDiameter, " & _
                                        "[Spoil] = @Spoil, " & _
                                        "[CreatedDate] = @CreatedDate, " & _
                                        "[ModifiedDate] = @ModifiedDate, " & _
                                        "[Zone] = @Zone, " & _
                                        "[IsActive] = @IsActive " & _
                                    "WHERE [PreDrillingID] = @PreDrillingID"

            ' The connection belongs to this call alone, so the update commits on its own under
            ' autocommit and cannot join a caller's transaction.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' @PreDrillingID only selects the row to change; the key column itself is
                    ' never in the SET list.
                    scCommand.Parameters.Add("@PreDrillingID", SqlDbType.UniqueIdentifier).Value = guidPreDrillingID

                    ' A Nullable(Of Guid) with no value is sent as DBNull, so the column becomes
                    ' NULL; the same pattern is repeated for each optional string and date below.
                    If Not guidLocationID.HasValue Then
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If

                    ' Only Nothing maps to NULL; an empty string is stored as an empty NVarChar
                    ' value, not as NULL.
                    If strPileNumber Is Nothing Then
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    If strRigNo Is Nothing Then
                        scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
                    End If

                    If strTargetDepth Is Nothing Then
                        scCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                    End If

                    If strActualDepth Is Nothing Then
                        scCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = strActualDepth
                    End If

                    If strAugerDiameter Is Nothing Then
                        scCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = strAugerDiameter
                    End If

                    If strSpoil Is Nothing Then
                        scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                    End If

                    ' DateTime parameters map to SQL Server datetime, so a value before 1753 fails
                    ' at execution and surfaces as the wrapped ApplicationException.
                    If Not dtCreatedDate.HasValue Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    If Not dtModifiedDate.HasValue Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                    ' IsActive is sent as a bit, True as 1 and False as 0.
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                    scCommand.ExecuteNonQuery()

                End Using

                ' End Using disposes the connection right after this, which would also close it;
                ' the update has already run by this point.
                scConnection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Rethrown unchanged so that the general handler below does not wrap a thread abort as
            ' an ordinary data error.
            Throw
        Catch ex As Exception
            ' Connection, conversion and SQL errors all become one ApplicationException whose
            ' message starts with the method and table, and whose InnerException keeps the
            ' original error.
            Throw New System.ApplicationException("clsDBPreDrilling.Update: Error updating record in table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Sub

    Public Shared Sub Update(ByVal guidPreDrillingID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Collects one "column = parameter" fragment for each caller parameter, in the order the
        ' parameters were given.
        Dim lstrSQL As New List(Of String)
        Try

            For Each spParameter As SqlClient.SqlParameter In aspParams
                ' Names are checked before any connection opens. A name without @ throws here, and
                ' the Catch below wraps it, so the caller sees the Update prefix followed by the
                ' missing-@ message.
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' Column names come from parameter names rather than a fixed list, so a name that
                ' is not a PreDrilling column fails only when the server parses the statement.
                lstrSQL.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] = " & spParameter.ParameterName)
            Next
            ' With @RigNo and @Spoil this gives UPDATE [PreDrilling] SET [RigNo] = @RigNo, [Spoil]
            ' = @Spoil WHERE [PreDrillingID] = @PreDrillingID. With no parameters the SET list is
            ' empty, and the server rejects the statement.
            Dim strSQL As String = "UPDATE [PreDrilling] SET " & String.Join(", ", lstrSQL.ToArray) & " WHERE [PreDrillingID] = @PreDrillingID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@PreDrillingID", SqlDbType.UniqueIdentifier).Value = guidPreDrillingID
                    ' The caller's SqlParameter objects join this command's collection, so none
                    ' may already belong to another command's collection. Their Value and
                    ' SqlDbType are used as given, with no Nothing-to-DBNull mapping.
                    scCommand.Parameters.AddRange(aspParams)

                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.Update: Error updating record in table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same full-column update as the first overload, but on a connection the caller
    ''' supplies and must already have opened. It neither opens nor closes that connection, so
    ''' several calls can share it.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidPreDrillingID As System.Guid, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, ByVal strRigNo As String, ByVal strTargetDepth As String, ByVal strActualDepth As String, ByVal strAugerDiameter As String, ByVal strSpoil As String, ByVal dtCreatedDate As System.Nullable(Of Date), ByVal dtModifiedDate As System.Nullable(Of Date), ByVal strZone As String, ByVal blnIsActive As Boolean)
        Try

            Dim strSQL As String = "UPDATE [PreDrilling] SET " & _
                                        "[LocationID] = @LocationID, " & _
                                        "[PileNumber] = @PileNumber, " & _
                                        "[RigNo] = @RigNo, " & _
                                        "[TargetDepth] = @TargetDepth, " & _
                                        "[ActualDepth] = @ActualDepth, " & _
                                        "[AugerDiameter] = @AugerDiameter, " & _
                                        "[Spoil] = @Spoil, " & _
                                        "[CreatedDate] = @CreatedDate, " & _
                                        "[ModifiedDate] = @ModifiedDate, " & _
                                        "[Zone] = @Zone, " & _
                                        "[IsActive] = @IsActive " & _
                                    "WHERE [PreDrillingID] = @PreDrillingID"

            ' No transaction is set on this command, so ExecuteNonQuery throws if the caller's
            ' connection has a pending local transaction; the SqlTransaction overloads cover that
            ' case.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@PreDrillingID", SqlDbType.UniqueIdentifier).Value = guidPreDrillingID

                If Not guidLocationID.HasValue Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                If strRigNo Is Nothing Then
                    scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
                End If

                If strTargetDepth Is Nothing Then
                    scCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                End If

                If strActualDepth Is Nothing Then
                    scCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = strActualDepth
                End If

                If strAugerDiameter Is Nothing Then
                    scCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = strAugerDiameter
                End If

                If strSpoil Is Nothing Then
                    scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                End If

                If Not dtCreatedDate.HasValue Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.Update: Error updating record in table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Performs a partial-column update on a caller-owned open connection, building the SET list
    ''' the same way as the standalone partial overload.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidPreDrillingID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Dim lstrSQL As New List(Of String)
        Try

            For Each spParameter As SqlClient.SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                lstrSQL.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] = " & spParameter.ParameterName)
            Next
            Dim strSQL As String = "UPDATE [PreDrilling] SET " & String.Join(", ", lstrSQL.ToArray) & " WHERE [PreDrillingID] = @PreDrillingID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@PreDrillingID", SqlDbType.UniqueIdentifier).Value = guidPreDrillingID
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.Update: Error updating record in table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the full-column update inside the caller's transaction, which must belong to
    ''' scConnection. Commit and rollback stay with the caller, so after a wrapped exception it is
    ''' the caller who decides whether to roll back.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidPreDrillingID As System.Guid, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, ByVal strRigNo As String, ByVal strTargetDepth As String, ByVal strActualDepth As String, ByVal strAugerDiameter As String, ByVal strSpoil As String, ByVal dtCreatedDate As System.Nullable(Of Date), ByVal dtModifiedDate As System.Nullable(Of Date), ByVal strZone As String, ByVal blnIsActive As Boolean)
        Try

            Dim strSQL As String = "UPDATE [PreDrilling] SET " & _
                                        "[LocationID] = @LocationID, " & _
                                        "[PileNumber] = @PileNumber, " & _
                                        "[RigNo] = @RigNo, " & _
                                        "[TargetDepth] = @TargetDepth, " & _
                                        "[ActualDepth] = @ActualDepth, " & _
                                        "[AugerDiameter] = @AugerDiameter, " & _
                                        "[Spoil] = @Spoil, " & _
                                        "[CreatedDate] = @CreatedDate, " & _
                                        "[ModifiedDate] = @ModifiedDate, " & _
                                        "[Zone] = @Zone, " & _
                                        "[IsActive] = @IsActive " & _
                                    "WHERE [PreDrillingID] = @PreDrillingID"

            ' Passing stTransaction enlists the command, which SqlClient requires while the
            ' connection has a pending local transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@PreDrillingID", SqlDbType.UniqueIdentifier).Value = guidPreDrillingID

                If Not guidLocationID.HasValue Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                If strRigNo Is Nothing Then
                    scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
                End If

                If strTargetDepth Is Nothing Then
                    scCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                End If

                If strActualDepth Is Nothing Then
                    scCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = strActualDepth
                End If

                If strAugerDiameter Is Nothing Then
                    scCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = strAugerDiameter
                End If

                If strSpoil Is Nothing Then
                    scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                End If

                If Not dtCreatedDate.HasValue Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.Update: Error updating record in table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Performs a partial-column update inside the caller's transaction. Only the named columns
    ''' change; every other column of the row keeps its stored value.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidPreDrillingID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Dim lstrSQL As New List(Of String)
        Try

            For Each spParameter As SqlClient.SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                lstrSQL.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] = " & spParameter.ParameterName)
            Next
            Dim strSQL As String = "UPDATE [PreDrilling] SET " & String.Join(", ", lstrSQL.ToArray) & " WHERE [PreDrillingID] = @PreDrillingID"

            ' Shares the caller's connection and transaction; nothing is opened, closed, committed
            ' or rolled back here.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@PreDrillingID", SqlDbType.UniqueIdentifier).Value = guidPreDrillingID
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.Update: Error updating record in table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "MSSQL SelectDataRow Methods"

    ''' <summary>
    ''' Returns the first row of the whole PreDrilling table, or Nothing if the table is empty. With
    ''' no WHERE or ORDER BY, every row is fetched into memory and the server decides which row
    ''' comes first.
    ''' </summary>
    Public Shared Overloads Function GetDataRow() As clsDrPreDrilling
        Dim drPreDrilling As clsDrPreDrilling = Nothing
        Try

            ' Selects the key plus the eleven columns that the full Update overloads write; Fill
            ' maps them to the clsDtPreDrilling columns by name.
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        Using dtPreDrilling As New clsDtPreDrilling

                            ' Fill loads every selected row into the typed table, but only Rows(0)
                            ' is kept.
                            sdaDataAdapter.Fill(dtPreDrilling)

                            If dtPreDrilling.Rows.Count > 0 Then
                                ' The row is held in a clsDrPreDrilling variable and is returned
                                ' after the Using block has disposed the table it came from.
                                drPreDrilling = dtPreDrilling.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataRow: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
        ' Reached only when no exception escaped, so Nothing here means the query returned no row.
        Return drPreDrilling
    End Function

    ''' <summary>
    ''' Returns the first row whose columns equal every given parameter value, or Nothing if no row
    ''' matches. Parameter names double as column names, as in the partial Update overloads.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrPreDrilling
        Dim drPreDrilling As clsDrPreDrilling = Nothing
        Try

            Dim lstrSQL As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            For Each spParameter As SqlClient.SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' Trim removes @ from both ends of the name. @PileNumber and @Zone give WHERE
                ' [PileNumber] = @PileNumber AND [Zone] = @Zone, because conditions are always
                ' joined with AND.
                lstrSQL.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next
            ' With no parameters no WHERE clause is added, and the result matches the
            ' parameterless overload. A parameter whose value is DBNull produces [Col] = NULL,
            ' which matches no row under the default ANSI_NULLS setting.
            If lstrSQL.Count > 0 Then strSQL += " WHERE " & Join(lstrSQL.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' The parameters must be attached before the adapter runs, because Fill
                    ' executes scCommand as its SelectCommand with these values.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        Using dtPreDrilling As New clsDtPreDrilling

                            sdaDataAdapter.Fill(dtPreDrilling)

                            If dtPreDrilling.Rows.Count > 0 Then
                                drPreDrilling = dtPreDrilling.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataRow: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
        Return drPreDrilling
    End Function

#End Region

End Class

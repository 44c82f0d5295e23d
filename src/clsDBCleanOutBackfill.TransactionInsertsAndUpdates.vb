' Writes rows to the CleanOutBackfill table through parameterized INSERT and UPDATE commands. The
' two Insert overloads run on a connection and transaction that the caller supplies, so committing
' or rolling back is left to the caller. One Insert makes the row's key with Guid.NewGuid and
' returns it; the other takes the key from the caller. The Update overloads either open their own
' connection from g_strConnectionString or reuse an already open caller connection. They either
' overwrite all thirteen data columns or only the columns named by caller-built SqlParameter
' objects. Every method wraps any failure other than a thread abort in an ApplicationException
' that keeps the original as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBCleanOutBackfill


#Region "Instance Methods - Public Methods"

    ''' <summary>
    ''' Inserts one row under a freshly generated key and returns that key, so the caller can refer
    ''' to the new row later in the same transaction. The command joins stTransaction, which must
    ''' belong to scConnection and still be active. The row stays uncommitted until the caller
    ''' commits, and a later rollback discards it even though its Guid has already been handed back.
    ''' </summary>
    Public Shared Overloads Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strPileNumber As String, ByVal guidLocationID As Nullable(Of Guid), ByVal strSpecifiedLength As String, ByVal strActualLength As String, ByVal dtProcessDate As Nullable(Of Date), ByVal strDrillRigNo As String, ByVal strSpoil As String, ByVal strOperatorName As String, ByVal dtCreatedDate As Nullable(Of Date), ByVal dtModifiedDate As Nullable(Of Date), ByVal strPlugDepthBefore As String, ByVal strPlugDepthAfter As String, ByVal strComment As String) As Guid

        ' Everything from building the SQL to executing it sits inside this Try, so any failure
        ' reaches the two handlers at the end of the method, including a server error such as a
        ' constraint violation.
        Try

            ' Define the INSERT query. CleanOutBackfillID is explicitly set to a new Guid
            ' created by this method.
            Dim strSQL As String = "INSERT INTO " & _
                                   "[CleanOutBackfill] ([CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment]) " & _
                                   "VALUES (@CleanOutBackfillID, @PileNumber, @LocationID, @SpecifiedLength, @ActualLength, @ProcessDate, @DrillRigNo, @Spoil, @OperatorName, @CreatedDate, @ModifiedDate, @PlugDepthBefore, @PlugDepthAfter, @Comment)"

            ' Creating a new Guid and save it to the database. Another way of doing this
            ' would be to change the Insert statement to set the ID column to newid.

            Dim guidCleanOutBackfillID As Guid = Guid.NewGuid

            ' Passing stTransaction here enlists the command in the caller's transaction.
            ' SqlClient refuses to execute if the transaction belongs to a different connection or
            ' has already been committed or rolled back.
            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Parameters are matched to the SQL text by name, not by position, so the order of
                ' these Add calls has no effect on which value lands in which column.
                cmdDB.Parameters.Add("@CleanOutBackfillID", SqlDbType.UniqueIdentifier).Value = guidCleanOutBackfillID

                ' Each optional text argument follows the same rule: Nothing becomes DBNull.Value
                ' and is stored as NULL, while an empty string is not Nothing and is stored as an
                ' empty NVARCHAR value. No size is set on the NVarChar parameters, so SqlClient
                ' sizes each one from the string it carries.
                If (strPileNumber Is Nothing) Then
                    cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                ' A Nullable(Of Guid) without a value maps to NULL. When it has a value, boxing
                ' the Nullable yields a plain Guid, which the UniqueIdentifier parameter accepts.
                If Not (guidLocationID.HasValue) Then
                    cmdDB.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If (strSpecifiedLength Is Nothing) Then
                    cmdDB.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = strSpecifiedLength
                End If

                If (strActualLength Is Nothing) Then
                    cmdDB.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = strActualLength
                End If

                ' DateTime parameters are limited to the range of the SQL Server datetime type, so
                ' a Date below that range, such as Date.MinValue, fails at execution and comes
                ' back as the wrapped ApplicationException. Values are sent exactly as given, with
                ' no time-zone conversion.
                If Not (dtProcessDate.HasValue) Then
                    cmdDB.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = dtProcessDate
                End If

                If (strDrillRigNo Is Nothing) Then
                    cmdDB.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = strDrillRigNo
                End If

                If (strSpoil Is Nothing) Then
                    cmdDB.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                End If

                If (strOperatorName Is Nothing) Then
                    cmdDB.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                ' CreatedDate and ModifiedDate come from the caller like every other column and
                ' are not stamped here. Because both columns are named in the INSERT list, passing
                ' Nothing stores NULL explicitly, and a column default would not be applied.
                If Not (dtCreatedDate.HasValue) Then
                    cmdDB.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If Not (dtModifiedDate.HasValue) Then
                    cmdDB.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                If (strPlugDepthBefore Is Nothing) Then
                    cmdDB.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = strPlugDepthBefore
                End If

                If (strPlugDepthAfter Is Nothing) Then
                    cmdDB.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = strPlugDepthAfter
                End If

                If (strComment Is Nothing) Then
                    cmdDB.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                End If

                ' ExecuteNonQuery needs scConnection to be open already; this method never opens
                ' it. The affected-row count it returns is not used.
                cmdDB.ExecuteNonQuery()

            End Using

            ' The key is returned only after ExecuteNonQuery finishes without an exception. If the
            ' insert fails, the method throws and the caller receives no Guid.
            Return guidCleanOutBackfillID

        Catch ex As Threading.ThreadAbortException
            ' Catch clauses are tried in order, so this one has to stay above Catch ex As
            ' Exception. That way a thread abort is rethrown unchanged instead of being disguised
            ' as a database error.
            Throw
        Catch ex As Exception
            ' Any other failure is wrapped with the method and table named in the message. The
            ' original exception, for example a SqlException with its error number, stays
            ' reachable through InnerException.
            Throw New ApplicationException("clsDBCleanOutBackfill.Insert: Error inserting record to table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs the same INSERT as the Guid-returning overload, except that the key comes from
    ''' guidCleanOutBackfillID and nothing is returned, so the caller knows the ID before the row
    ''' exists. Nothing here checks whether that key is already in use; a repeated key is accepted
    ''' or refused according to the table's own constraints.
    ''' </summary>
    Public Shared Overloads Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCleanOutBackfillID As Guid, ByVal strPileNumber As String, ByVal guidLocationID As Nullable(Of Guid), ByVal strSpecifiedLength As String, ByVal strActualLength As String, ByVal dtProcessDate As Nullable(Of Date), ByVal strDrillRigNo As String, ByVal strSpoil As String, ByVal strOperatorName As String, ByVal dtCreatedDate As Nullable(Of Date), ByVal dtModifiedDate As Nullable(Of Date), ByVal strPlugDepthBefore As String, ByVal strPlugDepthAfter As String, ByVal strComment As String)

        Try

            ' Define the INSERT query. CleanOutBackfillID is explicitly set to the value of the
            ' Guid passed-in to this method.
            Dim strSQL As String = "INSERT INTO " & _
                                   "[CleanOutBackfill] ([CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment]) " & _
                                   "VALUES (@CleanOutBackfillID, @PileNumber, @LocationID, @SpecifiedLength, @ActualLength, @ProcessDate, @DrillRigNo, @Spoil, @OperatorName, @CreatedDate, @ModifiedDate, @PlugDepthBefore, @PlugDepthAfter, @Comment)"

            ' Enlists in the caller's transaction exactly as the first Insert does; the row is not
            ' committed until the caller commits.
            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdDB.Parameters.Add("@CleanOutBackfillID", SqlDbType.UniqueIdentifier).Value = guidCleanOutBackfillID

                If (strPileNumber Is Nothing) Then
                    cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                If Not (guidLocationID.HasValue) Then
                    cmdDB.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If (strSpecifiedLength Is Nothing) Then
                    cmdDB.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = strSpecifiedLength
                End If

                If (strActualLength Is Nothing) Then
                    cmdDB.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = strActualLength
                End If

                If Not (dtProcessDate.HasValue) Then
                    cmdDB.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = dtProcessDate
                End If

                If (strDrillRigNo Is Nothing) Then
                    cmdDB.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = strDrillRigNo
                End If

                If (strSpoil Is Nothing) Then
                    cmdDB.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                End If

                If (strOperatorName Is Nothing) Then
                    cmdDB.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                If Not (dtCreatedDate.HasValue) Then
                    cmdDB.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If Not (dtModifiedDate.HasValue) Then
                    cmdDB.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                If (strPlugDepthBefore Is Nothing) Then
                    cmdDB.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = strPlugDepthBefore
                End If

                If (strPlugDepthAfter Is Nothing) Then
                    cmdDB.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = strPlugDepthAfter
                End If

                If (strComment Is Nothing) Then
                    cmdDB.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                End If

                ' There is no return value, so success is shown only by the absence of an
                ' exception.
                cmdDB.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.Insert: Error inserting record to table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites every data column of the row whose CleanOutBackfillID matches. It uses its own
    ''' short-lived connection from g_strConnectionString and no transaction, so the change commits
    ''' on its own as soon as the statement runs. Each Nothing argument clears its column to NULL;
    ''' to change only some columns, use a ParamArray overload.
    ''' </summary>
    Public Shared Sub Update(ByVal guidCleanOutBackfillID As Guid, ByVal strPileNumber As String, ByVal guidLocationID As Nullable(Of Guid), ByVal strSpecifiedLength As String, ByVal strActualLength As String, ByVal dtProcessDate As Nullable(Of Date), ByVal strDrillRigNo As String, ByVal strSpoil As String, ByVal strOperatorName As String, ByVal dtCreatedDate As Nullable(Of Date), ByVal dtModifiedDate As Nullable(Of Date), ByVal strPlugDepthBefore As String, ByVal strPlugDepthAfter As String, ByVal strComment As String)

        Try

            ' Define the UPDATE SQL statement. The parameterized values will be
            ' filled in from the values passed-in to this method.
            Dim strSQL As String = "UPDATE [CleanOutBackfill] " & _
                                   "SET [PileNumber] = @PileNumber, [LocationID] = @LocationID, [SpecifiedLength] = @SpecifiedLength, [ActualLength] = @ActualLength, [ProcessDate] = @ProcessDate, [DrillRigNo] = @DrillRigNo, [Spoil] = @Spoil, [OperatorName] = @OperatorName, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate, [PlugDepthBefore] = @PlugDepthBefore, [PlugDepthAfter] = @PlugDepthAfter, [Comment] = @Comment " & _
                                   "WHERE [CleanOutBackfillID] = @CleanOutBackfillID"

            ' Create and open the connection in a using block. This ensures that
            ' all resources will be closed and disposed when the code exits.
            Using cnDB As New SqlConnection(g_strConnectionString)

                ' Opening sits inside the Try, so a bad connection string or an unreachable server
                ' produces the same "Error updating record" wrapper as a failing SQL statement.
                cnDB.Open()

                ' Create the Command in a using block.
                Using cmdDB As New SqlCommand(strSQL, cnDB)

                    ' The ID appears only in the WHERE clause and is never assigned, so this
                    ' method cannot change a row's key.
                    cmdDB.Parameters.Add("@CleanOutBackfillID", SqlDbType.UniqueIdentifier).Value = guidCleanOutBackfillID

                    If (strPileNumber Is Nothing) Then
                        cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    If Not (guidLocationID.HasValue) Then
                        cmdDB.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If

                    If (strSpecifiedLength Is Nothing) Then
                        cmdDB.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = strSpecifiedLength
                    End If

                    If (strActualLength Is Nothing) Then
                        cmdDB.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = strActualLength
                    End If

                    If Not (dtProcessDate.HasValue) Then
                        cmdDB.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = dtProcessDate
                    End If

                    If (strDrillRigNo Is Nothing) Then
                        cmdDB.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = strDrillRigNo
                    End If

                    If (strSpoil Is Nothing) Then
                        cmdDB.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                    End If

                    If (strOperatorName Is Nothing) Then
                        cmdDB.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    End If

                    If Not (dtCreatedDate.HasValue) Then
                        cmdDB.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    If Not (dtModifiedDate.HasValue) Then
                        cmdDB.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    If (strPlugDepthBefore Is Nothing) Then
                        cmdDB.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = strPlugDepthBefore
                    End If

                    If (strPlugDepthAfter Is Nothing) Then
                        cmdDB.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = strPlugDepthAfter
                    End If

                    If (strComment Is Nothing) Then
                        cmdDB.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                    End If

                    ' The affected-row count is discarded, so an ID that matches no row updates
                    ' nothing and raises no error.
                    cmdDB.ExecuteNonQuery()

                End Using

                ' Close runs only on the success path. When an exception escapes, disposal at End
                ' Using closes the connection instead, returning it to the pool when pooling is
                ' enabled.
                cnDB.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' By the time this handler runs, the exception has already left both Using blocks, so
            ' the command and connection are disposed before the wrapper is thrown.
            Throw New ApplicationException("clsDBCleanOutBackfill.Update: Error updating record in table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates only the columns named by the caller's SqlParameter objects, on a private connection
    ''' and without a transaction. Each parameter name must be "@" followed by an actual column of
    ''' CleanOutBackfill. The column name is placed into the SQL text itself rather than bound as a
    ''' value, so it must be a fixed column name.
    ''' </summary>
    Public Shared Sub Update(ByVal guidCleanOutBackfillID As Guid, ByVal ParamArray aspParams As SqlParameter())

        Try

            ' Build a SET assignment for each parameter name.
            Dim astrSetColumns As New List(Of String)

            ' The SET list follows the order of aspParams. With no parameters the list stays
            ' empty, SET is followed directly by WHERE, and the server rejects the statement,
            ' which comes back as an ApplicationException.
            For Each spParam As SqlParameter In aspParams
                ' A name without the leading "@" is refused before any SQL is built. This
                ' exception is thrown inside the Try, so the general handler wraps it again, and
                ' the caller sees the "Error updating record" prefix followed by this message.
                If Not (spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart removes the "@" to form the bracketed column name, while the parameter
                ' reference keeps it. For example, a parameter named @Spoil becomes "[Spoil] =
                ' @Spoil", and adding @Comment gives "[Spoil] = @Spoil, [Comment] = @Comment".
                astrSetColumns.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the UPDATE SQL statement. The parameterized values will be
            ' filled in from the values contained within aspParams.
            Dim strSQL As String = "UPDATE [CleanOutBackfill] " & _
                                   "SET " & String.Join(", ", astrSetColumns.ToArray) & " " & _
                                   "WHERE [CleanOutBackfillID] = @CleanOutBackfillID"

            ' Create and open the connection in a using block. This ensures that
            ' all resources will be closed and disposed when the code exits.
            Using cnDB As New SqlConnection(g_strConnectionString)

                ' The connection is opened only after the SQL text is built, so a badly named
                ' parameter is reported without contacting the server.
                cnDB.Open()

                ' Create the Command in a using block.
                Using cmdDB As New SqlCommand(strSQL, cnDB)

                    ' The key is bound here under a fixed name. Callers should not pass their own
                    ' @CleanOutBackfillID parameter, because the key is not meant to be changed
                    ' through the SET list.
                    cmdDB.Parameters.Add("@CleanOutBackfillID", SqlDbType.UniqueIdentifier).Value = guidCleanOutBackfillID
                    ' AddRange attaches the caller's SqlParameter objects themselves, with
                    ' whatever SqlDbType, Size and Value they carry. A Value of Nothing is not
                    ' turned into NULL here, so a caller who wants to clear a column must set
                    ' DBNull.Value. ADO.NET does not let one SqlParameter sit in two collections
                    ' at once, so these objects cannot go into another command while this one
                    ' holds them.
                    cmdDB.Parameters.AddRange(aspParams)

                    ' As with the full-row Update, the affected-row count is ignored, so an
                    ' unknown ID passes without error.
                    cmdDB.ExecuteNonQuery()

                End Using

                cnDB.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.Update: Error updating record in table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Performs the same full-row overwrite as the first Update, but on the caller's connection,
    ''' which must already be open because this method neither opens nor closes it. No transaction
    ''' is given to the command. If the connection has a pending local transaction, SqlClient
    ''' refuses to execute; with none, the change commits immediately.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidCleanOutBackfillID As Guid, ByVal strPileNumber As String, ByVal guidLocationID As Nullable(Of Guid), ByVal strSpecifiedLength As String, ByVal strActualLength As String, ByVal dtProcessDate As Nullable(Of Date), ByVal strDrillRigNo As String, ByVal strSpoil As String, ByVal strOperatorName As String, ByVal dtCreatedDate As Nullable(Of Date), ByVal dtModifiedDate As Nullable(Of Date), ByVal strPlugDepthBefore As String, ByVal strPlugDepthAfter As String, ByVal strComment As String)

        Try

            ' Define the UPDATE SQL statement. The parameterized values will be
            ' filled in from the values passed-in to this method.
            Dim strSQL As String = "UPDATE [CleanOutBackfill] " & _
                                   "SET [PileNumber] = @PileNumber, [LocationID] = @LocationID, [SpecifiedLength] = @SpecifiedLength, [ActualLength] = @ActualLength, [ProcessDate] = @ProcessDate, [DrillRigNo] = @DrillRigNo, [Spoil] = @Spoil, [OperatorName] = @OperatorName, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate, [PlugDepthBefore] = @PlugDepthBefore, [PlugDepthAfter] = @PlugDepthAfter, [Comment] = @Comment " & _
                                   "WHERE [CleanOutBackfillID] = @CleanOutBackfillID"

            ' Create the Command in a using block.
            Using cmdDB As New SqlCommand(strSQL, scConnection)

                cmdDB.Parameters.Add("@CleanOutBackfillID", SqlDbType.UniqueIdentifier).Value = guidCleanOutBackfillID

                If (strPileNumber Is Nothing) Then
                    cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                If Not (guidLocationID.HasValue) Then
                    cmdDB.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If (strSpecifiedLength Is Nothing) Then
                    cmdDB.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = strSpecifiedLength
                End If

                If (strActualLength Is Nothing) Then
                    cmdDB.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = strActualLength
                End If

                If Not (dtProcessDate.HasValue) Then
                    cmdDB.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = dtProcessDate
                End If

                If (strDrillRigNo Is Nothing) Then
                    cmdDB.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = strDrillRigNo
                End If

                If (strSpoil Is Nothing) Then
                    cmdDB.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                End If

                If (strOperatorName Is Nothing) Then
                    cmdDB.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                If Not (dtCreatedDate.HasValue) Then
                    cmdDB.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If Not (dtModifiedDate.HasValue) Then
                    cmdDB.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                If (strPlugDepthBefore Is Nothing) Then
                    cmdDB.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = strPlugDepthBefore
                End If

                If (strPlugDepthAfter Is Nothing) Then
                    cmdDB.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = strPlugDepthAfter
                End If

                If (strComment Is Nothing) Then
                    cmdDB.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDB.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                End If

                ' The connection stays open for the caller afterwards, and it is not closed here
                ' on failure either.
                cmdDB.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.Update: Error updating record in table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Performs the column-subset update of the other ParamArray overload on the caller's already
    ''' open connection, without a transaction. The same rules apply for parameter names, an empty
    ''' parameter list and DBNull values, and the connection stays open when the method returns.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidCleanOutBackfillID As Guid, ByVal ParamArray aspParams As SqlParameter())

        Try

            ' Build a SET assignment for each parameter name.
            Dim astrSetColumns As New List(Of String)

            ' The name check and the SET-list building match the overload that opens its own
            ' connection; keep the two in step when changing either one.
            For Each spParam As SqlParameter In aspParams
                If Not (spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                astrSetColumns.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the UPDATE SQL statement. The parameterized values will be
            ' filled in from the values contained within aspParams.
            Dim strSQL As String = "UPDATE [CleanOutBackfill] " & _
                                   "SET " & String.Join(", ", astrSetColumns.ToArray) & " " & _
                                   "WHERE [CleanOutBackfillID] = @CleanOutBackfillID"

            ' Create the Command in a using block.
            Using cmdDB As New SqlCommand(strSQL, scConnection)

                cmdDB.Parameters.Add("@CleanOutBackfillID", SqlDbType.UniqueIdentifier).Value = guidCleanOutBackfillID
                ' The caller's parameter objects are attached directly, exactly as in the other
                ' ParamArray overload, so the same ownership and DBNull rules apply.
                cmdDB.Parameters.AddRange(aspParams)

                cmdDB.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.Update: Error updating record in table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try

    End Sub

#End Region


End Class

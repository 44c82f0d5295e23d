' Reads and writes rows of a six-column SQL Server Delivery table through ADO.NET: a
' uniqueidentifier DeliveryID plus DeliveryNumber, SourceLocationID, DeliveryDate, DeliveryUTCDate
' and SyncedUTCDate. Inserts go straight through parameterized INSERT statements. Updates first
' load the row by key into a DataTable, change it in memory and let a SqlCommandBuilder write it
' back. Readers return a first row, a DataTable or a DataSet, optionally filtered by equality on
' columns named by the caller's SqlParameters, and the Friend methods at the end add fixed
' searches by number, location, date range and unsynced state. The only shared state is the
' connection string read by the self-connecting overloads, and nothing is cached between calls.
Imports System.Data.SqlClient

''' <summary>
''' All members are Shared and come in three overload families. One opens its own connection from
''' g_strConnectionString, one runs on an open connection the caller owns, and one also runs inside the
''' caller's transaction. The built-in queries raise every failure as an ApplicationException that
''' names the method.
''' </summary>
Friend NotInheritable Class clsDBDelivery

#Region "Built-in queries"

    ''' <summary>
    ''' Insert a record into the Delivery table where primary key is a uniqueidentifier.
    ''' </summary>
    ''' <returns>System.Guid</returns>
    ''' <remarks>
    ''' Guid value returned is the value of the primary key of the inserted record.
    ''' </remarks>
    Public Shared Function Insert(ByVal strDeliveryNumber As String, ByVal guidSourceLocationID As Nullable(Of System.Guid), _
                                  ByVal dtDeliveryDate As Nullable(Of System.DateTime), ByVal dtDeliveryUTCDate As Nullable(Of System.DateTime), _
                                  ByVal dtSyncedUTCDate As Nullable(Of System.DateTime)) As System.Guid

        ' The Try covers connecting, parameter binding and execution alike. A bad connection
        ' string, an unreachable server, a conversion failure or a constraint violation therefore
        ' all reach the caller as one ApplicationException, with the original error kept as its
        ' InnerException.
        Try
            Const strSQL As String = "INSERT INTO [Delivery] ([DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate]) VALUES (@DeliveryID, @DeliveryNumber, @SourceLocationID, @DeliveryDate, @DeliveryUTCDate, @SyncedUTCDate)"

            ' The key is made in memory before any database work, so the method can return it
            ' without reading anything back from the server. If the INSERT fails, this Guid is
            ' simply discarded: nothing is written, and the caller gets the exception instead of a
            ' value.
            Dim guidDeliveryID As Guid = Guid.NewGuid()

            ' The Using disposes the connection even when Open or ExecuteNonQuery throws. The
            ' explicit Close further down therefore matters only on the success path, and the
            ' connection's lifetime is confined to this one call.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key parameter is typed UniqueIdentifier explicitly, matching the column.
                    ' The other five parameters follow the INSERT's column order, but SqlClient
                    ' binds them by name, so their order in the collection does not matter.
                    scCommand.Parameters.Add("@DeliveryID", SqlDbType.UniqueIdentifier).Value = guidDeliveryID

                    ' SqlClient treats a parameter whose Value is Nothing as not supplied, and the
                    ' server would reject the statement, so Nothing is mapped to DBNull to store
                    ' NULL. An empty string is not Nothing and is stored as an empty
                    ' DeliveryNumber rather than NULL. The LIKE searches at the end of the class
                    ' can match an empty value but never a NULL one.
                    If strDeliveryNumber Is Nothing Then
                        scCommand.Parameters.Add("@DeliveryNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        ' NVarChar is given without a Size, so SqlClient sizes the parameter from
                        ' the string's length. Any length limit comes from the column definition
                        ' on the server, not from this code.
                        scCommand.Parameters.Add("@DeliveryNumber", SqlDbType.NVarChar).Value = strDeliveryNumber
                    End If

                    ' HasValue separates a missing location from a real one. When it holds a
                    ' value, assigning the Nullable boxes the underlying Guid, so the parameter
                    ' receives a plain Guid. Guid.Empty has a value and is stored as that Guid,
                    ' not as NULL.
                    If guidSourceLocationID.HasValue = False Then
                        scCommand.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = guidSourceLocationID
                    End If

                    ' SqlDbType.DateTime is SQL Server's older datetime type, whose range starts
                    ' in the year 1753 and whose precision is about a third of a millisecond.
                    ' Date.MinValue therefore fails here instead of being stored. A missing date
                    ' must be passed as Nothing to become NULL.
                    If dtDeliveryDate.HasValue = False Then
                        scCommand.Parameters.Add("@DeliveryDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@DeliveryDate", SqlDbType.DateTime).Value = dtDeliveryDate
                    End If

                    ' The UTC value is written exactly as given. Nothing here converts it or
                    ' compares it with DeliveryDate, so the caller must keep the local and UTC
                    ' columns consistent.
                    If dtDeliveryUTCDate.HasValue = False Then
                        scCommand.Parameters.Add("@DeliveryUTCDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@DeliveryUTCDate", SqlDbType.DateTime).Value = dtDeliveryUTCDate
                    End If

                    ' Passing Nothing for dtSyncedUTCDate stores NULL, which is exactly the
                    ' condition GetUnSyncedDelivery selects on. A row inserted that way stays in
                    ' that result until an Update gives the column a value.
                    If dtSyncedUTCDate.HasValue = False Then
                        scCommand.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = dtSyncedUTCDate
                    End If

                    ' The affected-row count returned by ExecuteNonQuery is not checked. Success
                    ' is signalled only by the absence of an exception.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

            ' This is reached only after ExecuteNonQuery has returned, so the Guid handed back is
            ' the key of the row this call just inserted.
            Return guidDeliveryID

        Catch ex As Exception
            ' The message joins a fixed prefix to the inner message. A key clash, for example,
            ' becomes the "clsDBDelivery.Insert: Error inserting record to table "Delivery": "
            ' prefix followed by the server's text. All six Insert overloads use the same prefix,
            ' so the message alone does not say which overload failed, but the InnerException
            ' keeps the original type and stack.
            Throw New ApplicationException("clsDBDelivery.Insert: Error inserting record to table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Insert a record into the Delivery table using a primary key supplied by the caller.
    ''' </summary>
    ''' <remarks>
    ''' Primary key needs to be passed into this function.
    ''' </remarks>
    Public Shared Sub Insert(ByVal guidDeliveryID As System.Guid, ByVal strDeliveryNumber As String, ByVal guidSourceLocationID As Nullable(Of System.Guid), _
                             ByVal dtDeliveryDate As Nullable(Of System.DateTime), ByVal dtDeliveryUTCDate As Nullable(Of System.DateTime), _
                             ByVal dtSyncedUTCDate As Nullable(Of System.DateTime))

        ' This overload uses the same statement and NULL mapping as the key-generating one. The
        ' only difference is that the key comes from the caller, so nothing is returned.
        Try
            Const strSQL As String = "INSERT INTO [Delivery] ([DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate]) VALUES (@DeliveryID, @DeliveryNumber, @SourceLocationID, @DeliveryDate, @DeliveryUTCDate, @SyncedUTCDate)"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's Guid is stored unchanged, including Guid.Empty. If the key
                    ' already exists in the table, the server raises a key violation, which
                    ' reaches the caller wrapped in the ApplicationException below. Use this
                    ' overload when the key must be known before the row exists, for example to
                    ' write related rows first.
                    scCommand.Parameters.Add("@DeliveryID", SqlDbType.UniqueIdentifier).Value = guidDeliveryID

                    If strDeliveryNumber Is Nothing Then
                        scCommand.Parameters.Add("@DeliveryNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@DeliveryNumber", SqlDbType.NVarChar).Value = strDeliveryNumber
                    End If

                    If guidSourceLocationID.HasValue = False Then
                        scCommand.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = guidSourceLocationID
                    End If

                    If dtDeliveryDate.HasValue = False Then
                        scCommand.Parameters.Add("@DeliveryDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@DeliveryDate", SqlDbType.DateTime).Value = dtDeliveryDate
                    End If

                    If dtDeliveryUTCDate.HasValue = False Then
                        scCommand.Parameters.Add("@DeliveryUTCDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@DeliveryUTCDate", SqlDbType.DateTime).Value = dtDeliveryUTCDate
                    End If

                    If dtSyncedUTCDate.HasValue = False Then
                        scCommand.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = dtSyncedUTCDate
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Insert: Error inserting record to table ""Delivery"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Insert a record into the Delivery table where primary key is a uniqueidentifier.
    ''' </summary>
    ''' <returns>System.Guid</returns>
    ''' <remarks>
    ''' Guid value returned is the value of the primary key of the inserted record.
    ''' </remarks>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strDeliveryNumber As String, ByVal guidSourceLocationID As Nullable(Of System.Guid), _
                                  ByVal dtDeliveryDate As Nullable(Of System.DateTime), ByVal dtDeliveryUTCDate As Nullable(Of System.DateTime), _
                                  ByVal dtSyncedUTCDate As Nullable(Of System.DateTime)) As System.Guid

        ' Unlike the self-connecting overloads, this one never opens or closes scConnection: the
        ' caller owns it and must already have opened it. ExecuteNonQuery on a closed connection
        ' throws InvalidOperationException, which the Catch turns into the usual
        ' ApplicationException.
        Try
            Const strSQL As String = "INSERT INTO [Delivery] ([DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate]) VALUES (@DeliveryID, @DeliveryNumber, @SourceLocationID, @DeliveryDate, @DeliveryUTCDate, @SyncedUTCDate)"

            Dim guidDeliveryID As Guid = Guid.NewGuid()

            ' The command is created without a transaction. If the caller has begun a transaction
            ' on this connection, SqlClient refuses to run a command that is not enlisted in it
            ' and throws, so such callers must use the overload that takes stTransaction.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@DeliveryID", SqlDbType.UniqueIdentifier).Value = guidDeliveryID

                If strDeliveryNumber Is Nothing Then
                    scCommand.Parameters.Add("@DeliveryNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeliveryNumber", SqlDbType.NVarChar).Value = strDeliveryNumber
                End If

                If guidSourceLocationID.HasValue = False Then
                    scCommand.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = guidSourceLocationID
                End If

                If dtDeliveryDate.HasValue = False Then
                    scCommand.Parameters.Add("@DeliveryDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeliveryDate", SqlDbType.DateTime).Value = dtDeliveryDate
                End If

                If dtDeliveryUTCDate.HasValue = False Then
                    scCommand.Parameters.Add("@DeliveryUTCDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeliveryUTCDate", SqlDbType.DateTime).Value = dtDeliveryUTCDate
                End If

                If dtSyncedUTCDate.HasValue = False Then
                    scCommand.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = dtSyncedUTCDate
                End If

                scCommand.ExecuteNonQuery()
            End Using

            ' The returned key is generated here, as in the self-connecting overload, so the
            ' caller can use it in further statements on the same open connection.
            Return guidDeliveryID

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Insert: Error inserting record to table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Insert a record into the Delivery table using a primary key supplied by the caller.
    ''' </summary>
    ''' <remarks>
    ''' Primary key needs to be passed into this function.
    ''' </remarks>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidDeliveryID As System.Guid, ByVal strDeliveryNumber As String, ByVal guidSourceLocationID As Nullable(Of System.Guid), _
                             ByVal dtDeliveryDate As Nullable(Of System.DateTime), ByVal dtDeliveryUTCDate As Nullable(Of System.DateTime), _
                             ByVal dtSyncedUTCDate As Nullable(Of System.DateTime))

        Try
            Const strSQL As String = "INSERT INTO [Delivery] ([DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate]) VALUES (@DeliveryID, @DeliveryNumber, @SourceLocationID, @DeliveryDate, @DeliveryUTCDate, @SyncedUTCDate)"

            ' Disposing the command at the end of this Using releases only the command.
            ' scConnection stays open for the caller's next statement.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@DeliveryID", SqlDbType.UniqueIdentifier).Value = guidDeliveryID

                If strDeliveryNumber Is Nothing Then
                    scCommand.Parameters.Add("@DeliveryNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeliveryNumber", SqlDbType.NVarChar).Value = strDeliveryNumber
                End If

                If guidSourceLocationID.HasValue = False Then
                    scCommand.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = guidSourceLocationID
                End If

                If dtDeliveryDate.HasValue = False Then
                    scCommand.Parameters.Add("@DeliveryDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeliveryDate", SqlDbType.DateTime).Value = dtDeliveryDate
                End If

                If dtDeliveryUTCDate.HasValue = False Then
                    scCommand.Parameters.Add("@DeliveryUTCDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeliveryUTCDate", SqlDbType.DateTime).Value = dtDeliveryUTCDate
                End If

                If dtSyncedUTCDate.HasValue = False Then
                    scCommand.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = dtSyncedUTCDate
                End If

                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Insert: Error inserting record to table ""Delivery"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Insert a record into the Delivery table where primary key is a uniqueidentifier.
    ''' </summary>
    ''' <returns>System.Guid</returns>
    ''' <remarks>
    ''' Guid value returned is the value of the primary key of the inserted record.
    ''' </remarks>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strDeliveryNumber As String, ByVal guidSourceLocationID As Nullable(Of System.Guid), _
                                  ByVal dtDeliveryDate As Nullable(Of System.DateTime), ByVal dtDeliveryUTCDate As Nullable(Of System.DateTime), _
                                  ByVal dtSyncedUTCDate As Nullable(Of System.DateTime)) As System.Guid

        Try
            Const strSQL As String = "INSERT INTO [Delivery] ([DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate]) VALUES (@DeliveryID, @DeliveryNumber, @SourceLocationID, @DeliveryDate, @DeliveryUTCDate, @SyncedUTCDate)"

            Dim guidDeliveryID As Guid = Guid.NewGuid()

            ' Passing stTransaction to the constructor enlists the INSERT in the caller's
            ' transaction. stTransaction must have been started on scConnection, or SqlClient
            ' rejects the command. Other connections see the row only once the caller commits.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@DeliveryID", SqlDbType.UniqueIdentifier).Value = guidDeliveryID

                If strDeliveryNumber Is Nothing Then
                    scCommand.Parameters.Add("@DeliveryNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeliveryNumber", SqlDbType.NVarChar).Value = strDeliveryNumber
                End If

                If guidSourceLocationID.HasValue = False Then
                    scCommand.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = guidSourceLocationID
                End If

                If dtDeliveryDate.HasValue = False Then
                    scCommand.Parameters.Add("@DeliveryDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeliveryDate", SqlDbType.DateTime).Value = dtDeliveryDate
                End If

                If dtDeliveryUTCDate.HasValue = False Then
                    scCommand.Parameters.Add("@DeliveryUTCDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeliveryUTCDate", SqlDbType.DateTime).Value = dtDeliveryUTCDate
                End If

                If dtSyncedUTCDate.HasValue = False Then
                    scCommand.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = dtSyncedUTCDate
                End If

                scCommand.ExecuteNonQuery()
            End Using

            ' If the caller later rolls the transaction back, the row is gone but this Guid has
            ' already been returned. Callers should not treat it as a stored key until they
            ' commit.
            Return guidDeliveryID

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Insert: Error inserting record to table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Insert a record into the Delivery table using a primary key supplied by the caller.
    ''' </summary>
    ''' <remarks>
    ''' Primary key needs to be passed into this function.
    ''' </remarks>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidDeliveryID As System.Guid, ByVal strDeliveryNumber As String, ByVal guidSourceLocationID As Nullable(Of System.Guid), _
                             ByVal dtDeliveryDate As Nullable(Of System.DateTime), ByVal dtDeliveryUTCDate As Nullable(Of System.DateTime), _
                             ByVal dtSyncedUTCDate As Nullable(Of System.DateTime))

        Try
            Const strSQL As String = "INSERT INTO [Delivery] ([DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate]) VALUES (@DeliveryID, @DeliveryNumber, @SourceLocationID, @DeliveryDate, @DeliveryUTCDate, @SyncedUTCDate)"

            ' The enlistment rule is the same as in the key-generating transaction overload:
            ' scConnection must be open and stTransaction must belong to it. On failure, the
            ' wrapped exception leaves the choice between commit and rollback to the caller.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@DeliveryID", SqlDbType.UniqueIdentifier).Value = guidDeliveryID

                If strDeliveryNumber Is Nothing Then
                    scCommand.Parameters.Add("@DeliveryNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeliveryNumber", SqlDbType.NVarChar).Value = strDeliveryNumber
                End If

                If guidSourceLocationID.HasValue = False Then
                    scCommand.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = guidSourceLocationID
                End If

                If dtDeliveryDate.HasValue = False Then
                    scCommand.Parameters.Add("@DeliveryDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeliveryDate", SqlDbType.DateTime).Value = dtDeliveryDate
                End If

                If dtDeliveryUTCDate.HasValue = False Then
                    scCommand.Parameters.Add("@DeliveryUTCDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DeliveryUTCDate", SqlDbType.DateTime).Value = dtDeliveryUTCDate
                End If

                If dtSyncedUTCDate.HasValue = False Then
                    scCommand.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = dtSyncedUTCDate
                End If

                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Insert: Error inserting record to table ""Delivery"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record in the Delivery table.
    ''' </summary>
    ''' <remarks>All fields are updated.</remarks>
    Public Shared Sub Update(ByVal guidDeliveryID As System.Guid, ByVal strDeliveryNumber As String, ByVal guidSourceLocationID As Nullable(Of System.Guid), _
                             ByVal dtDeliveryDate As Nullable(Of System.DateTime), ByVal dtDeliveryUTCDate As Nullable(Of System.DateTime), _
                             ByVal dtSyncedUTCDate As Nullable(Of System.DateTime))

        ' Instead of sending an UPDATE statement directly, the method loads the current row by
        ' key, overwrites it in a DataTable and lets the adapter write the change back. This lets
        ' a missing row be detected and reported before anything is sent.
        Try
            ' The SELECT must include the DeliveryID key column, because the command builder needs
            ' key information from the select to form the WHERE clause of the UPDATE it generates.
            ' A column dropped from this list can no longer be written by Update.
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery] WHERE [DeliveryID] = @DeliveryID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers the UniqueIdentifier type from the Guid's runtime type,
                    ' so no SqlDbType needs to be named for the key.
                    scCommand.Parameters.AddWithValue("@DeliveryID", guidDeliveryID)

                    Using daAdapter As New SqlDataAdapter(scCommand)
                        ' cbBuilder is never referenced again, but constructing it attaches it to
                        ' daAdapter, which is how the adapter gets an UPDATE command when Update
                        ' runs. Removing it, or ending its Using before Update, leaves the adapter
                        ' without an update command, and Update throws InvalidOperationException.
                        Using cbBuilder As New SqlCommandBuilder(daAdapter)
                            Dim dtTable As New DataTable("Delivery")

                            ' Fill brings in at most the one row with this key, in the Unchanged
                            ' state. Only the assignments that follow mark it as modified and give
                            ' Update something to send.
                            daAdapter.Fill(dtTable)

                            If dtTable.Rows.Count > 0 Then
                                ' The key is written back with the same value it was selected by.
                                ' The generated UPDATE still finds the row through the original
                                ' values that Fill captured.
                                dtTable.Rows(0)("DeliveryID") = guidDeliveryID

                                ' All five data columns are overwritten, so any argument passed as
                                ' Nothing clears its column to NULL. A caller that wants to keep a
                                ' current value must pass it back in, or use the ParamArray
                                ' overload to change only some columns.
                                If strDeliveryNumber Is Nothing Then
                                    dtTable.Rows(0)("DeliveryNumber") = System.DBNull.Value
                                Else
                                    dtTable.Rows(0)("DeliveryNumber") = strDeliveryNumber
                                End If

                                ' Clearing SourceLocationID to NULL removes the row from the
                                ' location-based lists further down, since their equality
                                ' conditions never match NULL.
                                If guidSourceLocationID.HasValue = False Then
                                    dtTable.Rows(0)("SourceLocationID") = System.DBNull.Value
                                Else
                                    dtTable.Rows(0)("SourceLocationID") = guidSourceLocationID
                                End If

                                ' DataRow assignment converts the boxed Nullable to the column's
                                ' DateTime type. The datetime column's range and precision limits
                                ' are only checked when Update sends the row.
                                If dtDeliveryDate.HasValue = False Then
                                    dtTable.Rows(0)("DeliveryDate") = System.DBNull.Value
                                Else
                                    dtTable.Rows(0)("DeliveryDate") = dtDeliveryDate
                                End If

                                If dtDeliveryUTCDate.HasValue = False Then
                                    dtTable.Rows(0)("DeliveryUTCDate") = System.DBNull.Value
                                Else
                                    dtTable.Rows(0)("DeliveryUTCDate") = dtDeliveryUTCDate
                                End If

                                ' Giving SyncedUTCDate a value takes the row out of
                                ' GetUnSyncedDelivery, and passing Nothing puts it back, which is
                                ' how the unsynced state is set and cleared through this method.
                                If dtSyncedUTCDate.HasValue = False Then
                                    dtTable.Rows(0)("SyncedUTCDate") = System.DBNull.Value
                                Else
                                    dtTable.Rows(0)("SyncedUTCDate") = dtSyncedUTCDate
                                End If

                                ' Update sends one UPDATE for the modified row. The builder's
                                ' default statement matches the row on the original values of its
                                ' searchable columns. If another writer changed the row between
                                ' Fill and Update, no row is affected and the adapter throws
                                ' DBConcurrencyException, which is wrapped like any other failure.
                                daAdapter.Update(dtTable)
                            Else
                                ' This is thrown inside the Try, so the Catch wraps it. The caller
                                ' sees "clsDBDelivery.Update: Error updating record in table
                                ' "Delivery": Record not found in table "Delivery".", with this
                                ' exception as the InnerException.
                                Throw New ApplicationException("Record not found in table ""Delivery"".")
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Update: Error updating record in table ""Delivery"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record in the Delivery table.
    ''' </summary>
    ''' <remarks>Only the fields named by the parameters are updated.</remarks>
    Public Shared Sub Update(ByVal guidDeliveryID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery] WHERE [DeliveryID] = @DeliveryID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@DeliveryID", guidDeliveryID)

                    Using daAdapter As New SqlDataAdapter(scCommand)
                        Using cbBuilder As New SqlCommandBuilder(daAdapter)
                            Dim dtTable As New DataTable("Delivery")

                            daAdapter.Fill(dtTable)

                            If dtTable.Rows.Count > 0 Then
                                ' Each parameter's name, with '@' characters stripped from both
                                ' ends, picks the column to overwrite: a parameter named
                                ' "@SyncedUTCDate" writes the SyncedUTCDate column. A name that
                                ' matches no column makes the DataRow indexer throw
                                ' ArgumentException. If several parameters share a name, the last
                                ' one wins.
                                For Each spParam As SqlParameter In aspParams
                                    ' Only Value is used; the parameter's SqlDbType, Size and
                                    ' Direction are ignored, and the DataTable converts Value to
                                    ' the column's type. A Value of Nothing becomes NULL, and
                                    ' DBNull.Value also stores NULL through the Else branch. A
                                    ' value that cannot be converted, such as the text "abc" for
                                    ' DeliveryDate, throws before anything is sent.
                                    If spParam.Value Is Nothing Then
                                        dtTable.Rows(0)(spParam.ParameterName.Trim("@"c)) = System.DBNull.Value
                                    Else
                                        dtTable.Rows(0)(spParam.ParameterName.Trim("@"c)) = spParam.Value
                                    End If
                                Next

                                ' Columns not named by any parameter keep the values Fill read.
                                ' With an empty aspParams nothing is marked modified, so Update
                                ' sends no statement and the call succeeds without writing, after
                                ' the not-found check has still run.
                                daAdapter.Update(dtTable)
                            Else
                                Throw New ApplicationException("Record not found in table ""Delivery"".")
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Update: Error updating record in table ""Delivery"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record in the Delivery table.
    ''' </summary>
    ''' <remarks>All fields are updated.</remarks>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidDeliveryID As System.Guid, ByVal strDeliveryNumber As String, ByVal guidSourceLocationID As Nullable(Of System.Guid), _
                             ByVal dtDeliveryDate As Nullable(Of System.DateTime), ByVal dtDeliveryUTCDate As Nullable(Of System.DateTime), _
                             ByVal dtSyncedUTCDate As Nullable(Of System.DateTime))

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery] WHERE [DeliveryID] = @DeliveryID"

            ' No Open is needed here. Fill and Update open a closed connection for their own work
            ' and close it again afterwards, and leave an already open scConnection open. The
            ' Insert and Delete connection overloads differ: their ExecuteNonQuery needs the
            ' caller to have opened the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@DeliveryID", guidDeliveryID)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using cbBuilder As New SqlCommandBuilder(daAdapter)
                        Dim dtTable As New DataTable("Delivery")

                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            dtTable.Rows(0)("DeliveryID") = guidDeliveryID

                            If strDeliveryNumber Is Nothing Then
                                dtTable.Rows(0)("DeliveryNumber") = System.DBNull.Value
                            Else
                                dtTable.Rows(0)("DeliveryNumber") = strDeliveryNumber
                            End If

                            If guidSourceLocationID.HasValue = False Then
                                dtTable.Rows(0)("SourceLocationID") = System.DBNull.Value
                            Else
                                dtTable.Rows(0)("SourceLocationID") = guidSourceLocationID
                            End If

                            If dtDeliveryDate.HasValue = False Then
                                dtTable.Rows(0)("DeliveryDate") = System.DBNull.Value
                            Else
                                dtTable.Rows(0)("DeliveryDate") = dtDeliveryDate
                            End If

                            If dtDeliveryUTCDate.HasValue = False Then
                                dtTable.Rows(0)("DeliveryUTCDate") = System.DBNull.Value
                            Else
                                dtTable.Rows(0)("DeliveryUTCDate") = dtDeliveryUTCDate
                            End If

                            If dtSyncedUTCDate.HasValue = False Then
                                dtTable.Rows(0)("SyncedUTCDate") = System.DBNull.Value
                            Else
                                dtTable.Rows(0)("SyncedUTCDate") = dtSyncedUTCDate
                            End If

                            daAdapter.Update(dtTable)
                        Else
                            Throw New ApplicationException("Record not found in table ""Delivery"".")
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Update: Error updating record in table ""Delivery"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record in the Delivery table.
    ''' </summary>
    ''' <remarks>Only the fields named by the parameters are updated.</remarks>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidDeliveryID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery] WHERE [DeliveryID] = @DeliveryID"

            ' The connection rule is the same as in the full-row connection overload. If
            ' scConnection has a pending transaction, the select command, which has none, is
            ' refused, so transactional callers need the overload that also takes stTransaction.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@DeliveryID", guidDeliveryID)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using cbBuilder As New SqlCommandBuilder(daAdapter)
                        Dim dtTable As New DataTable("Delivery")

                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            ' Parameter names map to columns exactly as in the self-connecting
                            ' ParamArray overload. A parameter named "@DeliveryID" would change
                            ' the row's key itself.
                            For Each spParam As SqlParameter In aspParams
                                If spParam.Value Is Nothing Then
                                    dtTable.Rows(0)(spParam.ParameterName.Trim("@"c)) = System.DBNull.Value
                                Else
                                    dtTable.Rows(0)(spParam.ParameterName.Trim("@"c)) = spParam.Value
                                End If
                            Next

                            daAdapter.Update(dtTable)
                        Else
                            Throw New ApplicationException("Record not found in table ""Delivery"".")
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Update: Error updating record in table ""Delivery"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record in the Delivery table.
    ''' </summary>
    ''' <remarks>All fields are updated.</remarks>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidDeliveryID As System.Guid, ByVal strDeliveryNumber As String, ByVal guidSourceLocationID As Nullable(Of System.Guid), _
                             ByVal dtDeliveryDate As Nullable(Of System.DateTime), ByVal dtDeliveryUTCDate As Nullable(Of System.DateTime), _
                             ByVal dtSyncedUTCDate As Nullable(Of System.DateTime))

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery] WHERE [DeliveryID] = @DeliveryID"

            ' The select command carries stTransaction, so Fill reads inside the caller's
            ' transaction. It sees that transaction's uncommitted changes, such as a row inserted
            ' earlier by a transactional Insert on the same connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@DeliveryID", guidDeliveryID)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using cbBuilder As New SqlCommandBuilder(daAdapter)
                        Dim dtTable As New DataTable("Delivery")

                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            dtTable.Rows(0)("DeliveryID") = guidDeliveryID

                            If strDeliveryNumber Is Nothing Then
                                dtTable.Rows(0)("DeliveryNumber") = System.DBNull.Value
                            Else
                                dtTable.Rows(0)("DeliveryNumber") = strDeliveryNumber
                            End If

                            If guidSourceLocationID.HasValue = False Then
                                dtTable.Rows(0)("SourceLocationID") = System.DBNull.Value
                            Else
                                dtTable.Rows(0)("SourceLocationID") = guidSourceLocationID
                            End If

                            If dtDeliveryDate.HasValue = False Then
                                dtTable.Rows(0)("DeliveryDate") = System.DBNull.Value
                            Else
                                dtTable.Rows(0)("DeliveryDate") = dtDeliveryDate
                            End If

                            If dtDeliveryUTCDate.HasValue = False Then
                                dtTable.Rows(0)("DeliveryUTCDate") = System.DBNull.Value
                            Else
                                dtTable.Rows(0)("DeliveryUTCDate") = dtDeliveryUTCDate
                            End If

                            If dtSyncedUTCDate.HasValue = False Then
                                dtTable.Rows(0)("SyncedUTCDate") = System.DBNull.Value
                            Else
                                dtTable.Rows(0)("SyncedUTCDate") = dtSyncedUTCDate
                            End If

                            ' The written values stay uncommitted until the caller commits
                            ' stTransaction. A rollback undoes this update along with the caller's
                            ' other work.
                            daAdapter.Update(dtTable)
                        Else
                            Throw New ApplicationException("Record not found in table ""Delivery"".")
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Update: Error updating record in table ""Delivery"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record in the Delivery table.
    ''' </summary>
    ''' <remarks>Only the fields named by the parameters are updated.</remarks>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidDeliveryID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery] WHERE [DeliveryID] = @DeliveryID"

            ' This overload combines the transaction enlistment of the overload above with the
            ' per-column assignment of the ParamArray overloads. stTransaction must belong to
            ' scConnection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@DeliveryID", guidDeliveryID)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using cbBuilder As New SqlCommandBuilder(daAdapter)
                        Dim dtTable As New DataTable("Delivery")

                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            For Each spParam As SqlParameter In aspParams
                                If spParam.Value Is Nothing Then
                                    dtTable.Rows(0)(spParam.ParameterName.Trim("@"c)) = System.DBNull.Value
                                Else
                                    dtTable.Rows(0)(spParam.ParameterName.Trim("@"c)) = spParam.Value
                                End If
                            Next

                            daAdapter.Update(dtTable)
                        Else
                            Throw New ApplicationException("Record not found in table ""Delivery"".")
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Update: Error updating record in table ""Delivery"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first DataRow of the Delivery table.
    ''' </summary>
    ''' <returns>DataRow</returns>
    Public Shared Function GetDataRow() As DataRow

        ' The function name doubles as the result variable. It starts as Nothing and keeps that
        ' value when the table is empty, so callers must test for Nothing before reading columns.
        GetDataRow = Nothing

        Try
            ' With no WHERE or ORDER BY, the server decides which row comes first, and that can
            ' differ between calls. The whole table is read into memory just to return one row.
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("Delivery")
                            daAdapter.Fill(dtTable)

                            ' The Rows.Count guard matters: reading Rows(0) from an empty table
                            ' would throw IndexOutOfRangeException instead of returning Nothing.
                            If dtTable.Rows.Count > 0 Then
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataRow: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataRow based on the method parameters.
    ''' </summary>
    ''' <remarks>
    ''' Supports optional parameters of any SQL data type. Does not support SqlDbType.Variant or SqlDbType.Udt.
    ''' </remarks>
    ''' <returns>DataRow</returns>
    Public Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRow = Nothing

        Try
            ' alQueryWhere collects one equality condition per parameter. Nothing here checks the
            ' names against the table's columns, so an unknown name fails only when the server
            ' parses the statement.
            Dim alQueryWhere As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' Loop through the parameter list.
            For Each spParam In aspParams
                ' Build WHERE clause.
                alQueryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If the WHERE clause was built, append it to the SQL statement.
            If alQueryWhere.Count() > 0 Then
                ' The conditions are joined with AND, so all of them must hold. For parameters
                ' "@DeliveryNumber" and "@SourceLocationID" the statement ends with " WHERE
                ' [DeliveryNumber] = @DeliveryNumber AND [SourceLocationID] = @SourceLocationID".
                ' With no parameters no WHERE is added, and the method behaves like the
                ' parameterless GetDataRow.
                strSQL = strSQL & " WHERE " & Join(alQueryWhere.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddRange moves the caller's SqlParameter objects into this command's
                    ' collection. A SqlParameter can belong to only one collection at a time, so
                    ' passing the same instances to a later call raises ArgumentException; callers
                    ' must build fresh parameters for each call.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("Delivery")
                            ' A parameter whose value is DBNull compares the column with NULL,
                            ' which matches no row under SQL Server's default NULL semantics.
                            ' These filters therefore cannot select rows where a column is NULL.
                            daAdapter.Fill(dtTable)

                            If dtTable.Rows.Count > 0 Then
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataRow: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataTable that contains all records from the Delivery table.
    ''' </summary>
    ''' <returns>DataTable</returns>
    Public Shared Function GetDataTable() As DataTable

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        ' The table is created outside any Using because it is handed to the
                        ' caller. It is named "Delivery" and holds all rows and all six columns,
                        ' with NULL values read as DBNull.
                        Dim dtTable As New DataTable("Delivery")
                        daAdapter.Fill(dtTable)

                        GetDataTable = dtTable
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataTable: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataTable based on the method parameters.
    ''' </summary>
    ''' <remarks>
    ''' Supports optional parameters of any SQL data type. Does not support SqlDbType.Variant or SqlDbType.Udt.
    ''' </remarks>
    ''' <returns>DataTable</returns>
    Public Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim alQueryWhere As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' Loop through the parameter list.
            For Each spParam In aspParams
                ' Build WHERE clause.
                alQueryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If the WHERE clause was built, append it to the SQL statement.
            If alQueryWhere.Count() > 0 Then
                ' The filter is built the same way as in the filtered GetDataRow, but here all
                ' matching rows are returned instead of just the first.
                strSQL = strSQL & " WHERE " & Join(alQueryWhere.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The parameters supply both the values and the placeholders already written
                    ' into the WHERE text. Each ParameterName must carry its '@' prefix so that
                    ' the placeholder refers to the bound value.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daAdapter As New SqlDataAdapter(scCommand)
                        Dim dtTable As New DataTable("Delivery")
                        ' An empty result comes back as a table with the six columns and no rows,
                        ' not as Nothing.
                        daAdapter.Fill(dtTable)

                        GetDataTable = dtTable
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataTable: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataSet that contains all records from the Delivery table.
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Shared Function GetDataSet() As DataSet

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        ' When the adapter fills a DataSet rather than a DataTable, it creates the
                        ' table itself under the default name "Table". Callers reach it as
                        ' Tables(0) or Tables("Table"), not by the name "Delivery".
                        Dim dsDataSet As New DataSet()
                        daAdapter.Fill(dsDataSet)

                        Return dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataSet: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataSet based on the method parameters.
    ''' </summary>
    ''' <remarks>
    ''' Supports optional parameters of any SQL data type. Does not support SqlDbType.Variant or SqlDbType.Udt.
    ''' </remarks>
    ''' <returns>DataSet</returns>
    Public Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim alQueryWhere As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' Loop through the parameter list.
            For Each spParam In aspParams
                ' Build WHERE clause.
                alQueryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If the WHERE clause was built, append it to the SQL statement.
            If alQueryWhere.Count() > 0 Then
                strSQL = strSQL & " WHERE " & Join(alQueryWhere.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using daAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New DataSet()
                        daAdapter.Fill(dsDataSet)

                        Return dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataSet: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataSet for a specific record based on the value of the primary key.
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Shared Function GetRecord(ByVal guidDeliveryID As System.Guid) As DataSet

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery] WHERE [DeliveryID] = @DeliveryID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key is bound by AddWithValue, so the Guid's type decides the parameter
                    ' type. Unlike in Update, an unknown key is not an error here.
                    scCommand.Parameters.AddWithValue("@DeliveryID", guidDeliveryID)

                    Using daAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New DataSet()
                        ' The DataSet holds one table named "Table", with no rows when the key is
                        ' absent and one row when it is present, so callers check
                        ' Tables(0).Rows.Count.
                        daAdapter.Fill(dsDataSet)

                        Return dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetRecord: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataSet for a specific record based on the method parameters.
    ''' </summary>
    ''' <remarks>
    ''' Supports optional parameters of any SQL data type. Does not support SqlDbType.Variant or SqlDbType.Udt.
    ''' </remarks>
    ''' <returns>DataSet</returns>
    Public Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim alQueryWhere As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' Loop through the parameter list.
            For Each spParam In aspParams
                ' Build WHERE clause.
                alQueryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If the WHERE clause was built, append it to the SQL statement.
            If alQueryWhere.Count() > 0 Then
                ' Although it returns a record by name, this builds the same AND-joined filter as
                ' GetDataSet and can return any number of rows. With no parameters it returns the
                ' whole table.
                strSQL = strSQL & " WHERE " & Join(alQueryWhere.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using daAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New DataSet()
                        daAdapter.Fill(dsDataSet)

                        Return dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetRecord: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first DataRow of the Delivery table.
    ''' </summary>
    ''' <returns>DataRow</returns>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        GetDataRow = Nothing

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' Fill opens scConnection if it is closed and closes it again, and leaves an open one
            ' open, so this overload works in both states. It cannot run on a connection with a
            ' pending transaction; the transactional overload exists for that.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("Delivery")
                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataRow: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataRow based on the method parameters.
    ''' </summary>
    ''' <remarks>
    ''' Supports optional parameters of any SQL data type. Does not support SqlDbType.Variant or SqlDbType.Udt.
    ''' </remarks>
    ''' <returns>DataRow</returns>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRow = Nothing

        Try
            Dim alQueryWhere As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' Loop through the parameter list.
            For Each spParam In aspParams
                ' Build WHERE clause.
                alQueryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If the WHERE clause was built, append it to the SQL statement.
            If alQueryWhere.Count() > 0 Then
                strSQL = strSQL & " WHERE " & Join(alQueryWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' After this call the caller's parameters still belong to the collection of this
                ' now-disposed command. They cannot be added to another command and must be
                ' recreated.
                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("Delivery")
                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataRow: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataTable that contains all records from the Delivery table.
    ''' </summary>
    ''' <returns>DataTable</returns>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTable As New DataTable("Delivery")
                    ' The filled table goes back to the caller and stays usable after scConnection
                    ' is closed, because a DataTable keeps no link to the connection it was filled
                    ' from.
                    daAdapter.Fill(dtTable)

                    Return dtTable
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataTable: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataTable based on the method parameters.
    ''' </summary>
    ''' <remarks>
    ''' Supports optional parameters of any SQL data type. Does not support SqlDbType.Variant or SqlDbType.Udt.
    ''' </remarks>
    ''' <returns>DataTable</returns>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim alQueryWhere As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' Loop through the parameter list.
            For Each spParam In aspParams
                ' Build WHERE clause.
                alQueryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If the WHERE clause was built, append it to the SQL statement.
            If alQueryWhere.Count() > 0 Then
                strSQL = strSQL & " WHERE " & Join(alQueryWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTable As New DataTable("Delivery")
                    daAdapter.Fill(dtTable)

                    Return dtTable
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataTable: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataSet that contains all records from the Delivery table.
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New DataSet()
                    ' As in the self-connecting overload, the rows land in a table named "Table"
                    ' inside the new DataSet.
                    daAdapter.Fill(dsDataSet)

                    Return dsDataSet
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataSet: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataSet based on the method parameters.
    ''' </summary>
    ''' <remarks>
    ''' Supports optional parameters of any SQL data type. Does not support SqlDbType.Variant or SqlDbType.Udt.
    ''' </remarks>
    ''' <returns>DataSet</returns>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim alQueryWhere As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' Loop through the parameter list.
            For Each spParam In aspParams
                ' Build WHERE clause.
                alQueryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If the WHERE clause was built, append it to the SQL statement.
            If alQueryWhere.Count() > 0 Then
                strSQL = strSQL & " WHERE " & Join(alQueryWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New DataSet()
                    daAdapter.Fill(dsDataSet)

                    Return dsDataSet
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataSet: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataSet for a specific record based on the value of the primary key.
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidDeliveryID As System.Guid) As DataSet

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery] WHERE [DeliveryID] = @DeliveryID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' This is a key lookup on the caller's connection. A closed scConnection is opened
                ' by Fill only for the length of the read.
                scCommand.Parameters.AddWithValue("@DeliveryID", guidDeliveryID)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New DataSet()
                    daAdapter.Fill(dsDataSet)

                    Return dsDataSet
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetRecord: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataSet for a specific record based on the method parameters.
    ''' </summary>
    ''' <remarks>
    ''' Supports optional parameters of any SQL data type. Does not support SqlDbType.Variant or SqlDbType.Udt.
    ''' </remarks>
    ''' <returns>DataSet</returns>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim alQueryWhere As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' Loop through the parameter list.
            For Each spParam In aspParams
                ' Build WHERE clause.
                alQueryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If the WHERE clause was built, append it to the SQL statement.
            If alQueryWhere.Count() > 0 Then
                strSQL = strSQL & " WHERE " & Join(alQueryWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New DataSet()
                    daAdapter.Fill(dsDataSet)

                    Return dsDataSet
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetRecord: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first DataRow of the Delivery table.
    ''' </summary>
    ''' <returns>DataRow</returns>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        GetDataRow = Nothing

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' The select runs inside stTransaction, so the row it returns can be one the caller's
            ' own transaction inserted or changed but has not yet committed.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("Delivery")
                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataRow: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataRow based on the method parameters.
    ''' </summary>
    ''' <remarks>
    ''' Supports optional parameters of any SQL data type. Does not support SqlDbType.Variant or SqlDbType.Udt.
    ''' </remarks>
    ''' <returns>DataRow</returns>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' As in the other GetDataRow overloads, the result starts as Nothing and is replaced only
        ' when the transactional read returns a row.
        GetDataRow = Nothing

        Try
            Dim alQueryWhere As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' Loop through the parameter list.
            For Each spParam In aspParams
                ' Build WHERE clause.
                alQueryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If the WHERE clause was built, append it to the SQL statement.
            If alQueryWhere.Count() > 0 Then
                strSQL = strSQL & " WHERE " & Join(alQueryWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("Delivery")
                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataRow: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataTable that contains all records from the Delivery table.
    ''' </summary>
    ''' <returns>DataTable</returns>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' The returned table includes rows the caller's transaction has not committed. If the
            ' caller then rolls back, the disconnected table still holds them.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTable As New DataTable("Delivery")
                    daAdapter.Fill(dtTable)

                    Return dtTable
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataTable: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataTable based on the method parameters.
    ''' </summary>
    ''' <remarks>
    ''' Supports optional parameters of any SQL data type. Does not support SqlDbType.Variant or SqlDbType.Udt.
    ''' </remarks>
    ''' <returns>DataTable</returns>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim alQueryWhere As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' Loop through the parameter list.
            For Each spParam In aspParams
                ' Build WHERE clause.
                alQueryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If the WHERE clause was built, append it to the SQL statement.
            If alQueryWhere.Count() > 0 Then
                strSQL = strSQL & " WHERE " & Join(alQueryWhere.ToArray(), " AND ")
            End If

            ' This is a filtered read within the caller's transaction. The WHERE text and the
            ' parameter objects follow the same rules as in the self-connecting filtered readers.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTable As New DataTable("Delivery")
                    daAdapter.Fill(dtTable)

                    Return dtTable
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataTable: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataSet that contains all records from the Delivery table.
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' This reads a DataSet inside the caller's transaction; the rows land in a table named
            ' "Table", as in the other DataSet readers.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New DataSet()
                    daAdapter.Fill(dsDataSet)

                    Return dsDataSet
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataSet: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataSet based on the method parameters.
    ''' </summary>
    ''' <remarks>
    ''' Supports optional parameters of any SQL data type. Does not support SqlDbType.Variant or SqlDbType.Udt.
    ''' </remarks>
    ''' <returns>DataSet</returns>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim alQueryWhere As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' Loop through the parameter list.
            For Each spParam In aspParams
                ' Build WHERE clause.
                alQueryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If the WHERE clause was built, append it to the SQL statement.
            If alQueryWhere.Count() > 0 Then
                strSQL = strSQL & " WHERE " & Join(alQueryWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New DataSet()
                    daAdapter.Fill(dsDataSet)

                    Return dsDataSet
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDataSet: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataSet for a specific record based on the value of the primary key.
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidDeliveryID As System.Guid) As DataSet

        Try
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery] WHERE [DeliveryID] = @DeliveryID"

            ' This reads one key inside stTransaction, so a row deleted earlier in the same
            ' transaction already comes back as an empty table.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@DeliveryID", guidDeliveryID)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New DataSet()
                    daAdapter.Fill(dsDataSet)

                    Return dsDataSet
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetRecord: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a Delivery DataSet for a specific record based on the method parameters.
    ''' </summary>
    ''' <remarks>
    ''' Supports optional parameters of any SQL data type. Does not support SqlDbType.Variant or SqlDbType.Udt.
    ''' </remarks>
    ''' <returns>DataSet</returns>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim alQueryWhere As New List(Of String)
            Dim spParam As SqlParameter

            Dim strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery]"

            ' Loop through the parameter list.
            For Each spParam In aspParams
                ' Build WHERE clause.
                alQueryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' If the WHERE clause was built, append it to the SQL statement.
            If alQueryWhere.Count() > 0 Then
                strSQL = strSQL & " WHERE " & Join(alQueryWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New DataSet()
                    daAdapter.Fill(dsDataSet)

                    Return dsDataSet
                End Using
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetRecord: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Delete a record from the Delivery table by its primary key.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidDeliveryID As System.Guid)

        Try
            ' Deleting a key that does not exist affects no rows. The ExecuteNonQuery count is not
            ' examined, so that case succeeds silently, unlike Update, which raises a not-found
            ' error.
            Const strSQL As String = "DELETE FROM [Delivery] WHERE [DeliveryID] = @DeliveryID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@DeliveryID", guidDeliveryID)

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Delete: Error deleting data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Delete a record from the Delivery table by its primary key.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidDeliveryID As System.Guid)

        Try
            Const strSQL As String = "DELETE FROM [Delivery] WHERE [DeliveryID] = @DeliveryID"

            ' ExecuteNonQuery needs scConnection to be open already, unlike the Fill-based
            ' readers. The caller opens and closes it.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@DeliveryID", guidDeliveryID)

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Delete: Error deleting data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Delete a record from the Delivery table by its primary key.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidDeliveryID As System.Guid)

        Try
            Const strSQL As String = "DELETE FROM [Delivery] WHERE [DeliveryID] = @DeliveryID"

            ' Inside stTransaction the row disappears for other sessions only after commit, and a
            ' rollback restores it.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@DeliveryID", guidDeliveryID)

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.Delete: Error deleting data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Returns the DeliveryNumber (con-note number) of one delivery, read on its own connection.
    ''' </summary>
    Friend Shared Function GetDeliveryNumber(ByVal guidDeliveryID As Guid) As String
        Dim ds As New DataSet
        Dim selectCommand As String
        Dim command As SqlCommand
        Dim ConnoteNo As String = String.Empty

        Try
            ' This reads DeliveryNumber, the column the search methods below filter on.
            selectCommand = "SELECT [DeliveryNumber] FROM [Delivery] WHERE [DeliveryID] = @DeliveryID"
            Using con As New SqlConnection(g_strConnectionString)
                ' The command is created before Open and bound to con, so it runs on this method's
                ' own connection, which the Using releases.
                command = New SqlCommand(selectCommand, con)
                con.Open()
                With command
                    ' New SqlParameter with a Guid value infers a UniqueIdentifier parameter,
                    ' matching the key column.
                    .Parameters.Add(New SqlParameter("@DeliveryID", guidDeliveryID))
                End With
                ' ExecuteScalar returns Nothing when no row has this DeliveryID, and CStr(Nothing)
                ' is Nothing. The String.Empty default is then replaced, so the method returns
                ' Nothing. A NULL DeliveryNumber comes back as DBNull, which CStr cannot convert, and
                ' that cast error is rethrown below.
                ConnoteNo = CStr(command.ExecuteScalar())
                con.Close()
            End Using
        Catch ex As Exception
            ' Unlike the methods above, failures come out as a plain Exception with only the
            ' message text and no InnerException. Handlers that catch ApplicationException do not
            ' see them, and the original exception type is not available.
            Throw New Exception("clsDBDelivery - GetDeliveryNumber: " & ex.Message)
        End Try

        Return ConnoteNo
    End Function

    ''' <summary>
    ''' Get all delivery record that has not been synced yet.
    ''' </summary>
    ''' <remarks>
    ''' Criteria :- SyncedUTCDate is not set
    ''' </remarks>
    Friend Shared Function GetUnSyncedDelivery() As DataSet
        Try
            ' A row counts as unsynced only while SyncedUTCDate is NULL; any date, even one older
            ' than the delivery, takes it out of this result. Insert and the full-row Update write
            ' NULL whenever dtSyncedUTCDate is passed without a value.
            Const strSQL As String = "SELECT [DeliveryID], [DeliveryNumber], [SourceLocationID], [DeliveryDate], [DeliveryUTCDate], [SyncedUTCDate] FROM [Delivery] WHERE [SyncedUTCDate] IS NULL"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New DataSet()
                        ' Rows carry all six columns in a table named "Table" within the returned
                        ' DataSet. An empty result is an empty table, not Nothing.
                        daAdapter.Fill(dsDataSet)

                        Return dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetUnSyncedDelivery: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Lists distinct delivery number and date pairs whose number starts with strDeliveryNo, newest
    ''' first, in a DataSet shaped for display.
    ''' </summary>
    Friend Shared Function GetDeliveryList(ByVal strDeliveryNo As String) As DataSet
        Try
            ' The input is a prefix because "%" is appended, so "AB12" becomes the pattern
            ' "AB12%". A Nothing input joins to "%" and lists every row with a non-NULL DeliveryNumber.
            ' A '%' or '_' typed by the user also acts as a wildcard. DISTINCT folds rows that
            ' share both number and date.
            Const strSQL As String = "SELECT DISTINCT [DeliveryNumber] as [Con-note #], [DeliveryDate] as [Delivery Date] FROM [Delivery] WHERE [DeliveryNumber] LIKE @ConnoteNo ORDER BY [DeliveryDate] DESC"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The wildcard is appended in code, so for the input "AB12" the parameter
                    ' value is "AB12%". The parameter type is inferred from the string value.
                    scCommand.Parameters.Add(New SqlParameter("@ConnoteNo", strDeliveryNo & "%"))

                    Using daAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New DataSet()
                        ' The SQL aliases rename the result columns to "Con-note #" and "Delivery
                        ' Date", so code reading this table must use those names rather than
                        ' DeliveryNumber and DeliveryDate. In the descending order, rows with a
                        ' NULL DeliveryDate come last.
                        daAdapter.Fill(dsDataSet)

                        Return dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetUnSyncedDelivery: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Lists the number and date of each delivery from one source location, newest first.
    ''' </summary>
    Friend Shared Function GetDeliveryList(ByVal guidSrcLocationID As Guid) As DataSet
        Try

            ' Unlike the prefix search, there is no DISTINCT, so repeated number and date pairs
            ' all appear. The equality never matches a NULL SourceLocationID, and Guid.Empty
            ' matches only rows that store the empty Guid; here it does not mean any location, as
            ' it does in GetDeliveryByLocationNDate.
            Const strSQL As String = "SELECT [DeliveryNumber] as [Con-note #], [DeliveryDate] as [Delivery Date] FROM [Delivery] WHERE [SourceLocationID] = @SourceLocationID ORDER BY [DeliveryDate] DESC"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add(New SqlParameter("@SourceLocationID", guidSrcLocationID))

                    Using daAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New DataSet()
                        daAdapter.Fill(dsDataSet)

                        Return dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetUnSyncedDelivery: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Searches deliveries by a number pattern, optionally limited to one source location. It
    ''' returns SourceLocationID plus the two display columns in a DataTable named "Delivery".
    ''' </summary>
    Friend Shared Function GetDeliveryByLocationNDate(ByVal guidLocation As Guid, ByVal deliveryNo As String) As DataTable
        Try
            Dim selectCommand As String
            ' Guid.Empty selects the statement without the location condition, so it acts as the
            ' value for all locations. Any other Guid, including one with no deliveries, limits
            ' the search to that location.
            If guidLocation = Guid.Empty Then
                selectCommand = "SELECT [SourceLocationID], [DeliveryNumber] as [Con-note #], [DeliveryDate] as [Delivery Date]  FROM [Delivery] WHERE [DeliveryNumber] LIKE @ConnoteNo ORDER BY [DeliveryDate] DESC"
            Else
                selectCommand = "SELECT [SourceLocationID], [DeliveryNumber] as [Con-note #], [DeliveryDate] as [Delivery Date]  FROM [Delivery] WHERE [SourceLocationID] = @SourceLocationID AND [DeliveryNumber] LIKE @ConnoteNo ORDER BY [DeliveryDate] DESC"
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(selectCommand, scConnection)
                    With scCommand
                        ' @SourceLocationID is added only when the chosen statement uses it. This
                        ' test and the one that picks the statement must stay in step, since the
                        ' server rejects a statement that names a parameter that was never
                        ' supplied.
                        If guidLocation <> Guid.Empty Then .Parameters.Add(New SqlParameter("@SourceLocationID", guidLocation))
                        ' deliveryNo is used as the LIKE pattern just as given, with no '%'
                        ' appended as in GetDeliveryList. "AB12" matches only the number AB12, and
                        ' the caller adds wildcards, as in "AB12%", for a prefix search. A Nothing
                        ' deliveryNo leaves the parameter without a value, and the server rejects
                        ' the query.
                        .Parameters.Add(New SqlParameter("@ConnoteNo", deliveryNo))
                    End With

                    Using daAdapter As New SqlDataAdapter(scCommand)
                        Dim dtTable As New DataTable("Delivery")
                        daAdapter.Fill(dtTable)

                        GetDeliveryByLocationNDate = dtTable
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDeliveryByLocationNDate: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Adds an inclusive DeliveryDate range to the number-pattern and optional-location search
    ''' above, with startDate as the lower bound and endDate as the upper.
    ''' </summary>
    Friend Shared Function GetDeliveryByLocationNDate(ByVal guidLocation As Guid, ByVal deliveryNo As String, ByVal startDate As Date, ByVal endDate As Date) As DataTable
        Try
            Dim selectCommand As String
            If guidLocation = Guid.Empty Then
                ' BETWEEN includes both ends and compares full date-times, so an endDate at
                ' midnight leaves out deliveries later that same day. A startDate after endDate
                ' returns no rows, and rows with a NULL DeliveryDate never match.
                selectCommand = "SELECT [SourceLocationID], [DeliveryNumber] as [Con-note #], [DeliveryDate] as [Delivery Date] FROM [Delivery]  WHERE [DeliveryNumber] LIKE @ConnoteNo AND [DeliveryDate]  BETWEEN @StartDate AND @EndDate ORDER BY [DeliveryDate] DESC"
            Else
                selectCommand = "SELECT [SourceLocationID], [DeliveryNumber] as [Con-note #], [DeliveryDate] as [Delivery Date] FROM [Delivery]  WHERE [SourceLocationID] = @SourceLocationID AND [DeliveryNumber] LIKE @ConnoteNo AND [DeliveryDate]  BETWEEN @StartDate AND @EndDate ORDER BY [DeliveryDate] DESC"
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(selectCommand, scConnection)
                    With scCommand
                        If guidLocation <> Guid.Empty Then .Parameters.Add(New SqlParameter("@SourceLocationID", guidLocation))
                        .Parameters.Add(New SqlParameter("@ConnoteNo", deliveryNo))
                        ' The Date values produce DateTime parameters, so a Date outside the
                        ' datetime range, such as Date.MinValue, fails at execution instead of
                        ' acting as an open lower bound.
                        .Parameters.Add(New SqlParameter("@StartDate", startDate))
                        .Parameters.Add(New SqlParameter("@EndDate", endDate))
                    End With

                    Using daAdapter As New SqlDataAdapter(scCommand)
                        Dim dtTable As New DataTable("Delivery")
                        daAdapter.Fill(dtTable)

                        GetDeliveryByLocationNDate = dtTable
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBDelivery.GetDeliveryByLocationNDate: Error retrieving data from table ""Delivery"": " & ex.Message, ex)
        End Try
    End Function
End Class

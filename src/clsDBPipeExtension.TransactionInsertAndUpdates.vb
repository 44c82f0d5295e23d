' Writes rows of the PipeExtension table with parameterized INSERT and UPDATE statements run
' through ADO.NET SqlClient. One Insert and six Update overloads cover three connection modes: a
' connection opened here from g_strConnectionString, a caller's open connection, or a caller's
' connection plus transaction. Each mode has a full-row Update that rewrites every non-key column
' and a partial Update that builds its SET clause from the names of caller-supplied SqlParameter
' objects. Every method maps absent values to DBNull, rethrows ThreadAbortException unchanged, and
' wraps any other failure in an ApplicationException that keeps the original as InnerException.
' Methods share no state beyond the connection string, so they can be called in any order.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPipeExtension

    ''' <summary>
    ''' Performs an INSERT on the "PipeExtension" table. 
    ''' </summary>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="guidPipeExtensionID">A Guid containing the PipeExtensionID.</param>
    ''' <param name="guidPipeRecordID">A Guid containing the PipeRecordID.</param>
    ''' <param name="strPileNumber">A String containing the PileNumber.</param>
    ''' <param name="strPipeNumber">A String containing the PipeNumber.</param>
    ''' <param name="guidLocationID">A Guid containing the LocationID.</param>
    ''' <param name="strLength">A String containing the Length.</param>
    ''' <param name="strSignature">A String containing the Signature.</param>
    ''' <param name="dtCreatedDate">A DateTime containing the CreatedDate.</param>
    ''' <param name="dtModifiedDate">A DateTime containing the ModifiedDate.</param>
    ''' <param name="strLengthTrimmedForWeldPrep">A String containing the LengthTrimmedForWeldPrep.</param>
    ''' <param name="strOperatorName">A String containing the OperatorName.</param>
    ''' <param name="strFirstPipeNumber">A String containing the FirstPipeNumber.</param>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal guidPipeExtensionID As Guid, _
        ByVal guidPipeRecordID As Nullable(Of Guid), _
        ByVal strPileNumber As String, _
        ByVal strPipeNumber As String, _
        ByVal guidLocationID As Nullable(Of Guid), _
        ByVal strLength As String, _
        ByVal strSignature As String, _
        ByVal dtCreatedDate As Nullable(Of DateTime), _
        ByVal dtModifiedDate As Nullable(Of DateTime), _
        ByVal strLengthTrimmedForWeldPrep As String, _
        ByVal strOperatorName As String, _
        ByVal strFirstPipeNumber As String)

        ' Insert works only through the caller's connection and transaction. The connection must
        ' already be open. Commit or rollback is left to the caller, so other sessions see the new
        ' row only after the caller commits.
        Dim strSQL As String

        Try
            ' Columns and VALUES placeholders pair by position in this text, but values bind to
            ' placeholders by name below. Adding a column means editing the column list, the
            ' VALUES list and the parameter block together.
            strSQL = "INSERT INTO [PipeExtension] " & _
                          "([PipeExtensionID], " & _
                          "[PipeRecordID], " & _
                          "[PileNumber], " & _
                          "[PipeNumber], " & _
                          "[LocationID], " & _
                          "[Length], " & _
                          "[Signature], " & _
                          "[CreatedDate], " & _
                          "[ModifiedDate], " & _
                          "[LengthTrimmedForWeldPrep], " & _
                          "[OperatorName], " & _
                          "[FirstPipeNumber]) " & _
                    "VALUES (@PipeExtensionID, " & _
                            "@PipeRecordID, " & _
                            "@PileNumber, " & _
                            "@PipeNumber, " & _
                            "@LocationID, " & _
                            "@Length, " & _
                            "@Signature, " & _
                            "@CreatedDate, " & _
                            "@ModifiedDate, " & _
                            "@LengthTrimmedForWeldPrep, " & _
                            "@OperatorName, " & _
                            "@FirstPipeNumber)"

            ' Passing stTransaction enlists the command in the caller's transaction. SqlClient
            ' raises InvalidOperationException if the connection has a pending local transaction
            ' that the command does not carry. Using disposes the command even when execution
            ' throws.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is a non-nullable Guid, so it is always sent as a value and never as
                ' NULL.
                scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                ' SqlClient treats a parameter whose Value is Nothing as not supplied, so each
                ' missing value must become DBNull.Value to store SQL NULL. When HasValue is True,
                ' assigning the Nullable boxes the underlying Guid.
                If guidPipeRecordID.HasValue = False Then
                    scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                End If
                ' Only Nothing becomes NULL. An empty string "" is sent as an empty string. No
                ' Size is set on NVarChar parameters, so SqlClient infers the size from each
                ' value's length.
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strPipeNumber Is Nothing Then
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                End If
                If guidLocationID.HasValue = False Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                ' Length goes to the server as text, so "12.5" is passed through exactly as given.
                ' Any conversion to the column's type happens on the server, and a failure there
                ' surfaces through the Catch below.
                If strLength Is Nothing Then
                    scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                End If
                If strSignature Is Nothing Then
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                End If
                ' DateTime values outside the SQL datetime range, such as DateTime.MinValue, fail
                ' at ExecuteNonQuery and come back wrapped in ApplicationException. In-range
                ' values are stored at SQL datetime's coarser time precision.
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate.HasValue = False Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                If strLengthTrimmedForWeldPrep Is Nothing Then
                    scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = strLengthTrimmedForWeldPrep
                End If
                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If
                If strFirstPipeNumber Is Nothing Then
                    scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = strFirstPipeNumber
                End If
                ' The affected-row count is discarded. A server-side failure such as a key or
                ' constraint violation raises SqlException, which the generic Catch wraps.
                scCommand.ExecuteNonQuery()
            End Using
        Catch tx As System.Threading.ThreadAbortException
            ' Rethrows the abort unchanged so it is not wrapped. This clause must stay above Catch
            ' ex As Exception, because VB tests Catch clauses in order and the general one would
            ' otherwise match first.
            Throw
        Catch ex As Exception
            ' The message combines method and table with the original text. Keeping ex as
            ' InnerException lets callers still reach SqlException details such as the error
            ' number.
            Throw New ApplicationException("clsDBPipeExtension.Insert: Error inserting record to table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Performs an UPDATE on the "PipeExtension" table. 
    ''' </summary>
    ''' <param name="guidPipeExtensionID">A Guid containing the PipeExtensionID.</param>
    ''' <param name="guidPipeRecordID">A Guid containing the PipeRecordID.</param>
    ''' <param name="strPileNumber">A String containing the PileNumber.</param>
    ''' <param name="strPipeNumber">A String containing the PipeNumber.</param>
    ''' <param name="guidLocationID">A Guid containing the LocationID.</param>
    ''' <param name="strLength">A String containing the Length.</param>
    ''' <param name="strSignature">A String containing the Signature.</param>
    ''' <param name="dtCreatedDate">A DateTime containing the CreatedDate.</param>
    ''' <param name="dtModifiedDate">A DateTime containing the ModifiedDate.</param>
    ''' <param name="strLengthTrimmedForWeldPrep">A String containing the LengthTrimmedForWeldPrep.</param>
    ''' <param name="strOperatorName">A String containing the OperatorName.</param>
    ''' <param name="strFirstPipeNumber">A String containing the FirstPipeNumber.</param>
    Public Shared Sub Update(ByVal guidPipeExtensionID As Guid, _
        ByVal guidPipeRecordID As Nullable(Of Guid), _
        ByVal strPileNumber As String, _
        ByVal strPipeNumber As String, _
        ByVal guidLocationID As Nullable(Of Guid), _
        ByVal strLength As String, _
        ByVal strSignature As String, _
        ByVal dtCreatedDate As Nullable(Of DateTime), _
        ByVal dtModifiedDate As Nullable(Of DateTime), _
        ByVal strLengthTrimmedForWeldPrep As String, _
        ByVal strOperatorName As String, _
        ByVal strFirstPipeNumber As String)

        ' This full-row Update opens its own connection, so it cannot join a caller's transaction,
        ' and the statement commits on its own. Every non-key column is overwritten: passing
        ' Nothing for a field sets that column to NULL rather than leaving it unchanged. To change
        ' only some columns, use the ParamArray overload.
        Dim strSQL As String

        Try
            ' The row is chosen by PipeExtensionID alone. When no row has that ID, zero rows
            ' change and no error is raised.
            strSQL = "UPDATE [PipeExtension] SET " & _
                          "[PipeRecordID] = @PipeRecordID, " & _
                          "[PileNumber] = @PileNumber, " & _
                          "[PipeNumber] = @PipeNumber, " & _
                          "[LocationID] = @LocationID, " & _
                          "[Length] = @Length, " & _
                          "[Signature] = @Signature, " & _
                          "[CreatedDate] = @CreatedDate, " & _
                          "[ModifiedDate] = @ModifiedDate, " & _
                          "[LengthTrimmedForWeldPrep] = @LengthTrimmedForWeldPrep, " & _
                          "[OperatorName] = @OperatorName, " & _
                          "[FirstPipeNumber] = @FirstPipeNumber " & _
                     "WHERE [PipeExtensionID] = @PipeExtensionID"

            ' Each call opens a fresh connection from g_strConnectionString. The Using block
            ' disposes it on every path, including when an exception escapes the inner block.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Parameters bind by name, so the key can be added first even though
                    ' @PipeExtensionID appears last in the statement text.
                    scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                    ' Uses the same null mapping as Insert: Nothing or an empty Nullable becomes
                    ' DBNull.Value.
                    If guidPipeRecordID.HasValue = False Then
                        scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                    End If
                    If strPileNumber Is Nothing Then
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    If strPipeNumber Is Nothing Then
                        scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                    End If
                    If guidLocationID.HasValue = False Then
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If
                    If strLength Is Nothing Then
                        scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                    End If
                    If strSignature Is Nothing Then
                        scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                    End If
                    ' CreatedDate is rewritten on every update as well. A caller that passes
                    ' Nothing here erases the stored creation date.
                    If dtCreatedDate.HasValue = False Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If dtModifiedDate.HasValue = False Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    If strLengthTrimmedForWeldPrep Is Nothing Then
                        scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = strLengthTrimmedForWeldPrep
                    End If
                    If strOperatorName Is Nothing Then
                        scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    End If
                    If strFirstPipeNumber Is Nothing Then
                        scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = strFirstPipeNumber
                    End If
                    ' The row count is ignored, so an update aimed at a nonexistent ID finishes
                    ' silently.
                    scCommand.ExecuteNonQuery()
                End Using

                ' Closes the connection on the success path. If an exception is thrown, the Using
                ' block's dispose closes it instead.
                scConnection.Close()
            End Using
        Catch tx As System.Threading.ThreadAbortException
            ' An abort propagates as-is, for the same reason as in Insert.
            Throw
        Catch ex As Exception
            ' Any failure, from opening the connection through execution, is reported with this
            ' Update prefix. The original exception is kept as InnerException.
            Throw New ApplicationException("clsDBPipeExtension.Update: Error updating record in table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Performs a generic UPDATE on the "PipeExtension" table using the supplied criteria collection. 
    ''' </summary>
    ''' <param name="guidPipeExtensionID">A Guid containing the PipeExtensionID.</param>
    ''' <param name="aspParams">An array of SqlParameter objects. The function will build the SET clause from this collection.</param>
    Public Shared Sub Update(ByVal guidPipeExtensionID As Guid, _
                             ByVal ParamArray aspParams As SqlClient.SqlParameter())

        ' Holds one "[Column] = @Column" assignment per supplied parameter, in the order the
        ' parameters appear in aspParams.
        Dim lstSET As New List(Of String)
        Dim strSQL As String

        Try
            ' Trace: parameters @Length and @Signature produce "UPDATE [PipeExtension] SET
            ' [Length] = @Length, [Signature] = @Signature WHERE [PipeExtensionID] =
            ' @PipeExtensionID". Only the named columns change.
            For Each spParam As SqlParameter In aspParams
                ' A name without "@" throws inside the Try, so the generic Catch re-wraps it. For
                ' a parameter named Length, the final message is the Update prefix followed by
                ' "Parameter name missing leading '@'. Parameter: Length".
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' The column name is the parameter name with leading "@" removed. TrimStart
                    ' removes every leading "@", so "@@Length" yields "[Length] = @@Length".
                    lstSET.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' If aspParams is empty, the SET clause has no assignments. SQL Server rejects the
            ' statement at execution, and the error arrives wrapped in ApplicationException.
            strSQL = "UPDATE [PipeExtension] SET " & String.Join(", ", lstSET.ToArray) & " WHERE [PipeExtensionID] = @PipeExtensionID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key is added before the caller's parameters and is not part of the SET
                    ' list, so it is never changed by this overload.
                    scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                    ' AddRange attaches the caller's SqlParameter objects themselves. Their Value
                    ' must already be set, with DBNull.Value for NULL. SqlClient rejects a
                    ' parameter already held by another command's collection.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using

                ' Closes the connection on success. The Using block covers failures.
                scConnection.Close()
            End Using
        Catch tx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wraps a name-check failure or a server failure in the same way.
            Throw New ApplicationException("clsDBPipeExtension.Update: Error updating record in table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Performs an UPDATE on the "PipeExtension" table. 
    ''' </summary>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="guidPipeExtensionID">A Guid containing the PipeExtensionID.</param>
    ''' <param name="guidPipeRecordID">A Guid containing the PipeRecordID.</param>
    ''' <param name="strPileNumber">A String containing the PileNumber.</param>
    ''' <param name="strPipeNumber">A String containing the PipeNumber.</param>
    ''' <param name="guidLocationID">A Guid containing the LocationID.</param>
    ''' <param name="strLength">A String containing the Length.</param>
    ''' <param name="strSignature">A String containing the Signature.</param>
    ''' <param name="dtCreatedDate">A DateTime containing the CreatedDate.</param>
    ''' <param name="dtModifiedDate">A DateTime containing the ModifiedDate.</param>
    ''' <param name="strLengthTrimmedForWeldPrep">A String containing the LengthTrimmedForWeldPrep.</param>
    ''' <param name="strOperatorName">A String containing the OperatorName.</param>
    ''' <param name="strFirstPipeNumber">A String containing the FirstPipeNumber.</param>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
        ByVal guidPipeExtensionID As Guid, _
        ByVal guidPipeRecordID As Nullable(Of Guid), _
        ByVal strPileNumber As String, _
        ByVal strPipeNumber As String, _
        ByVal guidLocationID As Nullable(Of Guid), _
        ByVal strLength As String, _
        ByVal strSignature As String, _
        ByVal dtCreatedDate As Nullable(Of DateTime), _
        ByVal dtModifiedDate As Nullable(Of DateTime), _
        ByVal strLengthTrimmedForWeldPrep As String, _
        ByVal strOperatorName As String, _
        ByVal strFirstPipeNumber As String)

        ' Runs on the caller's connection, which must already be open, and never opens or closes
        ' it. With no transaction argument, this overload cannot be used while the connection has
        ' a pending local transaction. For that case, use the overload that takes stTransaction.
        Dim strSQL As String

        Try
            ' The statement text and the full rewrite of every non-key column are the same as in
            ' the self-connecting full-row Update.
            strSQL = "UPDATE [PipeExtension] SET " & _
                          "[PipeRecordID] = @PipeRecordID, " & _
                          "[PileNumber] = @PileNumber, " & _
                          "[PipeNumber] = @PipeNumber, " & _
                          "[LocationID] = @LocationID, " & _
                          "[Length] = @Length, " & _
                          "[Signature] = @Signature, " & _
                          "[CreatedDate] = @CreatedDate, " & _
                          "[ModifiedDate] = @ModifiedDate, " & _
                          "[LengthTrimmedForWeldPrep] = @LengthTrimmedForWeldPrep, " & _
                          "[OperatorName] = @OperatorName, " & _
                          "[FirstPipeNumber] = @FirstPipeNumber " & _
                     "WHERE [PipeExtensionID] = @PipeExtensionID"

            ' The command is built without a transaction, so it runs in autocommit unless the
            ' caller has set up a transaction some other way.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                ' Empty Nullable and Nothing values become DBNull, as in the other overloads.
                If guidPipeRecordID.HasValue = False Then
                    scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                End If
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strPipeNumber Is Nothing Then
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                End If
                If guidLocationID.HasValue = False Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                If strLength Is Nothing Then
                    scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                End If
                If strSignature Is Nothing Then
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                End If
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate.HasValue = False Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                If strLengthTrimmedForWeldPrep Is Nothing Then
                    scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = strLengthTrimmedForWeldPrep
                End If
                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If
                If strFirstPipeNumber Is Nothing Then
                    scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = strFirstPipeNumber
                End If
                ' Zero affected rows, meaning an unknown ID, is not treated as an error.
                scCommand.ExecuteNonQuery()
            End Using
        Catch tx As System.Threading.ThreadAbortException
            ' Lets a thread abort pass through untouched.
            Throw
        Catch ex As Exception
            ' The connection stays open for the caller after a failure; only the exception is
            ' wrapped.
            Throw New ApplicationException("clsDBPipeExtension.Update: Error updating record in table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Performs a generic UPDATE on the "PipeExtension" table using the supplied criteria collection. 
    ''' </summary>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="guidPipeExtensionID">A Guid containing the PipeExtensionID.</param>
    ''' <param name="aspParams">An array of SqlParameter objects. The function will build the SET clause from this collection.</param>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal guidPipeExtensionID As Guid, _
                             ByVal ParamArray aspParams As SqlClient.SqlParameter())

        ' Builds the SET clause from parameter names, as the self-connecting ParamArray overload
        ' does, but executes on the caller's open connection without a transaction.
        Dim lstSET As New List(Of String)
        Dim strSQL As String

        Try
            ' Every parameter name is checked before any SQL runs. One bad name stops the whole
            ' update, so no column is changed.
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    lstSET.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Column order in SET follows the array order, for example "[Signature] = @Signature,
            ' [Length] = @Length" when Signature is passed first.
            strSQL = "UPDATE [PipeExtension] SET " & String.Join(", ", lstSET.ToArray) & " WHERE [PipeExtensionID] = @PipeExtensionID"

            ' No transaction is passed, so the same pending-transaction restriction as the
            ' full-row connection overload applies.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                ' The caller's parameter objects are attached directly to this command, so their
                ' types, sizes and values are used exactly as the caller set them.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch tx As System.Threading.ThreadAbortException
            ' Rethrows aborts without wrapping.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeExtension.Update: Error updating record in table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Performs an UPDATE on the "PipeExtension" table. 
    ''' </summary>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="guidPipeExtensionID">A Guid containing the PipeExtensionID.</param>
    ''' <param name="guidPipeRecordID">A Guid containing the PipeRecordID.</param>
    ''' <param name="strPileNumber">A String containing the PileNumber.</param>
    ''' <param name="strPipeNumber">A String containing the PipeNumber.</param>
    ''' <param name="guidLocationID">A Guid containing the LocationID.</param>
    ''' <param name="strLength">A String containing the Length.</param>
    ''' <param name="strSignature">A String containing the Signature.</param>
    ''' <param name="dtCreatedDate">A DateTime containing the CreatedDate.</param>
    ''' <param name="dtModifiedDate">A DateTime containing the ModifiedDate.</param>
    ''' <param name="strLengthTrimmedForWeldPrep">A String containing the LengthTrimmedForWeldPrep.</param>
    ''' <param name="strOperatorName">A String containing the OperatorName.</param>
    ''' <param name="strFirstPipeNumber">A String containing the FirstPipeNumber.</param>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal guidPipeExtensionID As Guid, _
        ByVal guidPipeRecordID As Nullable(Of Guid), _
        ByVal strPileNumber As String, _
        ByVal strPipeNumber As String, _
        ByVal guidLocationID As Nullable(Of Guid), _
        ByVal strLength As String, _
        ByVal strSignature As String, _
        ByVal dtCreatedDate As Nullable(Of DateTime), _
        ByVal dtModifiedDate As Nullable(Of DateTime), _
        ByVal strLengthTrimmedForWeldPrep As String, _
        ByVal strOperatorName As String, _
        ByVal strFirstPipeNumber As String)

        ' The full-row Update for use inside a caller's transaction. The write becomes permanent
        ' only when the caller commits, and a rollback undoes it along with the caller's other
        ' work. The connection must be the one the transaction was started on.
        Dim strSQL As String

        Try
            ' Same statement as the other full-row Update overloads; every non-key column is
            ' replaced.
            strSQL = "UPDATE [PipeExtension] SET " & _
                          "[PipeRecordID] = @PipeRecordID, " & _
                          "[PileNumber] = @PileNumber, " & _
                          "[PipeNumber] = @PipeNumber, " & _
                          "[LocationID] = @LocationID, " & _
                          "[Length] = @Length, " & _
                          "[Signature] = @Signature, " & _
                          "[CreatedDate] = @CreatedDate, " & _
                          "[ModifiedDate] = @ModifiedDate, " & _
                          "[LengthTrimmedForWeldPrep] = @LengthTrimmedForWeldPrep, " & _
                          "[OperatorName] = @OperatorName, " & _
                          "[FirstPipeNumber] = @FirstPipeNumber " & _
                     "WHERE [PipeExtensionID] = @PipeExtensionID"

            ' Supplying stTransaction satisfies SqlClient's rule that commands on a connection
            ' with a pending local transaction must carry that transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                ' Parameters are mapped in the same way as Insert, so absent values become NULL in
                ' the row.
                If guidPipeRecordID.HasValue = False Then
                    scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                End If
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strPipeNumber Is Nothing Then
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                End If
                If guidLocationID.HasValue = False Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                If strLength Is Nothing Then
                    scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                End If
                If strSignature Is Nothing Then
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                End If
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate.HasValue = False Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                If strLengthTrimmedForWeldPrep Is Nothing Then
                    scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = strLengthTrimmedForWeldPrep
                End If
                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If
                If strFirstPipeNumber Is Nothing Then
                    scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = strFirstPipeNumber
                End If
                ' A failure here leaves the transaction open. Deciding whether to roll back is up
                ' to the caller once it receives the wrapped exception.
                scCommand.ExecuteNonQuery()
            End Using
        Catch tx As System.Threading.ThreadAbortException
            ' Aborts propagate unchanged.
            Throw
        Catch ex As Exception
            ' Reports the failure under the Update prefix and leaves the caller's transaction and
            ' connection as they were.
            Throw New ApplicationException("clsDBPipeExtension.Update: Error updating record in table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Performs a generic UPDATE on the "PipeExtension" table using the supplied criteria collection. 
    ''' </summary>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="guidPipeExtensionID">A Guid containing the PipeExtensionID.</param>
    ''' <param name="aspParams">An array of SqlParameter objects. The function will build the SET clause from this collection.</param>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidPipeExtensionID As Guid, _
                             ByVal ParamArray aspParams As SqlClient.SqlParameter())

        ' The transactional partial update changes only the columns named by the caller's
        ' parameters, within the caller's transaction. Name checking and SET building match the
        ' other ParamArray overloads.
        Dim lstSET As New List(Of String)
        Dim strSQL As String

        Try
            For Each spParam As SqlParameter In aspParams
                ' The check happens before the command exists, so a bad name throws without
                ' sending anything to the server or touching the transaction.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    lstSET.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Example: a single @ModifiedDate parameter produces "UPDATE [PipeExtension] SET
            ' [ModifiedDate] = @ModifiedDate WHERE [PipeExtensionID] = @PipeExtensionID".
            strSQL = "UPDATE [PipeExtension] SET " & String.Join(", ", lstSET.ToArray) & " WHERE [PipeExtensionID] = @PipeExtensionID"

            ' Both the connection and the transaction are the caller's. Nothing here commits,
            ' rolls back or closes them.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                scCommand.Parameters.AddRange(aspParams)
                ' The affected-row count is ignored. Any server error is wrapped below, and the
                ' open transaction is left for the caller to resolve.
                scCommand.ExecuteNonQuery()
            End Using
        Catch tx As System.Threading.ThreadAbortException
            ' Aborts are rethrown before the general handler can wrap them.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeExtension.Update: Error updating record in table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Sub

End Class

' Reads and writes rows of the RePrintLabel table through ADO.NET, using shared methods only, so
' callers never create an instance. Six Insert overloads run the same parameterized INSERT and
' differ in two ways: whether the key is generated here or passed in, and whether they open their
' own connection from g_strConnectionString, use a caller's open connection, or use a caller's
' connection plus transaction. Two Update overloads either overwrite every column or set only the
' columns named by caller-built parameters, and GetRePrintTransDetail reads a location's prints in
' a date range into a DataTable. Every method lets ThreadAbortException pass unchanged and wraps
' any other failure in an ApplicationException that names the method and keeps the original as its
' inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBRePrintLabel

    ''' <summary>
    ''' Opens its own connection, inserts one row under a freshly generated key and returns that
    ''' key, so the caller learns the new row's identity without a second query. Because the
    ''' connection is local to the call, the insert commits on its own and cannot join a caller's
    ''' transaction; only the overloads taking a SqlTransaction can do that.
    ''' </summary>
    Public Shared Function Insert( _
     ByVal strPipeNumber As String, _
     ByVal guidLocationID As Nullable(Of Guid), _
     ByVal strOperatorName As String, _
     ByVal blnErrorPrinting As Nullable(Of Boolean), _
     ByVal dtCreatedDate As Nullable(Of DateTime), _
     ByVal dtModifiedDate As Nullable(Of DateTime) _
    ) As Guid

        Dim strSQL As String
        ' Holds the key generated below; it reaches the caller only when the insert succeeds,
        ' because any failure leaves the method through a throw in the Catch blocks.
        Dim guidRePrintLabelID As Guid

        ' The Try covers building the SQL, opening the connection and executing, so a failed Open
        ' is wrapped the same way as a failed insert.
        Try
            '
            '   SQL to insert a record
            '
            strSQL = _
             "INSERT INTO [RePrintLabel] (" & _
             "[RePrintLabelID], " & _
             "[PipeNumber], " & _
             "[LocationID], " & _
             "[OperatorName], " & _
             "[ErrorPrinting], " & _
             "[CreatedDate], " & _
             "[ModifiedDate]" & _
             ") VALUES (" & _
             "@RePrintLabelID, " & _
             "@PipeNumber, " & _
             "@LocationID, " & _
             "@OperatorName, " & _
             "@ErrorPrinting, " & _
             "@CreatedDate, " & _
             "@ModifiedDate" & _
             ")"

            '   Initialise Guid-type primary key
            guidRePrintLabelID = Guid.NewGuid()

            ' The connection lives only for this call; leaving the Using block disposes it, which
            ' also closes it when an exception skips the explicit Close further down.
            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                ' Each of the seven placeholders in the statement gets exactly one parameter
                ' below, added once whether or not a value is present, so the statement never runs
                ' with an unbound name.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    '   Add parameters
                    scCommand.Parameters.Add("@RePrintLabelID", SqlDbType.UniqueIdentifier).Value = guidRePrintLabelID

                    ' A Nothing string becomes DBNull so the column is stored as SQL NULL; an
                    ' empty string is not Nothing and is written as an empty value instead.
                    ' PipeNumber is sent as non-Unicode VarChar, unlike OperatorName, which is
                    ' sent as NVarChar.
                    If strPipeNumber Is Nothing Then
                        scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = strPipeNumber
                    End If

                    ' Nullable arguments map the same way: no value gives DBNull, otherwise
                    ' assigning the Nullable to Value boxes just the underlying Guid.
                    If Not guidLocationID.HasValue Then
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If

                    If strOperatorName Is Nothing Then
                        scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    End If

                    ' ErrorPrinting is sent as a Bit, so True stores 1 and False stores 0;
                    ' GetRePrintTransDetail filters on the value 1 when only error prints are
                    ' wanted, and a row stored here with NULL falls outside that filter.
                    If Not blnErrorPrinting.HasValue Then
                        scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = blnErrorPrinting
                    End If

                    ' Neither date is filled in by this method: with no value the column receives
                    ' NULL, and a row with a NULL CreatedDate never matches the BETWEEN range in
                    ' GetRePrintTransDetail.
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

                    ' The affected-row count is not checked; a constraint or type error from the
                    ' server throws here and is wrapped by the general Catch.
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' ThreadAbortException is rethrown as it is, so an abort is not reported as a data
            ' error.
            Throw

        Catch ex As Exception

            ' Any other failure becomes an ApplicationException whose message is this fixed prefix
            ' followed by the original message, with the original kept as InnerException. All six
            ' Insert overloads use the same prefix, so the message alone does not tell which
            ' overload failed.
            Throw New ApplicationException("clsDBRePrintLabel.Insert: Error inserting record to table ""RePrintLabel"": " & ex.Message, ex)

        End Try

        Return guidRePrintLabelID

    End Function

    ''' <summary>
    ''' Same self-contained insert, but the caller supplies the key. The code treats RePrintLabelID
    ''' as the primary key, so passing a key that already exists makes the server reject the row,
    ''' which reaches the caller as an ApplicationException.
    ''' </summary>
    Public Shared Sub Insert( _
     ByVal guidRePrintLabelID As Guid, _
     ByVal strPipeNumber As String, _
     ByVal guidLocationID As Nullable(Of Guid), _
     ByVal strOperatorName As String, _
     ByVal blnErrorPrinting As Nullable(Of Boolean), _
     ByVal dtCreatedDate As Nullable(Of DateTime), _
     ByVal dtModifiedDate As Nullable(Of DateTime) _
    )

        Dim strSQL As String

        Try
            '
            '   SQL to insert a record
            '
            strSQL = _
             "INSERT INTO [RePrintLabel] (" & _
             "[RePrintLabelID], " & _
             "[PipeNumber], " & _
             "[LocationID], " & _
             "[OperatorName], " & _
             "[ErrorPrinting], " & _
             "[CreatedDate], " & _
             "[ModifiedDate]" & _
             ") VALUES (" & _
             "@RePrintLabelID, " & _
             "@PipeNumber, " & _
             "@LocationID, " & _
             "@OperatorName, " & _
             "@ErrorPrinting, " & _
             "@CreatedDate, " & _
             "@ModifiedDate" & _
             ")"

            ' As in the first overload, nothing here depends on earlier calls: each call opens,
            ' uses and releases its own connection.
            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    '   Add parameters
                    scCommand.Parameters.Add("@RePrintLabelID", SqlDbType.UniqueIdentifier).Value = guidRePrintLabelID

                    ' Null handling matches the first overload field for field, so the same
                    ' arguments store the same row whichever overload is used.
                    If strPipeNumber Is Nothing Then
                        scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = strPipeNumber
                    End If

                    If Not guidLocationID.HasValue Then
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If

                    If strOperatorName Is Nothing Then
                        scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    End If

                    If Not blnErrorPrinting.HasValue Then
                        scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = blnErrorPrinting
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

                    ' A duplicate key is reported here by the server and surfaces through the
                    ' Catch below rather than as a return value, since this overload returns
                    ' nothing.
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRePrintLabel.Insert: Error inserting record to table ""RePrintLabel"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Uses the caller's connection instead of opening one. The connection must already be open,
    ''' because nothing here calls Open, and it stays open afterward, because this method neither
    ''' closes nor disposes it. If a local transaction is pending on that connection, this overload
    ''' cannot be used there, since ADO.NET refuses a command without its Transaction set on such a
    ''' connection; the SqlTransaction overloads cover that case.
    ''' </summary>
    Public Shared Function Insert( _
     ByVal scConnection As SqlConnection, _
     ByVal strPipeNumber As String, _
     ByVal guidLocationID As Nullable(Of Guid), _
     ByVal strOperatorName As String, _
     ByVal blnErrorPrinting As Nullable(Of Boolean), _
     ByVal dtCreatedDate As Nullable(Of DateTime), _
     ByVal dtModifiedDate As Nullable(Of DateTime) _
    ) As Guid

        Dim strSQL As String
        ' Generated before the command is built, so the returned value is the key the row was
        ' written under.
        Dim guidRePrintLabelID As Guid

        Try
            '
            '   SQL to insert a record
            '
            strSQL = _
             "INSERT INTO [RePrintLabel] (" & _
             "[RePrintLabelID], " & _
             "[PipeNumber], " & _
             "[LocationID], " & _
             "[OperatorName], " & _
             "[ErrorPrinting], " & _
             "[CreatedDate], " & _
             "[ModifiedDate]" & _
             ") VALUES (" & _
             "@RePrintLabelID, " & _
             "@PipeNumber, " & _
             "@LocationID, " & _
             "@OperatorName, " & _
             "@ErrorPrinting, " & _
             "@CreatedDate, " & _
             "@ModifiedDate" & _
             ")"

            '   Initialise Guid-type primary key
            guidRePrintLabelID = Guid.NewGuid()

            ' Only the command is disposed here; the lifetime of scConnection stays with the
            ' caller.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                '   Add parameters
                scCommand.Parameters.Add("@RePrintLabelID", SqlDbType.UniqueIdentifier).Value = guidRePrintLabelID

                If strPipeNumber Is Nothing Then
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = strPipeNumber
                End If

                If Not guidLocationID.HasValue Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                If Not blnErrorPrinting.HasValue Then
                    scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = blnErrorPrinting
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

                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' On any failure the caller's connection is left as the failure left it; this method
            ' makes no attempt to close or reset it.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRePrintLabel.Insert: Error inserting record to table ""RePrintLabel"": " & ex.Message, ex)

        End Try

        Return guidRePrintLabelID

    End Function

    ''' <summary>
    ''' Caller's open connection and caller's key: this overload only builds and runs the command,
    ''' leaving connection lifetime and key choice entirely to the caller.
    ''' </summary>
    Public Shared Sub Insert( _
     ByVal scConnection As SqlConnection, _
     ByVal guidRePrintLabelID As Guid, _
     ByVal strPipeNumber As String, _
     ByVal guidLocationID As Nullable(Of Guid), _
     ByVal strOperatorName As String, _
     ByVal blnErrorPrinting As Nullable(Of Boolean), _
     ByVal dtCreatedDate As Nullable(Of DateTime), _
     ByVal dtModifiedDate As Nullable(Of DateTime) _
    )

        Dim strSQL As String

        Try
            '
            '   SQL to insert a record
            '
            strSQL = _
             "INSERT INTO [RePrintLabel] (" & _
             "[RePrintLabelID], " & _
             "[PipeNumber], " & _
             "[LocationID], " & _
             "[OperatorName], " & _
             "[ErrorPrinting], " & _
             "[CreatedDate], " & _
             "[ModifiedDate]" & _
             ") VALUES (" & _
             "@RePrintLabelID, " & _
             "@PipeNumber, " & _
             "@LocationID, " & _
             "@OperatorName, " & _
             "@ErrorPrinting, " & _
             "@CreatedDate, " & _
             "@ModifiedDate" & _
             ")"

            ' The command is created without a transaction, so the same rule about pending
            ' transactions on scConnection applies as in the overload above.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                '   Add parameters
                scCommand.Parameters.Add("@RePrintLabelID", SqlDbType.UniqueIdentifier).Value = guidRePrintLabelID

                If strPipeNumber Is Nothing Then
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = strPipeNumber
                End If

                If Not guidLocationID.HasValue Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                If Not blnErrorPrinting.HasValue Then
                    scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = blnErrorPrinting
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

                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRePrintLabel.Insert: Error inserting record to table ""RePrintLabel"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Enlists the insert in the caller's transaction by passing stTransaction to the SqlCommand
    ''' constructor. The row becomes permanent only when the caller commits, and a rollback removes
    ''' it even though the generated key has already been returned. stTransaction must belong to
    ''' scConnection, because ADO.NET rejects a command whose transaction was started on another
    ''' connection.
    ''' </summary>
    Public Shared Function Insert( _
     ByVal scConnection As SqlConnection, _
     ByVal stTransaction As SqlTransaction, _
     ByVal strPipeNumber As String, _
     ByVal guidLocationID As Nullable(Of Guid), _
     ByVal strOperatorName As String, _
     ByVal blnErrorPrinting As Nullable(Of Boolean), _
     ByVal dtCreatedDate As Nullable(Of DateTime), _
     ByVal dtModifiedDate As Nullable(Of DateTime) _
    ) As Guid

        Dim strSQL As String
        Dim guidRePrintLabelID As Guid

        Try
            '
            '   SQL to insert a record
            '
            strSQL = _
             "INSERT INTO [RePrintLabel] (" & _
             "[RePrintLabelID], " & _
             "[PipeNumber], " & _
             "[LocationID], " & _
             "[OperatorName], " & _
             "[ErrorPrinting], " & _
             "[CreatedDate], " & _
             "[ModifiedDate]" & _
             ") VALUES (" & _
             "@RePrintLabelID, " & _
             "@PipeNumber, " & _
             "@LocationID, " & _
             "@OperatorName, " & _
             "@ErrorPrinting, " & _
             "@CreatedDate, " & _
             "@ModifiedDate" & _
             ")"

            '   Initialise Guid-type primary key
            guidRePrintLabelID = Guid.NewGuid()

            ' Binding both connection and transaction here is what lets this command run while the
            ' caller's transaction is open on scConnection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                '   Add parameters
                scCommand.Parameters.Add("@RePrintLabelID", SqlDbType.UniqueIdentifier).Value = guidRePrintLabelID

                If strPipeNumber Is Nothing Then
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = strPipeNumber
                End If

                If Not guidLocationID.HasValue Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                If Not blnErrorPrinting.HasValue Then
                    scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = blnErrorPrinting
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

                ' If this fails, the method makes no rollback call: the exception is wrapped and
                ' thrown, and the caller decides whether to roll back or continue the transaction.
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRePrintLabel.Insert: Error inserting record to table ""RePrintLabel"": " & ex.Message, ex)

        End Try

        Return guidRePrintLabelID

    End Function

    ''' <summary>
    ''' Combines the caller's key with the caller's transaction; like the other connection
    ''' overloads, it neither opens, commits nor closes anything.
    ''' </summary>
    Public Shared Sub Insert( _
     ByVal scConnection As SqlConnection, _
     ByVal stTransaction As SqlTransaction, _
     ByVal guidRePrintLabelID As Guid, _
     ByVal strPipeNumber As String, _
     ByVal guidLocationID As Nullable(Of Guid), _
     ByVal strOperatorName As String, _
     ByVal blnErrorPrinting As Nullable(Of Boolean), _
     ByVal dtCreatedDate As Nullable(Of DateTime), _
     ByVal dtModifiedDate As Nullable(Of DateTime) _
    )

        Dim strSQL As String

        Try
            '
            '   SQL to insert a record
            '
            strSQL = _
             "INSERT INTO [RePrintLabel] (" & _
             "[RePrintLabelID], " & _
             "[PipeNumber], " & _
             "[LocationID], " & _
             "[OperatorName], " & _
             "[ErrorPrinting], " & _
             "[CreatedDate], " & _
             "[ModifiedDate]" & _
             ") VALUES (" & _
             "@RePrintLabelID, " & _
             "@PipeNumber, " & _
             "@LocationID, " & _
             "@OperatorName, " & _
             "@ErrorPrinting, " & _
             "@CreatedDate, " & _
             "@ModifiedDate" & _
             ")"

            ' Same binding as the transactional overload above, so the row is visible outside the
            ' transaction only after the caller commits.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                '   Add parameters
                scCommand.Parameters.Add("@RePrintLabelID", SqlDbType.UniqueIdentifier).Value = guidRePrintLabelID

                If strPipeNumber Is Nothing Then
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = strPipeNumber
                End If

                If Not guidLocationID.HasValue Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                If Not blnErrorPrinting.HasValue Then
                    scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = blnErrorPrinting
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

                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRePrintLabel.Insert: Error inserting record to table ""RePrintLabel"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Overwrites all six non-key columns of the row whose RePrintLabelID matches. Every argument
    ''' is written, so passing Nothing for a field sets that column to NULL rather than leaving its
    ''' old value; the ParamArray overload below changes only the columns it is given.
    ''' </summary>
    Public Shared Overloads Sub Update( _
     ByVal guidRePrintLabelID As Guid, _
     ByVal strPipeNumber As String, _
     ByVal guidLocationID As Nullable(Of Guid), _
     ByVal strOperatorName As String, _
     ByVal blnErrorPrinting As Nullable(Of Boolean), _
     ByVal dtCreatedDate As Nullable(Of DateTime), _
     ByVal dtModifiedDate As Nullable(Of DateTime) _
    )

        Dim strSQL As String

        Try
            '   SQL to update record
            strSQL = _
             "UPDATE [RePrintLabel] SET " & _
             "[PipeNumber] = @PipeNumber, " & _
             "[LocationID] = @LocationID, " & _
             "[OperatorName] = @OperatorName, " & _
             "[ErrorPrinting] = @ErrorPrinting, " & _
             "[CreatedDate] = @CreatedDate, " & _
             "[ModifiedDate] = @ModifiedDate" & _
             " WHERE " & _
             "[RePrintLabelID] = @RePrintLabelID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    '   Add parameters
                    scCommand.Parameters.Add("@RePrintLabelID", SqlDbType.UniqueIdentifier).Value = guidRePrintLabelID

                    If strPipeNumber Is Nothing Then
                        scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = strPipeNumber
                    End If

                    If Not guidLocationID.HasValue Then
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If

                    If strOperatorName Is Nothing Then
                        scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    End If

                    If Not blnErrorPrinting.HasValue Then
                        scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = blnErrorPrinting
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

                    ' The number of rows affected is discarded, so an unknown key updates zero
                    ' rows and the method still returns normally.
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRePrintLabel.Update: Error updating record in table ""RePrintLabel"": " & ex.Message, ex)

        End Try

    End Sub

    Public Shared Overloads Sub Update(ByVal guidRePrintLabelID As Guid, ByVal ParamArray aspParams() As SqlParameter)

        ' Collects one column-equals-parameter fragment per passed parameter, in the order the
        ' caller gave them.
        Dim arrSets As New List(Of String)
        Dim strSQL As String

        Try

            ' At least one parameter is needed: with an empty array the SET list built below is
            ' empty, the server rejects the statement, and the caller receives an
            ' ApplicationException.
            For Each spParam As SqlParameter In aspParams

                ' The name serves as both column name and placeholder, so it must start with '@';
                ' otherwise this throws before any connection is opened. That throw is caught by
                ' the general Catch below, so a parameter named OperatorName reaches the caller as
                ' the Update prefix followed by Parameter name missing leading '@'. Parameter:
                ' OperatorName.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' TrimStart removes the '@' to form the column name, so @PipeNumber becomes
                ' [PipeNumber] = @PipeNumber. Column names come from the caller's parameter names
                ' and must match real columns, or the server rejects the statement; the values
                ' themselves stay bound parameters.
                arrSets.Add(String.Format("[{0}] = {1}", spParam.ParameterName.TrimStart("@"c), spParam.ParameterName))

            Next

            '   SQL to update record
            strSQL = "UPDATE [RePrintLabel] SET " & String.Join(", ", arrSets.ToArray()) & " WHERE [RePrintLabelID] = @RePrintLabelID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                ' The command gets the key parameter first and then the caller's parameters
                ' unchanged; their SqlDbType and Value are not inspected or converted, so a NULL
                ' must be supplied by the caller as DBNull.Value.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    '   Add primary key parameter (not passed)
                    scCommand.Parameters.Add("@RePrintLabelID", SqlDbType.UniqueIdentifier).Value = guidRePrintLabelID

                    '   Add any other parameters
                    scCommand.Parameters.AddRange(aspParams)

                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRePrintLabel.Update: Error updating record in table ""RePrintLabel"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Returns the label prints of a location between the two dates (both included), oldest first.
    ''' With blnAll False only the prints marked as printing errors are returned.
    ''' </summary>
    Friend Shared Function GetRePrintTransDetail( _
     ByVal guidLocationID As Guid, _
     ByVal blnAll As Boolean, _
     ByVal dtStartDate As DateTime, _
     ByVal dtEndDate As DateTime _
    ) As DataTable

        ' The table starts with no columns; Fill adds them from the query's result, so with no
        ' matching rows the table still comes back with the six selected columns and zero rows.
        Dim strSQL As String
        Dim dtRePrintLabel As New DataTable("RePrintLabel")

        Try
            '
            '   SQL to select the prints
            '
            strSQL = _
             "SELECT [RePrintLabelID], [LocationID], [PipeNumber], [OperatorName], [ErrorPrinting], [CreatedDate] " & _
             "FROM [RePrintLabel] " & _
             "WHERE [LocationID] = @LocationID AND [CreatedDate] BETWEEN @StartDate AND @EndDate"
            ' With blnAll False the filter keeps only rows whose ErrorPrinting is 1, so rows
            ' holding 0 and rows holding NULL are both dropped.
            If Not blnAll Then strSQL &= " AND [ErrorPrinting] = 1"
            ' Appended last so it follows the optional filter. ModifiedDate is not selected, so
            ' the returned table has no such column.
            strSQL &= " ORDER BY [CreatedDate]"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    '   Add parameters
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    ' BETWEEN compares the full date and time at both ends, so an end value at
                    ' midnight excludes prints made later that same day; to cover the whole final
                    ' day, the caller must pass a time at the end of that day.
                    scCommand.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = dtStartDate
                    scCommand.Parameters.Add("@EndDate", SqlDbType.DateTime).Value = dtEndDate

                    Using daAdapter As New SqlDataAdapter(scCommand)
                        ' Fill uses the already open connection and leaves it open, so the
                        ' explicit Close below still applies.
                        daAdapter.Fill(dtRePrintLabel)
                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRePrintLabel.GetRePrintTransDetail: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)

        End Try

        ' Reached only after a successful Fill; on any error the method throws instead, so a
        ' half-filled table never reaches the caller.
        Return dtRePrintLabel

    End Function

End Class

' Read-only queries against the PipeTransaction table, each selecting the same fixed column list
' and returning a filled dataset, a typed table, or the first matching row. Filters come either
' from a single Guid compared with [PipeTransactionID] or from a ParamArray of SqlParameters,
' where each name minus its '@' is taken as a column name. Methods that take a SqlTransaction
' attach it to their command so the read runs inside the caller's open transaction; the others run
' on the bare connection. Each method rethrows ThreadAbortException unchanged and wraps any other
' error in an ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPipeTransaction

    ''' <summary>
    ''' Builds a WHERE clause from the supplied parameters, using LIKE for string values and
    ''' equality for anything else, then always appends an ORDER BY, and fills a new dataset with
    ''' the result.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeTransaction

        Try
            ' Collects one predicate per parameter; they are later joined with AND, so a row must
            ' satisfy every parameter to be returned.
            Dim alstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each spParam As SqlParameter In aspParams
                ' The parameter name becomes both the column name and the placeholder, so a name
                ' without '@' could not be turned into a valid placeholder and is rejected before
                ' any SQL is sent.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    ' Trim removes every leading and trailing '@', so "@ConnoteNo" with value
                    ' "AB%" yields "[ConnoteNo] LIKE @ConnoteNo", and the caller supplies any
                    ' wildcards inside the value itself.
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values such as an Integer or Guid get an exact match; for example
                    ' @PipeNumber = 5 yields "[PipeNumber] = @PipeNumber".
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' With no parameters no WHERE is added and the whole table is read; with @ConnoteNo
            ' and @PipeNumber the clause becomes "WHERE [ConnoteNo] LIKE @ConnoteNo AND
            ' [PipeNumber] = @PipeNumber".
            If alstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alstrWhere.ToArray(), " AND ")
            End If
            ' strOrderBy is appended verbatim, so it must be a complete ordering expression such
            ' as "[TransactionDate] DESC"; an empty value leaves a bare ORDER BY that the server
            ' rejects, which surfaces as the wrapped ApplicationException below.
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' A SqlParameter can belong to only one parameter collection at a time, so the
                ' same parameter objects cannot be passed again while this command still holds
                ' them.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDsPipeTransaction
                    ' Fill opens the connection if it is closed and closes it again afterwards; an
                    ' already open connection is left open. Results go into the dataset table
                    ' named "PipeTransaction".
                    daAdapter.Fill(dsDataSet, "PipeTransaction")
                    Return dsDataSet

                End Using
            End Using

        Catch ExcepErr As System.Threading.ThreadAbortException

            ' ThreadAbortException is rethrown as is so that a thread abort is not disguised as a
            ' data error by the general handler below.
            Throw
        Catch ExcepErr As Exception

            ' Every other failure, including the missing-'@' check above, is rewrapped with the
            ' table name in the message and the original exception kept as InnerException.
            Throw New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ExcepErr.Message, ExcepErr)

        End Try

    End Function

    ''' <summary>
    ''' Returns a dataset holding the rows whose key equals the given Guid; a Guid with no match
    ''' gives an empty table, not an error.
    ''' </summary>
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidPipeTransactionID As System.Guid) As clsDsPipeTransaction

        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the parameter type from the Guid, so the key is sent as a
                ' uniqueidentifier rather than as text.
                scCommand.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                Using daAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDsPipeTransaction
                    daAdapter.Fill(dsDataSet, "PipeTransaction")
                    Return dsDataSet

                End Using
            End Using

        Catch ExcepErr As System.Threading.ThreadAbortException

            Throw
        Catch ExcepErr As Exception

            Throw New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ExcepErr.Message, ExcepErr)

        End Try

    End Function

    ''' <summary>
    ''' Same key lookup as GetDataSet, with strOrderBy appended verbatim after ORDER BY, so it must
    ''' be non-empty and valid SQL.
    ''' </summary>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidPipeTransactionID As System.Guid) As clsDsPipeTransaction

        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID" _
                                 & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                Using daAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDsPipeTransaction
                    daAdapter.Fill(dsDataSet, "PipeTransaction")
                    Return dsDataSet

                End Using
            End Using

        Catch ExcepErr As System.Threading.ThreadAbortException

            Throw
        Catch ExcepErr As Exception

            Throw New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ExcepErr.Message, ExcepErr)

        End Try

    End Function

    ''' <summary>
    ''' Runs the same key query as GetDataSet and returns a dataset; only the method name in the
    ''' error message differs.
    ''' </summary>
    Public Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidPipeTransactionID As System.Guid) As clsDsPipeTransaction

        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                Using daAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDsPipeTransaction
                    daAdapter.Fill(dsDataSet, "PipeTransaction")
                    Return dsDataSet

                End Using
            End Using

        Catch ExcepErr As System.Threading.ThreadAbortException

            Throw
        Catch ExcepErr As Exception

            Throw New ApplicationException("clsDBPipeTransaction.GetRecord: Error retrieving data from table ""PipeTransaction"": " & ExcepErr.Message, ExcepErr)

        End Try

    End Function

    ''' <summary>
    ''' Like GetDataSetLikeSort but every parameter is compared with equality, strings included, so
    ''' '%' or '_' in a string value is matched literally rather than as a wildcard, and no ORDER BY
    ''' is added.
    ''' </summary>
    Public Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeTransaction

        Try
            Dim alstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' Each parameter name without its '@' must equal a column of PipeTransaction,
                    ' otherwise the server reports an invalid column name.
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' No parameters means no WHERE clause and every row of the table is returned.
            If alstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alstrWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDsPipeTransaction
                    daAdapter.Fill(dsDataSet, "PipeTransaction")
                    Return dsDataSet

                End Using
            End Using

        Catch ExcepErr As System.Threading.ThreadAbortException

            Throw
        Catch ExcepErr As Exception

            Throw New ApplicationException("clsDBPipeTransaction.GetRecord: Error retrieving data from table ""PipeTransaction"": " & ExcepErr.Message, ExcepErr)

        End Try

    End Function

    ''' <summary>
    ''' Same filtering rules as GetDataSetLikeSort (LIKE for strings, equality otherwise, AND
    ''' between them) but without ordering, returning an unsorted dataset.
    ''' </summary>
    Public Overloads Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeTransaction

        Try
            Dim alstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If alstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alstrWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDsPipeTransaction
                    daAdapter.Fill(dsDataSet, "PipeTransaction")
                    Return dsDataSet

                End Using
            End Using

        Catch ExcepErr As System.Threading.ThreadAbortException

            Throw
        Catch ExcepErr As Exception

            Throw New ApplicationException("clsDBPipeTransaction.GetRecord: Error retrieving data from table ""PipeTransaction"": " & ExcepErr.Message, ExcepErr)

        End Try

    End Function

    ''' <summary>
    ''' Reads the whole table within the caller's transaction and returns only its first row, or
    ''' Nothing when the table is empty; with no ORDER BY, which row comes first is up to the
    ''' server.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrPipeTransaction

        Dim drDataRow As clsDrPipeTransaction = Nothing

        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            ' Passing stTransaction enlists the command in the caller's transaction; SqlClient
            ' refuses to run a command on a connection with a pending local transaction unless the
            ' command carries that transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtPipeTransaction
                        daAdapter.Fill(dtTable)

                        ' An empty result leaves drDataRow as Nothing, so callers must test for
                        ' Nothing rather than expect an exception.
                        If dtTable.Rows.Count > 0 Then
                            drDataRow = CType(dtTable.Rows(0), clsDrPipeTransaction)
                        End If
                    End Using
                End Using
            End Using

        Catch ExcepErr As System.Threading.ThreadAbortException

            Throw
        Catch ExcepErr As Exception

            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " & ExcepErr.Message, ExcepErr)

        End Try

        ' Returned after the Try block so both the found row and the Nothing case leave through
        ' the same point.
        Return drDataRow

    End Function

    ''' <summary>
    ''' Equality-only filter built as in GetRecord, run inside the given transaction; only the first
    ''' matching row is returned and any further matches are ignored.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrPipeTransaction

        Dim drDataRow As clsDrPipeTransaction = Nothing

        Try
            Dim alstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' Strings are compared with '=' here as well; GetDataRowLike is the variant
                    ' that switches strings to LIKE.
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' An empty parameter list gives an unfiltered query, so the result is then simply the
            ' first row of the table, as in the parameterless GetDataRow.
            If alstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alstrWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtPipeTransaction
                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drDataRow = CType(dtTable.Rows(0), clsDrPipeTransaction)
                        End If
                    End Using
                End Using
            End Using

        Catch ExcepErr As System.Threading.ThreadAbortException

            Throw
        Catch ExcepErr As Exception

            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " & ExcepErr.Message, ExcepErr)

        End Try

        Return drDataRow

    End Function

    ''' <summary>
    ''' Filters with LIKE for string values and equality for others, inside the given transaction,
    ''' and returns the first matching row or Nothing; with wildcards several rows may match, and
    ''' which one is first is left to the server.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrPipeTransaction

        Dim drDataRow As clsDrPipeTransaction = Nothing

        Try
            Dim alstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If alstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alstrWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtPipeTransaction
                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drDataRow = CType(dtTable.Rows(0), clsDrPipeTransaction)
                        End If
                    End Using
                End Using
            End Using

        Catch ExcepErr As System.Threading.ThreadAbortException

            Throw
        Catch ExcepErr As Exception

            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " & ExcepErr.Message, ExcepErr)

        End Try

        Return drDataRow

    End Function

    ''' <summary>
    ''' Looks up rows by key inside the given transaction and returns the first one, or Nothing if
    ''' the Guid matches no row.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPipeTransactionID As System.Guid) As clsDrPipeTransaction

        Dim drDataRow As clsDrPipeTransaction = Nothing

        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The Guid is passed as a typed parameter, so the key value never becomes part of
                ' the SQL text.
                scCommand.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtPipeTransaction
                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drDataRow = CType(dtTable.Rows(0), clsDrPipeTransaction)
                        End If
                    End Using
                End Using
            End Using

        Catch ExcepErr As System.Threading.ThreadAbortException

            Throw
        Catch ExcepErr As Exception

            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " & ExcepErr.Message, ExcepErr)

        End Try

        Return drDataRow

    End Function

    ''' <summary>
    ''' Reads every row of the table, unfiltered and unsorted, into a new typed table inside the
    ''' caller's transaction.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtPipeTransaction

        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    ' The table is created outside any Using block because it is handed back to
                    ' the caller, who then owns it.
                    Dim dtTable As New clsDtPipeTransaction
                    daAdapter.Fill(dtTable)
                    Return dtTable
                End Using
            End Using

        Catch ExcepErr As System.Threading.ThreadAbortException

            Throw
        Catch ExcepErr As Exception

            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ExcepErr.Message, ExcepErr)

        End Try

    End Function

    ''' <summary>
    ''' Same full-table read as GetDataTable, with strOrderBy appended verbatim after ORDER BY, so
    ''' it must be a non-empty, valid ordering expression.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtPipeTransaction

        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]" _
                                 & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTable As New clsDtPipeTransaction
                    ' Rows arrive in the order given by strOrderBy, for example newest first when
                    ' it is "[TransactionDate] DESC".
                    daAdapter.Fill(dtTable)
                    Return dtTable
                End Using
            End Using

        Catch ExcepErr As System.Threading.ThreadAbortException

            Throw
        Catch ExcepErr As Exception

            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ExcepErr.Message, ExcepErr)

        End Try

    End Function

End Class

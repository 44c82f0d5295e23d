' Reads rows of the PipeTransaction table into the typed dataset, table and row classes of
' clsDBPipeTransaction, and every query selects the same fourteen columns. The dataset methods
' open and close their own connection from g_strConnectionString. The table and row methods run on
' a connection the caller passes in. Filters are either a fixed lookup on PipeTransactionID or are
' built from caller SqlParameters, whose names supply the column names and whose values stay bound
' as parameters. Every method rethrows ThreadAbortException unchanged and wraps any other failure
' in an ApplicationException that keeps the original as the inner exception.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPipeTransaction

#Region "Read methods"

    Public Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeTransaction

        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            'Construct where clause
            Dim alstrWhere As New List(Of String)
            For Each spParam In aspParams
                ' The column name is taken from the parameter name, so a name without a leading @
                ' is rejected. This ApplicationException is raised inside the Try, so the general
                ' Catch below wraps it a second time.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'If value of a type string, then use like and wildcards, else "="
                If TypeOf spParam.Value Is String Then
                    ' Trim removes @ from both ends of the name, so @PipeNumber maps to
                    ' [PipeNumber]. A value of Nothing or DBNull is not a String and takes the =
                    ' branch.
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' WHERE is only added when there is at least one condition; otherwise the query would
            ' end in a bare WHERE and fail on the server.
            If alstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alstrWhere.ToArray, " AND ")
            End If

            ' strOrderBy is appended exactly as given, so it must be a valid SQL sort list such as
            ' "[TransactionDate] DESC". An empty string leaves ORDER BY with nothing after it, and
            ' the server error comes back as the wrapped ApplicationException.
            strSQL &= " ORDER BY " & strOrderBy

            Dim dsDataSet As clsDsPipeTransaction
            'Create connection
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's own SqlParameter objects are attached, so their names must
                    ' match the placeholders built above. ADO.NET refuses a parameter that already
                    ' belongs to another command's collection, so callers need fresh parameter
                    ' objects for each call.
                    scCommand.Parameters.AddRange(aspParams)
                    'Execute query
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        'Fill datatable
                        dsDataSet = New clsDsPipeTransaction
                        ' Fill places the rows in the dataset table named PipeTransaction, using
                        ' that table's schema when the typed dataset defines it.
                        sdaDataAdapter.Fill(dsDataSet, "PipeTransaction")
                    End Using
                End Using
                scConnection.Close()
            End Using

            Return dsDataSet

        Catch exp As System.Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched so they are not turned into
            ' ApplicationException.
            Throw
        Catch exp As Exception
            ' Any other error, including a server error from a bad column name or sort expression,
            ' is wrapped here with the original kept as InnerException.
            Throw New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Returns a new dataset with the rows whose PipeTransactionID equals the given Guid. A Guid
    ''' with no match still returns a dataset, just with no rows in PipeTransaction.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal guidPipeTransactionID As Guid) As clsDsPipeTransaction

        Try
            Dim dsDataSet As clsDsPipeTransaction

            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"

            'Create connection
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' The connection is opened and closed inside this call, so nothing stays open once
                ' the dataset is returned.
                scConnection.Open()
                'Create command
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    'Add parameters
                    scCommand.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                    'Execute query
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        'Fill datatable
                        dsDataSet = New clsDsPipeTransaction
                        sdaDataAdapter.Fill(dsDataSet, "PipeTransaction")
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' The Using block has already closed the connection at this point, so the returned
            ' dataset is disconnected from the database.
            Return dsDataSet

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Runs the same key lookup as GetDataSet(Guid) with an ORDER BY added. strOrderBy is appended
    ''' as written and must be a non-empty, valid sort list.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidPipeTransactionID As Guid) As clsDsPipeTransaction

        Try
            Dim dsDataSet As clsDsPipeTransaction

            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID ORDER BY " & strOrderBy

            'Create connection
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                'Create command
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    'Add parameters
                    scCommand.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                    'Execute query
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        'Fill datatable
                        dsDataSet = New clsDsPipeTransaction
                        sdaDataAdapter.Fill(dsDataSet, "PipeTransaction")
                    End Using
                End Using
                scConnection.Close()
            End Using

            Return dsDataSet

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Runs the same key query as GetDataSet(Guid) and returns the same kind of result; only the
    ''' method named in the error message differs.
    ''' </summary>
    Public Shared Overloads Function GetRecord(ByVal guidPipeTransactionID As Guid) As clsDsPipeTransaction

        Try
            Dim dsDataSet As clsDsPipeTransaction

            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"

            'Create connection
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                'Create command
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    'Add parameters
                    scCommand.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                    'Execute query
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        'Fill datatable
                        dsDataSet = New clsDsPipeTransaction
                        sdaDataAdapter.Fill(dsDataSet, "PipeTransaction")
                    End Using
                End Using
                scConnection.Close()
            End Using

            Return dsDataSet

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetRecord: Error retrieving data from table ""PipeTransaction"": " & exp.Message, exp)
        End Try

    End Function

    Public Shared Overloads Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeTransaction

        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            'Construct where clause
            Dim alstrWhere As New List(Of String)
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name comes from the parameter name with @ trimmed from both ends, so
                ' @LocationID becomes [LocationID].
                alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alstrWhere.ToArray, " AND ")
            End If

            Dim dsDataSet As clsDsPipeTransaction
            'Create connection
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Parameters are attached after the WHERE text is complete, so each
                    ' placeholder in it has a bound value when Fill runs.
                    scCommand.Parameters.AddRange(aspParams)
                    'Execute query
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        'Fill datatable
                        dsDataSet = New clsDsPipeTransaction
                        sdaDataAdapter.Fill(dsDataSet, "PipeTransaction")
                    End Using
                End Using
                scConnection.Close()
            End Using

            Return dsDataSet

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetRecord: Error retrieving data from table ""PipeTransaction"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Uses the same filter rules as GetDataSetLikeSort, LIKE for String values and = otherwise,
    ''' but adds no ORDER BY, so the server decides the row order.
    ''' </summary>
    Public Shared Overloads Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeTransaction

        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            'Construct where clause
            Dim alstrWhere As New List(Of String)
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'If value of a type string, then use like and wildcards, else "="
                If TypeOf spParam.Value Is String Then
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alstrWhere.ToArray, " AND ")
            End If

            Dim dsDataSet As clsDsPipeTransaction
            'Create connection
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    'Execute query
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        'Fill datatable
                        dsDataSet = New clsDsPipeTransaction
                        sdaDataAdapter.Fill(dsDataSet, "PipeTransaction")
                    End Using
                End Using
                scConnection.Close()
            End Using

            Return dsDataSet

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetRecord: Error retrieving data from table ""PipeTransaction"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Returns the first row of the whole unfiltered table, or Nothing when the table is empty.
    ''' With no ORDER BY, the server decides which row comes first. The caller's connection may be
    ''' open or closed, because SqlDataAdapter.Fill opens a closed connection and restores its state
    ''' afterwards.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrPipeTransaction

        ' Preset to Nothing so that an empty result makes the function return Nothing; a row is
        ' only cast when at least one exists.
        GetDataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtPipeTransaction
                        'Fill datatable
                        sdaDataAdapter.Fill(dtDataTable)
                        ' Only the first row is kept; any further rows in the result are ignored.
                        If dtDataTable.Rows.Count > 0 Then
                            GetDataRow = CType(dtDataTable.Rows(0), clsDBPipeTransaction.clsDrPipeTransaction)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Returns the first row that matches all parameters by equality, or Nothing when none match.
    ''' The parameter rules are the same as GetRecord(ParamArray): each name needs a leading @ and
    ''' maps to the column of that name. Runs on the caller's connection.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrPipeTransaction

        ' Starts as Nothing, so no match or an empty table returns Nothing rather than a row.
        GetDataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            'Construct where clause
            Dim alstrWhere As New List(Of String)
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alstrWhere.ToArray, " AND ")
            End If

            'Create command and add parameters
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The parameter objects now belong to this command's collection, so passing the
                ' same objects to another call afterwards is refused.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtPipeTransaction
                        'Fill datatable
                        sdaDataAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            GetDataRow = CType(dtDataTable.Rows(0), clsDBPipeTransaction.clsDrPipeTransaction)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " & exp.Message, exp)
        End Try

    End Function

    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrPipeTransaction

        GetDataRowLike = Nothing
        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            'Construct where clause
            Dim alstrWhere As New List(Of String)
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'If value of a type string, then use like and wildcards, else "="
                If TypeOf spParam.Value Is String Then
                    ' Without a wildcard in the value, LIKE only matches text equal to the value,
                    ' so "12" does not find "123".
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alstrWhere.ToArray, " AND ")
            End If

            'Create command and add parameters
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtPipeTransaction
                        'Fill datatable
                        sdaDataAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            GetDataRowLike = CType(dtDataTable.Rows(0), clsDBPipeTransaction.clsDrPipeTransaction)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Key lookup on the caller's connection. Returns the row whose PipeTransactionID equals the
    ''' Guid, or Nothing when no row has it.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidPipeTransactionID As Guid) As clsDrPipeTransaction

        GetDataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"

            'Create command, add parameters and execute query
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Guid, so the value is sent as
                ' uniqueidentifier.
                scCommand.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtPipeTransaction
                        'Fill datatable
                        sdaDataAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            GetDataRow = CType(dtDataTable.Rows(0), clsDBPipeTransaction.clsDrPipeTransaction)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Returns every row of the table in a new typed table, which is empty when the table has no
    ''' rows. Runs on the caller's connection; Fill opens it if needed.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtPipeTransaction

        Try
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    ' Created outside any Using because the caller receives this table and owns it
                    ' from here on.
                    Dim dtDataTable As New clsDtPipeTransaction
                    'Fill datatable
                    sdaDataAdapter.Fill(dtDataTable)
                    ' Returning inside the Using blocks still disposes the adapter and the command
                    ' before control leaves the method.
                    Return dtDataTable
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Whole-table read sorted by strOrderBy on the caller's connection. strOrderBy must be a
    ''' valid, non-empty sort list, or the server error comes back wrapped in an
    ''' ApplicationException.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDtPipeTransaction

        Try
            ' The sort text is appended as given, so "[PipeNumber], [TransactionDate] DESC" sorts
            ' by pipe and then newest transaction first.
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] ORDER BY " & strOrderBy

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dtDataTable As New clsDtPipeTransaction
                    'Fill datatable
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & exp.Message, exp)
        End Try

    End Function

#End Region

End Class

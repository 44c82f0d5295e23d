' Reads rows of the PreDrilling table through ADO.NET and returns either a whole typed dataset or
' the first matching typed row. Every query selects the same twelve columns. Filters come either
' from a single GUID key or from SqlParameters supplied by the caller; each parameter's name,
' minus the '@', is used as the column name, and the conditions are joined with AND. The "Like"
' variants compare string-valued parameters with LIKE, and the "Sort" variants append an ORDER BY
' text given by the caller. The dataset methods run on the connection alone, while the data-row
' methods also take a transaction, and every failure except a thread abort is rethrown as an
' ApplicationException carrying the table name.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic

Partial Friend NotInheritable Class clsDBPreDrilling
    '--------------------------------------------------------------------------------
    ' Table: PreDrilling
    '--------------------------------------------------------------------------------

#Region "Dataset Populate Functions"

    ''' <summary>
    ''' Returns all rows that match every parameter by equality, sorted by strOrderBy. With no
    ''' parameters there is no WHERE clause, so the whole table comes back in the requested order.
    ''' Pass a new set of SqlParameter objects on each call, because a parameter can belong to only
    ''' one command's collection at a time.
    ''' </summary>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsPreDrilling
        Try
            'get records from database
            Dim lstrFilter As New List(Of String)()
            ' The column list is fixed. Fill maps these names onto the typed table's columns, so a
            ' new column must be added here and in the typed dataset.
            Dim lstrSql As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            For Each spParam As SqlParameter In aspParams
                ' The '@' check makes the parameter name usable both as the column name and as the
                ' placeholder. This exception is thrown inside the Try, so the caller receives it
                ' wrapped by the general catch below, with the method prefix added.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name. For example, "@PileNumber" becomes
                ' the condition "[PileNumber] = @PileNumber", so the name after the '@' must be
                ' one of the selected columns or the server rejects the query.
                lstrFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Only adds WHERE when at least one parameter was given. Two parameters, @RigNo and
            ' @Zone, produce " WHERE [RigNo] = @RigNo AND [Zone] = @Zone".
            If lstrFilter.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrFilter.ToArray(), " AND ")
            End If
            ' strOrderBy is inserted as raw text after ORDER BY, so it must already be valid T-SQL
            ' such as "[PileNumber] DESC". An empty value leaves a bare ORDER BY, which fails at
            ' execution and ends up wrapped by the catch.
            lstrSql &= " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(lstrSql, scConnection)
                ' The same parameter objects that built the WHERE text are attached here, so every
                ' placeholder in the SQL has a matching value.
                scCommand.Parameters.AddRange(aspParams)
                Using sdAdaptor As New SqlDataAdapter(scCommand)
                    'put records in a client dataset
                    Dim lDataSet As clsDsPreDrilling = New clsDsPreDrilling
                    ' Fill opens the connection if it is closed and closes it again afterwards,
                    ' and leaves an already open connection open. The rows land in the dataset's
                    ' table named "PreDrilling".
                    sdAdaptor.Fill(lDataSet, "PreDrilling")
                    Return lDataSet
                End Using
            End Using
        Catch lExcpt As System.Threading.ThreadAbortException
            ' A thread abort is kept out of the general catch below so that it propagates
            ' unwrapped instead of being turned into an ApplicationException.
            Throw
        Catch lExcpt As Exception
            ' Wraps any other failure, including the '@' validation error above, and keeps the
            ' original exception as InnerException for diagnosis.
            Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & lExcpt.Message, lExcpt)
        End Try
    End Function

    ''' <summary>
    ''' Like GetDataSetSort with parameters, but a string-valued parameter is compared with LIKE, so
    ''' the caller supplies any wildcards inside the value, and no ORDER BY is applied.
    ''' </summary>
    Public Overloads Shared Function GetDataSetLike( _
                                        ByVal scConnection As SqlConnection, _
                                        ByVal ParamArray aspParams As SqlParameter()) As clsDsPreDrilling

        Try
            'get records from database
            Dim lstrFilter As New List(Of String)()
            Dim lstrSql As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The operator is chosen by the runtime type of Value. "P1%" gives "[PileNumber]
                ' LIKE @PileNumber", while a Guid, a number, Nothing or DBNull gives "=". A string
                ' parameter without wildcards therefore behaves like an equality test.
                If TypeOf spParam.Value Is String Then
                    lstrFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstrFilter.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrFilter.ToArray(), " AND ")
            End If
            ' Without an ORDER BY, the row order is whatever the server returns.
            Using scCommand As New SqlCommand(lstrSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdAdaptor As New SqlDataAdapter(scCommand)
                    'put records in a client dataset
                    Dim lDataSet As clsDsPreDrilling = New clsDsPreDrilling
                    sdAdaptor.Fill(lDataSet, "PreDrilling")
                    Return lDataSet
                End Using
            End Using
        Catch lExcpt As System.Threading.ThreadAbortException
            Throw
        Catch lExcpt As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & lExcpt.Message, lExcpt)
        End Try
    End Function

    ''' <summary>
    ''' Combines the LIKE filtering of GetDataSetLike with the ORDER BY text of GetDataSetSort. The
    ''' sort is appended after the WHERE clause, which is the order T-SQL requires.
    ''' </summary>
    Public Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsPreDrilling
        Try
            'get records from database
            Dim lstrFilter As New List(Of String)()
            Dim lstrSql As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstrFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstrFilter.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrFilter.ToArray(), " AND ")
            End If
            ' As in GetDataSetSort, the sort text is appended verbatim and must not be empty.
            lstrSql &= " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(lstrSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdAdaptor As New SqlDataAdapter(scCommand)
                    'put records in a client dataset
                    Dim lDataSet As clsDsPreDrilling = New clsDsPreDrilling
                    sdAdaptor.Fill(lDataSet, "PreDrilling")
                    Return lDataSet
                End Using
            End Using
        Catch lExcpt As System.Threading.ThreadAbortException
            Throw
        Catch lExcpt As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & lExcpt.Message, lExcpt)
        End Try
    End Function

    ''' <summary>
    ''' Fetches by primary key value, so the dataset holds at most one row for a unique key. If
    ''' nothing matches, the table is empty and no error is raised.
    ''' </summary>
    Public Overloads Shared Function GetDataSet( _
                                        ByVal scConnection As SqlConnection, _
                                        ByVal guidPreDrillingID As System.Guid) As clsDsPreDrilling

        Try
            'get records from database
            Dim lstrSql As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]" & _
                " WHERE [PreDrillingID] = @PreDrillingID"

            ' This overload builds its filter from the Guid argument alone, so the '@' validation
            ' used by the ParamArray overloads does not apply here.
            Using scCommand As New SqlCommand(lstrSql, scConnection)
                'create parameters
                scCommand.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)
                Using sdAdaptor As New SqlDataAdapter(scCommand)
                    'put records in a client dataset
                    Dim lDataSet As clsDsPreDrilling = New clsDsPreDrilling
                    sdAdaptor.Fill(lDataSet, "PreDrilling")
                    Return lDataSet
                End Using
            End Using
        Catch lExcpt As System.Threading.ThreadAbortException
            Throw
        Catch lExcpt As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & lExcpt.Message, lExcpt)
        End Try
    End Function

    ''' <summary>
    ''' Same key lookup as GetDataSet with a Guid, with strOrderBy appended after the key filter.
    ''' Because the key selects at most one row for a unique key, the sort only matters if the
    ''' column does not hold unique values.
    ''' </summary>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidPreDrillingID As System.Guid) As clsDsPreDrilling
        Try
            'get records from database
            Dim lstrSql As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]" & _
                " WHERE [PreDrillingID] = @PreDrillingID" & _
                " ORDER BY " & strOrderBy

            ' The placeholder name "@PreDrillingID" in the SQL text and the name given to
            ' AddWithValue below must stay identical, or execution fails with a missing-parameter
            ' error.
            Using scCommand As New SqlCommand(lstrSql, scConnection)
                'create parameters
                scCommand.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)
                Using sdAdaptor As New SqlDataAdapter(scCommand)
                    'put records in a client dataset
                    Dim lDataSet As clsDsPreDrilling = New clsDsPreDrilling
                    sdAdaptor.Fill(lDataSet, "PreDrilling")
                    Return lDataSet
                End Using
            End Using
        Catch lExcpt As System.Threading.ThreadAbortException
            Throw
        Catch lExcpt As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & lExcpt.Message, lExcpt)
        End Try
    End Function

#End Region


#Region "Record Populate Functions"

    ''' <summary>
    ''' Runs the same query as the GetDataSet key lookup and returns the dataset rather than a
    ''' single row. Callers read the row from the "PreDrilling" table and must handle the case where
    ''' it is empty.
    ''' </summary>
    Public Overloads Shared Function GetRecord( _
                                        ByVal scConnection As SqlConnection, _
                                        ByVal guidPreDrillingID As System.Guid) As clsDsPreDrilling

        Try
            'get records from database
            Dim lstrSql As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]" & _
                " WHERE [PreDrillingID] = @PreDrillingID"

            Using scCommand As New SqlCommand(lstrSql, scConnection)
                'create parameters
                scCommand.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)
                Using sdAdaptor As New SqlDataAdapter(scCommand)
                    'put records in a client dataset
                    Dim lDataSet As clsDsPreDrilling = New clsDsPreDrilling
                    sdAdaptor.Fill(lDataSet, "PreDrilling")
                    Return lDataSet
                End Using
            End Using
        Catch lExcpt As System.Threading.ThreadAbortException
            Throw
        Catch lExcpt As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetRecord: Error retrieving data from table ""PreDrilling"": " & lExcpt.Message, lExcpt)
        End Try
    End Function

    ''' <summary>
    ''' Equality-filtered version of GetRecord, built the same way as GetDataSetSort but without
    ''' sorting. Every match is returned in the dataset, not just the first one.
    ''' </summary>
    Public Overloads Shared Function GetRecord( _
                                        ByVal scConnection As SqlConnection, _
                                        ByVal ParamArray aspParams As SqlParameter()) As clsDsPreDrilling
        Try
            'get records from database
            Dim lstrFilter As New List(Of String)()
            Dim lstrSql As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' An empty ParamArray produces no conditions, so the whole table is loaded into
                ' the dataset.
                lstrFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstrFilter.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrFilter.ToArray(), " AND ")
            End If
            Using scCommand As New SqlCommand(lstrSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdAdaptor As New SqlDataAdapter(scCommand)
                    'put records in a client dataset
                    Dim lDataSet As clsDsPreDrilling = New clsDsPreDrilling
                    sdAdaptor.Fill(lDataSet, "PreDrilling")
                    Return lDataSet
                End Using
            End Using
        Catch lExcpt As System.Threading.ThreadAbortException
            Throw
        Catch lExcpt As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetRecord: Error retrieving data from table ""PreDrilling"": " & lExcpt.Message, lExcpt)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-capable counterpart of GetRecord. Its result matches GetDataSetLike, and only the
    ''' method name in its error message differs.
    ''' </summary>
    Public Overloads Shared Function GetRecordLike( _
                                        ByVal scConnection As SqlConnection, _
                                        ByVal ParamArray aspParams As SqlParameter()) As clsDsPreDrilling

        Try
            'get records from database
            Dim lstrFilter As New List(Of String)()
            Dim lstrSql As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Apart from the prefix in the error message, this test and the rest of the query
                ' construction are the same as in GetDataSetLike.
                If TypeOf spParam.Value Is String Then
                    lstrFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstrFilter.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrFilter.ToArray(), " AND ")
            End If
            Using scCommand As New SqlCommand(lstrSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdAdaptor As New SqlDataAdapter(scCommand)
                    'put records in a client dataset
                    Dim lDataSet As clsDsPreDrilling = New clsDsPreDrilling
                    sdAdaptor.Fill(lDataSet, "PreDrilling")
                    Return lDataSet
                End Using
            End Using
        Catch lExcpt As System.Threading.ThreadAbortException
            Throw
        Catch lExcpt As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetRecord: Error retrieving data from table ""PreDrilling"": " & lExcpt.Message, lExcpt)
        End Try
    End Function

#End Region


#Region "Data Row Populate Functions"
    ''' <summary>
    ''' Reads the unfiltered table inside the given transaction and returns only its first row, or
    ''' Nothing if the table is empty. There is no ORDER BY, so which row counts as first is left to
    ''' the server.
    ''' </summary>
    Public Overloads Shared Function GetDataRow( _
                                        ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction) As clsDrPreDrilling

        Dim lDataRow As clsDrPreDrilling = Nothing

        Try
            'get records from database
            Dim lstrSql As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            ' Passing the transaction binds the command to it. SqlClient requires this when the
            ' connection has a pending local transaction, and the read can then see uncommitted
            ' changes made by that transaction.
            Using scCommand As New SqlCommand(lstrSql, scConnection, stTransaction)
                Using sdAdaptor As New SqlDataAdapter(scCommand)
                    'put records in a client dataset
                    Using drTable As New clsDtPreDrilling
                        ' Fill loads every matching row into the typed table, even though only the
                        ' first row is kept.
                        sdAdaptor.Fill(drTable)

                        ' When the table has no rows, lDataRow keeps its initial Nothing, so
                        ' callers must test for Nothing instead of expecting an exception.
                        If drTable.Rows.Count > 0 Then
                            ' DirectCast works because the typed table creates its rows as
                            ' clsDrPreDrilling.
                            lDataRow = DirectCast(drTable.Rows(0), clsDrPreDrilling)
                        End If
                    End Using
                End Using
            End Using
        Catch lExcpt As System.Threading.ThreadAbortException
            Throw
        Catch lExcpt As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataRow: Error retrieving data from table ""PreDrilling"": " & lExcpt.Message, lExcpt)
        End Try
        ' The return sits outside the Try, so both the found row and the Nothing case leave the
        ' method here.
        Return lDataRow
    End Function

    ''' <summary>
    ''' Equality-filtered single-row read inside the transaction. The filter is built exactly as in
    ''' GetRecord, and the result is the first matching row or Nothing.
    ''' </summary>
    Public Overloads Shared Function GetDataRow( _
                                        ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction, _
                                        ByVal ParamArray aspParams As SqlParameter()) As clsDrPreDrilling

        Dim lDataRow As clsDrPreDrilling = Nothing

        Try
            'get records from database
            Dim lstrFilter As New List(Of String)()
            Dim lstrSql As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstrFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstrFilter.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrFilter.ToArray(), " AND ")
            End If
            ' Apart from the transaction argument, this command is the same as in the
            ' non-transactional equality lookups.
            Using scCommand As New SqlCommand(lstrSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdAdaptor As New SqlDataAdapter(scCommand)
                    'put records in a client dataset
                    Using drTable As New clsDtPreDrilling
                        sdAdaptor.Fill(drTable)

                        If drTable.Rows.Count > 0 Then
                            lDataRow = DirectCast(drTable.Rows(0), clsDrPreDrilling)
                        End If
                    End Using
                End Using
            End Using
        Catch lExcpt As System.Threading.ThreadAbortException
            Throw
        Catch lExcpt As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataRow: Error retrieving data from table ""PreDrilling"": " & lExcpt.Message, lExcpt)
        End Try
        Return lDataRow
    End Function

    ''' <summary>
    ''' LIKE-capable single-row read inside the transaction. With a wildcard such as "P%", several
    ''' rows can match, but only the first one returned by the server is kept.
    ''' </summary>
    Public Overloads Shared Function GetDataRowLike( _
                                        ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction, _
                                        ByVal ParamArray aspParams As SqlParameter()) As clsDrPreDrilling

        Dim lDataRow As clsDrPreDrilling = Nothing

        Try
            'get records from database
            Dim lstrFilter As New List(Of String)()
            Dim lstrSql As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' As in the other Like methods, string values switch the comparison to LIKE and
                ' all other values use equality.
                If TypeOf spParam.Value Is String Then
                    lstrFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstrFilter.Count > 0 Then
                lstrSql &= " WHERE " & Join(lstrFilter.ToArray(), " AND ")
            End If
            Using scCommand As New SqlCommand(lstrSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdAdaptor As New SqlDataAdapter(scCommand)
                    'put records in a client dataset
                    Using drTable As New clsDtPreDrilling
                        sdAdaptor.Fill(drTable)

                        If drTable.Rows.Count > 0 Then
                            lDataRow = DirectCast(drTable.Rows(0), clsDrPreDrilling)
                        End If
                    End Using
                End Using
            End Using
        Catch lExcpt As System.Threading.ThreadAbortException
            Throw
        Catch lExcpt As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataRow: Error retrieving data from table ""PreDrilling"": " & lExcpt.Message, lExcpt)
        End Try
        Return lDataRow
    End Function

    ''' <summary>
    ''' Key lookup inside the transaction, returning the matching row or Nothing.
    ''' </summary>
    Public Overloads Shared Function GetDataRow( _
                                        ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction, _
                                        ByVal guidPreDrillingID As System.Guid) As clsDrPreDrilling

        Dim lDataRow As clsDrPreDrilling = Nothing

        Try
            'get records from database
            Dim lstrSql As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]" & _
                " WHERE [PreDrillingID] = @PreDrillingID"

            ' The transaction is passed on the command, so the row can be read within the caller's
            ' open transaction.
            Using scCommand As New SqlCommand(lstrSql, scConnection, stTransaction)
                'create parameters
                scCommand.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)

                Using sdAdaptor As New SqlDataAdapter(scCommand)
                    'put records in a client dataset
                    Using drTable As New clsDtPreDrilling
                        sdAdaptor.Fill(drTable)

                        If drTable.Rows.Count > 0 Then
                            ' For a unique key at most one row can match, so Rows(0) is the whole
                            ' result.
                            lDataRow = DirectCast(drTable.Rows(0), clsDrPreDrilling)
                        End If
                    End Using
                End Using
            End Using
        Catch lExcpt As System.Threading.ThreadAbortException
            Throw
        Catch lExcpt As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataRow: Error retrieving data from table ""PreDrilling"": " & lExcpt.Message, lExcpt)
        End Try
        Return lDataRow
    End Function

#End Region


End Class

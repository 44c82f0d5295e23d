Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPileInstallationRecord

#Region "DataSet Retrieval Methods"

#Region "Get by Primary Key"

    ''' <summary>
    ''' Retrieves a filled DataSet containing one or more records of the PileInstallationRecord table using the supplied SqlConnection, and the Primary Key.
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. This object must already be declared and configured.</param>
    ''' <param name="guidPipeRecordID">A System.Guid object for the [PipeRecordID] field.</param>
    ''' <returns>A clsDsPileInstallationRecord containing the records specified in the filter</returns>
    ''' <remarks>[PipeRecordID] is the Primary Key for this table, so this constitutes a Get on the Primary Key.</remarks>
    Public Shared Overloads Function GetDataSet( _
     ByVal scConnection As SqlConnection _
            , ByVal guidPipeRecordID As System.Guid _
    ) As clsDsPileInstallationRecord

        'Develop the SQL Query
        Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord] WHERE [PipeRecordID] = @PipeRecordID"

        ' Fill opens the connection if it is closed and closes it again afterwards; an already
        ' open connection is left open. The connection belongs to the caller and is never
        ' disposed here. The command is not enlisted in a transaction, so this overload fails
        ' on a connection with a pending local transaction; the overloads taking an
        ' SqlTransaction cover that case.
        Try
            'Setup the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' AddWithValue infers the UniqueIdentifier SQL type from the Guid value.
                scCommand.Parameters.AddWithValue("@PipeRecordID", guidPipeRecordID)

                'Setup the DataSet
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDsPileInstallationRecord
                    ' The table name maps the result onto the typed set's
                    ' PileInstallationRecord table; without it Fill would add a separate table
                    ' named "Table".
                    sdaDataAdapter.Fill(dsDataSet, "PileInstallationRecord")

                    ' When no row matches, the set comes back holding an empty table, never
                    ' Nothing, so callers test the row count rather than the return value.
                    GetDataSet = dsDataSet

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so an abort is not turned into an
            ' ApplicationException by the handler below.
            Throw
        Catch ex As Exception
            ' Every other failure, SQL errors and timeouts included, is wrapped; the message
            ' is appended and the original stays available as InnerException.
            Throw New System.ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

    End Function


#End Region

#Region "Get All With Sort"

    ''' <summary>
    ''' Same primary key lookup as GetDataSet, with strOrderBy appended after ORDER BY. The text
    ''' is placed into the SQL as is, since a column name cannot be passed as a SQL parameter;
    ''' the character check below limits what it may contain.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort( _
        ByVal strOrderBy As String _
       , ByVal scConnection As SqlConnection _
        , ByVal guidPipeRecordID As System.Guid _
    ) As clsDsPileInstallationRecord

        'Develop the SQL Query
        Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord] WHERE [PipeRecordID] = @PipeRecordID ORDER BY " & strOrderBy

        ' The pattern passes column names with an optional ASC or DESC, separated by commas,
        ' e.g. "[PileNumber] DESC, [PipeNumber]"; a quote, semicolon, dash or parenthesis
        ' fails. An empty string passes the pattern and Nothing skips the check. The exception
        ' is raised inside the Try, so the caller receives it wrapped in the
        ' ApplicationException below.
        Try
            'Only column names, brackets, commas and sort directions are allowed in the ORDER BY clause
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            'Setup the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@PipeRecordID", guidPipeRecordID)

                'Setup the DataSet
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDsPileInstallationRecord
                    sdaDataAdapter.Fill(dsDataSet, "PileInstallationRecord")

                    GetDataSetSort = dsDataSet

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "Get By Filter"

    ''' <summary>
    ''' Retrieves a filled DataSet containing one or more records of the PileInstallationRecord table using the supplied SqlConnection, and the Primary Key.
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. This object must already be declared and configured.</param>
    ''' <param name="guidPipeRecordID">A System.Guid object for the [PipeRecordID] field.</param>
    ''' <returns>A clsDsPileInstallationRecord containing the records specified in the filter</returns>
    ''' <remarks>[PipeRecordID] is the Primary Key for this table, so this constitutes a Get on the Primary Key.</remarks>
    Public Shared Function GetRecord( _
     ByVal scConnection As SqlConnection _
        , ByVal guidPipeRecordID As System.Guid _
    ) As clsDsPileInstallationRecord

        'Develop the SQL Query
        Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord] WHERE [PipeRecordID] = @PipeRecordID"

        ' Same query, connection handling and result as GetDataSet; only the method name in
        ' the error message differs.
        Try
            'Setup the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@PipeRecordID", guidPipeRecordID)

                'Setup the DataSet
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDsPileInstallationRecord
                    sdaDataAdapter.Fill(dsDataSet, "PileInstallationRecord")

                    GetRecord = dsDataSet

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileInstallationRecord.GetRecord: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Retrieves a filled DataSet containing one or more records of the PileInstallationRecord table using the supplied SqlConnection, and the SqlParameter(s) to filter the search on.
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. This object must already be declared and configured.</param>
    ''' <returns>A clsDsPileInstallationRecord containing the records specified in the filter </returns>
    Public Shared Function GetRecord( _
     ByVal scConnection As SqlConnection _
    , ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDsPileInstallationRecord

        ' Collects one "[Column] = @Column" condition per parameter; the conditions are
        ' combined with AND.
        Dim aslFilter As New List(Of String)

        'Develop the SQL Query
        Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord]"

        Try
            'Iterate through each SqlParameter provided as a Filter and create the WHERE clause
            For Each spParam As SqlParameter In aspParams

                ' The parameter name serves both as the placeholder and, with '@' removed, as
                ' the column name, so it must match a column of the table. The exception is
                ' raised inside the Try and reaches the caller wrapped in the
                ' ApplicationException below.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' For a parameter named "@PileNumber" this adds "[PileNumber] = @PileNumber".
                ' Trim removes every leading and trailing '@'. A DBNull value matches no row,
                ' because = NULL is never true under ANSI_NULLS.
                aslFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' With no parameters there is no WHERE clause and every row is returned. Two
            ' parameters give e.g. "WHERE [PipeNumber] = @PipeNumber AND [Zone] = @Zone". The
            ' caller's SqlParameter objects are then attached to this command, and one that
            ' already belongs to another command's collection makes AddRange throw, so each
            ' call needs its own parameters.
            If aslFilter.Count > 0 Then strSQL &= " WHERE " & Join(aslFilter.ToArray, " AND ")

            'Setup the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                'Add Parameters
                scCommand.Parameters.AddRange(aspParams)

                'Setup the DataSet
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDsPileInstallationRecord
                    sdaDataAdapter.Fill(dsDataSet, "PileInstallationRecord")

                    GetRecord = dsDataSet

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileInstallationRecord.GetRecord: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Retrieves a filled DataSet containing one or more records of the PileInstallationRecord table using the supplied SqlConnection, and the SqlParameter(s) to filter the search on. Unlike the GetRecord() method, this method will use a LIKE operator on string type SqlParameter(s).
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. This object must already be declared and configured.</param>
    ''' <returns>A clsDsPileInstallationRecord containing the records specified in the filter</returns>
    Public Shared Function GetRecordLike( _
     ByVal scConnection As SqlConnection _
    , ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDsPileInstallationRecord

        ' Builds the WHERE clause like GetRecord, except that String values are compared with
        ' LIKE.
        Dim aslFilter As New List(Of String)

        'Develop the SQL Query
        Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord]"

        Try
            'Iterate through each SqlParameter provided as a Filter and create the WHERE clause
            For Each spParam As SqlParameter In aspParams

                ' The choice between LIKE and = goes by the runtime type of Value, not by
                ' SqlDbType. A String value of "PIL%" matches any value starting with "PIL"; a
                ' value without % or _ matches much like =.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Check the type of SqlParameter used to filter on
                If TypeOf (spParam.Value) Is String Then
                    'String SqlParameters need to use a LIKE operator instead of equals
                    aslFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Everything that is not a String, DBNull and a Nothing value included, is
                    ' compared with =.
                    aslFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            ' Any '%' or '_' inside a string value acts as a wildcard, so a literal one has to
            ' be escaped by the caller, e.g. as "[_]". With no parameters every row is
            ' returned.
            If aslFilter.Count > 0 Then strSQL &= " WHERE " & Join(aslFilter.ToArray, " AND ")

            'Setup the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                'Add Parameters
                scCommand.Parameters.AddRange(aspParams)

                'Setup the DataSet
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Dim dsDataSet As New clsDsPileInstallationRecord
                    sdaDataAdapter.Fill(dsDataSet, "PileInstallationRecord")

                    GetRecordLike = dsDataSet

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileInstallationRecord.GetRecord: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#End Region

#Region "DataTable Retrieval Methods"

#Region "Get all Records"

    ''' <summary>
    ''' Retrieves a populated DataRow of the PileInstallationRecord table using the supplied SqlConnection, and the SqlTransaction.
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. This object must already be declared and configured.</param>
    ''' <param name="stTransaction">An SqlTransaction object. This object must already be declared and configured.</param>
    ''' <returns>A clsDBPileInstallationRecord.clsDrPileInstallationRecord containing the first record of the table</returns>
    Public Shared Function GetDataRow( _
     ByVal scConnection As SqlConnection _
    , ByVal stTransaction As SqlTransaction _
    ) As clsDBPileInstallationRecord.clsDrPileInstallationRecord

        'Declare the return variable
        Dim drRecord As clsDBPileInstallationRecord.clsDrPileInstallationRecord = Nothing

        'Develop the SQL Query
        Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord]"

        ' The command joins stTransaction, which must belong to scConnection; Nothing is
        ' accepted only when the connection has no pending transaction. Inside the transaction
        ' the query also sees rows written earlier in it and not yet committed. This overload
        ' reads the whole table to return one row, and with no ORDER BY the server decides
        ' which row comes first.
        Try
            'Setup the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                'Setup the DataSet
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Using dtDataTable As New clsDBPileInstallationRecord.clsDtPileInstallationRecord
                        ' drRecord stays Nothing when the table is empty, so callers must test
                        ' for Nothing, unlike the DataSet methods, which return an empty set.
                        sdaDataAdapter.Fill(dtDataTable)

                        'If the record exists, retrieve it; otherwise return null
                        If dtDataTable.Rows.Count > 0 Then drRecord = dtDataTable.Rows(0)

                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileInstallationRecord.GetDataRow: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        'Return the result
        Return drRecord

    End Function

#End Region

#Region "Get By Filter"

    ''' <summary>
    ''' Retrieves a populated DataRow of the PileInstallationRecord table using the supplied SqlConnection, SqlTransaction, and the SqlParameter(s) to filter the search on.
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. This object must already be declared and configured.</param>
    ''' <param name="stTransaction">An SqlTransaction object. This object must already be declared and configured.</param>
    ''' <returns>A clsDBPileInstallationRecord.clsDrPileInstallationRecord containing the records specified in the filter </returns>
    Public Shared Function GetDataRow( _
     ByVal scConnection As SqlConnection _
    , ByVal stTransaction As SqlTransaction _
    , ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDBPileInstallationRecord.clsDrPileInstallationRecord

        'Declare the return variable
        Dim drRecord As clsDBPileInstallationRecord.clsDrPileInstallationRecord = Nothing

        ' Builds the WHERE clause exactly as the DataSet GetRecord filter overload does, with
        ' the same '@' rule, AND joining and parameter attachment.
        Dim aslFilter As New List(Of String)

        'Develop the SQL Query
        Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord]"

        Try
            'Iterate through each SqlParameter provided as a Filter and create the WHERE clause
            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aslFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' With no parameters this reads the whole table, the same as the overload without
            ' a filter.
            If aslFilter.Count > 0 Then strSQL &= " WHERE " & Join(aslFilter.ToArray, " AND ")

            'Setup the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Add Parameters
                scCommand.Parameters.AddRange(aspParams)

                'Setup the DataSet
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Using dtDataTable As New clsDBPileInstallationRecord.clsDtPileInstallationRecord
                        ' When the filter matches several rows, all are read but only the
                        ' first is returned, and with no ORDER BY which one comes first is not
                        ' fixed. No match leaves drRecord as Nothing.
                        sdaDataAdapter.Fill(dtDataTable)

                        'If the record exists, retrieve it; otherwise return null
                        If dtDataTable.Rows.Count > 0 Then drRecord = dtDataTable.Rows(0)

                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileInstallationRecord.GetDataRow: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        'Return the result
        Return drRecord

    End Function

    ''' <summary>
    ''' Retrieves a populated DataRow of the PileInstallationRecord table using the supplied SqlConnection, SqlTransaction, and the SqlParameter(s) to filter the search on. Unlike the GetDataRow() method, this method will use a LIKE operator on string type SqlParameter(s).
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. This object must already be declared and configured.</param>
    ''' <param name="stTransaction">An SqlTransaction object. This object must already be declared and configured.</param>
    ''' <returns>A clsDBPileInstallationRecord.clsDrPileInstallationRecord containing the records specified in the filter</returns>
    Public Shared Function GetDataRowLike( _
     ByVal scConnection As SqlConnection _
    , ByVal stTransaction As SqlTransaction _
    , ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDBPileInstallationRecord.clsDrPileInstallationRecord

        'Declare the return variable
        Dim drRecord As clsDBPileInstallationRecord.clsDrPileInstallationRecord = Nothing

        ' Same LIKE rule as GetRecordLike: String values use LIKE with the caller's wildcards,
        ' every other value uses =.
        Dim aslFilter As New List(Of String)

        'Develop the SQL Query
        Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord]"

        Try
            'Iterate through each SqlParameter provided as a Filter and create the WHERE clause
            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Check the type of SqlParameter used to filter on
                If TypeOf (spParam.Value) Is String Then
                    'String SqlParameters need to use a LIKE operator instead of equals
                    aslFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aslFilter.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            ' Several matches are possible with LIKE, e.g. "PIL%"; only the first row read is
            ' returned.
            If aslFilter.Count > 0 Then strSQL &= " WHERE " & Join(aslFilter.ToArray, " AND ")

            'Setup the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Add Parameters
                scCommand.Parameters.AddRange(aspParams)

                'Setup the DataSet
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Using dtDataTable As New clsDBPileInstallationRecord.clsDtPileInstallationRecord
                        sdaDataAdapter.Fill(dtDataTable)

                        'If the record exists, retrieve it; otherwise return null
                        If dtDataTable.Rows.Count > 0 Then drRecord = dtDataTable.Rows(0)

                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileInstallationRecord.GetDataRow: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        'Return the result
        Return drRecord

    End Function

#End Region

#Region "Get by Primary Key"

    ''' <summary>
    ''' Retrieves a populated DataRow of the PileInstallationRecord table using the supplied SqlConnection, SqlTransaction, and the Primary Key.
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. This object must already be declared and configured.</param>
    ''' <param name="stTransaction">An SqlTransaction object. This object must already be declared and configured.</param>
    ''' <param name="guidPipeRecordID">A System.Guid object for the [PipeRecordID] field.</param>
    ''' <returns>A clsDBPileInstallationRecord.clsDrPileInstallationRecord containing the records specified in the filter </returns>
    ''' <remarks>[PipeRecordID] is the Primary Key for this table, so this constitutes a Get on the Primary Key.</remarks>
    Public Shared Function GetDataRow( _
     ByVal scConnection As SqlConnection _
    , ByVal stTransaction As SqlTransaction _
    , ByVal guidPipeRecordID As System.Guid _
    ) As clsDBPileInstallationRecord.clsDrPileInstallationRecord

        'Declare the return variable
        Dim drRecord As clsDBPileInstallationRecord.clsDrPileInstallationRecord = Nothing

        'Develop the SQL Query
        Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord] WHERE [PipeRecordID] = @PipeRecordID"

        ' Same lookup as GetDataSet, but run inside stTransaction, so it sees rows the
        ' transaction has written and not yet committed.
        Try
            'Setup the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@PipeRecordID", guidPipeRecordID)

                'Setup the DataSet
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Using dtDataTable As New clsDBPileInstallationRecord.clsDtPileInstallationRecord
                        ' drRecord stays Nothing when no row has this ID.
                        sdaDataAdapter.Fill(dtDataTable)

                        'If the record exists, retrieve it; otherwise return null
                        If dtDataTable.Rows.Count > 0 Then drRecord = dtDataTable.Rows(0)

                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileInstallationRecord.GetDataRow: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        'Return the result
        Return drRecord

    End Function

#End Region

#End Region

#Region "DataSet Retrieval Methods"

    ''' <summary>
    ''' Retrieves a filled DataTable of the PileInstallationRecord table using the supplied SqlConnection, and the SqlTransaction.
    ''' </summary>
    ''' <param name="scConnection">An SqlConnection object. This object must already be declared and configured.</param>
    ''' <param name="stTransaction">An SqlTransaction object. This object must already be declared and configured.</param>
    ''' <returns>A filled clsDBPileInstallationRecord.clsDtPileInstallationRecord which can be used to Add, Edit & Delete records</returns>
    Public Shared Overloads Function GetDataTable( _
     ByVal scConnection As SqlConnection _
    , ByVal stTransaction As SqlTransaction _
    ) As clsDBPileInstallationRecord.clsDtPileInstallationRecord

        'Develop the SQL Query
        Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord]"

        ' Returns every row of the table inside stTransaction; an empty table, not Nothing,
        ' means there are no records.
        Try
            'Setup the command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                'Setup the DataSet
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Not in a Using block, since the table is returned and must stay usable;
                    ' the caller owns and disposes it.
                    Dim dtDataTable As New clsDBPileInstallationRecord.clsDtPileInstallationRecord
                    sdaDataAdapter.Fill(dtDataTable)

                    GetDataTable = dtDataTable

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileInstallationRecord.GetDataTable: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

    End Function

#End Region

End Class

' Reads rows of the PileInstallationRecord table into typed data sets, tables and rows. Every
' method runs a SELECT over one fixed column list. The overloads that take parameters turn each
' SqlParameter's name, minus its '@', into a column condition, join the conditions with AND, and
' bind the same parameter objects to the command. GetRecordLike opens its own connection from
' g_strConnectionString, while every other reader runs on a connection the caller passes in. The
' Sort variants add an ORDER BY built by BuildOrderBy, which lets through only listed column names
' and ASC or DESC. Errors other than thread aborts are rethrown as ApplicationException, with the
' original error kept as the inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileInstallationRecord

#Region " SELECT Functions "

    ''' <summary>
    ''' Returns a whole typed data set rather than one row. It filters with LIKE for string values
    ''' and with equality for all other values. Unlike the other readers it takes no connection
    ''' argument, because it opens and closes its own. With no parameters it returns every row of
    ''' the table.
    ''' </summary>
    Public Shared Function GetRecordLike( _
    ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDsPileInstallationRecord

        ' Everything below runs inside this Try, including the name check, so a bad parameter name
        ' reaches the caller wrapped by the Catch rather than as a bare exception.
        Try

            'Build WHERE clause
            Dim alsCriteria As New List(Of String)

            '[Note: This code doesn't check if more than one parameter 
            '       has the same name!]

            'Build SQL statement
            Dim strSql As String
            ' The readers below repeat this column list word for word, and BuildOrderBy keeps its
            ' own copy of the names. A new column has to be added to each SELECT to be read, and
            ' to BuildOrderBy's list to be sortable.
            strSql = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], " & _
                "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], " & _
                "[OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], " & _
                "[TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], " & _
                "[ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], " & _
                "[PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], " & _
                "[SectionNo2], [SectionNo3], [TempCompression], [Zone], " & _
                "[IsActive] FROM [PileInstallationRecord]"

            'Add each parameter criterion
            '-------------------------------
            For Each colSqlParameter As SqlParameter In aspParams

                'Check name
                If colSqlParameter.ParameterName.StartsWith("@") = False Then
                    ' Each parameter name doubles as a column name. The leading '@' marks the
                    ' placeholder in the SQL text, and it is what the Trim below strips to get the
                    ' bare column name.
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        colSqlParameter.ParameterName)
                End If

                'If a string then use LIKE
                If TypeOf colSqlParameter.Value Is String Then
                    ' String values are matched with LIKE, so the caller puts any wildcards in the
                    ' value itself. For example, a parameter named "@Comment" with value "%rock%"
                    ' becomes "[Comment] LIKE @Comment". Trim removes '@' from both ends of the
                    ' name, and the rest goes into the brackets as is, so it must name a real
                    ' column or the query fails when it runs.
                    alsCriteria.Add("[" & colSqlParameter.ParameterName.Trim("@"c) & _
                        "] LIKE " & colSqlParameter.ParameterName)
                Else
                    ' Every value that is not a String takes this equality branch, including a
                    ' Value of Nothing. Guids, numbers, dates and Booleans are compared exactly.
                    alsCriteria.Add("[" & colSqlParameter.ParameterName.Trim("@"c) & _
                        "] = " & colSqlParameter.ParameterName)
                End If
            Next

            'Add WHERE conditions to SQL statement
            If alsCriteria.Count > 0 Then
                ' Conditions are joined with AND, so a row must satisfy all of them. For example,
                ' "@Zone" = "A%" and "@IsActive" = True give " WHERE [Zone] LIKE @Zone AND
                ' [IsActive] = @IsActive". With no parameters, no WHERE is added.
                strSql &= " WHERE " & Join(alsCriteria.ToArray, " AND ")
            End If

            'Execute Query
            '---------------------------------------------
            'Create connection
            Using scConnection As New SqlConnection(g_strConnectionString)

                'Open connection
                scConnection.Open()

                'Create command
                Using scCommand As New SqlCommand(strSql, scConnection)

                    'Add parameters
                    scCommand.Parameters.AddRange(aspParams)

                    'Create data adapter
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        'Fill Dataset
                        Dim dsDataSet As New clsDsPileInstallationRecord
                        ' Fill loads the rows into the data set's table named
                        ' "PileInstallationRecord". The connection was opened explicitly above, so
                        ' Fill leaves it open, and the Close below followed by the Using ends it.
                        sdaAdapter.Fill(dsDataSet, "PileInstallationRecord")

                        'Return
                        GetRecordLike = dsDataSet
                    End Using
                End Using

                'Close connection
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so it is not hidden inside the
            ' ApplicationException below.
            Throw
        Catch ex As Exception
            ' Any other failure, such as a missing '@' or a SQL error, is wrapped. Its message is
            ' appended to the prefix text and the original is kept as InnerException.
            Throw New ApplicationException( _
                "clsDBPileInstallationRecord.GetRecord: Error retrieving data from table ""PileInstallationRecord"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row of an unfiltered SELECT, or Nothing when the table is empty. The
    ''' statement has no ORDER BY, so which row comes first is up to the server and may differ
    ''' between calls.
    ''' </summary>
    Public Shared Function GetDataRow( _
    ByVal scConnection As SqlConnection _
    ) As clsDrPileInstallationRecord

        ' Starts as Nothing so that an empty result returns Nothing instead of raising an error.
        Dim drFirstRow As clsDrPileInstallationRecord = Nothing

        Try

            'Build SQL statement
            Dim strSql As String
            strSql = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], " & _
                "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], " & _
                "[OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], " & _
                "[TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], " & _
                "[ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], " & _
                "[PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], " & _
                "[SectionNo2], [SectionNo3], [TempCompression], [Zone], " & _
                "[IsActive] FROM [PileInstallationRecord]"

            'Create command
            Using scCommand As New SqlCommand(strSql, scConnection)

                'Create data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill Datatable
                    Using dtTable As New clsDtPileInstallationRecord
                        ' The connection belongs to the caller. SqlDataAdapter.Fill opens it if it
                        ' is closed and closes it again afterwards, and it leaves an already open
                        ' connection open.
                        sdaAdapter.Fill(dtTable)

                        'Convert datarows to objects
                        '----------------------------------------------
                        'Get first row only
                        If dtTable.Rows.Count > 0 Then
                            ' Only the first row is kept. The cast relies on
                            ' clsDtPileInstallationRecord creating its rows as
                            ' clsDrPileInstallationRecord.
                            drFirstRow = CType(dtTable.Rows(0), clsDrPileInstallationRecord)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown as is, for the same reason as in GetRecordLike.
            Throw
        Catch ex As Exception
            ' Callers read the underlying SQL or validation error from InnerException.
            Throw New ApplicationException( _
                "clsDBPileInstallationRecord.GetDataRow: Error retrieving data from table ""PileInstallationRecord"": " & _
                ex.Message, ex)
        End Try

        'Return row object
        Return drFirstRow

    End Function

    ''' <summary>
    ''' Returns the first row in which every named column equals its parameter value, or Nothing if
    ''' no row matches. All values use "=", strings included, so a '%' in a string here is compared
    ''' literally rather than acting as a wildcard.
    ''' </summary>
    Public Shared Function GetDataRow( _
    ByVal scConnection As SqlConnection, _
    ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDrPileInstallationRecord

        Dim drFirstRow As clsDrPileInstallationRecord = Nothing

        Try

            'Build WHERE clause
            Dim alsCriteria As New List(Of String)

            '[Note: This code doesn't check if more than one parameter 
            '       has the same name!]

            'Build SQL statement
            Dim strSql As String
            strSql = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], " & _
                "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], " & _
                "[OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], " & _
                "[TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], " & _
                "[ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], " & _
                "[PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], " & _
                "[SectionNo2], [SectionNo3], [TempCompression], [Zone], " & _
                "[IsActive] FROM [PileInstallationRecord]"
            'Add each parameter criterion
            '-------------------------------
            For Each colSqlParameter As SqlParameter In aspParams

                'Check name
                If colSqlParameter.ParameterName.StartsWith("@") = False Then
                    ' This throws before the command is built, so a bad name means no query
                    ' reaches the server.
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        colSqlParameter.ParameterName)
                End If

                'Add criterion
                '---------------------
                alsCriteria.Add("[" & colSqlParameter.ParameterName.Trim("@"c) & _
                    "] = " & colSqlParameter.ParameterName)
            Next

            'Add WHERE conditions to SQL statement
            If alsCriteria.Count > 0 Then
                ' For example, parameters "@LocationID" and "@PipeNumber" produce " WHERE
                ' [LocationID] = @LocationID AND [PipeNumber] = @PipeNumber".
                strSql &= " WHERE " & Join(alsCriteria.ToArray, " AND ")
            End If

            'Create command
            Using scCommand As New SqlCommand(strSql, scConnection)

                'Add parameters
                scCommand.Parameters.AddRange(aspParams)

                'Create data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill Datatable
                    Using dtTable As New clsDtPileInstallationRecord
                        ' The caller's parameter objects were just added to this command's
                        ' collection, and every placeholder in the WHERE text names one of them,
                        ' so each has a value bound when Fill runs. SqlClient refuses a parameter
                        ' that is already held by another command's collection.
                        sdaAdapter.Fill(dtTable)

                        'Convert datarows to objects
                        '----------------------------------------------
                        'Get first row only
                        If dtTable.Rows.Count > 0 Then
                            ' Rows after the first are dropped. If several rows match, only one is
                            ' returned, in whatever order the server sent them.
                            drFirstRow = CType(dtTable.Rows(0), clsDrPileInstallationRecord)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileInstallationRecord.GetDataRow: Error retrieving data from table ""PileInstallationRecord"": " & _
                ex.Message, ex)
        End Try

        'Return row object
        Return drFirstRow

    End Function

    ''' <summary>
    ''' Works like the parameter overload of GetDataRow, except that string values are matched with
    ''' LIKE. It returns the first row whose string columns fit the given patterns and whose other
    ''' columns equal their values, or Nothing.
    ''' </summary>
    Public Shared Function GetDataRowLike( _
    ByVal scConnection As SqlConnection, _
    ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDrPileInstallationRecord

        Dim drFirstRow As clsDrPileInstallationRecord = Nothing

        Try

            'Build WHERE clause
            Dim alsCriteria As New List(Of String)

            '[Note: This code doesn't check if more than one parameter 
            '       has the same name!]

            'Build SQL statement
            Dim strSql As String
            strSql = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], " & _
                "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], " & _
                "[OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], " & _
                "[TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], " & _
                "[ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], " & _
                "[PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], " & _
                "[SectionNo2], [SectionNo3], [TempCompression], [Zone], " & _
                "[IsActive] FROM [PileInstallationRecord]"
            'Add each parameter criterion
            '-------------------------------
            For Each colSqlParameter As SqlParameter In aspParams

                'Check name
                If colSqlParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        colSqlParameter.ParameterName)
                End If

                'Add criterion
                '---------------------
                'If a string then use LIKE
                If TypeOf colSqlParameter.Value Is String Then
                    ' For example, "@OperatorName" with value "J%" becomes "[OperatorName] LIKE
                    ' @OperatorName", which matches every name beginning with J.
                    alsCriteria.Add("[" & colSqlParameter.ParameterName.Trim("@"c) & _
                        "] LIKE " & colSqlParameter.ParameterName)
                Else
                    ' Non-string values, and a Value of Nothing, are compared with "=", just as in
                    ' GetDataRow.
                    alsCriteria.Add("[" & colSqlParameter.ParameterName.Trim("@"c) & _
                        "] = " & colSqlParameter.ParameterName)
                End If
            Next

            'Add WHERE conditions to SQL statement
            If alsCriteria.Count > 0 Then
                ' Conditions are combined with AND, so a row must satisfy both the patterns and
                ' the exact matches.
                strSql &= " WHERE " & Join(alsCriteria.ToArray, " AND ")
            End If

            'Create command
            Using scCommand As New SqlCommand(strSql, scConnection)

                'Add parameters
                scCommand.Parameters.AddRange(aspParams)

                'Create data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill Datatable
                    Using dtTable As New clsDtPileInstallationRecord
                        sdaAdapter.Fill(dtTable)

                        'Convert datarows to objects
                        '----------------------------------------------
                        'Get first row only
                        If dtTable.Rows.Count > 0 Then
                            ' When the filter is loose, many rows may match, but only Rows(0) is
                            ' returned.
                            drFirstRow = CType(dtTable.Rows(0), clsDrPileInstallationRecord)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileInstallationRecord.GetDataRow: Error retrieving data from table ""PileInstallationRecord"": " & _
                ex.Message, ex)
        End Try

        'Return row object
        Return drFirstRow

    End Function

    ''' <summary>
    ''' Looks up one record by its PipeRecordID Guid, and returns Nothing when no row has that
    ''' value.
    ''' </summary>
    Public Shared Function GetDataRow( _
    ByVal scConnection As SqlConnection, _
    ByVal guidPipeRecordID As System.Guid _
    ) As clsDrPileInstallationRecord

        Dim drFirstRow As clsDrPileInstallationRecord = Nothing

        Try

            Dim strSql As String

            'Build SQL statement
            strSql = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], " & _
                "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], " & _
                "[OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], " & _
                "[TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], " & _
                "[ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], " & _
                "[PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], " & _
                "[SectionNo2], [SectionNo3], [TempCompression], [Zone], " & _
                "[IsActive] FROM [PileInstallationRecord] WHERE [PipeRecordID] = @PipeRecordID"

            'Create command
            Using scCommand As New SqlCommand(strSql, scConnection)
                ' AddWithValue infers the SQL parameter type from the Guid, so the comparison runs
                ' against a uniqueidentifier value.
                scCommand.Parameters.AddWithValue("@PipeRecordID", guidPipeRecordID)

                'Create data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill Datatable
                    Using dtTable As New clsDtPileInstallationRecord
                        sdaAdapter.Fill(dtTable)

                        'Convert datarows to objects
                        '----------------------------------------------
                        'Get first row only
                        If dtTable.Rows.Count > 0 Then
                            ' Only Rows(0) is read. The rest of the filled table is released when
                            ' the Using ends.
                            drFirstRow = CType(dtTable.Rows(0), clsDrPileInstallationRecord)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileInstallationRecord.GetDataRow: Error retrieving data from table ""PileInstallationRecord"": " & _
                ex.Message, ex)
        End Try

        'Return row object
        Return drFirstRow

    End Function

    ''' <summary>
    ''' Returns every row of the table as a typed DataTable. The table is not disposed here, so the
    ''' caller owns it.
    ''' </summary>
    Public Shared Overloads Function GetDataTable( _
    ByVal scConnection As SqlConnection _
    ) As clsDtPileInstallationRecord

        Try

            'Build SQL statement
            Dim strSql As String
            strSql = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], " & _
                "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], " & _
                "[OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], " & _
                "[TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], " & _
                "[ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], " & _
                "[PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], " & _
                "[SectionNo2], [SectionNo3], [TempCompression], [Zone], " & _
                "[IsActive] FROM [PileInstallationRecord]"

            'Create command
            Using scCommand As New SqlCommand(strSql, scConnection)

                'Create data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill Datatable
                    Dim dtTable As New clsDtPileInstallationRecord
                    ' The table is not in a Using, unlike in the row readers, because the table
                    ' itself is the result and must stay usable after the method returns.
                    sdaAdapter.Fill(dtTable)

                    'Return
                    GetDataTable = dtTable
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileInstallationRecord.GetDataTable: Error retrieving data from table ""PileInstallationRecord"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same as GetDataTable, but ordered. Note that strOrderBy comes before the connection in the
    ''' argument list.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort( _
    ByVal strOrderBy As String, _
    ByVal scConnection As SqlConnection _
    ) As clsDtPileInstallationRecord

        Try

            'Build SQL statement
            Dim strSql As String
            ' BuildOrderBy runs while the string is built, inside the Try. An invalid sort
            ' therefore throws before any query is sent, and the error arrives wrapped. For
            ' example, "PileNumber DESC" appends " ORDER BY [PileNumber] DESC".
            strSql = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], " & _
                "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], " & _
                "[OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], " & _
                "[TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], " & _
                "[ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], " & _
                "[PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], " & _
                "[SectionNo2], [SectionNo3], [TempCompression], [Zone], " & _
                "[IsActive] FROM [PileInstallationRecord]" & " ORDER BY " & BuildOrderBy(strOrderBy)

            'Create command
            Using scCommand As New SqlCommand(strSql, scConnection)

                'Create data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill Datatable
                    Dim dtTable As New clsDtPileInstallationRecord
                    sdaAdapter.Fill(dtTable)

                    'Return
                    GetDataTableSort = dtTable
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileInstallationRecord.GetDataTable: Error retrieving data from table ""PileInstallationRecord"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows whose named columns each equal their parameter value. An empty parameter
    ''' list returns the whole table.
    ''' </summary>
    Public Shared Overloads Function GetDataTable( _
    ByVal scConnection As SqlConnection, _
    ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDtPileInstallationRecord

        Try

            'Build WHERE clause
            Dim alsCriteria As New List(Of String)

            '[Note: This code doesn't check if more than one parameter 
            '       has the same name!]

            'Build SQL statement
            Dim strSql As String
            strSql = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], " & _
                "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], " & _
                "[OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], " & _
                "[TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], " & _
                "[ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], " & _
                "[PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], " & _
                "[SectionNo2], [SectionNo3], [TempCompression], [Zone], " & _
                "[IsActive] FROM [PileInstallationRecord]"
            'Add each parameter criterion
            '-------------------------------
            For Each colSqlParameter As SqlParameter In aspParams

                'Check name
                If colSqlParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        colSqlParameter.ParameterName)
                End If

                'Add criterion
                '---------------------
                alsCriteria.Add("[" & colSqlParameter.ParameterName.Trim("@"c) & _
                    "] = " & colSqlParameter.ParameterName)
            Next

            'Add WHERE conditions to SQL statement
            If alsCriteria.Count > 0 Then
                ' With only an "@IsActive" parameter, this gives " WHERE [IsActive] = @IsActive".
                strSql &= " WHERE " & Join(alsCriteria.ToArray, " AND ")
            End If

            'Create command
            Using scCommand As New SqlCommand(strSql, scConnection)

                'Add parameters
                scCommand.Parameters.AddRange(aspParams)

                'Create data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill Datatable
                    Dim dtTable As New clsDtPileInstallationRecord
                    ' Fill opens and closes the caller's connection if it was closed, just as in
                    ' the row readers.
                    sdaAdapter.Fill(dtTable)

                    'Return
                    GetDataTable = dtTable
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileInstallationRecord.GetDataTable: Error retrieving data from table ""PileInstallationRecord"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the equality filter of the parameter overload with the ordering from BuildOrderBy.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort( _
    ByVal strOrderBy As String, _
    ByVal scConnection As SqlConnection, _
    ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDtPileInstallationRecord

        Try

            'Build WHERE clause
            Dim alsCriteria As New List(Of String)

            '[Note: This code doesn't check if more than one parameter 
            '       has the same name!]

            'Build SQL statement
            Dim strSql As String
            strSql = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], " & _
                "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], " & _
                "[OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], " & _
                "[TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], " & _
                "[ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], " & _
                "[PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], " & _
                "[SectionNo2], [SectionNo3], [TempCompression], [Zone], " & _
                "[IsActive] FROM [PileInstallationRecord]"
            'Add each parameter criterion
            '-------------------------------
            For Each colSqlParameter As SqlParameter In aspParams

                'Check name
                If colSqlParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        colSqlParameter.ParameterName)
                End If

                'Add criterion
                '---------------------
                alsCriteria.Add("[" & colSqlParameter.ParameterName.Trim("@"c) & _
                    "] = " & colSqlParameter.ParameterName)
            Next

            'Add WHERE conditions to SQL statement
            If alsCriteria.Count > 0 Then
                strSql &= " WHERE " & Join(alsCriteria.ToArray, " AND ")
            End If
            ' ORDER BY is appended after the WHERE text because SQL requires that order. For
            ' example, "@Zone" with sort "CreatedDate desc" gives "... WHERE [Zone] = @Zone ORDER
            ' BY [CreatedDate] DESC".
            strSql &= " ORDER BY " & BuildOrderBy(strOrderBy)

            'Create command
            Using scCommand As New SqlCommand(strSql, scConnection)

                'Add parameters
                scCommand.Parameters.AddRange(aspParams)

                'Create data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill Datatable
                    Dim dtTable As New clsDtPileInstallationRecord
                    sdaAdapter.Fill(dtTable)

                    'Return
                    GetDataTableSort = dtTable
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileInstallationRecord.GetDataTable: Error retrieving data from table ""PileInstallationRecord"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Turns a caller's sort string into ORDER BY text by checking each comma-separated term
    ''' against a fixed column list. Only listed names, rewritten in their listed spelling and
    ''' bracketed, plus the words ASC or DESC, reach the SQL. For example, " pilenumber desc,
    ''' [Zone]" yields "[PileNumber] DESC, [Zone]".
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        ' Holds the same columns as the SELECT lists above. A column left out here cannot be
        ' sorted on, even if it is selected.
        Dim astrColumns() As String = {"PipeRecordID", "LocationID", "PipeNumber", "PileNumber", _
            "FinalSetPer10Blows", "FinalSet", "VerticalityX", "VerticalityY", "PipeOffsetX", "PipeOffsetY", _
            "Comment", "OperatorName", "Signature", "HammerDrop", "PipeLength", "DrivenLength", _
            "RigPlantNumber", "TotalDropCount", "DepthToTopOfSoil", "IsCompleted", "IsOriginalPipe", _
            "CreatedDate", "ModifiedDate", "PlatformRL", "TerminationComment", "PitchedLength", _
            "PitchedLength2", "PitchedLength3", "SectionCastDate", "SectionCastDate2", "SectionCastDate3", _
            "SectionNo", "SectionNo2", "SectionNo3", "TempCompression", "Zone", "IsActive"}
        Dim alsTerms As New List(Of String)

        ' A strOrderBy of Nothing fails here with a NullReferenceException, which the caller's
        ' Catch wraps. An empty string still gives one empty term, which is rejected below instead
        ' of producing a bare ORDER BY.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Spaces, tabs, carriage returns and line feeds all separate the column from the
            ' direction, and RemoveEmptyEntries drops runs of them, so "Zone   DESC" yields
            ' exactly two parts.
            Dim astrParts() As String = strTerm.Split( _
                New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, _
                StringSplitOptions.RemoveEmptyEntries)
            ' Zero parts means an empty term, as in "Zone," or ",Zone". Three or more parts, as in
            ' "Zone DESC x", are refused too.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            Dim strColumn As String = astrParts(0)
            ' Accepts an optional bracketed name such as "[Zone]". The length check keeps
            ' Substring's length non-negative, and "[]" turns into an empty name that then fails
            ' the lookup.
            If strColumn.Length >= 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If
            ' The match ignores case, so "zone" finds "Zone". From here on, the listed spelling is
            ' used, not the caller's.
            Dim strMatch As String = Array.Find(astrColumns, _
                Function(s As String) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            ' The error quotes the term as the caller wrote it, brackets included.
            If strMatch Is Nothing Then
                Throw New ApplicationException("Invalid sort column: " & astrParts(0))
            End If

            ' The brackets are added back around the matched name, giving for example
            ' "[PitchedLength2]".
            Dim strTermSql As String = "[" & strMatch & "]"
            If astrParts.Length = 2 Then
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse _
                    String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    ' The direction is uppercased, so "desc" is emitted as "DESC". When no
                    ' direction is given, SQL Server sorts that column ascending.
                    strTermSql &= " " & astrParts(1).ToUpperInvariant()
                Else
                    ' Any other second word, such as "DOWN", is refused rather than passed
                    ' through.
                    Throw New ApplicationException("Invalid sort direction: " & astrParts(1))
                End If
            End If
            alsTerms.Add(strTermSql)
        Next

        ' Terms keep the caller's order, so "Zone, PileNumber DESC" becomes "[Zone], [PileNumber]
        ' DESC".
        Return Join(alsTerms.ToArray, ", ")
    End Function

#End Region

End Class

Partial Friend NotInheritable Class clsDBPileSchedule

#Region "Methods"

    ''' <summary>
    ''' Retrieve records from the "PileSchedule" table
    ''' using the specified SQL WHERE clause and parameters (if any)
    ''' </summary>
    ''' <param name="aspParams">list of SqlParameter objects</param>
    ''' <returns>clsDsPileSchedule, the DataSet containing the retrieved rows</returns>
    ''' <remarks>Text parameters are compared using LIKE, all other parameters using equality.</remarks>
    Public Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileSchedule

        ' ThreadAbortException is rethrown unchanged. Any other failure, including the '@' check
        ' below, comes back as an ApplicationException that holds the original as InnerException.
        Try

            ' Conditions are joined with AND, so every parameter narrows the result. With no
            ' parameters the statement has no WHERE clause and returns every row.
            Dim lstrWhere As New List(Of String)  'List used to store WHERE conditions
            ' This method opens and closes its own connection from g_strConnectionString. The
            ' other methods run on the connection the caller passes in.
            Dim strSQL As String                  ' Store SQL statement


            ' Define SQL statement to retrieve records from the "PileSchedule" table
            strSQL = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            ' Loop through each SqlParameter that is passed as a parameter to this method
            For Each SqlParam As SqlClient.SqlParameter In aspParams

                ' The column in each condition is the parameter name with every '@' at either end
                ' removed. For example "@PileNumber" filters [PileNumber], so parameter names must
                ' match column names. Only a String value gives LIKE, so wildcards such as '%'
                ' must be in the value itself. A value without wildcards matches like equality.
                If Not SqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & SqlParam.ParameterName)

                ' If the current parameter variable contains a text variable
                If TypeOf SqlParam.Value Is String Then
                    ' Add condition to list using LIKE
                    lstrWhere.Add("[" & SqlParam.ParameterName.Trim("@"c) & "] LIKE " & SqlParam.ParameterName)
                Else
                    ' Otherwise, add the condition using the assigned parameter
                    lstrWhere.Add("[" & SqlParam.ParameterName.Trim("@"c) & "] = " & SqlParam.ParameterName)
                End If
            Next

            ' Add all conditions to SQL statement to form WHERE clause
            If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")

            ' Create a DBConnecton object to the database
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)

                ' Open connection to database
                scConnection.Open()

                ' Create a new SqlCommand object with SQL statement and connection to database
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Add parameter(s) to command object
                    scCommand.Parameters.AddRange(aspParams)

                    ' Run SQL statement against database and return records within a DataAdapter
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' This DataSet is not disposed here because it is the return value. When
                        ' no row matches, an empty DataSet is returned, not Nothing.
                        Dim dsPileSchedule As New clsDsPileSchedule 'DataSet to store records

                        ' Fill the datatable within the DataSet
                        sdaAdapter.Fill(dsPileSchedule, "PileSchedule")

                        ' Store the DataSet as return value
                        GetRecordLike = dsPileSchedule
                    End Using
                End Using

                ' Close connection to database
                scConnection.Close()

            End Using

        Catch SqlExcept As System.Threading.ThreadAbortException

            ' Do nothing - Cystal Reports throws these exceptions in a
            '              normal process and should be ignored.

            Throw

        Catch Ex As Exception

            ' Throw Exception
            Throw New ApplicationException("clsDBPileSchedule.GetRecord: Error retrieving data from table ""PileSchedule"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieve the first record from the "PileSchedule" table
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As clsDBPileSchedule.clsDrPileSchedule
        ' Initialise return value
        GetDataRow = Nothing

        ' The query has no WHERE or ORDER BY, so the row returned is whichever the database yields
        ' first. Nothing is returned when the table is empty.
        Try

            ' The caller's connection may be closed. Fill opens it for the query and closes it
            ' again, and it leaves an already open connection open.
            Dim strSQL As String             ' Store SQL statement


            ' Define SQL statement to retrieve data from the "PileSchedule" table
            strSQL = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            ' Create a new SqlCommand object with SQL statement and connection to database
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Run SQL statement against database and return records within a DataAdapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' DataTable to store records returned from the database
                    Using dtPileSchedule As New clsDBPileSchedule.clsDtPileSchedule

                        ' Fill the datatable(s) within the DataSet
                        sdaAdapter.Fill(dtPileSchedule)

                        ' Store the first row of the DataTable in the DataRow
                        If dtPileSchedule.Rows.Count > 0 Then GetDataRow = dtPileSchedule.Rows(0)

                    End Using
                End Using
            End Using

        Catch SqlExcept As System.Threading.ThreadAbortException

            ' Do nothing - Cystal Reports throws these exceptions in a
            '              normal process and should be ignored.

            Throw

        Catch Ex As Exception

            ' Throw Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataRow: Error retrieving data from table ""PileSchedule"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieve first record from the "PileSchedule" table
    ''' using the specified SQL WHERE clause and parameters (if any)
    ''' </summary>
    ''' <returns>clsDrPileSchedule, DataRow containing the retrieved record</returns>
    ''' <remarks>Using this method to retrieve records allows the rows to be bound to objects and ensures compile-time compatibility.</remarks>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDBPileSchedule.clsDrPileSchedule
        ' The result stays Nothing when no row matches. There is no ORDER BY, so with several
        ' matches the row returned is whichever the database yields first.
        Dim drData As clsDBPileSchedule.clsDrPileSchedule    'DataRow to store the retrieved record

        ' Initialise return value
        GetDataRow = Nothing

        ' Any failure other than ThreadAbortException, including a parameter without '@', is
        ' rethrown as ApplicationException with the original as InnerException.
        Try

            Dim lstrWhere As New List(Of String)             'List used to store WHERE conditions
            Dim strSQL As String                             ' Store SQL statement


            ' Define SQL statement to retrieve records from the "PileSchedule" table
            strSQL = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            ' Loop through each SqlParameter that is passed as a parameter to this method
            For Each SqlParam As SqlClient.SqlParameter In aspParams

                ' The same SqlParameter objects are added to the command below, and a SqlParameter
                ' can belong to only one command's collection. Because of that, the same objects
                ' cannot be passed to a second call.
                If Not SqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & SqlParam.ParameterName)

                ' Add the condition using the assigned parameter
                lstrWhere.Add("[" & SqlParam.ParameterName.Trim("@"c) & "] = " & SqlParam.ParameterName)
            Next

            ' Add all conditions to SQL statement to form WHERE clause
            If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")

            ' Create a new SqlCommand object with SQL statement and connection to database
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' Add parameter(s) to command object
                scCommand.Parameters.AddRange(aspParams)

                ' Run SQL statement against database and return records within a DataAdapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' DataTable to store records returned from the database
                    Using dtPileSchedule As New clsDBPileSchedule.clsDtPileSchedule
                        ' Fill the datatable(s) within the DataSet
                        sdaAdapter.Fill(dtPileSchedule)

                        ' Store the first row of the DataTable in the DataRow
                        If dtPileSchedule.Rows.Count > 0 Then
                            ' Only the first row is kept, and any further matches are dropped
                            ' without notice.
                            drData = dtPileSchedule.Rows(0)
                            GetDataRow = drData
                        End If
                    End Using
                End Using
            End Using

        Catch SqlExcept As System.Threading.ThreadAbortException

            ' Do nothing - Cystal Reports throws these exceptions in a
            '              normal process and should be ignored.

            Throw

        Catch Ex As Exception

            ' Throw Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataRow: Error retrieving data from table ""PileSchedule"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieve first record from the "PileSchedule" table
    ''' using the specified SQL WHERE clause and parameters (if any)
    ''' </summary>
    ''' <returns>clsDrPileSchedule, DataRow containing the retrieved record</returns>
    ''' <remarks>Using this method to retrieve records allows the rows to be bound to objects and ensures compile-time compatibility, 
    ''' and this variant compares text parameters using LIKE.</remarks>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDBPileSchedule.clsDrPileSchedule
        ' The result stays Nothing when no row matches. Text values are LIKE patterns here, so a
        ' broad pattern may match many rows, and only the first one the database yields is
        ' returned.
        Dim drData As clsDBPileSchedule.clsDrPileSchedule   'DataRow to store the retrieved record

        ' Initialise return value
        GetDataRowLike = Nothing

        Try

            Dim lstrWhere As New List(Of String)            'List used to store WHERE conditions
            Dim strSQL As String                            ' Store SQL statement


            ' Define SQL statement to retrieve record from the "PileSchedule" table
            strSQL = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            ' Loop through each SqlParameter that is passed as a parameter to this method
            For Each SqlParam As SqlClient.SqlParameter In aspParams

                ' As in GetRecordLike, only a String value is compared with LIKE, and its
                ' wildcards come from the value. Every other value, including a Guid or a number,
                ' uses equality.
                If Not SqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & SqlParam.ParameterName)

                ' If the current parameter variable contains a text variable
                If TypeOf SqlParam.Value Is String Then
                    ' Add condition to list using LIKE
                    lstrWhere.Add("[" & SqlParam.ParameterName.Trim("@"c) & "] LIKE " & SqlParam.ParameterName)
                Else
                    ' Otherwise, add the condition using the assigned parameter
                    lstrWhere.Add("[" & SqlParam.ParameterName.Trim("@"c) & "] = " & SqlParam.ParameterName)
                End If
            Next

            ' Add all conditions to SQL statement to form WHERE clause
            If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")

            ' Create a new SqlCommand object with SQL statement and connection to database
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' Add parameter(s) to command object
                scCommand.Parameters.AddRange(aspParams)

                ' Run SQL statement against database and return records within a DataAdapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' DataTable to store records returned from the database
                    Using dtPileSchedule As New clsDBPileSchedule.clsDtPileSchedule
                        ' Fill the datatable(s) within the DataSet
                        sdaAdapter.Fill(dtPileSchedule)

                        ' Store the first row of the DataTable in the DataRow
                        If dtPileSchedule.Rows.Count > 0 Then
                            ' Only the first row is kept, and any further matches are dropped
                            ' without notice.
                            drData = dtPileSchedule.Rows(0)
                            GetDataRowLike = drData
                        End If
                    End Using
                End Using
            End Using

        Catch SqlExcept As System.Threading.ThreadAbortException

            ' Do nothing - Cystal Reports throws these exceptions in a
            '              normal process and should be ignored.

            Throw

        Catch Ex As Exception

            ' Throw Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataRow: Error retrieving data from table ""PileSchedule"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieve one record form the "PileSchedule" table
    ''' using the primary key(s) as criteria (if any)
    ''' </summary>
    ''' <returns>clsDrPileSchedule, DataRow containing the retrieved record</returns>
    ''' <remarks>Using this method to retrieve records allows the rows to be bound to objects and ensures compile-time compatibility.</remarks>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal guidPileID As Guid) As clsDBPileSchedule.clsDrPileSchedule
        ' Nothing is returned when no row has this PileID.
        Dim drData As clsDBPileSchedule.clsDrPileSchedule    'DataRow to store the retrieved record

        ' Initialise return value
        GetDataRow = Nothing

        Try

            ' AddWithValue infers the parameter type from the Guid, so the value is sent as
            ' uniqueidentifier.
            Dim strSQL As String                             ' Store SQL statement


            ' Define SQL statement to retrieve record from the "PileSchedule" table
            strSQL = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule] WHERE [PileID] = @PileID"

            ' Create a new SqlCommand object with SQL statement and connection to database
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameter(s) to command object
                scCommand.Parameters.AddWithValue("@PileID", guidPileID)

                ' Run SQL statement against database and return records within a DataAdapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' DataTable to store records returned from the database
                    Using dtPileSchedule As New clsDBPileSchedule.clsDtPileSchedule

                        ' Fill the datatable(s) within the DataSet
                        sdaAdapter.Fill(dtPileSchedule)

                        ' Store the first row of the DataTable in the DataRow
                        If dtPileSchedule.Rows.Count > 0 Then
                            ' If more than one row shares this PileID, only the first one the
                            ' database yields is returned.
                            drData = dtPileSchedule.Rows(0)
                            GetDataRow = drData
                        End If
                    End Using
                End Using
            End Using

        Catch SqlExcept As System.Threading.ThreadAbortException

            ' Do nothing - Cystal Reports throws these exceptions in a
            '              normal process and should be ignored.

            Throw

        Catch Ex As Exception

            ' Throw Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataRow: Error retrieving data from table ""PileSchedule"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieve all records from the "PileSchedule" table
    ''' </summary>
    ''' <returns>clsDtPileSchedule, DataTable containing the retrieved records</returns>
    ''' <remarks>Using this method to retrieve records allows the rows to be bound to objects and ensures compile-time compatibility.</remarks>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDBPileSchedule.clsDtPileSchedule

        ' The table is created outside a Using block because the caller receives and owns it. Only
        ' the command and the adapter are disposed on return.
        Try

            ' An empty PileSchedule table gives an empty DataTable, not Nothing.
            Dim strSQL As String    ' Store SQL statement


            ' Define SQL statement to retrieve records from the "PileSchedule" table
            strSQL = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            ' Create a new SqlCommand object with SQL statement and connection to database
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Run SQL statement against database and return records within a DataAdapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' DataTable to store records returned from the database
                    Dim dtPileSchedule As New clsDBPileSchedule.clsDtPileSchedule

                    ' Fill the datatable(s) within the DataSet
                    sdaAdapter.Fill(dtPileSchedule)
                    ' Return the DataTable
                    Return dtPileSchedule
                End Using
            End Using

        Catch SqlExcept As System.Threading.ThreadAbortException

            ' Do nothing - Cystal Reports throws these exceptions in a
            '              normal process and should be ignored.

            Throw

        Catch Ex As Exception

            ' Throw Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieve all records from the "PileSchedule" table ordered as specified
    ''' </summary>
    ''' <returns>clsDtPileSchedule, DataTable containing the retrieved records</returns>
    ''' <remarks>Using this method to retrieve records allows the rows to be bound to objects and ensures compile-time compatibility.</remarks>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDBPileSchedule.clsDtPileSchedule

        ' An invalid sort expression raises ArgumentException in BuildOrderByFromSortColumns. That exception
        ' reaches the caller wrapped in an ApplicationException.
        Try

            ' BuildOrderByFromSortColumns runs while the statement is built, so a bad sort expression fails
            ' before the connection is used.
            Dim strSQL As String    ' Store SQL statement


            ' Define SQL statement to retrieve records from the "PileSchedule" table
            strSQL = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule] ORDER BY " & BuildOrderByFromSortColumns(strOrderBy)

            ' Create a new SqlCommand object with SQL statement and connection to database
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Run SQL statement against database and return records within a DataAdapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' DataTable to store records returned from the database
                    Dim dtPileSchedule As New clsDBPileSchedule.clsDtPileSchedule
                    ' Fill the datatable(s) within the DataSet
                    sdaAdapter.Fill(dtPileSchedule)
                    ' Return the DataTable
                    Return dtPileSchedule
                End Using
            End Using

        Catch SqlExcept As System.Threading.ThreadAbortException

            ' Do nothing - Cystal Reports throws these exceptions in a
            '              normal process and should be ignored.

            Throw

        Catch Ex As Exception

            ' Throw Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieve certain records from the "PileSchedule" table
    ''' </summary>
    ''' <returns>clsDtPileSchedule, DataTable containing the retrieved records</returns>
    ''' <remarks>Using this method to retrieve records allows the rows to be bound to objects and ensures compile-time compatibility.</remarks>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDBPileSchedule.clsDtPileSchedule

        ' The returned table is owned by the caller. When nothing matches, an empty table is
        ' returned rather than Nothing.
        Try

            Dim lstrWhere As New List(Of String)    'List used to store WHERE conditions
            Dim strSQL As String                    ' Store SQL statement


            ' Define SQL statement to retrieve records from the "PileSchedule" table
            strSQL = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            ' Loop through each SqlParameter that is passed as a parameter to this method
            For Each SqlParam As SqlClient.SqlParameter In aspParams

                ' Every parameter is compared with equality, even a String value, so '%' in a
                ' value is matched literally rather than as a wildcard.
                If Not SqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & SqlParam.ParameterName)

                ' Add the condition using the assigned parameter
                lstrWhere.Add("[" & SqlParam.ParameterName.Trim("@"c) & "] = " & SqlParam.ParameterName)
            Next

            ' Add all conditions to SQL statement to form WHERE clause
            If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")

            ' Create a new SqlCommand object with SQL statement and connection to database
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' Add parameter(s) to command object
                scCommand.Parameters.AddRange(aspParams)

                ' Run SQL statement against database and return records within a DataAdapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' DataTable to store records returned from the database
                    Dim dtPileSchedule As New clsDBPileSchedule.clsDtPileSchedule
                    ' Fill the datatable(s) within the DataSet
                    sdaAdapter.Fill(dtPileSchedule)
                    ' Return the DataTable
                    Return dtPileSchedule
                End Using
            End Using

        Catch SqlExcept As System.Threading.ThreadAbortException

            ' Do nothing - Cystal Reports throws these exceptions in a
            '              normal process and should be ignored.

            Throw

        Catch Ex As Exception

            ' Throw Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieve certain records from the "PileSchedule" table ordered as specified
    ''' </summary>
    ''' <returns>clsDtPileSchedule, DataTable containing the retrieved records</returns>
    ''' <remarks>Using this method to retrieve records allows the rows to be bound to objects and ensures compile-time compatibility.</remarks>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDBPileSchedule.clsDtPileSchedule

        ' Parameter errors and invalid sort expressions both reach the caller as
        ' ApplicationException, with the original exception as InnerException.
        Try

            Dim lstrWhere As New List(Of String) 'List used to store WHERE conditions
            ' ORDER BY must follow the WHERE clause, so the sort is appended only after all
            ' conditions are added.
            Dim strSQL As String                      ' Store SQL statement


            ' Define SQL statement to retrieve records from the "PileSchedule" table
            strSQL = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            ' Loop through each SqlParameter that is passed as a parameter to this method
            For Each SqlParam As SqlClient.SqlParameter In aspParams

                ' The column is the parameter name with its '@' removed, so the filter column and
                ' the sort columns are checked in different ways. Only the sort columns are
                ' checked against mastrSortColumns.
                If Not SqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & SqlParam.ParameterName)

                ' Add the condition using the assigned parameter
                lstrWhere.Add("[" & SqlParam.ParameterName.Trim("@"c) & "] = " & SqlParam.ParameterName)
            Next

            ' Add all conditions to SQL statement to form WHERE clause
            If lstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstrWhere.ToArray, " AND ")

            ' Add the ORDER BY clause to the SQL statement
            strSQL &= " ORDER BY " & BuildOrderByFromSortColumns(strOrderBy)

            ' Create a new SqlCommand object with SQL statement and connection to database
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' Add parameter(s) to command object
                scCommand.Parameters.AddRange(aspParams)

                ' Run SQL statement against database and return records within a DataAdapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' DataTable to store records returned from the database
                    Dim dtPileSchedule As New clsDBPileSchedule.clsDtPileSchedule
                    ' Fill the datatable(s) within the DataSet
                    sdaAdapter.Fill(dtPileSchedule)
                    ' Return the DataTable
                    Return dtPileSchedule
                End Using
            End Using

        Catch SqlExcept As System.Threading.ThreadAbortException

            ' Do nothing - Cystal Reports throws these exceptions in a
            '              normal process and should be ignored.

            Throw

        Catch Ex As Exception

            ' Throw Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & Ex.Message, Ex)

        End Try

    End Function

    ' Columns of the "PileSchedule" table that may be used for sorting
    Private Shared ReadOnly mastrSortColumns() As String = {"PileID", "PileNumber", "PredrillRequired", "PredrillDepth", "DrivingBands", "FixedFreeHead", "PileDiameter", "WallThickness", "Easting", "Northing", "PilingPlatformLevel", "PileCutOffLevel", "PileEmbedment", "LevelAtUnderside", "CutOffLevelAbovePlatform", "Volume", "MinCoatingEmbedment", "MinBaseOfCoatingLevel", "TensionPlugLength", "RequiredTopOfSoilPlug", "TipElevation", "Length", "CoatingLength", "CreatedDate", "Zone", "PileCapRef", "NoOfPiles", "PileReInfType", "AssumedTopOfPileRL", "ProposedPitchedLength", "PileToeRL", "MaxTopPileRL", "NewPileLength", "PileLoad", "TargetDepth", "PileLayoutDrawing", "ModifiedDate", "IsActive"}

    ''' <summary>
    ''' Build the ORDER BY expression from a list of column names, each optionally followed by ASC or DESC
    ''' </summary>
    Private Shared Function BuildOrderByFromSortColumns(ByVal strOrderBy As String) As String
        Dim lstrTerms As New List(Of String)

        ' A null or empty strOrderBy still yields one empty term, which fails the length check
        ' below, so every sort call needs at least one column. A trailing comma, as in "Zone,",
        ' fails the same way.
        For Each strItem As String In If(strOrderBy, String.Empty).Split(","c)
            ' Splitting on spaces, tabs and line breaks with empty entries removed lets "Zone
            ' DESC" parse as exactly two parts.
            Dim astrParts() As String = strItem.Trim().Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Each term must be a column alone or a column followed by a direction. An empty term
            ' or a term with three words, such as "Zone DESC extra", throws instead of being
            ' passed on.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)

            Dim strColumn As String = astrParts(0)
            ' A name is unwrapped only when it is bracketed at both ends. For example "[Zone]"
            ' becomes "Zone", while "[Zone" is kept as it is and then rejected by the lookup.
            If strColumn.Length > 1 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then strColumn = strColumn.Substring(1, strColumn.Length - 2)

            ' Only names found in mastrSortColumns are accepted, and the spelling stored in that
            ' array is what goes into the SQL, so no text from strOrderBy reaches the statement. A
            ' column added to the SELECT lists cannot be sorted on until it is also added to this
            ' array.
            Dim strMatch As String = Array.Find(mastrSortColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            ' The message quotes the term as the caller wrote it, brackets included, rather than
            ' the unwrapped name.
            If strMatch Is Nothing Then Throw New ArgumentException("Invalid sort column: " & astrParts(0))

            ' The matched name is bracketed the same way as the columns in the SELECT lists.
            Dim strSortTerm As String = "[" & strMatch & "]"
            If astrParts.Length = 2 Then
                ' The direction is compared ignoring case, and any word other than ASC or DESC is
                ' refused.
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    ' The direction is written in upper case, so "desc" is sent as "DESC".
                    strSortTerm &= " " & astrParts(1).ToUpperInvariant()
                Else
                    Throw New ArgumentException("Invalid sort direction: " & astrParts(1))
                End If
            End If

            ' A term without a direction is just the bracketed column, which SQL Server sorts
            ' ascending.
            lstrTerms.Add(strSortTerm)
        Next

        ' Terms keep the caller's order. For example "pilenumber desc, [zone]" gives "[PileNumber]
        ' DESC, [Zone]".
        Return Join(lstrTerms.ToArray, ", ")
    End Function
#End Region
End Class

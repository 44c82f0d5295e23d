' Builds and runs read-only SELECT queries over the PileSchedule table and returns the rows either
' as a clsDtPileSchedule table or as a clsDsPileSchedule set filled under the name "PileSchedule".
' Every query selects the same column list and runs on the caller's connection and transaction, so
' the caller owns both and decides whether the read joins an open transaction. Filters come from
' SqlParameter objects. Each name, minus its leading '@', becomes a column in a WHERE clause
' joined by AND. The Sort variants append an ORDER BY that first passes through
' ValidateOrderByClause. Any failure except a thread abort is rethrown as an ApplicationException
' that keeps the original as its inner exception.
Partial Friend NotInheritable Class clsDBPileSchedule


    ''' <summary>
    ''' Checks a caller-supplied sort list before it is pasted into the SQL text, because ORDER BY
    ''' cannot be sent as a parameter. Each comma-separated item must be a single column name,
    ''' optionally table-qualified and bracketed, optionally followed by ASC or DESC in any letter
    ''' case. The string is returned unchanged and untrimmed, so the SQL receives exactly what the
    ''' caller passed. A Nothing argument fails in Split with a NullReferenceException, which the
    ''' calling query method wraps like any other error.
    ''' </summary>
    Private Shared Function ValidateOrderByClause(ByVal strOrderBy As String) As String

        ' Splits on commas only. An empty item, such as the one after the trailing comma in
        ' "Zone," or a wholly empty string, gives zero parts below and is rejected.
        For Each strItem As String In strOrderBy.Split(","c)
            ' Spaces and tabs separate the column from its direction. RemoveEmptyEntries lets
            ' repeated whitespace through, so "Zone   DESC" still gives two parts.
            Dim astrParts() As String = strItem.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)

            ' Worked cases: "[PileSchedule].[Zone]" matches the optional qualifier plus the name.
            ' "Zone DESC NULLS" has three parts and fails. "Zone;" and "Zone(1)" fail because ';'
            ' and '(' are not word characters.
            If astrParts.Length = 0 OrElse astrParts.Length > 2 OrElse Not System.Text.RegularExpressions.Regex.IsMatch(astrParts(0), "^(\[?\w+\]?\.)?\[?\w+\]?$") Then
                Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            ' A second token is accepted only as a direction, so "Zone desc" passes while "Zone 1"
            ' and "Zone --" throw.
            If astrParts.Length = 2 AndAlso Not (String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase)) Then
                Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
            End If
        Next

        Return strOrderBy

    End Function

    ''' <summary>
    ''' Returns every row of PileSchedule, unfiltered, sorted by strOrderBy. The sort text is
    ''' validated while the SELECT string is built inside the Try, so a rejected sort reaches the
    ''' caller as an ApplicationException wrapping the validator's own ApplicationException.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDtPileSchedule

        Try

            Dim strSelect As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule] ORDER BY " + ValidateOrderByClause(strOrderBy)

            ' The command is bound to stTransaction. When the connection has a pending local
            ' transaction, SqlClient requires that same transaction here; passing Nothing runs the
            ' read outside any transaction.
            Using scCmd As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                Using apdComm As New SqlClient.SqlDataAdapter(scCmd)

                    Dim dtGetData As New clsDtPileSchedule()
                    ' Fill opens the connection if it is closed and returns it to its earlier
                    ' state afterwards, so callers may pass either an open or a closed connection.
                    apdComm.Fill(dtGetData)

                    ' Returning inside the Using blocks disposes the command and adapter but not
                    ' the filled table, which keeps its rows independently of them.
                    Return dtGetData
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort propagates unchanged instead of being buried inside the
            ' ApplicationException below.
            Throw

        Catch ex As Exception
            ' Every other error, including a rejected sort and any SQL failure, is wrapped with
            ' the table name, and ex stays as the inner exception for diagnosis.
            Throw New System.ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try


    End Function

    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPileSchedule

        Try

            Dim alParams As New List(Of String)

            Dim strSelect As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            ' Calling with no extra arguments gives an empty array and the loop does nothing. A
            ' Nothing element fails here with a NullReferenceException, which is wrapped below.
            For Each spParam In aspParams

                ' The name serves as both the column name and the placeholder, so a missing '@' is
                ' rejected before any SQL is built.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim removes '@' from both ends, so "@Zone" becomes the column [Zone]. That
                ' column must exist in the table or the server rejects the whole query.
                alParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Conditions are joined with AND, so a row must match every parameter. A parameter
            ' whose Value is DBNull is compared with '=' and, under SQL Server's default
            ' ANSI_NULLS setting, matches no row.
            If alParams.Count > 0 Then strSelect &= " WHERE " & Join(alParams.ToArray, " AND ")

            Using scCmd As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                ' The caller's own parameter objects are attached here, not copies. A SqlParameter
                ' can belong to only one command's collection, so the same instances cannot be
                ' passed to a second call.
                scCmd.Parameters.AddRange(aspParams)

                Using apdComm As New SqlClient.SqlDataAdapter(scCmd)

                    Dim dtGetData As New clsDtPileSchedule()
                    apdComm.Fill(dtGetData)

                    Return dtGetData
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try


    End Function

    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() as SqlClient.SqlParameter) As clsDtPileSchedule

        Try

            Dim alParams As New List(Of String)

            Dim strSelect As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            For Each spParam In aspParams

                ' Parameter names are checked one by one in order, so the first name lacking '@'
                ' stops the call before any later parameter is examined.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                alParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If alParams.Count > 0 Then strSelect &= " WHERE " & Join(alParams.ToArray, " AND ")
            ' The sort is validated only after the parameter loop, so a bad parameter name is
            ' reported ahead of a bad sort string.
            strSelect &= " ORDER BY " & ValidateOrderByClause(strOrderBy)

            Using scCmd As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                scCmd.Parameters.AddRange(aspParams)

                Using apdComm As New SqlClient.SqlDataAdapter(scCmd)

                    Dim dtGetData As New clsDtPileSchedule()
                    apdComm.Fill(dtGetData)

                    Return dtGetData
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try


    End Function

    Public Shared Overloads Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() as SqlClient.SqlParameter) As clsDtPileSchedule

        Try

            Dim alParams As New List(Of String)

            Dim strSelect As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The choice depends on the runtime type of Value, not on SqlDbType. A parameter
                ' typed NVarChar but holding DBNull therefore still gets '='.
                If TypeOf spParam.Value Is String Then
                    alParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else
                    alParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            If alParams.Count > 0 Then strSelect &= " WHERE " & Join(alParams.ToArray, " AND ")

            Using scCmd As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                scCmd.Parameters.AddRange(aspParams)

                Using apdComm As New SqlClient.SqlDataAdapter(scCmd)

                    Dim dtGetData As New clsDtPileSchedule()
                    apdComm.Fill(dtGetData)

                    Return dtGetData
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try


    End Function

    ''' <summary>
    ''' Combines the LIKE filtering of GetDataTableLike with the validated ORDER BY of the Sort
    ''' overloads. Rows are filtered by every parameter and then ordered.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() as SqlClient.SqlParameter) As clsDtPileSchedule

        Try

            Dim alParams As New List(Of String)

            Dim strSelect As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    alParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else
                    alParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            If alParams.Count > 0 Then strSelect &= " WHERE " & Join(alParams.ToArray, " AND ")
            ' ORDER BY is appended after any WHERE clause. With no parameters the query becomes
            ' the unfiltered table sorted by strOrderBy.
            strSelect &= " ORDER BY " & ValidateOrderByClause(strOrderBy)

            Using scCmd As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                scCmd.Parameters.AddRange(aspParams)

                Using apdComm As New SqlClient.SqlDataAdapter(scCmd)

                    Dim dtGetData As New clsDtPileSchedule()
                    apdComm.Fill(dtGetData)

                    Return dtGetData
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try


    End Function

    ''' <summary>
    ''' Fetches the rows whose PileID equals guidPileID. Because the parameter is fixed here rather
    ''' than built by the caller, no '@' or column-name checks are needed.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidPileID As System.Guid) As clsDtPileSchedule

        Try

            Dim strSelect As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule] WHERE [PileID] = @PileID"

            Using scCmd As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                ' AddWithValue infers the UniqueIdentifier SQL type from the Guid, so the value is
                ' compared as a GUID rather than as text.
                scCmd.Parameters.AddWithValue("@PileID", guidPileID)
                Using apdComm As New SqlClient.SqlDataAdapter(scCmd)

                    Dim dtGetData As New clsDtPileSchedule()
                    apdComm.Fill(dtGetData)

                    Return dtGetData
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try


    End Function

    ''' <summary>
    ''' Performs the same PileID lookup with a validated sort appended after the fixed WHERE clause.
    ''' A rejected sort throws before the command is created.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidPileID As System.Guid) As clsDtPileSchedule

        Try

            Dim strSelect As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule] WHERE [PileID] = @PileID ORDER BY " + ValidateOrderByClause(strOrderBy)

            Using scCmd As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                scCmd.Parameters.AddWithValue("@PileID", guidPileID)
                Using apdComm As New SqlClient.SqlDataAdapter(scCmd)

                    Dim dtGetData As New clsDtPileSchedule()
                    apdComm.Fill(dtGetData)

                    Return dtGetData
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try


    End Function

    ''' <summary>
    ''' Returns all rows inside a new clsDsPileSchedule instead of a bare table, using the same
    ''' column list and no filter.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDsPileSchedule

        Try

            Dim strSelect As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            Using scCmd As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                Using apdComm As New SqlClient.SqlDataAdapter(scCmd)

                    Dim dsGetData As New clsDsPileSchedule()
                    ' Fill puts the rows into the set's table named "PileSchedule", creating that
                    ' table if the set lacks it. Callers read the result through that name.
                    apdComm.Fill(dsGetData, "PileSchedule")

                    Return dsGetData
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try


    End Function

    ''' <summary>
    ''' Performs an unfiltered data-set read with the validated sort appended. Its errors carry the
    ''' GetDataSet prefix rather than the GetDataTable one.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDsPileSchedule

        Try

            Dim strSelect As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule] ORDER BY " + ValidateOrderByClause(strOrderBy)

            Using scCmd As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                Using apdComm As New SqlClient.SqlDataAdapter(scCmd)

                    Dim dsGetData As New clsDsPileSchedule()
                    apdComm.Fill(dsGetData, "PileSchedule")

                    Return dsGetData
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try


    End Function

    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() as SqlClient.SqlParameter) As clsDsPileSchedule

        Try

            Dim alParams As New List(Of String)

            Dim strSelect As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                alParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If alParams.Count > 0 Then strSelect &= " WHERE " & Join(alParams.ToArray, " AND ")

            Using scCmd As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                ' As with the table overloads, the caller's parameter instances become owned by
                ' this command's collection and cannot be reused in another call.
                scCmd.Parameters.AddRange(aspParams)

                Using apdComm As New SqlClient.SqlDataAdapter(scCmd)

                    Dim dsGetData As New clsDsPileSchedule()
                    apdComm.Fill(dsGetData, "PileSchedule")

                    Return dsGetData
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Failures are wrapped with the GetDataSet prefix, which separates data-set reads from
            ' data-table reads in error messages.
            Throw New System.ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try


    End Function

End Class

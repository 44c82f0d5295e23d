' Reads rows from the PileSchedule table with one fixed column list. Results come back either as a
' typed clsDtPileSchedule table or as a typed clsDsPileSchedule dataset, filled by SqlDataAdapter.
' The filtering methods take caller-built SqlParameter objects: each parameter's name, without its
' '@', becomes the column name in the WHERE text, and the same objects are bound to the command,
' so the names in the text and the values sent always match. The Like variants compare
' string-valued parameters with LIKE and all other values with '='. Sort variants add an ORDER BY
' after checking it against a character whitelist. Every method wraps failures in an
' ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPileSchedule

    Public Shared Overloads Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                                    ByVal ParamArray aspParams As SqlParameter()) As clsDtPileSchedule

        Try
            ' Collects one condition per parameter, in parameter order; they are later joined with
            ' AND, so every condition must hold for a row to be returned.
            Dim lstrWhere As New List(Of String)
            ' The same column list is written out in every method here, so adding or renaming a
            ' column means editing each copy and keeping the typed table's columns in step.
            Dim strSQL As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"
            For Each scParam As SqlParameter In aspParams
                ' The name is used both as the placeholder in the SQL and, after the '@' is
                ' trimmed, as the column name, so a name without '@' would yield a placeholder the
                ' command cannot bind.
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' The choice is made from the runtime type of Value: a String gives LIKE, while
                ' numbers, Guids, Booleans, dates, Nothing or DBNull.Value all fall to '='.
                If TypeOf scParam.Value Is String Then
                    ' Trim removes '@' from both ends, so "@Zone" becomes "[Zone] LIKE @Zone"; the
                    ' parameter name must therefore equal a real column name or the server rejects
                    ' the query.
                    lstrWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    ' Non-string values compare for equality, e.g. @NoOfPiles = 4 gives
                    ' "[NoOfPiles] = @NoOfPiles".
                    lstrWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            ' With no parameters the list stays empty, no WHERE is added and the whole table is
            ' read.
            If lstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The caller's own parameter objects are added, so their SqlDbType, size and value
                ' settings are used as given.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The function's return variable is created before Fill; if Fill throws, the
                    ' catch rethrows, so a partly filled table is never returned.
                    GetDataTableLike = New clsDtPileSchedule()
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Rethrown as is so a thread abort is not turned into an ApplicationException by the
            ' general handler below.
            Throw
        Catch ex As Exception
            ' Any other failure, including the '@' check above, is rewrapped with the table name
            ' and the original message, keeping the original exception as InnerException.
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same filtering as GetDataTableLike, followed by an optional ORDER BY taken from strOrderBy,
    ''' which is placed into the SQL text as written and not as a parameter.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                    ByVal scConnection As SqlConnection, _
                                                    ByVal ParamArray aspParams As SqlParameter()) As clsDtPileSchedule

        Try
            Dim lstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"
            For Each scParam As SqlParameter In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                If TypeOf scParam.Value Is String Then
                    lstrWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    lstrWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If lstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrWhere.ToArray(), " AND ")
            End If
            ' Only letters, digits, underscore, whitespace, square brackets, commas, dots and
            ' parentheses are accepted. "[PileNumber] DESC, [Zone]" passes, while "Zone;x" fails
            ' on the semicolon and raises an ApplicationException, which the catch below wraps
            ' again.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "^[\w\s\[\],\.\(\)]*$") Then
                Throw New ApplicationException("Invalid sort expression. Sort: " & strOrderBy)
            End If
            ' Nothing, "" and whitespace-only strings all pass the check above (the pattern allows
            ' zero characters) and then add no ORDER BY, so rows come back in whatever order the
            ' server chooses.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then
                strSQL &= " ORDER BY " & strOrderBy
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New clsDtPileSchedule()
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads the rows whose PileID equals the given Guid; with no match the typed table is returned
    ''' empty rather than Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
                                                ByVal guidPileID As System.Guid) As clsDtPileSchedule

        Try
            Dim strSQL As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule] WHERE [PileID] = @PileID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Guid, so it is sent as a
                ' uniqueidentifier.
                scCommand.Parameters.AddWithValue("@PileID", guidPileID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New clsDtPileSchedule()
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Key lookup like GetDataTable with an optional ORDER BY; the sort text is checked before the
    ''' SQL is built, but the result of that check is the same as in the other sort methods.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
                                                    ByVal scConnection As SqlConnection, _
                                                    ByVal guidPileID As System.Guid) As clsDtPileSchedule

        Try
            ' Rejects any character outside the whitelist before the string is appended to the SQL
            ' text.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "^[\w\s\[\],\.\(\)]*$") Then
                Throw New ApplicationException("Invalid sort expression. Sort: " & strOrderBy)
            End If
            Dim strSQL As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule] WHERE [PileID] = @PileID"
            ' Empty or whitespace-only sort text adds nothing, as in the other sort variants.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then
                strSQL &= " ORDER BY " & strOrderBy
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PileID", guidPileID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New clsDtPileSchedule()
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads the whole table, with no filter and no sort, into a new typed dataset.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsPileSchedule

        Try
            Dim strSQL As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            Using scCommand As New SqlCommand(strSQL,scConnection)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New clsDsPileSchedule()
                    ' The source table name "PileSchedule" makes Fill put the rows into the
                    ' dataset's table of that name; if the dataset had no such table, Fill would
                    ' create one.
                    sdaAdapter.Fill(GetDataSet, "PileSchedule")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures are wrapped the same way as in the table methods, with this method family
            ' named in the message.
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Whole-table read into a typed dataset, with the optional checked ORDER BY appended.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
                                                    ByVal scConnection As SqlConnection) As clsDsPileSchedule

        Try
            ' The same whitelist pattern is applied here, so an accepted sort string behaves the
            ' same in every sort variant.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "^[\w\s\[\],\.\(\)]*$") Then
                Throw New ApplicationException("Invalid sort expression. Sort: " & strOrderBy)
            End If
            Dim strSQL As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then
                strSQL &= " ORDER BY " & strOrderBy
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New clsDsPileSchedule()
                    sdaAdapter.Fill(GetDataSetSort, "PileSchedule")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Exact-match filter into a typed dataset: unlike the Like variants, every parameter, strings
    ''' included, is compared with '=', so "P1%" matches only the literal text "P1%".
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, _
                                                ByVal ParamArray aspParams As SqlParameter()) As clsDsPileSchedule

        Try
            Dim lstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"
            For Each scParam As SqlParameter In aspParams
                ' Same '@' requirement as in the Like methods, because the name is used both as
                ' placeholder and as column name.
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' No type check here, so a string value never becomes LIKE; this is the only
                ' difference from GetDataSetLike in how the WHERE text is built.
                lstrWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            ' No parameters means no WHERE, so this overload then returns the same rows as the
            ' parameterless GetDataSet.
            If lstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Binding the same objects that produced the WHERE text keeps each placeholder
                ' paired with its value.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New clsDsPileSchedule()
                    sdaAdapter.Fill(GetDataSet, "PileSchedule")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Exact-match filter as in the GetDataSet overload above, plus the optional whitelisted ORDER
    ''' BY; the WHERE is added before the ORDER BY, as SQL requires.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
                                                    ByVal scConnection As SqlConnection, _
                                                    ByVal ParamArray aspParams As SqlParameter()) As clsDsPileSchedule

        Try
            Dim lstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"
            For Each scParam As SqlParameter In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' Every parameter becomes an equality test, e.g. @Zone = "A" gives "[Zone] =
                ' @Zone".
                lstrWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            If lstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrWhere.ToArray(), " AND ")
            End If
            ' The sort check runs after the WHERE text is built, but it raises the same
            ' ApplicationException for a sort string with characters outside the whitelist.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "^[\w\s\[\],\.\(\)]*$") Then
                Throw New ApplicationException("Invalid sort expression. Sort: " & strOrderBy)
            End If
            ' Whitespace-only sort text passes the check but adds no ORDER BY.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then
                strSQL &= " ORDER BY " & strOrderBy
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New clsDsPileSchedule()
                    sdaAdapter.Fill(GetDataSetSort, "PileSchedule")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Dataset counterpart of GetDataTableLike: string parameters use LIKE and all others use '=',
    ''' and the rows land in the dataset's "PileSchedule" table.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLike(ByVal scConnection As SqlConnection, _
                                                    ByVal ParamArray aspParams As SqlParameter()) As clsDsPileSchedule

        Try
            Dim lstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"
            For Each scParam As SqlParameter In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' As in the table version, only a String value switches the comparison to LIKE; a
                ' Nothing or DBNull value still produces '='.
                If TypeOf scParam.Value Is String Then
                    lstrWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    lstrWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            ' Conditions are joined with AND, so with two parameters a row must satisfy both.
            If lstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLike = New clsDsPileSchedule()
                    ' Filled under the source table name "PileSchedule" so the rows reach the
                    ' typed table of that name.
                    sdaAdapter.Fill(GetDataSetLike, "PileSchedule")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Dataset counterpart of GetDataTableLikeSort: the Like-style WHERE first, then the optional
    ''' ORDER BY once the sort text passes the whitelist.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                                    ByVal scConnection As SqlConnection, _
                                                    ByVal ParamArray aspParams As SqlParameter()) As clsDsPileSchedule

        Try
            Dim lstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"
            For Each scParam As SqlParameter In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' String values become LIKE patterns, so the caller adds any wildcards; without
                ' them LIKE matches the whole value.
                If TypeOf scParam.Value Is String Then
                    lstrWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    lstrWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If lstrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrWhere.ToArray(), " AND ")
            End If
            ' The same pattern as in every other sort method rejects any character outside the
            ' whitelist before the text reaches the SQL.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "^[\w\s\[\],\.\(\)]*$") Then
                Throw New ApplicationException("Invalid sort expression. Sort: " & strOrderBy)
            End If
            ' An ORDER BY is added only for non-blank text; otherwise the row order is left to the
            ' server.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then
                strSQL &= " ORDER BY " & strOrderBy
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New clsDsPileSchedule()
                    ' As in each dataset method, rows are filled under "PileSchedule"; errors are
                    ' wrapped by the catch below with the original kept as InnerException.
                    sdaAdapter.Fill(GetDataSetLikeSort, "PileSchedule")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

End Class

' Reads rows of the PileSchedule table into a new clsDsPileSchedule data set, with optional
' filters and a sort order. Each public method builds one SELECT over the same column list. It
' then adds a WHERE clause, taken either from a PileID or from the names of the SqlParameter
' objects passed in. The Sort variants also add an ORDER BY clause, which BuildOrderBy builds from
' a fixed list of column names. Every public method opens its own connection from
' g_strConnectionString, fills the table named PileSchedule, and disposes the connection, command
' and adapter before returning. Any failure other than a thread abort reaches the caller as an
' ApplicationException that wraps the original exception.
Imports System
Imports System.Data.SqlClient

Imports System.Math

Partial Friend NotInheritable Class clsDBPileSchedule

#Region " Methods "
    '   Build an ORDER BY list from known column names with optional ASC/DESC
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        ' Sortable columns, spelled as in the SELECT lists below. Only an entry from this list
        ' ever reaches the ORDER BY text, so a column added to the queries must also be added here
        ' before it can be sorted on.
        Dim astrColumns() As String = {"PileID", "PileNumber", "PredrillRequired", "PredrillDepth", "DrivingBands", "FixedFreeHead", "PileDiameter", "WallThickness", "Easting", "Northing", "PilingPlatformLevel", "PileCutOffLevel", "PileEmbedment", "LevelAtUnderside", "CutOffLevelAbovePlatform", "Volume", "MinCoatingEmbedment", "MinBaseOfCoatingLevel", "TensionPlugLength", "RequiredTopOfSoilPlug", "TipElevation", "Length", "CoatingLength", "CreatedDate", "Zone", "PileCapRef", "NoOfPiles", "PileReInfType", "AssumedTopOfPileRL", "ProposedPitchedLength", "PileToeRL", "MaxTopPileRL", "NewPileLength", "PileLoad", "TargetDepth", "PileLayoutDrawing", "ModifiedDate", "IsActive"}
        Dim lstItems As New System.Collections.Generic.List(Of String)

        ' Null is treated as an empty string, which still gives one empty item and so fails the
        ' check below. A trailing or doubled comma fails the same way, so the result is never
        ' empty. Example: "pilenumber desc, [Zone]" splits into "pilenumber desc" and " [Zone]".
        For Each strItem As String In If(strOrderBy, "").Split(","c)
            ' Splitting on any whitespace and dropping empty entries turns " [Zone]" into
            ' {"[Zone]"} and "pilenumber  desc" into {"pilenumber", "desc"}. Three or more words,
            ' such as "Zone ASC x", are rejected.
            Dim astrParts() As String = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ArgumentException("Invalid ORDER BY value: " & strOrderBy)
            End If

            Dim strColumn As String = astrParts(0)
            ' One pair of enclosing brackets is removed, so "[Zone]" is matched as "Zone". "[]" is
            ' left as it is, finds no match and is rejected.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            Dim strMatch As String = Nothing
            ' Matching ignores case, but the list's own spelling is what gets used, so
            ' "pilenumber" becomes "PileNumber".
            For Each strKnown As String In astrColumns
                If String.Equals(strKnown, strColumn, StringComparison.OrdinalIgnoreCase) Then
                    strMatch = strKnown
                    Exit For
                End If
            Next
            ' An unknown name throws ArgumentException, quoting the caller's text with any
            ' brackets still on it.
            If strMatch Is Nothing Then
                Throw New ArgumentException("Invalid ORDER BY column: " & astrParts(0))
            End If

            ' Without a second word no direction is written, so SQL Server's default ascending
            ' order applies.
            Dim strDirection As String = ""
            If astrParts.Length = 2 Then
                ' Direction words are compared without regard to case and written back in upper
                ' case. Anything other than ASC or DESC, such as "DOWN", is rejected.
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " DESC"
                Else
                    Throw New ArgumentException("Invalid ORDER BY direction: " & astrParts(1))
                End If
            End If

            ' Each item is the bracketed list name plus an optional normalised direction, so text
            ' from the caller is never copied into the statement.
            lstItems.Add("[" & strMatch & "]" & strDirection)
        Next

        ' For the example above the result is "[PileNumber] DESC, [Zone]". Items keep the caller's
        ' order, which sets sort priority, and a repeated column is kept as given.
        Return Join(lstItems.ToArray, ", ")
    End Function

    ''' <summary>
    ''' Returns every row of PileSchedule sorted by strOrderBy. An empty or invalid order string
    ''' makes BuildOrderBy throw inside the Try, so the caller sees it wrapped as an
    ''' ApplicationException.
    ''' </summary>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsPileSchedule

        Try
            Dim strSQL As String

            '   Load all fields for all records
            strSQL = "SELECT " & _
                "[PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] " & _
                "FROM [PileSchedule] " & _
                "ORDER BY " & BuildOrderBy(strOrderBy)

            '   Get data
            Using cn As New SqlConnection(g_strConnectionString)
                ' The connection is opened here, and the Using block closes and disposes it even
                ' when Fill throws.
                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)
                    ' The adapter runs the command on the already open connection. Fill leaves a
                    ' connection in the state it found it, so closing is left to cn.Close and the
                    ' Using block.
                    Using da As New SqlDataAdapter(cm)
                        '   Load records into data set
                        GetDataSetSort = New clsDsPileSchedule
                        ' Fill loads the result into the DataTable named PileSchedule in the new
                        ' data set, one row per result row. When nothing matches, the table is
                        ' returned empty rather than the data set being Nothing.
                        da.Fill(GetDataSetSort, "PileSchedule")
                    End Using
                End Using

                cn.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged rather than being wrapped by the general
            ' handler below.
            Throw

        Catch ex As Exception
            ' Every other error, including ArgumentException from BuildOrderBy and SqlException
            ' from the server, is wrapped with its message appended and kept as InnerException.
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    '   Call this function to load records
    Public Overloads Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsPileSchedule

        ' Filters by equality on each parameter passed. With no parameters no WHERE clause is
        ' added and the whole table is returned.
        Try
            Dim strSQL As String
            Dim lstConditions As New System.Collections.Generic.List(Of String)

            strSQL = "SELECT " & _
                "[PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] " & _
                "FROM [PileSchedule]"

            ' The column name comes from the parameter name, so a parameter named "@Zone" adds
            ' "[Zone] = @Zone". A name without the leading @ is rejected before any SQL runs.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips every @ from both ends of the name, so "@Zone" gives "Zone". The
                ' name is bracketed but not checked against the list in BuildOrderBy, so it must
                ' name a real column for the server to accept the query.
                lstConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            '   Do we have WHERE conditions?
            If lstConditions.Count > 0 Then
                ' Conditions are joined with AND, so @Zone and @PileCapRef give WHERE [Zone] =
                ' @Zone AND [PileCapRef] = @PileCapRef, and a row must match both.
                strSQL &= " WHERE " & Join(lstConditions.ToArray, " AND ")
            End If

            '   Get data
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)
                    ' The caller's own SqlParameter objects are attached to this command and
                    ' supply the values for the placeholders built above, which is why their names
                    ' must be exactly the ones used in the WHERE text.
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)
                        '   Load records into data set
                        GetDataSet = New clsDsPileSchedule
                        da.Fill(GetDataSet, "PileSchedule")
                    End Using
                End Using

                cn.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    '   Call this function to load records
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileSchedule

        ' Combines the equality filter of GetDataSet with the ordering of the single-argument
        ' GetDataSetSort.
        Try
            Dim strSQL As String
            Dim lstConditions As New System.Collections.Generic.List(Of String)

            strSQL = "SELECT " & _
                "[PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] " & _
                "FROM [PileSchedule]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            '   Do we have WHERE conditions?
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray, " AND ")
            End If

            '   Add the ORDER BY clause
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            '   Get data
            Using cn As New SqlConnection(g_strConnectionString)
                ' BuildOrderBy has already run by this point, so an invalid order string fails
                ' before any connection is opened.
                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)
                        '   Load records into data set
                        GetDataSetSort = New clsDsPileSchedule
                        da.Fill(GetDataSetSort, "PileSchedule")
                    End Using
                End Using

                cn.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    '   Call this function to load records
    Public Overloads Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsPileSchedule

        ' Filters the same way as the ParamArray overload of GetDataSet, except that string-valued
        ' parameters are compared with LIKE.
        Try
            Dim strSQL As String
            Dim lstConditions As New System.Collections.Generic.List(Of String)

            strSQL = "SELECT " & _
                "[PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] " & _
                "FROM [PileSchedule]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TypeOf Nothing Is String is False, so a parameter with no value falls back to =,
                ' as do numbers, dates and Guids. For strings the caller supplies the wildcards: a
                ' value of "P1%" for @PileNumber gives [PileNumber] LIKE @PileNumber, which
                ' matches P1, P10 and P1A.
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            '   Do we have WHERE conditions?
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray, " AND ")
            End If

            '   Get data
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)
                    ' The parameter objects are attached unchanged, so the LIKE pattern is
                    ' whatever string the caller put in Value.
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)
                        '   Load records into data set
                        GetDataSetLike = New clsDsPileSchedule
                        da.Fill(GetDataSetLike, "PileSchedule")
                    End Using
                End Using

                cn.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    '   Call this function to load records
    Public Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileSchedule

        ' LIKE filtering as in GetDataSetLike, followed by the ORDER BY clause from BuildOrderBy.
        Try
            Dim strSQL As String
            Dim lstConditions As New System.Collections.Generic.List(Of String)

            strSQL = "SELECT " & _
                "[PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] " & _
                "FROM [PileSchedule]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' LIKE or = is chosen for each parameter separately, by the runtime type of its
                ' Value, so one call can mix pattern and exact conditions.
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            '   Do we have WHERE conditions?
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray, " AND ")
            End If

            '   Add the ORDER BY clause
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            '   Get data
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)
                        '   Load records into data set
                        GetDataSetLikeSort = New clsDsPileSchedule
                        da.Fill(GetDataSetLikeSort, "PileSchedule")
                    End Using
                End Using

                cn.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    '   Call this function to load records
    Public Overloads Shared Function GetDataSet( _
        ByVal guidPileID As Guid) As clsDsPileSchedule

        ' Loads the rows whose PileID equals guidPileID. The Guid is passed as a parameter rather
        ' than written into the SQL text.
        Try
            Dim strSQL As String

            '   Load by primary key
            strSQL = "SELECT " & _
                "[PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] " & _
                "FROM [PileSchedule] " & _
                "WHERE [PileID] = @PileID"

            '   Get data
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)
                    ' AddWithValue infers the parameter type from the Guid, so @PileID is sent as
                    ' a uniqueidentifier.
                    cm.Parameters.AddWithValue("@PileID", guidPileID)

                    Using da As New SqlDataAdapter(cm)
                        '   Load records into data set
                        GetDataSet = New clsDsPileSchedule
                        da.Fill(GetDataSet, "PileSchedule")
                    End Using
                End Using

                cn.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    '   Call this function to load records
    Public Overloads Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, ByVal guidPileID As Guid) As clsDsPileSchedule

        ' Same PileID lookup as the Guid overload of GetDataSet, with BuildOrderBy applied. The
        ' trailing space in the WHERE text separates it from ORDER BY.
        Try
            Dim strSQL As String

            '   Load by primary key
            strSQL = "SELECT " & _
                "[PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] " & _
                "FROM [PileSchedule] " & _
                "WHERE [PileID] = @PileID " & _
                "ORDER BY " & BuildOrderBy(strOrderBy)

            '   Get data
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)
                    cm.Parameters.AddWithValue("@PileID", guidPileID)

                    Using da As New SqlDataAdapter(cm)
                        '   Load records into data set
                        GetDataSetSort = New clsDsPileSchedule
                        da.Fill(GetDataSetSort, "PileSchedule")
                    End Using
                End Using

                cn.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Builds the same query as the Guid overload of GetDataSet. In the shown code the only
    ''' difference is the method name in its error message.
    ''' </summary>
    Public Shared Function GetRecord( _
        ByVal guidPileID As Guid) As clsDsPileSchedule

        Try
            Dim strSQL As String

            '   Load by primary key
            strSQL = "SELECT " & _
                "[PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] " & _
                "FROM [PileSchedule] " & _
                "WHERE [PileID] = @PileID"

            '   Get data
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)
                    cm.Parameters.AddWithValue("@PileID", guidPileID)

                    Using da As New SqlDataAdapter(cm)
                        '   Load records into data set
                        GetRecord = New clsDsPileSchedule
                        ' If no row has this PileID, the returned data set holds an empty
                        ' PileSchedule table, so callers must check the row count rather than test
                        ' for Nothing.
                        da.Fill(GetRecord, "PileSchedule")
                    End Using
                End Using

                cn.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetRecord: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

    '   Call this function to get one or more records
    Public Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsPileSchedule

        ' Equality filtering identical to the ParamArray overload of GetDataSet. Called with no
        ' parameters it returns every row, not one.
        Try
            Dim strSQL As String
            Dim lstConditions As New System.Collections.Generic.List(Of String)

            strSQL = "SELECT " & _
                "[PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] " & _
                "FROM [PileSchedule]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            '   Do we have WHERE conditions?
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray, " AND ")
            End If

            '   Get data
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)
                    ' AddRange attaches the caller's parameters in the order given. The order does
                    ' not matter, because each parameter is matched to its placeholder by name.
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)
                        '   Load records into data set
                        GetRecord = New clsDsPileSchedule
                        da.Fill(GetRecord, "PileSchedule")
                    End Using
                End Using

                cn.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetRecord: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Function

#End Region

End Class

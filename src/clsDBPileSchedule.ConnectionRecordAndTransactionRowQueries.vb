' Reads rows of the PileSchedule table over a caller-supplied SqlConnection and returns them as a
' typed data set, a typed data table or a single typed row. Every method selects the same fixed
' column list. They differ in the filter: a PileID, a PileID plus an optional sort, a WHERE clause
' built from SqlParameter names, or none. They also differ in whether the command joins a caller's
' SqlTransaction. The GetDataSet and GetRecord methods fill a new clsDsPileSchedule, GetDataTable
' fills a new clsDtPileSchedule, and the GetDataRow family fills a temporary table and hands back
' its first row or Nothing. Failures other than a thread abort leave as an ApplicationException
' with the original failure as its InnerException.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Threading

Partial Friend NotInheritable Class clsDBPileSchedule

    '===============================================================================
    '= Methods
    '===============================================================================
    ''' <summary>Gets data from the table into a data set.</summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidPileID As Guid) As clsDsPileSchedule

        ' The Try covers both building and running the query, so a failure at either stage reaches
        ' the caller with this method and table named in the message.
        Try
            ' The column list is the same in every method of this file, so each method returns
            ' rows of one shape; a column added to or dropped from the query has to be changed in
            ' every copy to keep them alike.
            Const strSELECT As String = "SELECT " & _
                    "[PileID], " & _
                    "[PileNumber], " & _
                    "[PredrillRequired], " & _
                    "[PredrillDepth], " & _
                    "[DrivingBands], " & _
                    "[FixedFreeHead], " & _
                    "[PileDiameter], " & _
                    "[WallThickness], " & _
                    "[Easting], " & _
                    "[Northing], " & _
                    "[PilingPlatformLevel], " & _
                    "[PileCutOffLevel], " & _
                    "[PileEmbedment], " & _
                    "[LevelAtUnderside], " & _
                    "[CutOffLevelAbovePlatform], " & _
                    "[Volume], " & _
                    "[MinCoatingEmbedment], " & _
                    "[MinBaseOfCoatingLevel], " & _
                    "[TensionPlugLength], " & _
                    "[RequiredTopOfSoilPlug], " & _
                    "[TipElevation], " & _
                    "[Length], " & _
                    "[CoatingLength], " & _
                    "[CreatedDate], " & _
                    "[Zone], " & _
                    "[PileCapRef], " & _
                    "[NoOfPiles], " & _
                    "[PileReInfType], " & _
                    "[AssumedTopOfPileRL], " & _
                    "[ProposedPitchedLength], " & _
                    "[PileToeRL], " & _
                    "[MaxTopPileRL], " & _
                    "[NewPileLength], " & _
                    "[PileLoad], " & _
                    "[TargetDepth], " & _
                    "[PileLayoutDrawing], " & _
                    "[ModifiedDate], " & _
                    "[IsActive] " & _
                "FROM [PileSchedule] " & _
                "WHERE [PileID] = @PileID"

            ' The PileID is sent as a parameter rather than spliced into the text; AddWithValue
            ' takes the SQL type from the Guid, giving a uniqueidentifier parameter.
            Using scSELECT As New SqlCommand(strSELECT, scConnection)
                scSELECT.Parameters.AddWithValue("@PileID", guidPileID)
                ' SqlDataAdapter.Fill opens scConnection if it is closed and closes it again
                ' afterward, but leaves an already open connection open, so the caller controls
                ' the connection's lifetime.
                Using sdaTableAdapter As New SqlDataAdapter(scSELECT)
                    Dim dsDataSet As New clsDsPileSchedule
                    ' The table name "PileSchedule" sends the rows into the data set's table of
                    ' that name. A PileID that matches nothing leaves that table empty and raises
                    ' no error. The data set is created inside the Using blocks but is returned,
                    ' so the caller owns it; only the command and the adapter are disposed here.
                    sdaTableAdapter.Fill(DirectCast(dsDataSet, DataSet), "PileSchedule")
                    Return dsDataSet
                End Using
            End Using

        Catch Particular As ThreadAbortException
            ' A ThreadAbortException is rethrown unchanged so that an aborting thread is not
            ' reported as a data error by the wrapper below.
            Throw
        Catch Generic As Exception
            ' Any other failure, such as a broken connection or a SQL error, becomes an
            ' ApplicationException whose message has the original text appended and whose
            ' InnerException keeps the original exception.
            Throw New ApplicationException( _
                    "clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & _
                    Generic.Message, Generic)
        End Try

    End Function  ' GetDataSet

    '-------------------------------------------------------------------------------
    ''' <summary>Gets data from the table into a data set.</summary>
    ''' <param name="strOrderBy">The field to sort by.</param>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidPileID As Guid) As clsDsPileSchedule

        Try
            ' strOrderBy is spliced into the SQL text because ORDER BY cannot take a parameter.
            ' Only a comma-separated list of column names, each optionally in square brackets and
            ' followed by ASC or DESC, passes, so "[Zone], [PileNumber] DESC" is accepted. Text with
            ' a quote, semicolon, dash, dot or parenthesis is rejected before any query is built.
            ' Nothing or blank text adds no ORDER BY clause. The ArgumentException is raised inside
            ' the Try, so it reaches the caller wrapped in an ApplicationException.
            If Not String.IsNullOrEmpty(If(strOrderBy, "").Trim()) AndAlso Not Regex.IsMatch(strOrderBy, _
                    "^\s*(\[[\w\s]+\]|\w+)(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\s+(ASC|DESC))?)*\s*$", _
                    RegexOptions.IgnoreCase) Then Throw New ArgumentException( _
                    "Invalid sort expression: " & strOrderBy)
            ' The ORDER BY text is appended only after the check above has let it through, so this
            ' splice must stay below that check. For example, "[Zone] DESC" yields "... WHERE
            ' [PileID] = @PileID ORDER BY [Zone] DESC". The PileID filter itself still travels as
            ' a parameter.
            Dim strSELECT As String = "SELECT " & _
                    "[PileID], " & _
                    "[PileNumber], " & _
                    "[PredrillRequired], " & _
                    "[PredrillDepth], " & _
                    "[DrivingBands], " & _
                    "[FixedFreeHead], " & _
                    "[PileDiameter], " & _
                    "[WallThickness], " & _
                    "[Easting], " & _
                    "[Northing], " & _
                    "[PilingPlatformLevel], " & _
                    "[PileCutOffLevel], " & _
                    "[PileEmbedment], " & _
                    "[LevelAtUnderside], " & _
                    "[CutOffLevelAbovePlatform], " & _
                    "[Volume], " & _
                    "[MinCoatingEmbedment], " & _
                    "[MinBaseOfCoatingLevel], " & _
                    "[TensionPlugLength], " & _
                    "[RequiredTopOfSoilPlug], " & _
                    "[TipElevation], " & _
                    "[Length], " & _
                    "[CoatingLength], " & _
                    "[CreatedDate], " & _
                    "[Zone], " & _
                    "[PileCapRef], " & _
                    "[NoOfPiles], " & _
                    "[PileReInfType], " & _
                    "[AssumedTopOfPileRL], " & _
                    "[ProposedPitchedLength], " & _
                    "[PileToeRL], " & _
                    "[MaxTopPileRL], " & _
                    "[NewPileLength], " & _
                    "[PileLoad], " & _
                    "[TargetDepth], " & _
                    "[PileLayoutDrawing], " & _
                    "[ModifiedDate], " & _
                    "[IsActive] " & _
                "FROM [PileSchedule] " & _
                "WHERE [PileID] = @PileID" & _
                If(String.IsNullOrEmpty(If(strOrderBy, "").Trim()), "", " ORDER BY " & strOrderBy)

            ' Apart from the optional ORDER BY, the command, parameter and fill are the same as in
            ' GetDataSet. With a single PileID filter, the sort only orders rows that share that
            ' PileID.
            Using scSELECT As New SqlCommand(strSELECT, scConnection)
                scSELECT.Parameters.AddWithValue("@PileID", guidPileID)
                Using sdaTableAdapter As New SqlDataAdapter(scSELECT)
                    Dim dsDataSet As New clsDsPileSchedule
                    ' A PileID with no match returns a data set whose PileSchedule table is empty,
                    ' not Nothing.
                    sdaTableAdapter.Fill(DirectCast(dsDataSet, DataSet), "PileSchedule")
                    Return dsDataSet
                End Using
            End Using

        Catch Particular As ThreadAbortException
            ' A thread abort passes through unwrapped, as in GetDataSet.
            Throw
        Catch Generic As Exception
            Throw New ApplicationException( _
                    "clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & _
                    Generic.Message, Generic)
        End Try

    End Function  ' GetDataSetSort

    '-------------------------------------------------------------------------------
    ''' <summary>Gets a single record from the table into a data set.</summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidPileID As Guid) As clsDsPileSchedule

        Try
            ' This query and the way it is run are the same as in GetDataSet, so this overload and
            ' GetDataSet return equal results for the same PileID.
            Const strSELECT As String = "SELECT " & _
                    "[PileID], " & _
                    "[PileNumber], " & _
                    "[PredrillRequired], " & _
                    "[PredrillDepth], " & _
                    "[DrivingBands], " & _
                    "[FixedFreeHead], " & _
                    "[PileDiameter], " & _
                    "[WallThickness], " & _
                    "[Easting], " & _
                    "[Northing], " & _
                    "[PilingPlatformLevel], " & _
                    "[PileCutOffLevel], " & _
                    "[PileEmbedment], " & _
                    "[LevelAtUnderside], " & _
                    "[CutOffLevelAbovePlatform], " & _
                    "[Volume], " & _
                    "[MinCoatingEmbedment], " & _
                    "[MinBaseOfCoatingLevel], " & _
                    "[TensionPlugLength], " & _
                    "[RequiredTopOfSoilPlug], " & _
                    "[TipElevation], " & _
                    "[Length], " & _
                    "[CoatingLength], " & _
                    "[CreatedDate], " & _
                    "[Zone], " & _
                    "[PileCapRef], " & _
                    "[NoOfPiles], " & _
                    "[PileReInfType], " & _
                    "[AssumedTopOfPileRL], " & _
                    "[ProposedPitchedLength], " & _
                    "[PileToeRL], " & _
                    "[MaxTopPileRL], " & _
                    "[NewPileLength], " & _
                    "[PileLoad], " & _
                    "[TargetDepth], " & _
                    "[PileLayoutDrawing], " & _
                    "[ModifiedDate], " & _
                    "[IsActive] " & _
                "FROM [PileSchedule] " & _
                "WHERE [PileID] = @PileID"

            ' Fill opens and closes a closed connection here in the same way as in GetDataSet, so
            ' no open connection is required.
            Using scSELECT As New SqlCommand(strSELECT, scConnection)
                scSELECT.Parameters.AddWithValue("@PileID", guidPileID)
                Using sdaTableAdapter As New SqlDataAdapter(scSELECT)
                    Dim dsDataSet As New clsDsPileSchedule
                    ' An unmatched PileID gives an empty table inside the returned data set, never
                    ' Nothing.
                    sdaTableAdapter.Fill(DirectCast(dsDataSet, DataSet), "PileSchedule")
                    Return dsDataSet
                End Using
            End Using

        Catch Particular As ThreadAbortException
            Throw
        Catch Generic As Exception
            Throw New ApplicationException( _
                    "clsDBPileSchedule.GetRecord: Error retrieving data from table ""PileSchedule"": " & _
                    Generic.Message, Generic)
        End Try

    End Function  ' GetRecord

    '-------------------------------------------------------------------------------
    ''' <summary>Gets record(s) from the table into a data set. The records are retrieved
    '''     based on the given where clause.</summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileSchedule

        Try
            ' Despite its prefix, sbWhere is a list of strings that collects one condition per
            ' parameter; the conditions are joined after the loop.
            Dim sbWhere As New List(Of String)
            ' The constant ends at FROM; a WHERE clause is added below only when at least one
            ' parameter is passed.
            Const strSELECT As String = "SELECT " & _
                    "[PileID], " & _
                    "[PileNumber], " & _
                    "[PredrillRequired], " & _
                    "[PredrillDepth], " & _
                    "[DrivingBands], " & _
                    "[FixedFreeHead], " & _
                    "[PileDiameter], " & _
                    "[WallThickness], " & _
                    "[Easting], " & _
                    "[Northing], " & _
                    "[PilingPlatformLevel], " & _
                    "[PileCutOffLevel], " & _
                    "[PileEmbedment], " & _
                    "[LevelAtUnderside], " & _
                    "[CutOffLevelAbovePlatform], " & _
                    "[Volume], " & _
                    "[MinCoatingEmbedment], " & _
                    "[MinBaseOfCoatingLevel], " & _
                    "[TensionPlugLength], " & _
                    "[RequiredTopOfSoilPlug], " & _
                    "[TipElevation], " & _
                    "[Length], " & _
                    "[CoatingLength], " & _
                    "[CreatedDate], " & _
                    "[Zone], " & _
                    "[PileCapRef], " & _
                    "[NoOfPiles], " & _
                    "[PileReInfType], " & _
                    "[AssumedTopOfPileRL], " & _
                    "[ProposedPitchedLength], " & _
                    "[PileToeRL], " & _
                    "[MaxTopPileRL], " & _
                    "[NewPileLength], " & _
                    "[PileLoad], " & _
                    "[TargetDepth], " & _
                    "[PileLayoutDrawing], " & _
                    "[ModifiedDate], " & _
                    "[IsActive] " & _
                "FROM [PileSchedule]"

            '-----------------------
            '- Build WHERE clause
            '-----------------------
            For Each spParam As SqlParameter In aspParams
                ' Each parameter name also serves as the column name, so it must start with "@".
                ' The check throws before any SQL is sent, and the Catch below then wraps this
                ' ApplicationException in a second one.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim("@"c) strips "@" from both ends of the name, so "@Zone" gives the condition
                ' "[Zone] = @Zone". Every condition here uses equality, so a parameter whose Value
                ' is DBNull.Value gives "[Zone] = NULL", which matches no rows under SQL Server's
                ' default ANSI_NULLS setting.
                sbWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            Dim strSql As String = strSELECT
            ' The conditions are joined with AND. For example, "@Zone" and "@IsActive" give "
            ' WHERE [Zone] = @Zone AND [IsActive] = @IsActive". With no parameters, no WHERE
            ' clause is added and every row of the table is returned.
            If sbWhere.Count > 0 Then strSql &= " WHERE " & Join(sbWhere.ToArray, " AND ")

            Using scSELECT As New SqlCommand(strSql, scConnection)
                ' The caller's own SqlParameter objects are attached to the command, so their
                ' names match the placeholders built above. AddRange throws if a parameter is
                ' already held by another command's collection.
                scSELECT.Parameters.AddRange(aspParams)
                Using sdaTableAdapter As New SqlDataAdapter(scSELECT)
                    Dim dsDataSet As New clsDsPileSchedule
                    ' The rows go into the data set's PileSchedule table, as in GetDataSet. The
                    ' data set is returned to the caller, who owns it.
                    sdaTableAdapter.Fill(DirectCast(dsDataSet, DataSet), "PileSchedule")
                    Return dsDataSet
                End Using
            End Using

        Catch Particular As ThreadAbortException
            ' Thread aborts are not wrapped, as in the other methods.
            Throw
        Catch Generic As Exception
            ' This also wraps the missing-"@" error from the loop, so the caller sees it as the
            ' InnerException of this exception.
            Throw New ApplicationException( _
                    "clsDBPileSchedule.GetRecord: Error retrieving data from table ""PileSchedule"": " & _
                    Generic.Message, Generic)
        End Try

    End Function  ' GetRecord

    '-------------------------------------------------------------------------------
    ''' <summary>Gets record(s) from the table into a data set. The records are retrieved
    '''     based on the given where clause. The trailing "%" must be supplied by the client.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileSchedule

        Try
            ' As in GetRecord, this list holds one condition per parameter, joined with AND after
            ' the loop.
            Dim sbWhere As New List(Of String)
            Const strSELECT As String = "SELECT " & _
                    "[PileID], " & _
                    "[PileNumber], " & _
                    "[PredrillRequired], " & _
                    "[PredrillDepth], " & _
                    "[DrivingBands], " & _
                    "[FixedFreeHead], " & _
                    "[PileDiameter], " & _
                    "[WallThickness], " & _
                    "[Easting], " & _
                    "[Northing], " & _
                    "[PilingPlatformLevel], " & _
                    "[PileCutOffLevel], " & _
                    "[PileEmbedment], " & _
                    "[LevelAtUnderside], " & _
                    "[CutOffLevelAbovePlatform], " & _
                    "[Volume], " & _
                    "[MinCoatingEmbedment], " & _
                    "[MinBaseOfCoatingLevel], " & _
                    "[TensionPlugLength], " & _
                    "[RequiredTopOfSoilPlug], " & _
                    "[TipElevation], " & _
                    "[Length], " & _
                    "[CoatingLength], " & _
                    "[CreatedDate], " & _
                    "[Zone], " & _
                    "[PileCapRef], " & _
                    "[NoOfPiles], " & _
                    "[PileReInfType], " & _
                    "[AssumedTopOfPileRL], " & _
                    "[ProposedPitchedLength], " & _
                    "[PileToeRL], " & _
                    "[MaxTopPileRL], " & _
                    "[NewPileLength], " & _
                    "[PileLoad], " & _
                    "[TargetDepth], " & _
                    "[PileLayoutDrawing], " & _
                    "[ModifiedDate], " & _
                    "[IsActive] " & _
                "FROM [PileSchedule]"

            '-----------------------
            '- Build WHERE clause
            '-----------------------
            For Each spParam As SqlParameter In aspParams
                ' A name without a leading "@" is rejected before any SQL is built, as in
                ' GetRecord.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The operator depends on the runtime type of each Value. A String gets LIKE, so
                ' "@PileNumber" with "P1%" gives "[PileNumber] LIKE @PileNumber" and matches P1,
                ' P10 and P1A. Without a "%" or other wildcard, the string matches only its exact
                ' text.
                If TypeOf spParam.Value Is String Then
                    sbWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Values that are not strings, such as a Guid or a Boolean, fall back to
                    ' equality, as does a Value of Nothing or DBNull. A DBNull comparison matches
                    ' no rows.
                    sbWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            Dim strSql As String = strSELECT
            ' Mixed conditions are still joined with AND. For example, a string "@Zone" and a
            ' Boolean "@IsActive" give " WHERE [Zone] LIKE @Zone AND [IsActive] = @IsActive".
            If sbWhere.Count > 0 Then strSql &= " WHERE " & Join(sbWhere.ToArray, " AND ")

            Using scSELECT As New SqlCommand(strSql, scConnection)
                ' The parameter objects are attached to the command, with the same
                ' single-collection rule as in GetRecord.
                scSELECT.Parameters.AddRange(aspParams)
                Using sdaTableAdapter As New SqlDataAdapter(scSELECT)
                    Dim dsDataSet As New clsDsPileSchedule
                    ' Zero matches give an empty PileSchedule table in the returned data set.
                    sdaTableAdapter.Fill(DirectCast(dsDataSet, DataSet), "PileSchedule")
                    Return dsDataSet
                End Using
            End Using

        Catch Particular As ThreadAbortException
            Throw
        Catch Generic As Exception
            Throw New ApplicationException( _
                    "clsDBPileSchedule.GetRecord: Error retrieving data from table ""PileSchedule"": " & _
                    Generic.Message, Generic)
        End Try

    End Function  ' GetRecordLike

    '-------------------------------------------------------------------------------
    ''' <summary>Gets a data row from the table.</summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrPileSchedule

        ' drPileSchedule stays Nothing unless the query returns at least one row, so callers must
        ' test the result for Nothing.
        Dim drPileSchedule As clsDrPileSchedule = Nothing

        Try
            ' There is no WHERE clause, so the whole table is read and only its first row is kept.
            ' Without an ORDER BY, the server decides which row comes first.
            Const strSELECT As String = "SELECT " & _
                    "[PileID], " & _
                    "[PileNumber], " & _
                    "[PredrillRequired], " & _
                    "[PredrillDepth], " & _
                    "[DrivingBands], " & _
                    "[FixedFreeHead], " & _
                    "[PileDiameter], " & _
                    "[WallThickness], " & _
                    "[Easting], " & _
                    "[Northing], " & _
                    "[PilingPlatformLevel], " & _
                    "[PileCutOffLevel], " & _
                    "[PileEmbedment], " & _
                    "[LevelAtUnderside], " & _
                    "[CutOffLevelAbovePlatform], " & _
                    "[Volume], " & _
                    "[MinCoatingEmbedment], " & _
                    "[MinBaseOfCoatingLevel], " & _
                    "[TensionPlugLength], " & _
                    "[RequiredTopOfSoilPlug], " & _
                    "[TipElevation], " & _
                    "[Length], " & _
                    "[CoatingLength], " & _
                    "[CreatedDate], " & _
                    "[Zone], " & _
                    "[PileCapRef], " & _
                    "[NoOfPiles], " & _
                    "[PileReInfType], " & _
                    "[AssumedTopOfPileRL], " & _
                    "[ProposedPitchedLength], " & _
                    "[PileToeRL], " & _
                    "[MaxTopPileRL], " & _
                    "[NewPileLength], " & _
                    "[PileLoad], " & _
                    "[TargetDepth], " & _
                    "[PileLayoutDrawing], " & _
                    "[ModifiedDate], " & _
                    "[IsActive] " & _
                "FROM [PileSchedule]"

            ' Passing stTransaction lets this read take part in the caller's transaction. When the
            ' connection has an open local transaction, SqlClient refuses to run a command whose
            ' Transaction does not match it.
            Using scSELECT As New SqlCommand(strSELECT, scConnection, stTransaction)
                Using sdaTableAdapter As New SqlDataAdapter(scSELECT)
                    ' The rows are filled into a temporary typed table; only the single row taken
                    ' from it leaves this method.
                    Using dtPileSchedule As New clsDtPileSchedule
                        sdaTableAdapter.Fill(dtPileSchedule)
                        ' DirectCast expects the typed table to hold clsDrPileSchedule rows. Any
                        ' row after the first is dropped.
                        If dtPileSchedule.Rows.Count > 0 Then drPileSchedule = DirectCast(dtPileSchedule.Rows(0), clsDrPileSchedule)
                    End Using
                End Using
            End Using

        Catch Particular As ThreadAbortException
            ' A thread abort is rethrown as is, so drPileSchedule is never returned in that case.
            Throw
        Catch Generic As Exception
            Throw New ApplicationException( _
                    "clsDBPileSchedule.GetDataRow: Error retrieving data from table ""PileSchedule"": " & _
                    Generic.Message, Generic)
        End Try

        ' The return sits after the Try, so an empty result (Nothing) and a found row both leave
        ' through this single exit.
        Return drPileSchedule

    End Function  ' GetDataRow

    '-------------------------------------------------------------------------------
    ''' <summary>Gets a data row from the table. The records are retrieved
    '''     based on the given where clause.</summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrPileSchedule

        ' The result starts as Nothing, so when no row matches the filters, the caller receives
        ' Nothing rather than an exception.
        Dim drPileSchedule As clsDrPileSchedule = Nothing

        Try
            ' Conditions are built in the same way as in GetRecord, but the query runs inside
            ' stTransaction and only one row is returned.
            Dim sbWhere As New List(Of String)
            Const strSELECT As String = "SELECT " & _
                    "[PileID], " & _
                    "[PileNumber], " & _
                    "[PredrillRequired], " & _
                    "[PredrillDepth], " & _
                    "[DrivingBands], " & _
                    "[FixedFreeHead], " & _
                    "[PileDiameter], " & _
                    "[WallThickness], " & _
                    "[Easting], " & _
                    "[Northing], " & _
                    "[PilingPlatformLevel], " & _
                    "[PileCutOffLevel], " & _
                    "[PileEmbedment], " & _
                    "[LevelAtUnderside], " & _
                    "[CutOffLevelAbovePlatform], " & _
                    "[Volume], " & _
                    "[MinCoatingEmbedment], " & _
                    "[MinBaseOfCoatingLevel], " & _
                    "[TensionPlugLength], " & _
                    "[RequiredTopOfSoilPlug], " & _
                    "[TipElevation], " & _
                    "[Length], " & _
                    "[CoatingLength], " & _
                    "[CreatedDate], " & _
                    "[Zone], " & _
                    "[PileCapRef], " & _
                    "[NoOfPiles], " & _
                    "[PileReInfType], " & _
                    "[AssumedTopOfPileRL], " & _
                    "[ProposedPitchedLength], " & _
                    "[PileToeRL], " & _
                    "[MaxTopPileRL], " & _
                    "[NewPileLength], " & _
                    "[PileLoad], " & _
                    "[TargetDepth], " & _
                    "[PileLayoutDrawing], " & _
                    "[ModifiedDate], " & _
                    "[IsActive] " & _
                "FROM [PileSchedule]"

            '-----------------------
            '- Build WHERE clause
            '-----------------------
            For Each spParam As SqlParameter In aspParams
                ' The missing-"@" check comes before any SQL is built; this error is wrapped by
                ' the Catch below.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Each parameter gives an equality condition such as "[PileNumber] = @PileNumber",
                ' using the name with its "@" trimmed.
                sbWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            Dim strSql As String = strSELECT
            ' With no parameters, there is no WHERE clause, and the first row of the whole table
            ' is returned.
            If sbWhere.Count > 0 Then strSql &= " WHERE " & Join(sbWhere.ToArray, " AND ")

            Using scSELECT As New SqlCommand(strSql, scConnection, stTransaction)
                ' The parameters go on a command bound to both the connection and stTransaction,
                ' so the filtered read sees the transaction's own uncommitted changes.
                scSELECT.Parameters.AddRange(aspParams)
                Using sdaTableAdapter As New SqlDataAdapter(scSELECT)
                    Using dtPileSchedule As New clsDtPileSchedule
                        sdaTableAdapter.Fill(dtPileSchedule)
                        ' If several rows match the conditions, only the first one the server
                        ' returns is kept; the rest are dropped with the temporary table.
                        If dtPileSchedule.Rows.Count > 0 Then drPileSchedule = DirectCast(dtPileSchedule.Rows(0), clsDrPileSchedule)
                    End Using
                End Using
            End Using

        Catch Particular As ThreadAbortException
            Throw
        Catch Generic As Exception
            Throw New ApplicationException( _
                    "clsDBPileSchedule.GetDataRow: Error retrieving data from table ""PileSchedule"": " & _
                    Generic.Message, Generic)
        End Try

        ' The caller gets Nothing when no row matched, and a clsDrPileSchedule row otherwise.
        Return drPileSchedule

    End Function  ' GetDataRow

    '-------------------------------------------------------------------------------
    ''' <summary>Gets a data row from the table. The records are retrieved
    '''     based on the given where clause. The trailing "%" must be supplied by the client.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrPileSchedule

        Dim drPileSchedule As clsDrPileSchedule = Nothing

        Try
            ' Operators are chosen per parameter in the same way as in GetRecordLike, but only the
            ' first matching row is returned.
            Dim sbWhere As New List(Of String)
            Const strSELECT As String = "SELECT " & _
                    "[PileID], " & _
                    "[PileNumber], " & _
                    "[PredrillRequired], " & _
                    "[PredrillDepth], " & _
                    "[DrivingBands], " & _
                    "[FixedFreeHead], " & _
                    "[PileDiameter], " & _
                    "[WallThickness], " & _
                    "[Easting], " & _
                    "[Northing], " & _
                    "[PilingPlatformLevel], " & _
                    "[PileCutOffLevel], " & _
                    "[PileEmbedment], " & _
                    "[LevelAtUnderside], " & _
                    "[CutOffLevelAbovePlatform], " & _
                    "[Volume], " & _
                    "[MinCoatingEmbedment], " & _
                    "[MinBaseOfCoatingLevel], " & _
                    "[TensionPlugLength], " & _
                    "[RequiredTopOfSoilPlug], " & _
                    "[TipElevation], " & _
                    "[Length], " & _
                    "[CoatingLength], " & _
                    "[CreatedDate], " & _
                    "[Zone], " & _
                    "[PileCapRef], " & _
                    "[NoOfPiles], " & _
                    "[PileReInfType], " & _
                    "[AssumedTopOfPileRL], " & _
                    "[ProposedPitchedLength], " & _
                    "[PileToeRL], " & _
                    "[MaxTopPileRL], " & _
                    "[NewPileLength], " & _
                    "[PileLoad], " & _
                    "[TargetDepth], " & _
                    "[PileLayoutDrawing], " & _
                    "[ModifiedDate], " & _
                    "[IsActive] " & _
                "FROM [PileSchedule]"

            '-----------------------
            '- Build WHERE clause
            '-----------------------
            For Each spParam As SqlParameter In aspParams
                ' The check for a leading "@" is the same as in every filtered method here.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' A String value gives LIKE, so "@PileNumber" set to "A%" returns the first row
                ' whose PileNumber begins with "A". Any other value gives equality.
                If TypeOf spParam.Value Is String Then
                    sbWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    sbWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            Dim strSql As String = strSELECT
            ' An empty ParamArray leaves out the WHERE clause, so the first row of the whole table
            ' comes back.
            If sbWhere.Count > 0 Then strSql &= " WHERE " & Join(sbWhere.ToArray, " AND ")

            Using scSELECT As New SqlCommand(strSql, scConnection, stTransaction)
                scSELECT.Parameters.AddRange(aspParams)
                Using sdaTableAdapter As New SqlDataAdapter(scSELECT)
                    Using dtPileSchedule As New clsDtPileSchedule
                        sdaTableAdapter.Fill(dtPileSchedule)
                        ' When a LIKE pattern matches many rows, only the first one the server
                        ' returns is kept; add more parameters to narrow the match.
                        If dtPileSchedule.Rows.Count > 0 Then drPileSchedule = DirectCast(dtPileSchedule.Rows(0), clsDrPileSchedule)
                    End Using
                End Using
            End Using

        Catch Particular As ThreadAbortException
            Throw
        Catch Generic As Exception
            Throw New ApplicationException( _
                    "clsDBPileSchedule.GetDataRow: Error retrieving data from table ""PileSchedule"": " & _
                    Generic.Message, Generic)
        End Try

        ' Nothing is returned when no row matches.
        Return drPileSchedule

    End Function  ' GetDataRowLike

    '-------------------------------------------------------------------------------
    ''' <summary>Gets a single data row from the table.</summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileID As Guid) As clsDrPileSchedule

        Dim drPileSchedule As clsDrPileSchedule = Nothing

        Try
            ' The query filters on PileID as in GetDataSet, but it runs inside stTransaction and
            ' yields a single row instead of a data set.
            Const strSELECT As String = "SELECT " & _
                    "[PileID], " & _
                    "[PileNumber], " & _
                    "[PredrillRequired], " & _
                    "[PredrillDepth], " & _
                    "[DrivingBands], " & _
                    "[FixedFreeHead], " & _
                    "[PileDiameter], " & _
                    "[WallThickness], " & _
                    "[Easting], " & _
                    "[Northing], " & _
                    "[PilingPlatformLevel], " & _
                    "[PileCutOffLevel], " & _
                    "[PileEmbedment], " & _
                    "[LevelAtUnderside], " & _
                    "[CutOffLevelAbovePlatform], " & _
                    "[Volume], " & _
                    "[MinCoatingEmbedment], " & _
                    "[MinBaseOfCoatingLevel], " & _
                    "[TensionPlugLength], " & _
                    "[RequiredTopOfSoilPlug], " & _
                    "[TipElevation], " & _
                    "[Length], " & _
                    "[CoatingLength], " & _
                    "[CreatedDate], " & _
                    "[Zone], " & _
                    "[PileCapRef], " & _
                    "[NoOfPiles], " & _
                    "[PileReInfType], " & _
                    "[AssumedTopOfPileRL], " & _
                    "[ProposedPitchedLength], " & _
                    "[PileToeRL], " & _
                    "[MaxTopPileRL], " & _
                    "[NewPileLength], " & _
                    "[PileLoad], " & _
                    "[TargetDepth], " & _
                    "[PileLayoutDrawing], " & _
                    "[ModifiedDate], " & _
                    "[IsActive] " & _
                "FROM [PileSchedule] " & _
                "WHERE [PileID] = @PileID"

            Using scSELECT As New SqlCommand(strSELECT, scConnection, stTransaction)
                ' A Guid with no matching row leaves drPileSchedule as Nothing; no error is raised
                ' for it.
                scSELECT.Parameters.AddWithValue("@PileID", guidPileID)
                Using sdaTableAdapter As New SqlDataAdapter(scSELECT)
                    Using dtPileSchedule As New clsDtPileSchedule
                        sdaTableAdapter.Fill(dtPileSchedule)
                        ' Only the first row is kept if more than one row shares the PileID.
                        If dtPileSchedule.Rows.Count > 0 Then drPileSchedule = DirectCast(dtPileSchedule.Rows(0), clsDrPileSchedule)
                    End Using
                End Using
            End Using

        Catch Particular As ThreadAbortException
            Throw
        Catch Generic As Exception
            Throw New ApplicationException( _
                    "clsDBPileSchedule.GetDataRow: Error retrieving data from table ""PileSchedule"": " & _
                    Generic.Message, Generic)
        End Try

        Return drPileSchedule

    End Function  ' GetDataRow

    '-------------------------------------------------------------------------------
    ''' <summary>Gets a data table from the table.</summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtPileSchedule

        Try
            ' There is no WHERE clause, so every row of PileSchedule is read inside the caller's
            ' transaction.
            Const strSELECT As String = "SELECT " & _
                    "[PileID], " & _
                    "[PileNumber], " & _
                    "[PredrillRequired], " & _
                    "[PredrillDepth], " & _
                    "[DrivingBands], " & _
                    "[FixedFreeHead], " & _
                    "[PileDiameter], " & _
                    "[WallThickness], " & _
                    "[Easting], " & _
                    "[Northing], " & _
                    "[PilingPlatformLevel], " & _
                    "[PileCutOffLevel], " & _
                    "[PileEmbedment], " & _
                    "[LevelAtUnderside], " & _
                    "[CutOffLevelAbovePlatform], " & _
                    "[Volume], " & _
                    "[MinCoatingEmbedment], " & _
                    "[MinBaseOfCoatingLevel], " & _
                    "[TensionPlugLength], " & _
                    "[RequiredTopOfSoilPlug], " & _
                    "[TipElevation], " & _
                    "[Length], " & _
                    "[CoatingLength], " & _
                    "[CreatedDate], " & _
                    "[Zone], " & _
                    "[PileCapRef], " & _
                    "[NoOfPiles], " & _
                    "[PileReInfType], " & _
                    "[AssumedTopOfPileRL], " & _
                    "[ProposedPitchedLength], " & _
                    "[PileToeRL], " & _
                    "[MaxTopPileRL], " & _
                    "[NewPileLength], " & _
                    "[PileLoad], " & _
                    "[TargetDepth], " & _
                    "[PileLayoutDrawing], " & _
                    "[ModifiedDate], " & _
                    "[IsActive] " & _
                "FROM [PileSchedule]"

            Using scSELECT As New SqlCommand(strSELECT, scConnection, stTransaction)
                Using sdaTableAdapter As New SqlDataAdapter(scSELECT)
                    ' Unlike in the GetDataRow methods, the table is created outside any Using, so
                    ' it survives the return; the caller owns it.
                    Dim dtPileSchedule As New clsDtPileSchedule
                    sdaTableAdapter.Fill(dtPileSchedule)
                    ' An empty PileSchedule table gives an empty clsDtPileSchedule, never Nothing.
                    Return dtPileSchedule
                End Using
            End Using

        Catch Particular As ThreadAbortException
            Throw
        Catch Generic As Exception
            ' Failures are wrapped with this method's name, and the original exception is kept as
            ' the InnerException.
            Throw New ApplicationException( _
                    "clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & _
                    Generic.Message, Generic)
        End Try

    End Function  ' GetDataTable

End Class

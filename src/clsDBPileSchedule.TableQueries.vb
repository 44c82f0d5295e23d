' Reads rows of the PileSchedule table through SqlClient and returns them as strongly-typed row,
' table or dataset objects. Every public method builds a SELECT over the same fixed column list
' and may add a WHERE clause, either on the PileID key or built from caller SqlParameters, and may
' add an ORDER BY. It then opens a connection from g_strConnectionString, fills a new typed
' container with a SqlDataAdapter and returns that container. Text from callers that becomes part
' of the SQL, meaning parameter names and order-by strings, is checked by the two private regex
' validators before any connection is opened. Each call opens and disposes its own connection,
' command and adapter. Any failure except ThreadAbortException is rethrown as an
' ApplicationException whose message names the method and the table.
Option Strict On
Option Explicit On
Option Infer Off

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPileSchedule

#Region "Public Methods - Strongly-Typed DataRow Methods"

#Region "Select Methods"

    ''' <summary>
    ''' Returns a strongly-typed clsDrPileSchedule object for the first row returned in the Select
    ''' </summary>
    ''' <param name="guidPileID">PileID value used to retrieve data</param>
    ''' <returns>clsDrPileSchedule with data or Nothing</returns>  
    Public Shared Function GetDataRow(ByVal guidPileID As System.Guid) As clsDBPileSchedule.clsDrPileSchedule

        ' Starts as Nothing, so a PileID that matches no record returns Nothing rather than an
        ' empty row object, and callers must test for Nothing.
        Dim drData As clsDrPileSchedule = Nothing
        Dim strSQL As String

        ' The column list is written out in full, and the same list is repeated in every query in
        ' this file, so a column added to or renamed in PileSchedule has to be changed in each
        ' copy before every method returns it.
        strSQL = _
            "SELECT " & _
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

        ' Everything inside, including opening the connection and running the query, is covered by
        ' the two Catch clauses below.
        Try

            ' Each call opens its own connection from g_strConnectionString. The nested Using
            ' blocks dispose the command, the adapter and the connection even when Fill throws.
            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    ' AddWithValue infers SqlDbType.UniqueIdentifier from the Guid, so the key
                    ' travels as a typed parameter and is never spliced into the SQL text.
                    sqlComm.Parameters.AddWithValue("@PileID", guidPileID)

                    Using sdaAdapter As New SqlDataAdapter(sqlComm)

                        ' The typed table is disposed when this block ends, yet the row taken from
                        ' it is what the method hands back to the caller.
                        Using dtData As New clsDtPileSchedule

                            ' Fill runs the SELECT and adds one row per returned record. When
                            ' nothing matches, the table stays empty and no exception is raised,
                            ' which leaves drData as Nothing.
                            sdaAdapter.Fill(dtData)
                            If dtData.Rows.Count > 0 Then

                                ' DirectCast is required because Option Strict is on. It relies on
                                ' the typed table creating clsDrPileSchedule rows; otherwise an
                                ' InvalidCastException is raised and wrapped by the catch below.
                                ' If several records shared the PileID, only the first is kept.
                                drData = DirectCast(dtData.Rows(0), clsDrPileSchedule)
                            End If

                        End Using

                    End Using

                End Using

                ' If an exception skips this Close, leaving the Using block still closes the
                ' connection.
                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Pass the ThreadAbortException on unchanged
            Throw

        Catch ex As Exception
            ' Wraps every other exception so callers deal with a single ApplicationException type.
            ' Its message starts with the method and table name and its InnerException keeps the
            ' original error and stack. The ThreadAbortException clause comes first, so an
            ' aborting thread is not turned into an ordinary application error.
            Throw New ApplicationException("clsDBPileSchedule.GetDataRow: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)

        End Try

        ' Reached only when no exception escaped. It returns either the first matching row or
        ' Nothing.
        Return drData

    End Function

#End Region

#End Region

#Region "Public Methods - Strongly-Typed DataTable Methods"

#Region "Select Methods"

    ''' <summary>
    ''' Returns a strongly-typed clsDtPileSchedule object containing all objects
    ''' </summary>
    ''' <returns>clsDtPileSchedule populated with data</returns>
    Public Shared Overloads Function GetDataTable() As clsDBPileSchedule.clsDtPileSchedule

        ' Assigned only inside the Try. Any failure leaves the method through a Throw, so the
        ' Return below runs only after the table has been created and filled.
        Dim dtData As clsDtPileSchedule
        Dim strSQL As String

        ' Has no WHERE clause, so every row of PileSchedule is loaded. That includes rows whose
        ' IsActive is false; filtering is left to the caller or to the parameter overloads.
        strSQL = _
            "SELECT " & _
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

        Try

            Using sqlConn As New SqlConnection(g_strConnectionString)

                ' Opened explicitly before Fill. Fill leaves an already open connection open, and
                ' the enclosing Using releases it afterwards.
                sqlConn.Open()

                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    Using sdaAdapter As New SqlDataAdapter(sqlComm)

                        ' A new table is created on each call, so results from separate calls
                        ' never share rows.
                        dtData = New clsDtPileSchedule

                        ' Without an ORDER BY, rows arrive in whatever order the server returns
                        ' them. GetDataTableSort gives a defined order.
                        sdaAdapter.Fill(dtData)

                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Pass the ThreadAbortException on unchanged
            Throw

        Catch ex As Exception
            ' Uses the same wrapping as GetDataRow, with this method's name at the front of the
            ' message.
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)

        End Try

        ' Returns a table with zero rows, not Nothing, when PileSchedule is empty.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a sorted, strongly-typed clsDtPileSchedule object containing all objects
    ''' </summary>
    ''' <param name="strOrderBy">string containing field and sort order for Order By</param>
    ''' <returns>clsDtPileSchedule populated with data</returns>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String) As clsDBPileSchedule.clsDtPileSchedule

        Dim dtData As clsDtPileSchedule
        Dim strSQL As String

        ' strOrderBy is concatenated into the text here, before it is checked. The check inside
        ' the Try still runs before any connection opens, so a rejected value never reaches the
        ' server.
        strSQL = _
            "SELECT " & _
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
            "ORDER BY " & strOrderBy

        Try

            ' Throws for anything beyond column names with optional ASC or DESC. The catch below
            ' rewraps it, so for "LEN(Zone)" the caller sees a message ending in "Invalid Order
            ' By: LEN(Zone)", and the validator's exception sits in InnerException.
            ValidatePileScheduleOrderBy(strOrderBy)

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    Using sdaAdapter As New SqlDataAdapter(sqlComm)

                        dtData = New clsDtPileSchedule

                        ' Rows come back in the order the validated clause gives. For example,
                        ' "Zone, PileNumber DESC" sorts by Zone ascending and then by PileNumber
                        ' descending within each zone.
                        sdaAdapter.Fill(dtData)

                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Pass the ThreadAbortException on unchanged
            Throw

        Catch ex As Exception
            ' Validation failures also end up here, so a rejected strOrderBy surfaces as an
            ' ApplicationException like any database error.
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)

        End Try

        ' Returns an empty table, not Nothing, when no rows exist.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a strongly-typed clsDtPileSchedule object containing all objects
    ''' </summary>
    ''' <param name="aspParams">Array of SqlParameters used to Select data</param>
    ''' <returns>clsDtPileSchedule populated with data</returns>
    Public Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDBPileSchedule.clsDtPileSchedule

        Dim dtData As clsDtPileSchedule
        ' Holds one condition per parameter. The conditions are joined with AND below, so a row is
        ' returned only if it satisfies all of them.
        Dim slWhere As New List(Of String)
        Dim strSQL As String

        Try

            ' Unlike the key-based methods, the SQL is built inside the Try, so errors raised by
            ' the parameter loop are wrapped as well.
            strSQL = _
                "SELECT " & _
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

            ' Called with no arguments, the ParamArray is an empty array. The loop then does not
            ' run and no WHERE is added, giving the same rows as GetDataTable(). Each name does
            ' double duty: without its '@' it is the column name, and with it the placeholder, so
            ' every parameter must be named after a PileSchedule column.
            For iParam As Integer = 0 To aspParams.Length - 1

                ' Gives a more specific message for a missing '@'. The regex check below would
                ' reject such a name as well.
                If Not aspParams(iParam).ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParams(iParam).ParameterName)
                End If

                ' The name is spliced into the SQL text, so it must be '@' followed only by word
                ' characters. Names such as "@Pile Number" or "@Zone]" are rejected before any
                ' connection opens.
                ValidatePileScheduleParameterName(aspParams(iParam).ParameterName)

                ' Trim('@'c) strips the '@' to get the column, so "@PileNumber" yields
                ' "[PileNumber] = @PileNumber". The validation above leaves no other '@' for Trim
                ' to remove.
                slWhere.Add("[" & aspParams(iParam).ParameterName.Trim("@"c) & "] = " & aspParams(iParam).ParameterName)
            Next

            If slWhere.Count > 0 Then
                ' Two parameters @Zone and @IsActive give " WHERE [Zone] = @Zone AND [IsActive] =
                ' @IsActive". The leading space keeps it apart from "FROM [PileSchedule]".
                strSQL &= " WHERE " & Join(slWhere.ToArray, " AND ")
            End If

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    ' Attaches the caller's own SqlParameter objects, so their Value and SqlDbType
                    ' are sent as set. ADO.NET refuses a parameter already held by another
                    ' command's collection, and that failure comes back as the wrapped exception.
                    sqlComm.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(sqlComm)

                        dtData = New clsDtPileSchedule

                        ' A parameter named after a column that PileSchedule lacks passes the
                        ' regex. The mismatch shows up only here, as a server error wrapped by the
                        ' catch below.
                        sdaAdapter.Fill(dtData)

                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Pass the ThreadAbortException on unchanged
            Throw

        Catch ex As Exception
            ' Validation errors from the loop above are wrapped here too, so an unprefixed or
            ' malformed parameter name reaches the caller as an ApplicationException.
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)

        End Try

        ' An empty table means no row met every condition.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a sorted, strongly-typed clsDtPileSchedule object containing all objects
    ''' </summary>
    ''' <param name="strOrderBy">string containing field and sort order for Order By</param>
    ''' <param name="aspParams">Array of SqlParameters used to Select data</param>
    ''' <returns>clsDtPileSchedule populated with data</returns>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As SqlParameter) As clsDBPileSchedule.clsDtPileSchedule

        Dim dtData As clsDtPileSchedule
        Dim slWhere As New List(Of String)
        Dim strSQL As String

        Try

            strSQL = _
                "SELECT " & _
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

            ' Builds the WHERE clause the same way as GetDataTable(ParamArray): each name is
            ' checked and becomes "[Column] = @Column".
            For iParam As Integer = 0 To aspParams.Length - 1

                If Not aspParams(iParam).ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParams(iParam).ParameterName)
                End If

                ValidatePileScheduleParameterName(aspParams(iParam).ParameterName)

                slWhere.Add("[" & aspParams(iParam).ParameterName.Trim("@"c) & "] = " & aspParams(iParam).ParameterName)
            Next

            If slWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(slWhere.ToArray, " AND ")
            End If

            ' Checked after the WHERE clause is built but still before the connection opens.
            ' strOrderBy is the first argument because a ParamArray must be the last parameter.
            ValidatePileScheduleOrderBy(strOrderBy)

            ' Appended after any WHERE clause because SQL requires that order, e.g. "... WHERE
            ' [Zone] = @Zone ORDER BY PileNumber". With no parameters the clause follows FROM
            ' directly.
            strSQL &= " ORDER BY " & strOrderBy

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    ' Only the WHERE values travel as parameters. The ORDER BY columns are plain
                    ' text in the statement, which is why they go through the regex check.
                    sqlComm.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(sqlComm)

                        dtData = New clsDtPileSchedule

                        sdaAdapter.Fill(dtData)

                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Pass the ThreadAbortException on unchanged
            Throw

        Catch ex As Exception
            ' Wraps order-by rejections, parameter-name rejections and database errors alike.
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)

        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Returns a strongly-typed clsDtPileSchedule object containing all objects
    ''' </summary>
    ''' <param name="aspParams">Array of SqlParameters used to Select data</param>
    ''' <remarks>The WHERE clause will use a SQL LIKE operator for String data type parameters</remarks>
    ''' <returns>clsDtPileSchedule populated with data</returns>
    Public Shared Overloads Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDBPileSchedule.clsDtPileSchedule

        Dim dtData As clsDtPileSchedule
        Dim slWhere As New List(Of String)
        Dim strSQL As String

        Try

            strSQL = _
                "SELECT " & _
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

            ' Applies the same name checks as the equality overload; only the operator chosen
            ' below differs.
            For iParam As Integer = 0 To aspParams.Length - 1

                If Not aspParams(iParam).ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParams(iParam).ParameterName)
                End If

                ValidatePileScheduleParameterName(aspParams(iParam).ParameterName)

                ' Chooses the operator from the runtime type of Value, not from SqlDbType. A
                ' String value gives LIKE, so '%' and '_' inside it act as wildcards: @PileNumber
                ' set to "P1%" matches P1, P10 and P1A. A String without wildcards behaves much
                ' like equality.
                If TypeOf aspParams(iParam).Value Is String Then
                    slWhere.Add("[" & aspParams(iParam).ParameterName.Trim("@"c) & "] LIKE " & aspParams(iParam).ParameterName)
                Else
                    ' Guid, numeric, date and Boolean values take '=', and so do Nothing and
                    ' DBNull, because none of them is a String.
                    slWhere.Add("[" & aspParams(iParam).ParameterName.Trim("@"c) & "] = " & aspParams(iParam).ParameterName)
                End If
            Next

            If slWhere.Count > 0 Then
                ' For example, @PileCapRef with "PC%" and @IsActive with True give " WHERE
                ' [PileCapRef] LIKE @PileCapRef AND [IsActive] = @IsActive".
                strSQL &= " WHERE " & Join(slWhere.ToArray, " AND ")
            End If

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    ' The wildcard characters stay inside the parameter value; only the LIKE
                    ' keyword is written into the statement text.
                    sqlComm.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(sqlComm)

                        dtData = New clsDtPileSchedule

                        ' Returns every row whose string columns match their patterns and whose
                        ' other columns equal the given values.
                        sdaAdapter.Fill(dtData)

                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Pass the ThreadAbortException on unchanged
            Throw

        Catch ex As Exception
            ' Wraps errors exactly as the other table methods do.
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)

        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Returns a sorted, strongly-typed clsDtPileSchedule object containing all objects
    ''' </summary>
    ''' <param name="strOrderBy">string containing field and sort order for Order By</param>
    ''' <param name="aspParams">Array of SqlParameters used to Select data</param>
    ''' <remarks>The WHERE clause will use a SQL LIKE operator for String data type parameters</remarks>
    ''' <returns>clsDtPileSchedule populated with data</returns>
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As SqlParameter) As clsDBPileSchedule.clsDtPileSchedule

        Dim dtData As clsDtPileSchedule
        Dim slWhere As New List(Of String)
        Dim strSQL As String

        Try

            strSQL = _
                "SELECT " & _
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

            ' Repeats the pattern loop from GetDataTableLike, so changes to operator choice must
            ' be made in both methods.
            For iParam As Integer = 0 To aspParams.Length - 1

                If Not aspParams(iParam).ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParams(iParam).ParameterName)
                End If

                ValidatePileScheduleParameterName(aspParams(iParam).ParameterName)

                ' The same rule applies here: a String Value gives LIKE and any other value gives
                ' '='. A caller who needs an exact string match should use GetDataTableSort with
                ' parameters instead.
                If TypeOf aspParams(iParam).Value Is String Then
                    slWhere.Add("[" & aspParams(iParam).ParameterName.Trim("@"c) & "] LIKE " & aspParams(iParam).ParameterName)
                Else
                    slWhere.Add("[" & aspParams(iParam).ParameterName.Trim("@"c) & "] = " & aspParams(iParam).ParameterName)
                End If
            Next

            If slWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(slWhere.ToArray, " AND ")
            End If

            ' The sort text is validated only after the WHERE clause is assembled, yet before the
            ' connection opens, so a rejected order never costs a round trip.
            ValidatePileScheduleOrderBy(strOrderBy)

            ' For example, "... WHERE [PileNumber] LIKE @PileNumber ORDER BY [PileNumber] ASC".
            strSQL &= " ORDER BY " & strOrderBy

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    ' The parameter collection receives the caller's objects, including their
                    ' string patterns, without change.
                    sqlComm.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(sqlComm)

                        dtData = New clsDtPileSchedule

                        ' Fills a new table, sorted by the validated order-by text and filtered by
                        ' all conditions.
                        sdaAdapter.Fill(dtData)

                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Pass the ThreadAbortException on unchanged
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)

        End Try

        Return dtData

    End Function

#End Region

#Region "Select Methods By Primary Key Constraint"

    ''' <summary>
    ''' Returns a strongly-typed clsDtPileSchedule object containing all objects
    ''' </summary>
    ''' <param name="guidPileID">PileID value used to retrieve data</param>
    ''' <returns>clsDtPileSchedule populated with data</returns>
    Public Shared Overloads Function GetDataTable(ByVal guidPileID As System.Guid) As clsDBPileSchedule.clsDtPileSchedule

        ' Unlike GetDataRow, this returns the whole typed table, which is empty when no record has
        ' this PileID, so callers never receive Nothing.
        Dim dtData As clsDtPileSchedule
        Dim strSQL As String

        strSQL = _
            "SELECT " & _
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

        Try

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    ' The Guid is sent as a UniqueIdentifier parameter, as in GetDataRow.
                    sqlComm.Parameters.AddWithValue("@PileID", guidPileID)

                    Using sdaAdapter As New SqlDataAdapter(sqlComm)

                        ' A new table is created for each call, so rows from earlier calls are
                        ' never mixed in.
                        dtData = New clsDtPileSchedule

                        sdaAdapter.Fill(dtData)

                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Pass the ThreadAbortException on unchanged
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)

        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Returns a sorted, strongly-typed clsDtPileSchedule object containing all objects
    ''' </summary>
    ''' <param name="strOrderBy">string containing field and sort order for Order By</param>
    ''' <param name="guidPileID">PileID value used to retrieve data</param>
    ''' <returns>clsDtPileSchedule populated with data</returns>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
        ByVal guidPileID As System.Guid) As clsDBPileSchedule.clsDtPileSchedule

        Dim dtData As clsDtPileSchedule
        Dim strSQL As String

        ' With a single PileID, the ORDER BY affects the result only when several records share
        ' that key. The text is still validated before use.
        strSQL = _
            "SELECT " & _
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
            "WHERE [PileID] = @PileID " & _
            "ORDER BY " & strOrderBy

        Try

            ' Runs before the connection opens, so an invalid order-by text fails without
            ' contacting the server.
            ValidatePileScheduleOrderBy(strOrderBy)

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    ' The key is bound here, after the ORDER BY has passed validation.
                    sqlComm.Parameters.AddWithValue("@PileID", guidPileID)

                    Using sdaAdapter As New SqlDataAdapter(sqlComm)

                        dtData = New clsDtPileSchedule

                        sdaAdapter.Fill(dtData)

                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Pass the ThreadAbortException on unchanged
            Throw

        Catch ex As Exception
            ' The wrapped message includes the validator's text when the order-by was rejected.
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)

        End Try

        Return dtData

    End Function

#End Region

#End Region

#Region "Public Methods - Strongly-Typed DataSet Methods"

#Region "Select Methods"

    ''' <summary>
    ''' Returns a strongly-typed clsDsPileSchedule object containing all records
    ''' </summary>
    ''' <returns>clsDsPileSchedule populated with data</returns>  
    Public Shared Overloads Function GetDataSet() As clsDsPileSchedule

        ' Assigned only inside the Try. As in the table methods, a failure throws instead of
        ' returning.
        Dim dsData As clsDsPileSchedule
        Dim strSQL As String

        ' Has no WHERE or ORDER BY, so the dataset receives every record in server order.
        strSQL = _
            "SELECT " & _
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

        Try

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlComm As New SqlCommand(strSQL, sqlConn)

                    Using sdaAdapter As New SqlDataAdapter(sqlComm)

                        ' A new typed dataset is created for each call.
                        dsData = New clsDsPileSchedule

                        ' Passing "PileSchedule" makes Fill put the rows into the dataset table of
                        ' that name, creating the table if the dataset has none.
                        sdaAdapter.Fill(dsData, "PileSchedule")

                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Pass the ThreadAbortException on unchanged
            Throw

        Catch ex As Exception
            ' Uses this method's own name in the message, so dataset failures can be told apart
            ' from table failures.
            Throw New ApplicationException("clsDBPileSchedule.GetDataSet: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)

        End Try

        ' Returns the dataset even when its PileSchedule table has no rows.
        Return dsData

    End Function

#End Region

#End Region

#Region "Private Methods - Validation"

    ''' <summary>
    ''' Ensures an Order By string holds only column names with optional ASC or DESC
    ''' </summary>
    ''' <param name="strOrderBy">string containing field and sort order for Order By</param>
    Private Shared Sub ValidatePileScheduleOrderBy(ByVal strOrderBy As String)

        ' Accepts a comma-separated list of terms. Each term is one or more dot-separated names,
        ' each optionally in square brackets, followed by an optional ASC or DESC in any letter
        ' case. "[Zone] asc, dbo.PileNumber DESC" passes. "LEN(Zone)", "Zone DESCENDING", an empty
        ' string and Nothing all fail. Digits count as word characters, so a bare column position
        ' such as "2" also passes.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, _
            "^\s*\[?\w+\]?(\.\[?\w+\]?)*(\s+(ASC|DESC))?(\s*,\s*\[?\w+\]?(\.\[?\w+\]?)*(\s+(ASC|DESC))?)*\s*$", _
            RegexOptions.IgnoreCase) Then
            ' Thrown inside each caller's Try, so it always reaches the caller wrapped in the
            ' caller's own ApplicationException.
            Throw New ApplicationException("Invalid Order By: " & strOrderBy)
        End If

    End Sub

    ''' <summary>
    ''' Ensures a parameter name holds only a leading '@' and word characters
    ''' </summary>
    ''' <param name="strParameterName">Name of the SqlParameter</param>
    Private Shared Sub ValidatePileScheduleParameterName(ByVal strParameterName As String)

        ' Requires exactly one leading '@' followed by one or more letters, digits or underscores.
        ' "@TipElevation" passes, while "@", "@Tip Elevation" and "@@Zone" fail.
        If Not Regex.IsMatch(strParameterName, "^@\w+$") Then
            ' Raised inside the caller's loop, before any SQL is run, and wrapped by that caller's
            ' catch.
            Throw New ApplicationException("Invalid parameter name. Parameter: " & strParameterName)
        End If

    End Sub

#End Region

End Class

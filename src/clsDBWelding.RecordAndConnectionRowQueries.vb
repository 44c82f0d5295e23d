' Loads rows of the Welding table into the typed containers clsDsWelding, clsDtWelding and
' clsDrWelding, always selecting the same fixed column list. Filtered queries turn each
' SqlParameter into a condition on the column named like the parameter without its '@'. They join
' the conditions with AND and attach the caller's parameter objects to the command, so values
' travel as parameters rather than as SQL text. The dataset methods open and close their own
' connection from g_strConnectionString, while the row and table methods run on a connection the
' caller passes in and never call Open or Close on it. Every failure except a thread abort reaches
' the caller as an ApplicationException naming the method and table, with the original kept as its
' inner exception.
Partial Friend NotInheritable Class clsDBWelding

#Region "Methods - Static - Public - Get - DataSet"

    Public Shared Overloads Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsWelding

        ' Everything below, including the parameter-name check, runs inside this Try. The
        ' ApplicationException thrown for a bad name is therefore caught by the general handler
        ' and comes back wrapped, with its message prefixed by the method and table text.
        Try

            ' Collects one "[Column] = @Column" condition per parameter, in the order the
            ' parameters were passed.
            Dim strParams As New List(Of String)

            ' This column list fixes the shape filled into the dataset. A column named here that
            ' does not exist in Welding makes the server reject the statement, and that error is
            ' wrapped like any other.
            Dim strSQL As String = "SELECT [WeldingID]" & _
                                                ", [PileNumber]" & _
                                                ", [PipeNumber]" & _
                                                ", [LocationID]" & _
                                                ", [IsVerticalitySquare]" & _
                                                ", [IsSunny]" & _
                                                ", [IsOvercast]" & _
                                                ", [IsCold]" & _
                                                ", [IsWet]" & _
                                                ", [IsRaining]" & _
                                                ", [IsCleanWithBrush]" & _
                                                ", [IsCleanUseGrinder]" & _
                                                ", [IsSandBlast]" & _
                                                ", [IsPreheat]" & _
                                                ", [IsOther]" & _
                                                ", [PileSurfaceOther]" & _
                                                ", [WeldProcedure]" & _
                                                ", [WelderName]" & _
                                                ", [WeldDescription]" & _
                                                ", [WeldVisuallyInspected]" & _
                                                ", [WeldMeetInspection]" & _
                                                ", [InspectionComment]" & _
                                                ", [StartDate]" & _
                                                ", [WelderSignature]" & _
                                                ", [WelderSignDate]" & _
                                                ", [InspectorSignature]" & _
                                                ", [InspectorSignDate]" & _
                                                ", [CreatedDate]" & _
                                                ", [ModifiedDate]" & _
                                                ", [WeldBatchNo]" & _
                                                ", [WeldVerticalityH]" & _
                                                ", [WeldVerticalityV]" & _
                                                ", [WeldWithInToleranceH]" & _
                                                ", [WeldWithInToleranceV]" & _
                                                ", [SpliceVerticalityH]" & _
                                                ", [SpliceVerticalityV]" & _
                                                ", [SpliceWithInToleranceH]" & _
                                                ", [SpliceWithInToleranceV]" & _
                                                ", [IsWeldInspected]" & _
                                                ", [PipeExtensionID]" & _
                                                ", [PileLength]" & _
                                                ", [PileDiameter]" & _
                                            " FROM [Welding]"

            ' The column is taken from the parameter's own name. A name that is not a real column
            ' therefore fails at Fill time on the server, not in this loop.
            For Each spParam As SqlClient.SqlParameter In aspParams

                ' Rejects names such as "PileNumber" up front, because the name itself is written
                ' into the SQL as the placeholder. Without the '@' it would read as a column
                ' reference instead of a parameter.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Trim removes '@' from both ends of the name, so "@PileNumber" yields
                ' "[PileNumber] = @PileNumber". A DBNull.Value makes this an equality test against
                ' NULL, which SQL does not count as true, so such a condition matches no rows.
                strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' With parameters @PileNumber and @LocationID this appends " WHERE [PileNumber] =
            ' @PileNumber AND [LocationID] = @LocationID". With no parameters nothing is appended
            ' and the whole table is returned.
            If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")

            ' The connection comes from the shared g_strConnectionString and belongs to this call
            ' alone. The Using block disposes it on every exit path, including when Open or Fill
            ' throws.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Opened here so the adapter finds it already open and leaves it that way until
                ' the Close below.
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' AddRange attaches the caller's SqlParameter objects themselves. A
                    ' SqlParameter can belong to only one parameter collection at a time, so
                    ' passing the same objects to a later call raises an error, which arrives
                    ' wrapped. Build fresh parameters for each call.
                    scCommand.Parameters.AddRange(aspParams)

                    ' The adapter runs scCommand as its select command when filling.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' A new dataset is created for each call and handed to the caller. Fill
                        ' adds the rows to its table named "Welding".
                        GetRecord = New clsDsWelding

                        'Fill the data set with the selected records
                        sdaAdapter.Fill(GetRecord, "Welding")

                    End Using

                End Using

                ' Runs once the dataset holds all rows; the filled data stays usable after the
                ' connection is gone.
                scConnection.Close()

            End Using

        Catch eX As Threading.ThreadAbortException

            ' Caught ahead of the general handler so a thread abort passes up as it is instead of
            ' being wrapped in an ApplicationException.
            Throw

        Catch eX As Exception

            ' Wraps every other failure, whether connection, SQL or parameter name, keeping the
            ' original as InnerException and its message in the text.
            Throw New ApplicationException("clsDBWelding.GetRecord: Error retrieving data from table ""Welding"": " & eX.Message, eX)

        End Try

    End Function

   Public Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsWelding

        ' As in GetRecord, a bad parameter name thrown inside this Try is rewrapped by the general
        ' handler below.
        Try

            ' Holds one condition per parameter, either LIKE or equality depending on the type of
            ' the value.
            Dim strParams As New List(Of String)

            ' Same column list as every other method here; keeping the lists identical keeps the
            ' filled dataset the same shape whichever method loaded it.
            Dim strSQL As String = "SELECT [WeldingID]" & _
                                                ", [PileNumber]" & _
                                                ", [PipeNumber]" & _
                                                ", [LocationID]" & _
                                                ", [IsVerticalitySquare]" & _
                                                ", [IsSunny]" & _
                                                ", [IsOvercast]" & _
                                                ", [IsCold]" & _
                                                ", [IsWet]" & _
                                                ", [IsRaining]" & _
                                                ", [IsCleanWithBrush]" & _
                                                ", [IsCleanUseGrinder]" & _
                                                ", [IsSandBlast]" & _
                                                ", [IsPreheat]" & _
                                                ", [IsOther]" & _
                                                ", [PileSurfaceOther]" & _
                                                ", [WeldProcedure]" & _
                                                ", [WelderName]" & _
                                                ", [WeldDescription]" & _
                                                ", [WeldVisuallyInspected]" & _
                                                ", [WeldMeetInspection]" & _
                                                ", [InspectionComment]" & _
                                                ", [StartDate]" & _
                                                ", [WelderSignature]" & _
                                                ", [WelderSignDate]" & _
                                                ", [InspectorSignature]" & _
                                                ", [InspectorSignDate]" & _
                                                ", [CreatedDate]" & _
                                                ", [ModifiedDate]" & _
                                                ", [WeldBatchNo]" & _
                                                ", [WeldVerticalityH]" & _
                                                ", [WeldVerticalityV]" & _
                                                ", [WeldWithInToleranceH]" & _
                                                ", [WeldWithInToleranceV]" & _
                                                ", [SpliceVerticalityH]" & _
                                                ", [SpliceVerticalityV]" & _
                                                ", [SpliceWithInToleranceH]" & _
                                                ", [SpliceWithInToleranceV]" & _
                                                ", [IsWeldInspected]" & _
                                                ", [PipeExtensionID]" & _
                                                ", [PileLength]" & _
                                                ", [PileDiameter]" & _
                                            " FROM [Welding]"

            ' The order of the parameters becomes the order of the AND conditions.
            For Each spParam As SqlClient.SqlParameter In aspParams

                ' Needed because the condition reuses the name as its placeholder.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' The choice rests only on the run-time type of Value. DBNull.Value and Nothing
                ' are not String and take the equality branch. A string with no wildcard still
                ' matches only that text, but any '%', '_' or '[' inside it acts as a pattern
                ' character.
                If TypeOf spParam.Value Is String Then
                    ' For "@WeldProcedure" with value "%TIG%" this adds "[WeldProcedure] LIKE
                    ' @WeldProcedure", matching any procedure containing that text.
                    strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' A Guid value for "@LocationID" adds "[LocationID] = @LocationID".
                    strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            ' With @PileNumber "P1%" and @IsWeldInspected True this appends " WHERE [PileNumber]
            ' LIKE @PileNumber AND [IsWeldInspected] = @IsWeldInspected".
            If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")

            ' A private connection from g_strConnectionString, disposed on every exit path.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                ' Opened before Fill, so the adapter uses the connection as it finds it.
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' The caller's parameter objects stay tied to this command's collection, so
                    ' new ones are needed for each call.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' A fresh dataset per call. On failure nothing is returned, because the
                        ' wrapped exception propagates instead.
                        GetRecordLike = New clsDsWelding

                        'Fill the data set with the selected records
                        sdaAdapter.Fill(GetRecordLike, "Welding")

                    End Using

                End Using

                ' Runs once the dataset holds all matching rows; the data stays usable without the
                ' connection.
                scConnection.Close()

            End Using

        Catch eX As Threading.ThreadAbortException

            ' Thread aborts pass through unwrapped.
            Throw

        Catch eX As Exception

            ' Wraps every other failure, with the original kept as the inner exception.
            Throw New ApplicationException("clsDBWelding.GetRecord: Error retrieving data from table ""Welding"": " & eX.Message, eX)

        End Try

    End Function

#End Region

#Region "Methods - Static - Public - GetRow - DataRow"

    ''' <summary>
    ''' Returns the first row of an unfiltered select over the whole Welding table, or Nothing when
    ''' the table is empty. No ORDER BY is sent, so the server decides which row comes first. The
    ''' caller owns scConnection: Fill opens it if it is closed and closes it again afterwards, and
    ''' leaves an already open connection open.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As clsDrWelding

        ' Stays Nothing unless the table has at least one row, which is how an empty table is
        ' reported.
        Dim drResult As clsDrWelding = Nothing

        ' Any failure inside, including an unusable connection, is wrapped by the handler below.
        Try

            'Build the SQL statement
            Dim strSQL As String = "SELECT [WeldingID]" & _
                                                ", [PileNumber]" & _
                                                ", [PipeNumber]" & _
                                                ", [LocationID]" & _
                                                ", [IsVerticalitySquare]" & _
                                                ", [IsSunny]" & _
                                                ", [IsOvercast]" & _
                                                ", [IsCold]" & _
                                                ", [IsWet]" & _
                                                ", [IsRaining]" & _
                                                ", [IsCleanWithBrush]" & _
                                                ", [IsCleanUseGrinder]" & _
                                                ", [IsSandBlast]" & _
                                                ", [IsPreheat]" & _
                                                ", [IsOther]" & _
                                                ", [PileSurfaceOther]" & _
                                                ", [WeldProcedure]" & _
                                                ", [WelderName]" & _
                                                ", [WeldDescription]" & _
                                                ", [WeldVisuallyInspected]" & _
                                                ", [WeldMeetInspection]" & _
                                                ", [InspectionComment]" & _
                                                ", [StartDate]" & _
                                                ", [WelderSignature]" & _
                                                ", [WelderSignDate]" & _
                                                ", [InspectorSignature]" & _
                                                ", [InspectorSignDate]" & _
                                                ", [CreatedDate]" & _
                                                ", [ModifiedDate]" & _
                                                ", [WeldBatchNo]" & _
                                                ", [WeldVerticalityH]" & _
                                                ", [WeldVerticalityV]" & _
                                                ", [WeldWithInToleranceH]" & _
                                                ", [WeldWithInToleranceV]" & _
                                                ", [SpliceVerticalityH]" & _
                                                ", [SpliceVerticalityV]" & _
                                                ", [SpliceWithInToleranceH]" & _
                                                ", [SpliceWithInToleranceV]" & _
                                                ", [IsWeldInspected]" & _
                                                ", [PipeExtensionID]" & _
                                                ", [PileLength]" & _
                                                ", [PileDiameter]" & _
                                            " FROM [Welding]"

            'Create a new command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Create a new data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Create a new data table
                    Using dtResult As New clsDtWelding

                        'Fill the data table with the selected records
                        sdaAdapter.Fill(dtResult)

                        ' Reading Rows(0) on an empty table would throw, so the row is taken only
                        ' when one exists.
                        If dtResult.Rows.Count > 0 Then

                            'Create the data row result
                            drResult = dtResult.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch eX As Threading.ThreadAbortException

            ' Thread aborts are rethrown unwrapped.
            Throw

        Catch eX As Exception

            ' Wraps any other failure with the method name and keeps the original as the inner
            ' exception.
            Throw New ApplicationException("clsDBWelding.GetDataRow: Error retrieving data from table ""Welding"": " & eX.Message, eX)

        End Try

        ' Reached only when no exception escaped. The row, if any, came from the typed table
        ' filled above and was converted to clsDrWelding by the assignment at run time.
        Return drResult

    End Function

    ''' <summary>
    ''' Filtered first-row lookup: each parameter becomes an equality condition on the column of the
    ''' same name, the conditions are joined with AND, and only the first matching row comes back,
    ''' or Nothing when none match. The connection belongs to the caller and is left to Fill to open
    ''' and close.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrWelding

        ' Nothing is the no-match result.
        Dim drResult As clsDrWelding = Nothing

        ' Errors, including a parameter without '@', are wrapped by the handler below.
        Try

            ' Holds one "[Column] = @Column" string per parameter.
            Dim strParams As New List(Of String)

            'Build the SQL statement
            Dim strSQL As String = "SELECT [WeldingID]" & _
                                                ", [PileNumber]" & _
                                                ", [PipeNumber]" & _
                                                ", [LocationID]" & _
                                                ", [IsVerticalitySquare]" & _
                                                ", [IsSunny]" & _
                                                ", [IsOvercast]" & _
                                                ", [IsCold]" & _
                                                ", [IsWet]" & _
                                                ", [IsRaining]" & _
                                                ", [IsCleanWithBrush]" & _
                                                ", [IsCleanUseGrinder]" & _
                                                ", [IsSandBlast]" & _
                                                ", [IsPreheat]" & _
                                                ", [IsOther]" & _
                                                ", [PileSurfaceOther]" & _
                                                ", [WeldProcedure]" & _
                                                ", [WelderName]" & _
                                                ", [WeldDescription]" & _
                                                ", [WeldVisuallyInspected]" & _
                                                ", [WeldMeetInspection]" & _
                                                ", [InspectionComment]" & _
                                                ", [StartDate]" & _
                                                ", [WelderSignature]" & _
                                                ", [WelderSignDate]" & _
                                                ", [InspectorSignature]" & _
                                                ", [InspectorSignDate]" & _
                                                ", [CreatedDate]" & _
                                                ", [ModifiedDate]" & _
                                                ", [WeldBatchNo]" & _
                                                ", [WeldVerticalityH]" & _
                                                ", [WeldVerticalityV]" & _
                                                ", [WeldWithInToleranceH]" & _
                                                ", [WeldWithInToleranceV]" & _
                                                ", [SpliceVerticalityH]" & _
                                                ", [SpliceVerticalityV]" & _
                                                ", [SpliceWithInToleranceH]" & _
                                                ", [SpliceWithInToleranceV]" & _
                                                ", [IsWeldInspected]" & _
                                                ", [PipeExtensionID]" & _
                                                ", [PileLength]" & _
                                                ", [PileDiameter]" & _
                                            " FROM [Welding]"

            ' With no parameters the loop adds nothing, and the method behaves like the unfiltered
            ' overload.
            For Each spParam As SqlClient.SqlParameter In aspParams

                ' The name doubles as the SQL placeholder, so it must start with '@'.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Trim strips '@' from both ends: "@WeldingID" becomes "[WeldingID] = @WeldingID".
                strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' With @PileNumber and @PipeNumber this appends " WHERE [PileNumber] = @PileNumber AND
            ' [PipeNumber] = @PipeNumber".
            If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")

            'Create a new command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Attaches the caller's SqlParameter objects. They remain in this command's
                ' collection afterwards, so pass new ones on each call.
                scCommand.Parameters.AddRange(aspParams)

                'Create a new data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Create a new data table
                    Using dtResult As New clsDtWelding

                        'Fill the data table with the selected records
                        sdaAdapter.Fill(dtResult)

                        ' When several rows match, all are fetched into the table, but only
                        ' Rows(0) is returned.
                        If dtResult.Rows.Count > 0 Then

                            'Create the data row result
                            drResult = dtResult.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch eX As Threading.ThreadAbortException

            ' Thread aborts are rethrown unwrapped.
            Throw

        Catch eX As Exception

            ' Wraps any other failure, keeping the original as the inner exception.
            Throw New ApplicationException("clsDBWelding.GetDataRow: Error retrieving data from table ""Welding"": " & eX.Message, eX)

        End Try

        ' Returns the matched row, or Nothing when nothing matched.
        Return drResult

    End Function

    Public Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrWelding

        ' Stays Nothing unless at least one row matches.
        Dim drResult As clsDrWelding = Nothing

        ' Failures, including a bad parameter name, are wrapped below.
        Try

            ' Holds one condition per parameter, LIKE or equality.
            Dim strParams As New List(Of String)

            'Build the SQL statement
            Dim strSQL As String = "SELECT [WeldingID]" & _
                                                ", [PileNumber]" & _
                                                ", [PipeNumber]" & _
                                                ", [LocationID]" & _
                                                ", [IsVerticalitySquare]" & _
                                                ", [IsSunny]" & _
                                                ", [IsOvercast]" & _
                                                ", [IsCold]" & _
                                                ", [IsWet]" & _
                                                ", [IsRaining]" & _
                                                ", [IsCleanWithBrush]" & _
                                                ", [IsCleanUseGrinder]" & _
                                                ", [IsSandBlast]" & _
                                                ", [IsPreheat]" & _
                                                ", [IsOther]" & _
                                                ", [PileSurfaceOther]" & _
                                                ", [WeldProcedure]" & _
                                                ", [WelderName]" & _
                                                ", [WeldDescription]" & _
                                                ", [WeldVisuallyInspected]" & _
                                                ", [WeldMeetInspection]" & _
                                                ", [InspectionComment]" & _
                                                ", [StartDate]" & _
                                                ", [WelderSignature]" & _
                                                ", [WelderSignDate]" & _
                                                ", [InspectorSignature]" & _
                                                ", [InspectorSignDate]" & _
                                                ", [CreatedDate]" & _
                                                ", [ModifiedDate]" & _
                                                ", [WeldBatchNo]" & _
                                                ", [WeldVerticalityH]" & _
                                                ", [WeldVerticalityV]" & _
                                                ", [WeldWithInToleranceH]" & _
                                                ", [WeldWithInToleranceV]" & _
                                                ", [SpliceVerticalityH]" & _
                                                ", [SpliceVerticalityV]" & _
                                                ", [SpliceWithInToleranceH]" & _
                                                ", [SpliceWithInToleranceV]" & _
                                                ", [IsWeldInspected]" & _
                                                ", [PipeExtensionID]" & _
                                                ", [PileLength]" & _
                                                ", [PileDiameter]" & _
                                            " FROM [Welding]"

            ' The order of the parameters becomes the order of the AND conditions.
            For Each spParam As SqlClient.SqlParameter In aspParams

                ' The name is reused as the placeholder, so the '@' is required.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Decided by the value's run-time type alone. A DBNull.Value or Nothing value is
                ' not String and therefore uses equality.
                If TypeOf spParam.Value Is String Then
                    ' A string value for "@WeldBatchNo" such as "B-%" adds "[WeldBatchNo] LIKE
                    ' @WeldBatchNo".
                    strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Guid, Boolean, numeric and Date values add "[Column] = @Column".
                    strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            ' The conditions are joined with AND. With no parameters the select is unfiltered, and
            ' the first row of the whole table is returned.
            If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")

            'Create a new command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' The caller's parameter objects join this command's collection and cannot be
                ' added to another one afterwards.
                scCommand.Parameters.AddRange(aspParams)

                'Create a new data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Create a new data table
                    Using dtResult As New clsDtWelding

                        'Fill the data table with the selected records
                        sdaAdapter.Fill(dtResult)

                        ' A pattern can match many rows. Only the first is kept, and with no ORDER
                        ' BY the server decides which one that is.
                        If dtResult.Rows.Count > 0 Then

                            'Create the data row result
                            drResult = dtResult.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch eX As Threading.ThreadAbortException

            ' Thread aborts are rethrown unwrapped.
            Throw

        Catch eX As Exception

            ' Wraps any other failure, with the original as the inner exception.
            Throw New ApplicationException("clsDBWelding.GetDataRow: Error retrieving data from table ""Welding"": " & eX.Message, eX)

        End Try

        ' Returns the first match, or Nothing.
        Return drResult

    End Function

    ''' <summary>
    ''' Looks up a row by its WeldingID, returning Nothing when no row has that ID. The SQL text is
    ''' fixed and the Guid is sent as a parameter, so no name check is needed. Runs on the caller's
    ''' connection, which Fill opens and closes if it is not already open.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal guidWeldingID As Guid) As clsDrWelding

        ' Nothing is the not-found result.
        Dim drResult As clsDrWelding = Nothing

        ' Failures are wrapped by the handler below.
        Try

            'Build the SQL statement
            Dim strSQL As String = "SELECT [WeldingID]" & _
                                                ", [PileNumber]" & _
                                                ", [PipeNumber]" & _
                                                ", [LocationID]" & _
                                                ", [IsVerticalitySquare]" & _
                                                ", [IsSunny]" & _
                                                ", [IsOvercast]" & _
                                                ", [IsCold]" & _
                                                ", [IsWet]" & _
                                                ", [IsRaining]" & _
                                                ", [IsCleanWithBrush]" & _
                                                ", [IsCleanUseGrinder]" & _
                                                ", [IsSandBlast]" & _
                                                ", [IsPreheat]" & _
                                                ", [IsOther]" & _
                                                ", [PileSurfaceOther]" & _
                                                ", [WeldProcedure]" & _
                                                ", [WelderName]" & _
                                                ", [WeldDescription]" & _
                                                ", [WeldVisuallyInspected]" & _
                                                ", [WeldMeetInspection]" & _
                                                ", [InspectionComment]" & _
                                                ", [StartDate]" & _
                                                ", [WelderSignature]" & _
                                                ", [WelderSignDate]" & _
                                                ", [InspectorSignature]" & _
                                                ", [InspectorSignDate]" & _
                                                ", [CreatedDate]" & _
                                                ", [ModifiedDate]" & _
                                                ", [WeldBatchNo]" & _
                                                ", [WeldVerticalityH]" & _
                                                ", [WeldVerticalityV]" & _
                                                ", [WeldWithInToleranceH]" & _
                                                ", [WeldWithInToleranceV]" & _
                                                ", [SpliceVerticalityH]" & _
                                                ", [SpliceVerticalityV]" & _
                                                ", [SpliceWithInToleranceH]" & _
                                                ", [SpliceWithInToleranceV]" & _
                                                ", [IsWeldInspected]" & _
                                                ", [PipeExtensionID]" & _
                                                ", [PileLength]" & _
                                                ", [PileDiameter]" & _
                                            " FROM [Welding]" & _
                                            " WHERE [WeldingID] = @WeldingID"

            'Create a new command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add the parameters
                scCommand.Parameters.AddWithValue("@WeldingID", guidWeldingID)

                'Create a new data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Create a new data table
                    Using dtResult As New clsDtWelding

                        'Fill the data table with the selected records
                        sdaAdapter.Fill(dtResult)

                        ' If any row matched, the first one is returned.
                        If dtResult.Rows.Count > 0 Then

                            'Create the data row result
                            drResult = dtResult.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch eX As Threading.ThreadAbortException

            ' Thread aborts are rethrown unwrapped.
            Throw

        Catch eX As Exception

            ' Wraps any other failure, keeping the original as the inner exception.
            Throw New ApplicationException("clsDBWelding.GetDataRow: Error retrieving data from table ""Welding"": " & eX.Message, eX)

        End Try

        ' Returns the row for that ID, or Nothing.
        Return drResult

    End Function

#End Region

#Region "Methods - Static - Public - GetRows - DataTable"

    ''' <summary>
    ''' Returns every row of the Welding table in a new clsDtWelding, which is empty when the table
    ''' has no rows. Unlike the row methods, the table is not disposed here; it passes to the
    ''' caller. Uses the caller's connection in whatever state Fill leaves it.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDtWelding

        ' Assigned only inside the Try. If anything fails, the method throws, so the Return never
        ' runs with it unset.
        Dim dtResult As clsDtWelding

        ' Failures are wrapped below.
        Try

            'Build the SQL statement
            Dim strSQL As String = "SELECT [WeldingID]" & _
                                                ", [PileNumber]" & _
                                                ", [PipeNumber]" & _
                                                ", [LocationID]" & _
                                                ", [IsVerticalitySquare]" & _
                                                ", [IsSunny]" & _
                                                ", [IsOvercast]" & _
                                                ", [IsCold]" & _
                                                ", [IsWet]" & _
                                                ", [IsRaining]" & _
                                                ", [IsCleanWithBrush]" & _
                                                ", [IsCleanUseGrinder]" & _
                                                ", [IsSandBlast]" & _
                                                ", [IsPreheat]" & _
                                                ", [IsOther]" & _
                                                ", [PileSurfaceOther]" & _
                                                ", [WeldProcedure]" & _
                                                ", [WelderName]" & _
                                                ", [WeldDescription]" & _
                                                ", [WeldVisuallyInspected]" & _
                                                ", [WeldMeetInspection]" & _
                                                ", [InspectionComment]" & _
                                                ", [StartDate]" & _
                                                ", [WelderSignature]" & _
                                                ", [WelderSignDate]" & _
                                                ", [InspectorSignature]" & _
                                                ", [InspectorSignDate]" & _
                                                ", [CreatedDate]" & _
                                                ", [ModifiedDate]" & _
                                                ", [WeldBatchNo]" & _
                                                ", [WeldVerticalityH]" & _
                                                ", [WeldVerticalityV]" & _
                                                ", [WeldWithInToleranceH]" & _
                                                ", [WeldWithInToleranceV]" & _
                                                ", [SpliceVerticalityH]" & _
                                                ", [SpliceVerticalityV]" & _
                                                ", [SpliceWithInToleranceH]" & _
                                                ", [SpliceWithInToleranceV]" & _
                                                ", [IsWeldInspected]" & _
                                                ", [PipeExtensionID]" & _
                                                ", [PileLength]" & _
                                                ", [PileDiameter]" & _
                                            " FROM [Welding]"

            'Create a new command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Create a new data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Create a new data table
                    dtResult = New clsDtWelding

                    'Fill the data table with the selected records
                    sdaAdapter.Fill(dtResult)

                End Using

            End Using

        Catch eX As Threading.ThreadAbortException

            ' Thread aborts are rethrown unwrapped.
            Throw

        Catch eX As Exception

            ' Wraps any other failure, keeping the original as the inner exception.
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & eX.Message, eX)

        End Try

        ' Returns the filled table to the caller, who now owns it.
        Return dtResult

    End Function

    ''' <summary>
    ''' Returns all rows ordered by strOrderBy. The text is pasted into the SQL rather than sent as
    ''' a parameter, so it is first checked against a pattern that admits only sort lists. It checks
    ''' form only: an unknown column still passes and is then rejected by the server.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDtWelding

        ' Assigned only when the check and Fill both succeed.
        Dim dtResult As clsDtWelding

        ' The pattern accepts comma-separated items, each a plain word or a bracketed name that
        ' may contain spaces, optionally dot-qualified and followed by ASC or DESC in any case.
        ' "[PileNumber] DESC, WeldingID" passes, and "PileNumber; DROP" fails on the ';'. An empty
        ' string also matches, because the whole list is optional, and a Nothing value makes
        ' IsMatch throw. Every such failure, including "Invalid sort expression", comes back
        ' wrapped by the handler below.
        Try

            'Allow only column names, brackets, commas, dots and sort keywords in the sort expression
            If Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            'Build the SQL statement
            Dim strSQL As String = "SELECT [WeldingID]" & _
                                                ", [PileNumber]" & _
                                                ", [PipeNumber]" & _
                                                ", [LocationID]" & _
                                                ", [IsVerticalitySquare]" & _
                                                ", [IsSunny]" & _
                                                ", [IsOvercast]" & _
                                                ", [IsCold]" & _
                                                ", [IsWet]" & _
                                                ", [IsRaining]" & _
                                                ", [IsCleanWithBrush]" & _
                                                ", [IsCleanUseGrinder]" & _
                                                ", [IsSandBlast]" & _
                                                ", [IsPreheat]" & _
                                                ", [IsOther]" & _
                                                ", [PileSurfaceOther]" & _
                                                ", [WeldProcedure]" & _
                                                ", [WelderName]" & _
                                                ", [WeldDescription]" & _
                                                ", [WeldVisuallyInspected]" & _
                                                ", [WeldMeetInspection]" & _
                                                ", [InspectionComment]" & _
                                                ", [StartDate]" & _
                                                ", [WelderSignature]" & _
                                                ", [WelderSignDate]" & _
                                                ", [InspectorSignature]" & _
                                                ", [InspectorSignDate]" & _
                                                ", [CreatedDate]" & _
                                                ", [ModifiedDate]" & _
                                                ", [WeldBatchNo]" & _
                                                ", [WeldVerticalityH]" & _
                                                ", [WeldVerticalityV]" & _
                                                ", [WeldWithInToleranceH]" & _
                                                ", [WeldWithInToleranceV]" & _
                                                ", [SpliceVerticalityH]" & _
                                                ", [SpliceVerticalityV]" & _
                                                ", [SpliceWithInToleranceH]" & _
                                                ", [SpliceWithInToleranceV]" & _
                                                ", [IsWeldInspected]" & _
                                                ", [PipeExtensionID]" & _
                                                ", [PileLength]" & _
                                                ", [PileDiameter]" & _
                                            " FROM [Welding]" & _
                                            " ORDER BY " & strOrderBy

            'Create a new command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Create a new data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Create a new data table
                    dtResult = New clsDtWelding

                    'Fill the data table with the selected records
                    sdaAdapter.Fill(dtResult)

                End Using

            End Using

        Catch eX As Threading.ThreadAbortException

            ' Thread aborts are rethrown unwrapped.
            Throw

        Catch eX As Exception

            ' Wraps any other failure, keeping the original as the inner exception.
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & eX.Message, eX)

        End Try

        ' Returns the sorted table, now owned by the caller.
        Return dtResult

    End Function

    ''' <summary>
    ''' Returns every row equal to all the given parameters in a new clsDtWelding, or the whole
    ''' table when none are passed. It matches GetRecord but returns a table and runs on the
    ''' caller's connection instead of opening its own.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtWelding

        ' Assigned only on success; on failure the wrapped exception escapes instead.
        Dim dtResult As clsDtWelding

        ' A bad parameter name thrown inside is rewrapped by the general handler.
        Try

            ' Holds one "[Column] = @Column" string per parameter.
            Dim strParams As New List(Of String)

            'Build the SQL statement
            Dim strSQL As String = "SELECT [WeldingID]" & _
                                                ", [PileNumber]" & _
                                                ", [PipeNumber]" & _
                                                ", [LocationID]" & _
                                                ", [IsVerticalitySquare]" & _
                                                ", [IsSunny]" & _
                                                ", [IsOvercast]" & _
                                                ", [IsCold]" & _
                                                ", [IsWet]" & _
                                                ", [IsRaining]" & _
                                                ", [IsCleanWithBrush]" & _
                                                ", [IsCleanUseGrinder]" & _
                                                ", [IsSandBlast]" & _
                                                ", [IsPreheat]" & _
                                                ", [IsOther]" & _
                                                ", [PileSurfaceOther]" & _
                                                ", [WeldProcedure]" & _
                                                ", [WelderName]" & _
                                                ", [WeldDescription]" & _
                                                ", [WeldVisuallyInspected]" & _
                                                ", [WeldMeetInspection]" & _
                                                ", [InspectionComment]" & _
                                                ", [StartDate]" & _
                                                ", [WelderSignature]" & _
                                                ", [WelderSignDate]" & _
                                                ", [InspectorSignature]" & _
                                                ", [InspectorSignDate]" & _
                                                ", [CreatedDate]" & _
                                                ", [ModifiedDate]" & _
                                                ", [WeldBatchNo]" & _
                                                ", [WeldVerticalityH]" & _
                                                ", [WeldVerticalityV]" & _
                                                ", [WeldWithInToleranceH]" & _
                                                ", [WeldWithInToleranceV]" & _
                                                ", [SpliceVerticalityH]" & _
                                                ", [SpliceVerticalityV]" & _
                                                ", [SpliceWithInToleranceH]" & _
                                                ", [SpliceWithInToleranceV]" & _
                                                ", [IsWeldInspected]" & _
                                                ", [PipeExtensionID]" & _
                                                ", [PileLength]" & _
                                                ", [PileDiameter]" & _
                                            " FROM [Welding]"

            ' Parameters are visited in the order passed, which is also the order of the
            ' conditions.
            For Each spParam As SqlClient.SqlParameter In aspParams

                ' The name is reused as the SQL placeholder, so it must start with '@'.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' "@IsWeldInspected" becomes "[IsWeldInspected] = @IsWeldInspected".
                strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' With @LocationID and @IsWeldInspected this appends " WHERE [LocationID] =
            ' @LocationID AND [IsWeldInspected] = @IsWeldInspected". With no parameters all rows
            ' are returned.
            If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")

            'Create a new command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Attaches the caller's SqlParameter objects, which cannot be added to another
                ' command afterwards; build fresh ones for each call.
                scCommand.Parameters.AddRange(aspParams)

                'Create a new data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Create a new data table
                    dtResult = New clsDtWelding

                    'Fill the data table with the selected records
                    sdaAdapter.Fill(dtResult)

                End Using

            End Using

        Catch eX As Threading.ThreadAbortException

            ' Thread aborts are rethrown unwrapped.
            Throw

        Catch eX As Exception

            ' Wraps any other failure, keeping the original as the inner exception.
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & eX.Message, eX)

        End Try

        ' Returns the filtered table, which may be empty, to the caller.
        Return dtResult

    End Function

#End Region

End Class

' Reads rows of the Coating table into the typed clsDtCoating table and its clsDrCoating rows,
' through shared functions that each take an SqlConnection. Every function selects the same fixed
' column list. The ParamArray overloads turn each SqlParameter name into a column filter, so
' "@PileNumber" becomes "[PileNumber] = @PileNumber", and join the filters with AND, while the
' Like variants use LIKE for string values. Row functions return the first filled row or Nothing,
' table functions return the whole filled table, and the sort variants append a caller-supplied
' ORDER BY only after a pattern check. Any failure other than a thread abort reaches the caller as
' an ApplicationException that wraps the original error.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBCoating

    ''' <summary>
    ''' Returns the first Coating row whose columns equal every supplied parameter value, or Nothing
    ''' if none match. Each parameter name must be "@" plus a column name, because the same name
    ''' serves as both the column and the placeholder. With no parameters there is no WHERE clause,
    ''' and the first row the server returns from the whole table comes back, in no defined order.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                      ByVal ParamArray aspParams As SqlParameter()) As clsDrCoating

        ' Stays Nothing unless the fill yields at least one row, which is how a miss is reported
        ' to the caller.
        Dim drReturn As clsDrCoating = Nothing

        ' The outer Try turns every failure below into one wrapped ApplicationException, including
        ' the ApplicationException thrown by the name check.
        Try

            ' Construct WHERE clause using passed search params.
            Dim listParams As New List(Of String)

            ' Build SQL string.
            Dim strSQL As String = _
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                "[ProductExpDate], [QuantityMixed], [ThinnerUsed], " & _
                "[QuantityOfThinner], [MixingRatio], [PaintTemp], " & _
                "[PaintPotLife], [TouchUpType], [MixingFinishTime], " & _
                "[PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                "FROM [Coating]"

            ' Iterate thru search params, adding to WHERE clause.
            For Each param As SqlParameter In aspParams
                ' Without the prefix the clause would read "[PileNumber] = PileNumber", comparing
                ' the column with itself instead of with the parameter value.
                If Not param.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                    param.ParameterName)
                ' Trim removes "@" from both ends of the name, so "@PileNumber" yields
                ' "[PileNumber] = @PileNumber". The bracketed part is the column, and the
                ' unchanged name is the placeholder that binds to the value.
                listParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & _
                    param.ParameterName)
            Next

            ' If there are any parameters, add them to strSQL.
            If listParams.Count > 0 Then
                ' Parameters @LocationID and @PileNumber give " WHERE [LocationID] = @LocationID
                ' AND [PileNumber] = @PileNumber", so a row must satisfy every filter.
                strSQL &= " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Enclose database code in Try-Catch-Finally.

            Dim scCommand As New SqlCommand(strSQL, scConnection)
            Try

                ' The caller's own SqlParameter objects are bound, so each placeholder written
                ' into strSQL finds its value by name. Their order in the array does not matter.
                scCommand.Parameters.AddRange(aspParams)

                Dim sdaAdapter As New SqlDataAdapter(scCommand)
                Try

                    Dim dtTable As New clsDtCoating
                    Try

                        ' Fill opens the connection itself if it is closed and closes it again
                        ' afterwards, and it leaves an already open connection open, so callers
                        ' may pass either.
                        sdaAdapter.Fill(dtTable)

                        ' The cast relies on clsDtCoating creating its rows as clsDrCoating; an
                        ' InvalidCastException would be wrapped like any other error. Only row 0
                        ' is kept, even when several rows match.
                        If dtTable.Rows.Count > 0 Then _
                            drReturn = DirectCast(dtTable.Rows(0), clsDrCoating)

                    Finally
                        ' drReturn keeps its reference to dtTable through its Table property after
                        ' this call.
                        If Not (dtTable Is Nothing) Then dtTable.Dispose()
                    End Try
                Finally
                    If Not (sdaAdapter Is Nothing) Then sdaAdapter.Dispose()
                End Try
            Finally
                ' Disposal runs innermost first (table, adapter, command), whether or not Fill
                ' succeeded.
                If Not (scCommand Is Nothing) Then scCommand.Dispose()
            End Try

        Catch excExcept As System.Threading.ThreadAbortException
            ' Rethrown as it is, so callers see the abort itself rather than an
            ' ApplicationException around it.
            Throw
        Catch excExcept As Exception
            ' Keeps the original exception as InnerException and copies its message, so a server
            ' error, such as one about an unknown column, also appears in the outer text.
            Throw New ApplicationException("clsDBCoating.GetDataRow: Error retrieving data " & _
                "from table ""Coating"": " & excExcept.Message, excExcept)
        End Try

        ' Reached only when no exception escaped. The value is either a clsDrCoating row or
        ' Nothing.
        Return drReturn

    End Function

    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
                                          ByVal ParamArray aspParams As SqlParameter()) As clsDrCoating

        ' As in GetDataRow, Nothing here signals that no row matched.
        Dim drReturn As clsDrCoating = Nothing

        Try

            ' Construct WHERE clause using passed search params.
            Dim listParams As New List(Of String)

            ' Build SQL string.
            Dim strSQL As String = _
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                "[ProductExpDate], [QuantityMixed], [ThinnerUsed], " & _
                "[QuantityOfThinner], [MixingRatio], [PaintTemp], " & _
                "[PaintPotLife], [TouchUpType], [MixingFinishTime], " & _
                "[PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                "FROM [Coating]"

            ' Iterate thru search params, adding to WHERE clause.
            For Each param As SqlParameter In aspParams
                ' The same prefix rule as in GetDataRow applies, for the same reason.
                If Not param.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                    param.ParameterName)
                ' Only the runtime type of Value decides the operator; any DbType or SqlDbType set
                ' on the parameter plays no part. A Value of Nothing or DBNull is not a String, so
                ' it gets "=".
                If TypeOf (param.Value) Is System.String Then
                    ' A string without wildcards, such as "Smith", matches much like equality, but
                    ' the characters %, _ and [ inside the value act as pattern characters.
                    listParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & _
                        param.ParameterName)
                Else
                    ' Non-string values keep exact equality, exactly as in GetDataRow.
                    listParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & _
                        param.ParameterName)
                End If
            Next

            ' If there are any parameters, add them to strSQL.
            If listParams.Count > 0 Then
                ' Mixed LIKE and = clauses are still joined with AND, so every filter must hold.
                strSQL &= " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Enclose database code in Try-Catch-Finally.

            Dim scCommand As New SqlCommand(strSQL, scConnection)
            Try

                ' The bound values are the caller's strings unchanged, and no % is added here. A
                ' search on part of a value therefore needs "%" inside the value.
                scCommand.Parameters.AddRange(aspParams)

                Dim sdaAdapter As New SqlDataAdapter(scCommand)
                Try

                    Dim dtTable As New clsDtCoating
                    Try

                        ' As in GetDataRow, Fill handles opening and closing a closed connection.
                        sdaAdapter.Fill(dtTable)

                        ' With several matches, only the first row the server returns is kept.
                        ' Nothing comes back when none match.
                        If dtTable.Rows.Count > 0 Then _
                            drReturn = DirectCast(dtTable.Rows(0), clsDrCoating)

                    Finally
                        ' The returned row still refers to this disposed table.
                        If Not (dtTable Is Nothing) Then dtTable.Dispose()
                    End Try
                Finally
                    If Not (sdaAdapter Is Nothing) Then sdaAdapter.Dispose()
                End Try
            Finally
                If Not (scCommand Is Nothing) Then scCommand.Dispose()
            End Try

        Catch excExcept As System.Threading.ThreadAbortException
            Throw
        Catch excExcept As Exception
            ' Wrapped the same way as in GetDataRow, with the original error kept as
            ' InnerException.
            Throw New ApplicationException("clsDBCoating.GetDataRow: Error retrieving data " & _
                "from table ""Coating"": " & excExcept.Message, excExcept)
        End Try

        ' The value is a matching row or Nothing.
        Return drReturn

    End Function

    ''' <summary>
    ''' Looks up one row by CoatingID. The filter is fixed in the SQL text, so the parameter-name
    ''' rule of the ParamArray overloads does not apply here. Returns Nothing when no row has that
    ''' ID.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
        ByVal guidCoatingID As Guid) As clsDrCoating

        Dim drReturn As clsDrCoating = Nothing

        ' No name check happens here, so every exception caught below comes from building the
        ' command or from Fill.
        Try

            ' Build SQL string.
            Dim strSQL As String = _
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                "[ProductExpDate], [QuantityMixed], [ThinnerUsed], " & _
                "[QuantityOfThinner], [MixingRatio], [PaintTemp], " & _
                "[PaintPotLife], [TouchUpType], [MixingFinishTime], " & _
                "[PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                "FROM [Coating] WHERE [CoatingID] = @CoatingID"

            ' Enclose database code in Try-Catch-Finally.

            Dim scCommand As New SqlCommand(strSQL, scConnection)
            Try

                ' AddWithValue infers the parameter type from the Guid, so the value is sent as a
                ' uniqueidentifier and binds to the fixed @CoatingID placeholder.
                scCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)

                Dim sdaAdapter As New SqlDataAdapter(scCommand)
                Try

                    Dim dtTable As New clsDtCoating
                    Try

                        ' An open connection stays open, and a closed one is opened and closed
                        ' around this Fill.
                        sdaAdapter.Fill(dtTable)

                        ' Only row 0 is read; any further rows are dropped along with the table.
                        If dtTable.Rows.Count > 0 Then _
                            drReturn = DirectCast(dtTable.Rows(0), clsDrCoating)

                    Finally
                        If Not (dtTable Is Nothing) Then dtTable.Dispose()
                    End Try
                Finally
                    If Not (sdaAdapter Is Nothing) Then sdaAdapter.Dispose()
                End Try
            Finally
                ' The command is disposed last, after the adapter that wraps it.
                If Not (scCommand Is Nothing) Then scCommand.Dispose()
            End Try

        Catch excExcept As System.Threading.ThreadAbortException
            ' The abort passes through unwrapped, as in the other functions.
            Throw
        Catch excExcept As Exception
            Throw New ApplicationException("clsDBCoating.GetDataRow: Error retrieving data " & _
                "from table ""Coating"": " & excExcept.Message, excExcept)
        End Try

        ' A row when the ID exists, otherwise Nothing.
        Return drReturn

    End Function

    ''' <summary>
    ''' Returns the whole Coating table, unfiltered and in no defined order. An empty table comes
    ''' back as a clsDtCoating with no rows, not as Nothing, because the table is created before
    ''' Fill runs.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtCoating

        ' Assigned only inside the inner Try. Every path that skips the assignment ends in a
        ' throw, so the Return below never sees it unassigned.
        Dim dtTable As clsDtCoating

        Try

            ' Build SQL string.
            Dim strSQL As String = _
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                "[ProductExpDate], [QuantityMixed], [ThinnerUsed], " & _
                "[QuantityOfThinner], [MixingRatio], [PaintTemp], " & _
                "[PaintPotLife], [TouchUpType], [MixingFinishTime], " & _
                "[PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                "FROM [Coating]"

            ' Enclose database code in Try-Catch-Finally.

            Dim scCommand As New SqlCommand(strSQL, scConnection)
            Try

                Dim sdaAdapter As New SqlDataAdapter(scCommand)
                Try

                    ' Unlike in the row functions, the table is not disposed, because it is the
                    ' result and the caller owns it from here on.
                    dtTable = New clsDtCoating

                    ' Fill adds every returned row. If it fails part-way, the exception is wrapped
                    ' below and this partly filled table is not returned.
                    sdaAdapter.Fill(dtTable)

                Finally
                    If Not (sdaAdapter Is Nothing) Then sdaAdapter.Dispose()
                End Try
            Finally
                ' Only the command and the adapter are disposed; the filled table outlives them.
                If Not (scCommand Is Nothing) Then scCommand.Dispose()
            End Try

        Catch excExcept As System.Threading.ThreadAbortException
            Throw
        Catch excExcept As Exception
            ' The original error is kept as InnerException for the caller.
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data " & _
                "from table ""Coating"": " & excExcept.Message, excExcept)
        End Try

        ' Holds every row read, possibly none.
        Return dtTable

    End Function

    ''' <summary>
    ''' Returns every Coating row sorted by strOrderBy, which is appended as raw text. The check
    ''' below admits only a comma-separated list of column names, each optionally followed by ASC
    ''' or DESC. "[PileNumber] DESC, [CoatingDate]" passes. Anything containing a quote, semicolon,
    ''' dash, parenthesis or further words is rejected. An empty string fails the check and Nothing
    ''' makes Regex.IsMatch throw; both end as an ApplicationException. Column names are not checked
    ''' against the table, so an unknown name fails at the server instead.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection) As clsDtCoating

        ' Set only after the ORDER BY text has passed the check, under the same assignment rule as
        ' in GetDataTable.
        Dim dtTable As clsDtCoating

        ' The check runs before any SqlCommand is created, so a rejected strOrderBy never reaches
        ' the server. Its ApplicationException is then wrapped by the catch at the end of the
        ' function.
        Try

            ' Allow only column names, brackets, commas and sort directions in the ORDER BY clause.
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New _
                ApplicationException("Invalid ORDER BY clause: " & strOrderBy)

            ' Build SQL string.
            Dim strSQL As String = _
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                "[ProductExpDate], [QuantityMixed], [ThinnerUsed], " & _
                "[QuantityOfThinner], [MixingRatio], [PaintTemp], " & _
                "[PaintPotLife], [TouchUpType], [MixingFinishTime], " & _
                "[PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                "FROM [Coating] ORDER BY " & strOrderBy

            ' Enclose database code in Try-Catch-Finally.

            Dim scCommand As New SqlCommand(strSQL, scConnection)
            Try

                Dim sdaAdapter As New SqlDataAdapter(scCommand)
                Try

                    ' Created only once the SQL text, including the sort, is complete.
                    dtTable = New clsDtCoating

                    ' Rows come back ordered only by the given columns; rows that tie on them keep
                    ' whatever order the server returns.
                    sdaAdapter.Fill(dtTable)

                Finally
                    If Not (sdaAdapter Is Nothing) Then sdaAdapter.Dispose()
                End Try
            Finally
                ' The filled table is again left undisposed for the caller.
                If Not (scCommand Is Nothing) Then scCommand.Dispose()
            End Try

        Catch excExcept As System.Threading.ThreadAbortException
            Throw
        Catch excExcept As Exception
            ' Failures from the pattern check and from the server are wrapped the same way.
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data " & _
                "from table ""Coating"": " & excExcept.Message, excExcept)
        End Try

        ' All rows, in the requested order.
        Return dtTable

    End Function

    ''' <summary>
    ''' Returns every Coating row whose columns equal all the supplied parameter values, using the
    ''' same "@" name rule and WHERE building as GetDataRow. With no parameters it returns the whole
    ''' table, as GetDataTable does, and when nothing matches it returns an empty table rather than
    ''' Nothing.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal ParamArray aspParams As SqlParameter()) As clsDtCoating

        Dim dtTable As clsDtCoating

        ' Name-check failures inside this Try surface as wrapped ApplicationExceptions.
        Try

            ' Construct WHERE clause using passed search params.
            Dim listParams As New List(Of String)

            ' Build SQL string.
            Dim strSQL As String = _
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                "[ProductExpDate], [QuantityMixed], [ThinnerUsed], " & _
                "[QuantityOfThinner], [MixingRatio], [PaintTemp], " & _
                "[PaintPotLife], [TouchUpType], [MixingFinishTime], " & _
                "[PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                "FROM [Coating]"

            ' Iterate thru search params, adding to WHERE clause.
            For Each param As SqlParameter In aspParams
                ' The prefix rule is checked for each parameter, so one bad name stops the whole
                ' query before any SQL runs.
                If Not param.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                    param.ParameterName)
                ' For @SurPreMethod the clause is "[SurPreMethod] = @SurPreMethod". A misspelled
                ' column name passes this loop and fails only at the server, as an unknown column.
                listParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & _
                    param.ParameterName)
            Next

            ' If there are any parameters, add them to strSQL.
            If listParams.Count > 0 Then
                ' With one parameter no AND appears; with none, the query matches every row.
                strSQL &= " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Enclose database code in Try-Catch-Finally.

            Dim scCommand As New SqlCommand(strSQL, scConnection)
            Try

                ' Binding happens after strSQL is final, so every placeholder written in the loop
                ' has its parameter.
                scCommand.Parameters.AddRange(aspParams)

                Dim sdaAdapter As New SqlDataAdapter(scCommand)
                Try

                    ' Returned to the caller undisposed, like the unfiltered GetDataTable.
                    dtTable = New clsDtCoating

                    ' Every matching row is added, so the table may hold zero, one or many rows.
                    sdaAdapter.Fill(dtTable)

                Finally
                    If Not (sdaAdapter Is Nothing) Then sdaAdapter.Dispose()
                End Try
            Finally
                If Not (scCommand Is Nothing) Then scCommand.Dispose()
            End Try

        Catch excExcept As System.Threading.ThreadAbortException
            Throw
        Catch excExcept As Exception
            ' The original error is kept as InnerException.
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data " & _
                "from table ""Coating"": " & excExcept.Message, excExcept)
        End Try

        ' Matching rows in no defined order.
        Return dtTable

    End Function

    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal ParamArray aspParams As SqlParameter()) As clsDtCoating

        ' Assigned only after both the names and the sort text are accepted.
        Dim dtTable As clsDtCoating

        Try

            ' Construct WHERE clause using passed search params.
            Dim listParams As New List(Of String)

            ' Build SQL string.
            Dim strSQL As String = _
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                "[ProductExpDate], [QuantityMixed], [ThinnerUsed], " & _
                "[QuantityOfThinner], [MixingRatio], [PaintTemp], " & _
                "[PaintPotLife], [TouchUpType], [MixingFinishTime], " & _
                "[PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                "FROM [Coating]"

            ' Iterate thru search params, adding to WHERE clause.
            For Each param As SqlParameter In aspParams
                ' Parameter names are checked before the sort text, so a bad name is reported even
                ' when strOrderBy is also invalid.
                If Not param.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                    param.ParameterName)
                listParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & _
                    param.ParameterName)
            Next

            ' If there are any parameters, add them to strSQL.
            If listParams.Count > 0 Then
                ' The WHERE clause must be appended before ORDER BY, because SQL requires that
                ' order; moving the sort step above this would produce invalid SQL.
                strSQL &= " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Allow only column names, brackets, commas and sort directions in the ORDER BY clause.
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New _
                ApplicationException("Invalid ORDER BY clause: " & strOrderBy)

            ' Add order by command
            strSQL &= " ORDER BY " & strOrderBy

            ' Enclose database code in Try-Catch-Finally.

            Dim scCommand As New SqlCommand(strSQL, scConnection)
            Try

                ' strSQL now holds both the filter and the validated sort, and the parameters
                ' bound here are the same ones named in the filter.
                scCommand.Parameters.AddRange(aspParams)

                Dim sdaAdapter As New SqlDataAdapter(scCommand)
                Try

                    ' As with the other table functions, the caller owns this table.
                    dtTable = New clsDtCoating

                    ' The server applies the filter first and then the sort, so only matching rows
                    ' are ordered.
                    sdaAdapter.Fill(dtTable)

                Finally
                    If Not (sdaAdapter Is Nothing) Then sdaAdapter.Dispose()
                End Try
            Finally
                If Not (scCommand Is Nothing) Then scCommand.Dispose()
            End Try

        Catch excExcept As System.Threading.ThreadAbortException
            Throw
        Catch excExcept As Exception
            ' Failures from names, pattern and server are all wrapped here.
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data " & _
                "from table ""Coating"": " & excExcept.Message, excExcept)
        End Try

        ' Matching rows in the requested order.
        Return dtTable

    End Function

    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                            ByVal ParamArray aspParams As SqlParameter()) As clsDtCoating

        Dim dtTable As clsDtCoating

        ' Failures in the loop or in Fill are wrapped by the catch at the end.
        Try

            ' Construct WHERE clause using passed search params.
            Dim listParams As New List(Of String)

            ' Build SQL string.
            Dim strSQL As String = _
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                "[ProductExpDate], [QuantityMixed], [ThinnerUsed], " & _
                "[QuantityOfThinner], [MixingRatio], [PaintTemp], " & _
                "[PaintPotLife], [TouchUpType], [MixingFinishTime], " & _
                "[PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                "FROM [Coating]"

            ' Iterate thru search params, adding to WHERE clause.
            For Each param As SqlParameter In aspParams
                ' The same prefix rule as the other ParamArray overloads applies.
                If Not param.ParameterName.StartsWith("@") Then Throw New _
                    ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                    param.ParameterName)
                ' As in GetDataRowLike, the operator follows only the value's runtime type.
                If TypeOf (param.Value) Is System.String Then
                    ' Wildcards come only from the value itself; this code adds none.
                    listParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & _
                        param.ParameterName)
                Else
                    ' Guid, date, number and DBNull values are compared with =.
                    listParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & _
                        param.ParameterName)
                End If
            Next

            ' If there are any parameters, add them to strSQL.
            If listParams.Count > 0 Then
                ' Every clause, LIKE or =, must hold for a row to be returned.
                strSQL &= " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Enclose database code in Try-Catch-Finally.

            Dim scCommand As New SqlCommand(strSQL, scConnection)
            Try

                ' Binding happens after the text is final, so each placeholder has its parameter.
                scCommand.Parameters.AddRange(aspParams)

                Dim sdaAdapter As New SqlDataAdapter(scCommand)
                Try

                    dtTable = New clsDtCoating

                    ' An empty result leaves dtTable with zero rows rather than Nothing.
                    sdaAdapter.Fill(dtTable)

                Finally
                    If Not (sdaAdapter Is Nothing) Then sdaAdapter.Dispose()
                End Try
            Finally
                ' Only the command and the adapter are disposed; the table goes to the caller.
                If Not (scCommand Is Nothing) Then scCommand.Dispose()
            End Try

        Catch excExcept As System.Threading.ThreadAbortException
            Throw
        Catch excExcept As Exception
            ' The original error is kept as InnerException.
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data " & _
                "from table ""Coating"": " & excExcept.Message, excExcept)
        End Try

        ' All matching rows, in no defined order.
        Return dtTable

    End Function

End Class

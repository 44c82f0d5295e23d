' Builds and runs read-only SELECT queries against the Coating table and returns the results as
' the typed clsDsCoating DataSet; the one deprecated method returns a single typed clsDrCoating
' row instead. The parameter-array methods turn each SqlParameter's name, minus the '@', into a
' column name and join one comparison per parameter with AND; only the Like variants use LIKE, and
' only for string values. The Guid methods filter on CoatingID alone. The sort variants check the
' caller's ORDER BY text against a regular expression before appending it. Each public query opens
' and disposes its own connection from g_strConnectionString, and every failure other than a
' thread abort is rethrown as an ApplicationException that wraps the original.
Partial Friend NotInheritable Class clsDBCoating

    '''<summary>
    '''Retrieves multiple data records from the "Coating" table in the database using the LIKE operator on queries by string columns.
    '''</summary>
    '''<param name="aspParams">Optional argument. Pass in SQL parameters to filter the data using a WHERE clause.</param>
    '''<returns>Returns a DataSet containing the data retrieved from the database. The DataSet is empty if no records are found.</returns>
    Public Shared Function GetDataSetLike( _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
            As clsDsCoating
        ' Argument checks run inside this Try as well as the query, so a caller sees only an
        ' ApplicationException (or a thread abort) from this method.
        Try
            ' Holds one predicate per parameter. It stays empty when no parameters are passed,
            ' which leaves the query without a WHERE clause, so every row in Coating is returned.
            Dim arrsWherein As New List(Of String)()

            ' Fill matches these result columns to the columns of the typed Coating table by name,
            ' so a column renamed here no longer lands in the typed column of the old name.
            Const strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"
            Dim strSqlCmd As String = strSql

            For Each oParam As SqlClient.SqlParameter In aspParams
                ' Parameter names double as column names, so a name without the leading '@' is
                ' rejected before any SQL is built. Because this check is inside the Try, its
                ' exception reaches the caller wrapped by the outer ApplicationException.
                If Not oParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                ' Only values whose runtime type is String get LIKE, so wildcards such as % and _
                ' in them are honoured. Guid, date, numeric and DBNull.Value values all take the
                ' equality branch.
                If TypeOf oParam.Value Is String Then
                    ' Trim strips '@' from both ends of the name to form the bracketed column. For
                    ' example, @PileNumber holding "P1%" becomes "[PileNumber] LIKE @PileNumber"
                    ' and matches every pile number starting with P1.
                    arrsWherein.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    ' For example, @LocationID holding a Guid becomes "[LocationID] =
                    ' @LocationID". A DBNull.Value here compares with = NULL, which under SQL
                    ' Server's default ANSI_NULLS setting matches no rows.
                    arrsWherein.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            ' Predicates are joined with AND in parameter order. The two examples above give "
            ' WHERE [PileNumber] LIKE @PileNumber AND [LocationID] = @LocationID".
            If arrsWherein.Count > 0 Then strSqlCmd &= " WHERE " & Join(arrsWherein.ToArray, " AND ")

            ' A fresh connection is opened per call and disposed by the Using block when the
            ' Return inside it exits. The returned DataSet is detached and stays usable after the
            ' connection is gone.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSqlCmd, scConnection)
                    ' The same parameter objects that named the columns now supply the values. An
                    ' SqlParameter can belong to only one parameter collection at a time, so each
                    ' call needs new parameter objects rather than ones passed to an earlier call.
                    scCommand.Parameters.AddRange(aspParams)
                    ' Fill loads every returned row into the dataset's "Coating" table. With no
                    ' matching rows the table is left empty, and the empty dataset, not Nothing,
                    ' is returned.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Create Dataset
                        Dim dsDataSet As New clsDsCoating()

                        ' Fill Dataset
                        sdaAdapter.Fill(dsDataSet, "Coating")

                        ' Return Dataset
                        Return dsDataSet
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts are rethrown unchanged so they are not wrapped like the other errors
            ' below.
            Throw
        Catch ex As Exception
            ' Any other failure, including the '@' check above, is wrapped with the table name and
            ' the original message, keeping the original exception as InnerException.
            Throw New ApplicationException("clsDBCoating.GetDataSet: Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>
    '''Retrieves multiple data records from the "Coating" table in the database using the LIKE operator on queries by string columns and allowing for dynamic sort queries.
    '''</summary>
    '''<param name="strOrderBy">The column name(s) used to sort the query. Default sort is ascending. For descending sort, add DESC after each column name.</param>
    '''<param name="aspParams">Optional argument. Pass in SQL parameters to filter the data using a WHERE clause.</param>
    '''<returns>Returns a DataSet containing the data retrieved from the database. The DataSet is empty if no records are found.</returns>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
            As clsDsCoating
        ' Builds the same WHERE clause as GetDataSetLike; the only addition is the ORDER BY
        ' appended after it below.
        Try
            Dim arrsWherein As New List(Of String)()

            Const strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"
            Dim strSqlCmd As String = strSql

            For Each oParam As SqlClient.SqlParameter In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                If TypeOf oParam.Value Is String Then
                    arrsWherein.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    arrsWherein.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If arrsWherein.Count > 0 Then strSqlCmd &= " WHERE " & Join(arrsWherein.ToArray, " AND ")

            ' Only column names, brackets, commas and sort keywords are allowed in the sort expression
            If Not System.Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            ' strOrderBy was checked above by a pattern that accepts only comma-separated column
            ' names, plain or bracketed and optionally dotted, each with an optional ASC or DESC.
            ' For example, "CoatingDate DESC, [PileNumber]" passes, while text containing
            ' semicolons, quotes or parentheses fails. Nothing or an empty string also fails
            ' because the pattern needs at least one name, so a sort order is mandatory. The
            ' clause goes after the WHERE clause, as SQL requires.
            strSqlCmd &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSqlCmd, scConnection)
                    ' As in GetDataSetLike, the parameters are bound only after the full command
                    ' text, including the ORDER BY, has been built.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Create Dataset
                        Dim dsDataSet As New clsDsCoating()

                        ' Fill Dataset
                        sdaAdapter.Fill(dsDataSet, "Coating")

                        ' Return Dataset
                        Return dsDataSet
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures from the sort-expression check also arrive here and are wrapped the same
            ' way as query errors.
            Throw New ApplicationException("clsDBCoating.GetDataSet: Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads the Coating row whose primary key equals guidCoatingID into a new clsDsCoating. The
    ''' Coating table holds that one row when the key exists and is empty otherwise.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal guidCoatingID As System.Guid) As clsDsCoating
        Try
            ' The key is the only filter, so this query needs no dynamic WHERE building and can be
            ' a constant.
            Const strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] WHERE [CoatingID] = @CoatingID"

            Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New System.Data.SqlClient.SqlCommand(strSql, scConnection)
                    ' AddWithValue infers the uniqueidentifier SQL type from the Guid argument, so
                    ' the key is compared as a Guid rather than as text.
                    scCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                        ' Create Dataset
                        Dim dsDataSet As New clsDsCoating()

                        ' Fill Dataset
                        sdaAdapter.Fill(dsDataSet, "Coating")

                        ' Return Dataset
                        Return dsDataSet
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCoating.GetDataSet: Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same single-key lookup as GetDataSet, with a caller-supplied ORDER BY. The sort expression
    ''' is validated first, so a bad one fails before any connection is opened.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidCoatingID As System.Guid) As clsDsCoating
        Try
            ' Only column names, brackets, commas and sort keywords are allowed in the sort expression
            If Not System.Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            ' The validated expression is concatenated after the fixed WHERE clause. A Const
            ' cannot hold a value built at run time, so this text is declared with Dim.
            Dim strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] WHERE [CoatingID] = @CoatingID ORDER BY " & strOrderBy

            Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New System.Data.SqlClient.SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                        ' Create Dataset
                        Dim dsDataSet As New clsDsCoating()

                        ' Fill Dataset
                        sdaAdapter.Fill(dsDataSet, "Coating")

                        ' Return Dataset
                        Return dsDataSet
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors from the sort check and from the query are wrapped here alike.
            Throw New ApplicationException("clsDBCoating.GetDataSet: Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>
    '''Retrieves a single data record from the "Coating" table in the database using the primary key.
    '''</summary>
    '''<param name="guidCoatingID">This is the primary key used to retrieve the record</param>
    '''<returns>Returns a DataSet containing the data retrieved from the database. The DataSet is empty if no records are found.</returns>
    Public Shared Function GetRecord(ByVal guidCoatingID As System.Guid) As clsDsCoating
        ' Runs the same query and returns the same result shape as GetDataSet(Guid); only the
        ' prefix of the wrapped error message differs.
        Try
            Const strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] WHERE [CoatingID] = @CoatingID"

            Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New System.Data.SqlClient.SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                        ' Create Dataset
                        Dim dsDataSet As New clsDsCoating()

                        ' Fill Dataset
                        sdaAdapter.Fill(dsDataSet, "Coating")

                        ' Return Dataset
                        Return dsDataSet
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCoating.GetRecord: Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>
    '''Retrieves a single data record from the "Coating" table using the passed parameters. 
    '''Returns the data as a new clsDsCoating DataSet object.
    '''</summary>
    '''<param name="aspParams">Pass in SQL parameter to filter the WHERE clause.</param>
    '''<returns>Returns a DataSet containing the data retrieved from the database. The DataSet is empty if no records are found.</returns>
    Public Shared Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsCoating
        ' Exact-match counterpart of GetDataSetLike: every parameter becomes an equality test,
        ' strings included, so "P1%" matches only a pile number literally equal to that text.
        Try
            Dim arrsWherein As New List(Of String)()

            Const strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"
            Dim strSqlCmd As String = strSql

            For Each oParam As SqlClient.SqlParameter In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                ' For example, @PileNumber holding "P1" gives "[PileNumber] = @PileNumber". With
                ' no parameters the query has no WHERE clause, and nothing limits the result to
                ' one row, so every match is loaded.
                arrsWherein.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If arrsWherein.Count > 0 Then strSqlCmd &= " WHERE " & Join(arrsWherein.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSqlCmd, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Create Dataset
                        Dim dsDataSet As New clsDsCoating()

                        ' Fill Dataset
                        sdaAdapter.Fill(dsDataSet, "Coating")

                        ' Return Dataset
                        Return dsDataSet
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCoating.GetRecord: Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>
    '''Retrieves a single data record from the "Coating" table in the database using the LIKE operator on queries by string columns.
    '''Returns the data as a new clsDsCoating DataSet object.
    '''</summary>
    '''<param name="aspParams">Pass in SQL parameter to filter the WHERE clause.</param>
    '''<returns>Returns a DataSet containing the data retrieved from the database. The DataSet is empty if no records are found.</returns>
    Public Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsCoating
        ' Filters the same way as GetDataSetLike, LIKE for strings and = otherwise. No TOP or row
        ' limit is applied, so the returned dataset holds every matching row, not just one.
        Try
            Dim arrsWherein As New List(Of String)()

            Const strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"
            Dim strSqlCmd As String = strSql

            For Each oParam As SqlClient.SqlParameter In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                If TypeOf oParam.Value Is String Then
                    arrsWherein.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    arrsWherein.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If arrsWherein.Count > 0 Then strSqlCmd &= " WHERE " & Join(arrsWherein.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSqlCmd, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Create Dataset
                        Dim dsDataSet As New clsDsCoating()

                        ' Fill Dataset
                        sdaAdapter.Fill(dsDataSet, "Coating")

                        ' Return Dataset
                        Return dsDataSet
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCoating.GetRecord: Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

#Region " Deprecated Methods "

    '''<summary>
    '''Retrieves an untyped data row from the "Coating" table in the database.
    '''Returns the first row as a clsDBCoating.clsDrCoating object.
    '''</summary>
    '''<param name="scConnection">The SQL connection to the database</param>
    '''<returns>Returns a data row containing the data retrieved from the database. Returns Nothing if no records are found.</returns>
    Public Shared Function GetDataRow(ByVal scConnection As System.Data.SqlClient.SqlConnection) As clsDBCoating.clsDrCoating
        ' Stays Nothing unless the query returns at least one row.
        Dim drCoating As clsDBCoating.clsDrCoating = Nothing

        Try
            ' CREATE SELECT STATEMENT
            Const strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            ' Uses the caller's connection as given and never opens, closes or disposes it here,
            ' so its lifetime stays with the caller. SqlDataAdapter.Fill opens a closed connection
            ' for the duration of the fill and closes it again afterwards.
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' Create Data Adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' Create DataTable
                    Using dtDataTable As New clsDBCoating.clsDtCoating()

                        ' Fill DataTable
                        sdaAdapter.Fill(dtDataTable)

                        ' With no WHERE or ORDER BY the whole table is read, and the first row is
                        ' whichever the server returned first, so this query does not fix which
                        ' record comes back.
                        If dtDataTable.Rows.Count > 0 Then
                            ' The typed table creates its rows as clsDrCoating, which is what lets
                            ' the first row be cast directly to the typed row class.
                            drCoating = DirectCast(dtDataTable.Rows(0), clsDBCoating.clsDrCoating)
                        End If

                    End Using ' dtDataTable
                End Using ' sdaAdapter
            End Using ' scCommand
        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped, as in the other methods.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCoating.GetDataRow: Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try

        ' Returns Nothing when the table was empty. Errors never reach this line because they
        ' leave through the Catch blocks above.
        Return drCoating

    End Function

#End Region

End Class

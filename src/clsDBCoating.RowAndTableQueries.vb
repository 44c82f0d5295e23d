Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBCoating

#Region " Methods: Public, GetDataRow "

    ''' <summary>
    ''' Retrieves a single Coating record
    ''' </summary>
    ''' <param name="aspParams">SQL Query parameters</param>
    ''' <returns>clsDrCoating object</returns>
    ''' <remarks>Uses Inline Parameterized SQL Queries</remarks>
    Public Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrCoating

        ' Create a typed DataRow object named drCoating and set to Nothing
        Dim drCoating As clsDrCoating = Nothing

        ' Each parameter's name, minus its '@', is the column to filter on, and all filters are
        ' joined with AND. For example, "@LocationID" and "@PileNumber" give "WHERE [LocationID] =
        ' @LocationID AND [PileNumber] = @PileNumber". With no parameters there is no WHERE
        ' clause, and the first row of the whole table is returned. When several rows match only
        ' the first is kept, and with no ORDER BY the server decides which row that is. Nothing is
        ' returned when no row matches. The parameters are added to this command's collection, and
        ' AddRange rejects an SqlParameter that already belongs to another collection, so the same
        ' parameter objects cannot be passed to a second call. A ThreadAbortException is rethrown
        ' as is, so it keeps its own type instead of being wrapped in ApplicationException.
        Try
            ' Initialize a list to contain the WHERE clauses
            Dim lstrColumns As New List(Of String)()

            ' Initialize a variable to contain the SQLQuery
            Dim strSQLQuery As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            ' Build the WHERE clauses, and add the query parameters
            For Each spParam As SqlParameter In aspParams

                ' Verify that the user has prefixed the column name with the at symbol
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This throw is inside the Try, so the general handler below catches it. The
                    ' caller then receives it as the inner exception of an ApplicationException
                    ' naming the method and table.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Add the WHERE clause
                lstrColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Build the complete where clause, if required, and append it to the query
            If lstrColumns.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrColumns.ToArray(), " AND ")
            ' Create a new SqlConnection object using the shared connection string
            Using cnDigitalPiling As New SqlConnection(g_strConnectionString)

                ' Open the SqlConnection
                cnDigitalPiling.Open()

                ' Create a new SqlCommand object
                Using cmdCoating As New SqlCommand(strSQLQuery, cnDigitalPiling)

                    ' Add query parameters 
                    cmdCoating.Parameters.AddRange(aspParams)

                    ' Create a new SqlDataAdapter object
                    Using daCoating As New SqlDataAdapter(cmdCoating)

                        ' Create a new typed table
                        Using dt As New clsDtCoating()

                            ' Retrieve the data from the database
                            daCoating.Fill(dt)

                            ' Verify that we retrieved rows from the database
                            If dt.Rows.Count > 0 Then

                                ' Get the first row from the Data Table
                                drCoating = DirectCast(dt.Rows(0), clsDrCoating)
                            End If

                        End Using  ' Dispose of the Data Table

                    End Using  ' Dispose of the SqlDataAdapter

                End Using  ' Dispose of the SqlCommand

                ' Close the SqlConnection
                cnDigitalPiling.Close()

            End Using  ' Dispose of the SqlConnection

        Catch exThread As System.Threading.ThreadAbortException
            ' Do not log this type of exception
            Throw

        Catch exExcep As Exception
            ' Pass the exception to the calling procedure
            Throw New ApplicationException("clsDBCoating.GetDataRow: Error retrieving data from table ""Coating"": " & exExcep.Message, exExcep)

        End Try

        ' Return the Data Row
        Return drCoating

    End Function

    ''' <summary>
    ''' Retrieves a single Coating record, using LIKE comparison for String type fields
    ''' </summary>
    ''' <param name="aspParams">SQL Query parameters</param>
    ''' <returns>clsDrCoating object</returns>
    ''' <remarks>Uses Inline Parameterized SQL Queries</remarks>
    Public Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrCoating

        ' Create a typed DataRow object named drCoating and set to Nothing
        Dim drCoating As clsDrCoating = Nothing

        ' This follows the same rules as GetDataRow above, except that string values are compared
        ' with LIKE. A pattern such as "P%" is likely to match several rows, and only the first
        ' row returned is kept.
        Try
            ' Initialize a list to contain the WHERE clauses
            Dim lstrColumns As New List(Of String)()

            ' Initialize a variable to contain the SQLQuery
            Dim strSQLQuery As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            ' Build the WHERE clauses, and add the query parameters
            For Each spParam As SqlParameter In aspParams

                ' Verify that the user has prefixed the column name with the at symbol
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try, so it reaches the caller wrapped by the general
                    ' handler.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Use LIKE condition for any String types in the WHERE clause, and the = condition for all others
                If TypeOf spParam.Value Is String Then
                    ' Only values whose runtime type is String get LIKE, so the caller puts any
                    ' wildcards in the value itself. For example, "@PileNumber" with "P1%" matches
                    ' P1, P10 and P1A, while "P1" with no wildcard behaves like equality. Nothing,
                    ' DBNull, Guid, Date and numeric values are not String and fall through to
                    ' "=".
                    lstrColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Build the complete where clause, if required, and append it to the query
            If lstrColumns.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrColumns.ToArray(), " AND ")
            ' Create a new SqlConnection object using the shared connection string
            Using cnDigitalPiling As New SqlConnection(g_strConnectionString)

                ' Open the SqlConnection
                cnDigitalPiling.Open()

                ' Create a new SqlCommand object
                Using cmdCoating As New SqlCommand(strSQLQuery, cnDigitalPiling)

                    ' Add query parameters 
                    cmdCoating.Parameters.AddRange(aspParams)

                    ' Create a new SqlDataAdapter object
                    Using daCoating As New SqlDataAdapter(cmdCoating)

                        ' Create a new typed table
                        Using dt As New clsDtCoating()

                            ' Retrieve the data from the database
                            daCoating.Fill(dt)

                            ' Verify that we retrieved rows from the database
                            If dt.Rows.Count > 0 Then

                                ' Get the first row from the Data Table
                                drCoating = DirectCast(dt.Rows(0), clsDrCoating)
                            End If

                        End Using  ' Dispose of the Data Table

                    End Using  ' Dispose of the SqlDataAdapter

                End Using  ' Dispose of the SqlCommand

                ' Close the SqlConnection
                cnDigitalPiling.Close()

            End Using  ' Dispose of the SqlConnection

        Catch exThread As System.Threading.ThreadAbortException
            ' Do not log this type of exception
            Throw

        Catch exExcep As Exception
            ' Pass the exception to the calling procedure
            Throw New ApplicationException("clsDBCoating.GetDataRow: Error retrieving data from table ""Coating"": " & exExcep.Message, exExcep)

        End Try

        ' Return the Data Row
        Return drCoating

    End Function

    ''' <summary>
    ''' Retrieves a single Coating record
    ''' </summary>
    ''' <param name="guidCoatingID">System.Guid</param>
    ''' <returns>clsDrCoating object</returns>
    ''' <remarks>Uses Inline Parameterized SQL Queries</remarks>
    Public Shared Function GetDataRow(ByVal guidCoatingID As System.Guid) As clsDrCoating

        ' Create a typed DataRow object named drCoating and set to Nothing
        Dim drCoating As clsDrCoating = Nothing

        ' The SQL text is fixed here and the ID is the only parameter. AddWithValue infers a
        ' uniqueidentifier parameter from the Guid. A call that passes a Guid binds to this
        ' overload rather than the ParamArray one. Nothing is returned when no row has this ID.
        Try
            ' Initialize a variable to contain the SQLQuery
            Dim strSQLQuery As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] WHERE [CoatingID] = @CoatingID"

            ' Create a new SqlConnection object using the shared connection string
            Using cnDigitalPiling As New SqlConnection(g_strConnectionString)

                ' Open the SqlConnection
                cnDigitalPiling.Open()

                ' Create a new SqlCommand object
                Using cmdCoating As New SqlCommand(strSQLQuery, cnDigitalPiling)

                    ' Add query parameters 
                    cmdCoating.Parameters.AddWithValue("@CoatingID", guidCoatingID)

                    ' Create a new SqlDataAdapter object
                    Using daCoating As New SqlDataAdapter(cmdCoating)

                        ' Create a new typed table
                        Using dt As New clsDtCoating()

                            ' Retrieve the data from the database
                            daCoating.Fill(dt)

                            ' Verify that we retrieved rows from the database
                            If dt.Rows.Count > 0 Then

                                ' Get the first row from the Data Table
                                drCoating = DirectCast(dt.Rows(0), clsDrCoating)
                            End If

                        End Using  ' Dispose of the Data Table

                    End Using  ' Dispose of the SqlDataAdapter

                End Using  ' Dispose of the SqlCommand

                ' Close the SqlConnection
                cnDigitalPiling.Close()

            End Using  ' Dispose of the SqlConnection

        Catch exThread As System.Threading.ThreadAbortException
            ' Do not log this type of exception
            Throw

        Catch exExcep As Exception
            ' Pass the exception to the calling procedure
            Throw New ApplicationException("clsDBCoating.GetDataRow: Error retrieving data from table ""Coating"": " & exExcep.Message, exExcep)

        End Try

        ' Return the Data Row
        Return drCoating

    End Function

#End Region

#Region " Methods:  Public, GetDataTable "

    ''' <summary>
    ''' Retrieves an entire DataTable of clsDrCoating records
    ''' </summary>
    ''' <returns>clsDtCoating object</returns>
    ''' <remarks>Uses Inline SQL Query</remarks>
    Public Shared Function GetDataTable() As clsDtCoating

        ' Declare local variables
        Dim dt As clsDtCoating

        ' This loads every row of Coating with no filter or sort, so the result grows with the
        ' table. The table is not disposed here, because it is returned and the caller owns it. dt
        ' is returned only after Fill succeeds, since any failure leaves through the Catch blocks.
        Try
            ' Initialize a variable to contain the SQLQuery
            Dim strSQLQuery As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            ' Create a new SqlConnection object using the shared connection string
            Using cnDigitalPiling As New SqlConnection(g_strConnectionString)

                ' Open the SqlConnection
                cnDigitalPiling.Open()

                ' Create a new SqlCommand object
                Using cmdCoating As New SqlCommand(strSQLQuery, cnDigitalPiling)

                    ' Create a new SQLDataAdapter object
                    Using daCoating As New SqlDataAdapter(cmdCoating)

                        ' Create a new typed table
                        dt = New clsDtCoating()

                        ' Retrieve the data from the database
                        daCoating.Fill(dt)

                    End Using  ' Dispose of the SqlDataAdapter

                End Using  ' Dispose of the SqlCommand

                ' Close the SqlConnection
                cnDigitalPiling.Close()

            End Using  ' Dispose of the SqlConnection

        Catch exThread As System.Threading.ThreadAbortException
            ' Do not log this type of exception
            Throw

        Catch exExcep As Exception
            ' Pass the exception to the calling procedure
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data from table ""Coating"": " & exExcep.Message, exExcep)

        End Try

        ' Return the typed table
        Return dt

    End Function

    ''' <summary>
    ''' Retrives a sorted DataTable of clsDrCoating records
    ''' </summary>
    ''' <param name="strOrderBy">Sort expression that is used to sort the resulting Data Table</param>
    ''' <returns>clsDtCoating object</returns>
    ''' <remarks>Uses Inline SQL Query</remarks>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtCoating

        ' Declare local variables
        Dim dt As clsDtCoating

        ' The sort text is appended to the SQL as it stands, because ORDER BY takes column names
        ' and cannot take a query parameter. This check must therefore run before the text is
        ' concatenated. The exception thrown here is inside the Try, so the caller receives it
        ' wrapped in an ApplicationException whose message begins with the method and table, with
        ' this one as the inner exception.
        Try
            ' Only accept column names with an optional sort direction
            If Not IsValidOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            ' Initialize a variable to contain the SQLQuery
            Dim strSQLQuery As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] ORDER BY " & strOrderBy

            ' Create a new SqlConnection object using the shared connection string
            Using cnDigitalPiling As New SqlConnection(g_strConnectionString)

                ' Open the SqlConection
                cnDigitalPiling.Open()

                ' Create a new SqlCommand object
                Using cmdCoating As New SqlCommand(strSQLQuery, cnDigitalPiling)

                    ' Create a new SQLDataAdapter object
                    Using daCoating As New SqlDataAdapter(cmdCoating)

                        ' Create a new typed table
                        dt = New clsDtCoating()

                        ' Retrieve the data from the database
                        daCoating.Fill(dt)

                    End Using  ' Dispose of the SqlDataAdapter

                End Using  ' Dispose of the SqlCommand

                ' Close the SqlConnection
                cnDigitalPiling.Close()

            End Using  ' Dispose of the SqlConnection

        Catch exThread As System.Threading.ThreadAbortException
            ' Do not log this type of exception
            Throw

        Catch exExcep As Exception
            ' Pass the exception to the calling procedure
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data from table ""Coating"": " & exExcep.Message, exExcep)

        End Try

        ' Return the typed table
        Return dt

    End Function

    ''' <summary>
    ''' Retrieves a filtered DataTable of Coating records
    ''' </summary>
    ''' <param name="aspParams">SQL Query Parameters</param>
    ''' <returns>clsDtCoating object</returns>
    ''' <remarks>Uses Inline Parameterized SQL Queries</remarks>
    Public Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtCoating

        ' Declare local variables
        Dim dt As clsDtCoating

        ' A call with no arguments binds to the parameterless GetDataTable overload, and an empty
        ' array passed here gives the same unfiltered result. Filters on several parameters are
        ' joined with AND. Each parameter name, minus '@', must match a Coating column, and every
        ' comparison uses "=" even for strings.
        Try
            ' Initialize a list to contain the WHERE clauses
            Dim lstrColumns As New List(Of String)()

            ' Initialize a variable to contain the SQLQuery
            Dim strSQLQuery As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            ' Build the WHERE clauses, and add the query parameters
            For Each spParam As SqlParameter In aspParams

                ' Verify that the user has prefixed the column name with the at symbol
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try, so it reaches the caller wrapped by the general
                    ' handler.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Add the WHERE clause
                lstrColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Build the complete where clause, if required, and append it to the query
            If lstrColumns.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrColumns.ToArray(), " AND ")
            ' Create a new SqlConnection object using the shared connection string
            Using cnDigitalPiling As New SqlConnection(g_strConnectionString)

                ' Open the SqlConnection
                cnDigitalPiling.Open()

                ' Create a new SqlCommand object
                Using cmdCoating As New SqlCommand(strSQLQuery, cnDigitalPiling)

                    ' Add query parameters 
                    cmdCoating.Parameters.AddRange(aspParams)

                    ' Create a new SqlDataAdapter object
                    Using daCoating As New SqlDataAdapter(cmdCoating)

                        ' Create a new typed table
                        dt = New clsDtCoating()

                        ' Retrieve the data from the database
                        daCoating.Fill(dt)

                    End Using  ' Dispose of the SqlDataAdapter

                End Using  ' Dispose of the SqlCommand

                ' Close the SqlConnection
                cnDigitalPiling.Close()

            End Using  ' Dispose of the SqlConnection

        Catch exThread As System.Threading.ThreadAbortException
            ' Do not log this type of exception
            Throw

        Catch exExcep As Exception
            ' Pass the exception to the calling procedure
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data from table ""Coating"": " & exExcep.Message, exExcep)

        End Try

        ' Return the typed table
        Return dt

    End Function

    ''' <summary>
    ''' Retrieves a filtered DataTable of Coating records
    ''' </summary>
    ''' <param name="strOrderBy">Sort expression that is used to sort the resulting Data Table</param>
    ''' <param name="aspParams">SQL Query Parameters</param>
    ''' <returns>clsDtCoating object</returns>
    ''' <remarks>Uses Inline Parameterized SQL Queries</remarks>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtCoating

        ' Declare local variables
        Dim dt As clsDtCoating

        ' The filters follow the same rules as GetDataTable(ParamArray), and the sort expression
        ' passes the same IsValidOrderBy check as GetDataTableSort(String). The parameter objects
        ' join this command's collection, so fresh ones are needed for each call.
        Try
            ' Initialize a list to contain the WHERE clauses
            Dim lstrColumns As New List(Of String)()

            ' Initialize a variable to contain the SQLQuery
            Dim strSQLQuery As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            ' Build the WHERE clauses, and add the query parameters
            For Each spParam As SqlParameter In aspParams

                ' Verify that the user has prefixed the column name with the at symbol
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try, so it reaches the caller wrapped by the general
                    ' handler.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Add the WHERE clause
                lstrColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Build the complete where clause, if required, and append it to the query
            If lstrColumns.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrColumns.ToArray(), " AND ")
            ' Only accept column names with an optional sort direction
            If Not IsValidOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            ' ORDER BY must follow the WHERE clause, so it is appended only after all filters are
            ' joined. The sort check just above runs after every parameter name has passed. A
            ' missing '@' is therefore reported before a bad sort expression.
            strSQLQuery &= " ORDER BY " & strOrderBy
            ' Create a new SqlConnection object using the shared connection string
            Using cnDigitalPiling As New SqlConnection(g_strConnectionString)

                ' Open the SqlConnection
                cnDigitalPiling.Open()

                ' Create a new SqlCommand object
                Using cmdCoating As New SqlCommand(strSQLQuery, cnDigitalPiling)

                    ' Add query parameters 
                    cmdCoating.Parameters.AddRange(aspParams)

                    ' Create a new SqlDataAdapter object
                    Using daCoating As New SqlDataAdapter(cmdCoating)

                        ' Create a new typed table
                        dt = New clsDtCoating()

                        ' Retrieve the data from the database
                        daCoating.Fill(dt)

                    End Using  ' Dispose of the SqlDataAdapter

                End Using  ' Dispose of the SqlCommand

                ' Close the SqlConnection
                cnDigitalPiling.Close()

            End Using  ' Dispose of the SqlConnection

        Catch exThread As System.Threading.ThreadAbortException
            ' Do not log this type of exception
            Throw

        Catch exExcep As Exception
            ' Pass the exception to the calling procedure
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data from table ""Coating"": " & exExcep.Message, exExcep)

        End Try

        ' Return the typed table
        Return dt

    End Function

    ''' <summary>
    ''' Checks that a sort expression holds only column names, each with an optional ASC or DESC
    ''' </summary>
    Private Shared Function IsValidOrderBy(ByVal strOrderBy As String) As Boolean
        ' Regex.IsMatch throws ArgumentNullException on a null input. Nothing is therefore turned
        ' into False here, and the caller reports "Invalid sort expression" instead.
        If strOrderBy Is Nothing Then Return False
        ' The pattern accepts one or more comma-separated terms. Each term is a word of letters,
        ' digits or underscores, optionally in square brackets, and may be followed by ASC or DESC
        ' in any letter case, with spaces allowed around it. For example, "CoatingDate DESC,
        ' [PileNumber]" and "pilenumber asc" match. "Coating.PileNumber", "LEN(PileNumber)",
        ' "PileNumber;" and an empty string do not, because dots, parentheses, semicolons and
        ' empty terms fall outside the pattern. Only the shape is checked, so a well-formed name
        ' that is not a column of Coating passes here and fails when SQL Server runs the query.
        Return Regex.IsMatch(strOrderBy, "^\s*\[?\w+\]?(\s+(ASC|DESC))?\s*(,\s*\[?\w+\]?(\s+(ASC|DESC))?\s*)*$", RegexOptions.IgnoreCase)
    End Function

#End Region

End Class

Partial Friend NotInheritable Class clsDBWelding

#Region "Data Retrieval Methods"

#Region "Load DataTable"

#Region "GetDataTable for Primary Key"

#Region "Overloaded - By Primary Key, Sortable (1)"
    ''' <summary>
    ''' This method loads the records from the Welding table based on the primary key.
    ''' </summary>
    ''' <param name="guidWeldingID">System.Guid</param>
    ''' <returns>clsDtWelding</returns>
    ''' <remarks>This method is an overloaded version of the <b>GetDataTable</b>
    ''' function. It is specifically useful for loading the corresponding
    ''' record when a single <b>guidWeldingID</b> is known.
    ''' </remarks>
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidWeldingID As System.Guid) As clsDtWelding

        ' This returns a DataTable rather than a DataSet, holding only rows whose WeldingID equals
        ' guidWeldingID, sorted by strOrderBy.
        Dim dt As clsDtWelding

        Try
            'allow only column names, sort directions and separators in the ORDER BY clause
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                ' The pattern admits only word characters, square brackets, whitespace, commas and
                ' dots. A sort such as "[PileNumber] ASC, [StartDate] DESC" passes, while text
                ' holding a quote, semicolon, dash or parenthesis is refused here, before it is
                ' joined into the SQL text.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            'setup the sql SELECT
            Dim strSql As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], " & _
                "[IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], " & _
                "[IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], " & _
                "[PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], " & _
                "[WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], " & _
                "[InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], " & _
                "[WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], " & _
                "[SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], " & _
                "[IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] " & _
                "FROM [Welding] " & _
                "WHERE [WeldingID] = @WeldingID"
            If Not String.IsNullOrEmpty(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

            'wrap the SqlCommand in a using statement to properly dispose object
            Using oConnection As New SqlClient.SqlConnection(g_strConnectionString)
                ' The connection is opened explicitly, so Fill neither opens nor closes it. The
                ' Using block still disposes it if Fill throws.
                oConnection.Open()
                Using oSqlCommand As New SqlClient.SqlCommand(strSql, oConnection)
                    oSqlCommand.Parameters.AddWithValue("@WeldingID", guidWeldingID)
                    Using oAdapter As New SqlClient.SqlDataAdapter(oSqlCommand)
                        dt = New clsDtWelding
                        ' A WeldingID with no matching row gives an empty table, not Nothing.
                        oAdapter.Fill(dt)
                    End Using
                End Using
                oConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unwrapped so the general handler below does not
            ' turn it into an ApplicationException.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException. Every failure leaves as
            ' ApplicationException, including the ORDER BY rejection raised inside this Try, which
            ' gets wrapped a second time with this prefix added.
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        ' dt is always assigned when this line is reached, because every failure above leaves by a
        ' throw.
        Return dt

    End Function
#End Region

#End Region

#End Region

#Region "Load DataSet"

#Region "GetDataSet no Primary Key, Sortable (2)"
    ''' <summary>
    ''' This method loads a strongly-typed <b>DataSet</b> based on all records in
    ''' the Welding table.
    ''' </summary>
    ''' <returns>clsDsWelding</returns>
    ''' <remarks>This method creates a new instance of the <b>DownloadDataSet</b> 
    ''' strongly-typed <b>DataSet</b> and loads it using a SELECT statement with the
    ''' table's name from the DownloadDataSet.xsd file.  In an n-Tier application
    ''' this method should be used when only a data retrieval is required with no
    ''' subsequent Create, Update or Delete; this restricts the load to one trip 
    ''' to the database.</remarks>
    Public Overloads Shared Function GetDataSet() As clsDsWelding

        ' This loads every row in Welding with no filter or sort, so the result grows with the
        ' table and the row order is whatever SQL Server returns.
        Dim ds As clsDsWelding

        Try
            'setup the sql SELECT
            Dim strSql As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], " & _
                "[IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], " & _
                "[IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], " & _
                "[PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], " & _
                "[WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], " & _
                "[InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], " & _
                "[WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], " & _
                "[SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], " & _
                "[IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] " & _
                "FROM [Welding]"

            'wrap the SqlCommand in a using statement to properly dispose object
            Using oConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oConnection.Open()
                Using oSqlCommand As New SqlClient.SqlCommand(strSql, oConnection)
                    Using oAdapter As New SqlClient.SqlDataAdapter(oSqlCommand)
                        ds = New clsDsWelding()
                        ' The name "Welding" sends the rows into the typed table of that name in
                        ' clsDsWelding. A different name would make Fill add a separate untyped
                        ' table, and the typed table would stay empty.
                        oAdapter.Fill(ds, "Welding")
                    End Using
                End Using
                ' Dispose at the end of the Using block also closes the connection, so it is
                ' released even when this line is skipped by an exception.
                oConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        Return ds

    End Function
#End Region

#Region "GetDataSet Sortable - No Filter (4)"
    ''' <summary>
    ''' This method loads a strongly-typed <b>DataSet</b> of all the <b>Welding</b>
    ''' records.
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks>This method creates a new instance of the <b>DownloadDataSet</b>
    ''' strongly-typed <b>DataSet</b> and loads it using a SELECT statement with the
    ''' table's name from the DownloadDataSet.xsd file.  NOTE: In an n-Tier application
    ''' this method should be used when only a data retrieval is required with no
    ''' subsequent Create, Update or Delete; this restricts the load to one trip to 
    ''' the database.</remarks>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsWelding

        ' Every row in Welding is loaded, sorted by strOrderBy.
        Dim ds As clsDsWelding

        Try
            'allow only column names, sort directions and separators in the ORDER BY clause
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                ' Same ORDER BY rule as the other sortable loads: only word characters, brackets,
                ' whitespace, commas and dots get through to the SQL text.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            'setup the sql SELECT
            Dim strSql As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], " & _
                "[IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], " & _
                "[IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], " & _
                "[PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], " & _
                "[WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], " & _
                "[InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], " & _
                "[WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], " & _
                "[SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], " & _
                "[IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] " & _
                "FROM [Welding]"
            If Not String.IsNullOrEmpty(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

            'wrap the SqlCommand in a using statement to properly dispose object
            Using oConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oConnection.Open()
                Using oSqlCommand As New SqlClient.SqlCommand(strSql, oConnection)
                    Using oAdapter As New SqlClient.SqlDataAdapter(oSqlCommand)
                        ds = New clsDsWelding()
                        oAdapter.Fill(ds, "Welding")
                    End Using
                End Using
                oConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        Return ds

    End Function
#End Region

#Region "GetDataSet Filter Equals - No Sort (5)"
    ''' <summary>
    ''' This method loads a strongly-typed <b>DataSet</b> of the <b>Welding</b>
    ''' records.
    ''' </summary>
    ''' <returns>clsDsWelding</returns>
    ''' <remarks>This method is an overloaded version of the <b>GetDataSet</b>
    ''' method and is useful for dynamic loading of records from the table.  
    ''' This function can be easily called from the Presentation layer by building 
    ''' an array of SqlParameter objects.</remarks>
    Public Overloads Shared Function GetDataSet(ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As clsDsWelding

        ' Each parameter becomes one equality filter. An empty ParamArray gives an unfiltered load
        ' of the whole table.
        Dim ds As clsDsWelding

        Try
            'setup a List of WHERE clause arguments
            Dim slstWhereArguments As New List(Of String)

            'setup the sql SELECT
            Dim strSql As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], " & _
                "[IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], " & _
                "[IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], " & _
                "[PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], " & _
                "[WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], " & _
                "[InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], " & _
                "[WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], " & _
                "[SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], " & _
                "[IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] " & _
                "FROM [Welding]"

            'validate the parameter names and build the WHERE statment
            For Each oSqlParameter As System.Data.SqlClient.SqlParameter In aspParams

                'validate the parameter passed in
                If oSqlParameter.ParameterName.StartsWith("@") = False Then
                    ' The parameter name does two jobs. With the '@' it is the placeholder, and
                    ' with the '@' trimmed it is the column name, so "@PileNumber" yields
                    ' "[PileNumber] = @PileNumber". A name without '@' is refused before any
                    ' connection opens. A name that is not a Welding column fails only when the
                    ' query runs.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oSqlParameter.ParameterName)
                End If

                'build a WHERE argument from each item passed in
                slstWhereArguments.Add("[" & oSqlParameter.ParameterName.Trim("@"c) & "]" & " = " & oSqlParameter.ParameterName)

            Next

            'if the List of Where clause arguemnts has data, add each item to the SELECT statement
            If slstWhereArguments.Count > 0 Then
                ' The arguments are joined with AND, so a row must satisfy every filter.
                ' "@PileNumber" and "@LocationID" give "WHERE [PileNumber] = @PileNumber AND
                ' [LocationID] = @LocationID". With no parameters the WHERE clause is left out and
                ' every row is returned.
                strSql &= " WHERE " & Join(slstWhereArguments.ToArray, " AND ")
            End If

            'wrap the SqlCommand in a using statement to properly dispose object
            Using oConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oConnection.Open()
                ' The caller's SqlParameter objects are added to this command as they are. ADO.NET
                ' lets a parameter belong to only one parameter collection, so reusing the same
                ' instances in a later call throws ArgumentException; build new parameters for
                ' each call.
                Using oSqlCommand As New SqlClient.SqlCommand(strSql, oConnection)

                    'add the SqlParameter array to the SqlCommand

                    oSqlCommand.Parameters.AddRange(aspParams)
                    Using oAdapter As New SqlClient.SqlDataAdapter(oSqlCommand)
                        ds = New clsDsWelding()
                        ' Rows go into the typed "Welding" table. A filter that matches nothing
                        ' leaves it empty rather than returning Nothing.
                        oAdapter.Fill(ds, "Welding")
                    End Using
                End Using
                oConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        Return ds

    End Function
#End Region

#Region "GetDataSet Filter Equals - Sortable (6)"
    ''' <summary>
    ''' This method loads a strongly-typed <b>DataSet</b> of the <b>Welding</b>
    ''' records.
    ''' </summary>
    ''' <returns>clsDsWelding</returns>
    ''' <remarks>This method is an overloaded version of the <b>GetDataSet</b>
    ''' method and is useful for dynamic loading of records from the table.  
    ''' This function can be easily called from the Presentation layer by building 
    ''' an array of SqlParameter objects.</remarks>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As clsDsWelding

        ' Filters are built first and the sort text is checked after, so validation errors follow
        ' that order.
        Dim ds As clsDsWelding

        Try
            'setup a List of WHERE clause arguments
            Dim slstWhereArguments As New List(Of String)

            'setup the sql SELECT
            Dim strSql As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], " & _
                "[IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], " & _
                "[IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], " & _
                "[PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], " & _
                "[WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], " & _
                "[InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], " & _
                "[WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], " & _
                "[SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], " & _
                "[IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] " & _
                "FROM [Welding]"

            'validate the parameter names and build the WHERE statment
            For Each oSqlParameter As System.Data.SqlClient.SqlParameter In aspParams

                'validate the parameter passed in
                If oSqlParameter.ParameterName.StartsWith("@") = False Then
                    ' Same naming rule as the unsorted load: "@ColumnName" both names the column
                    ' and binds the value.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oSqlParameter.ParameterName)
                End If

                'build a WHERE argument from each item passed in
                slstWhereArguments.Add("[" & oSqlParameter.ParameterName.Trim("@"c) & "]" & " = " & oSqlParameter.ParameterName)

            Next

            'if the List of Where clause arguemnts has data, add each item to the SELECT statement
            If slstWhereArguments.Count > 0 Then
                ' Filters are joined with AND. An empty parameter list leaves out the WHERE
                ' clause, so every row is returned in the requested order.
                strSql &= " WHERE " & Join(slstWhereArguments.ToArray, " AND ")
            End If

            'allow only column names, sort directions and separators in the ORDER BY clause
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                ' The sort text is checked only after the WHERE arguments are built, so a bad
                ' parameter name is reported before a bad ORDER BY.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' ORDER BY is appended last because SQL Server requires it after the WHERE clause. The
            ' check above has already limited strOrderBy to letters, digits, underscores, square
            ' brackets, whitespace, commas and dots, so "[StartDate] DESC, [PileNumber]" passes.
            If Not String.IsNullOrEmpty(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

            'wrap the SqlCommand in a using statement to properly dispose object
            Using oConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oConnection.Open()
                ' The caller's SqlParameter objects are added to this command unchanged; build new
                ' instances for each call, because a parameter held by one command's collection
                ' cannot be added to another.
                Using oSqlCommand As New SqlClient.SqlCommand(strSql, oConnection)

                    'add the SqlParameter array to the SqlCommand

                    oSqlCommand.Parameters.AddRange(aspParams)
                    Using oAdapter As New SqlClient.SqlDataAdapter(oSqlCommand)
                        ds = New clsDsWelding()
                        oAdapter.Fill(ds, "Welding")
                    End Using
                End Using
                oConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Rejections of a parameter name or ORDER BY raised above are caught here too and
            ' wrapped again, so the caller sees the first message nested in InnerException.
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        Return ds

    End Function
#End Region

#Region "GetDataSet Filter Like - No Sort (7)"
    ''' <summary>
    ''' This method loads a strongly-typed <b>DataSet</b> of the <b>Welding</b>
    ''' records.
    ''' </summary>
    ''' <returns>clsDsWelding</returns>
    ''' <remarks>This method is an overloaded version of the <b>GetDataSet</b>
    ''' method and is useful for dynamic loading of records from the table.  
    ''' This function can be easily called from the Presentation layer by building 
    ''' an array of SqlParameter objects.</remarks>
    Public Overloads Shared Function GetDataSetLike(ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As clsDsWelding

        ' String parameters are matched with LIKE and all others with equality. An empty
        ' ParamArray loads the whole table.
        Dim ds As clsDsWelding

        Try
            'setup a List of WHERE clause arguments
            Dim slstWhereArguments As New List(Of String)

            'setup the sql SELECT
            Dim strSql As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], " & _
                "[IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], " & _
                "[IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], " & _
                "[PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], " & _
                "[WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], " & _
                "[InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], " & _
                "[WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], " & _
                "[SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], " & _
                "[IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] " & _
                "FROM [Welding]"

            'validate the parameter names and build the WHERE statment
            For Each oSqlParameter As System.Data.SqlClient.SqlParameter In aspParams

                'validate the parameter passed in
                If oSqlParameter.ParameterName.StartsWith("@") = False Then
                    ' Same naming rule: the text after '@' must be a Welding column name.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oSqlParameter.ParameterName)
                End If

                'build a WHERE argument from each item passed in
                If TypeOf oSqlParameter.Value Is String Then
                    ' Only String values are compared with LIKE, so the caller supplies any
                    ' wildcards. "P1%" matches P1, P10 and P1A, while "P1" with no wildcard
                    ' matches only that text.
                    slstWhereArguments.Add("[" & oSqlParameter.ParameterName.Trim("@"c) & "]" & " LIKE " & oSqlParameter.ParameterName)
                Else
                    ' Guids, Booleans, dates and numbers keep exact equality, since LIKE applies
                    ' only to text.
                    slstWhereArguments.Add("[" & oSqlParameter.ParameterName.Trim("@"c) & "]" & " = " & oSqlParameter.ParameterName)
                End If

            Next

            'if the List of Where clause arguemnts has data, add each item to the SELECT statement
            If slstWhereArguments.Count > 0 Then
                ' Filters are joined with AND, mixing LIKE and equality tests. An empty parameter
                ' list returns every row.
                strSql &= " WHERE " & Join(slstWhereArguments.ToArray, " AND ")
            End If

            'wrap the SqlCommand in a using statement to properly dispose object
            Using oConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oConnection.Open()
                ' The caller's SqlParameter objects are added here unchanged, so their values,
                ' including any LIKE wildcards, reach SQL Server exactly as given.
                Using oSqlCommand As New SqlClient.SqlCommand(strSql, oConnection)

                    'add the SqlParameter array to the SqlCommand

                    oSqlCommand.Parameters.AddRange(aspParams)
                    Using oAdapter As New SqlClient.SqlDataAdapter(oSqlCommand)
                        ds = New clsDsWelding()
                        oAdapter.Fill(ds, "Welding")
                    End Using
                End Using
                oConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        Return ds

    End Function
#End Region

#Region "GetDataSet Filter Like - and Sortable (8)"
    ''' <summary>
    ''' This method loads a strongly-typed <b>DataSet</b> of the <b>Welding</b>
    ''' records.
    ''' </summary>
    ''' <returns>clsDsWelding</returns>
    ''' <remarks>This method is an overloaded version of the <b>GetDataSet</b>
    ''' method and is useful for dynamic loading of records from the table.  
    ''' This function can be easily called from the Presentation layer by building 
    ''' an array of SqlParameter objects.</remarks>
    Public Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As clsDsWelding

        ' This works like GetDataSetLike, with the result sorted by strOrderBy.
        Dim ds As clsDsWelding

        Try
            'setup a List of WHERE clause arguments
            Dim slstWhereArguments As New List(Of String)

            'setup the sql SELECT
            Dim strSql As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], " & _
                "[IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], " & _
                "[IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], " & _
                "[PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], " & _
                "[WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], " & _
                "[InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], " & _
                "[WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], " & _
                "[SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], " & _
                "[IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] " & _
                "FROM [Welding]"

            'validate the parameter names and build the WHERE statment
            For Each oSqlParameter As System.Data.SqlClient.SqlParameter In aspParams

                'validate the parameter passed in
                If oSqlParameter.ParameterName.StartsWith("@") = False Then
                    ' Same naming rule: the text after '@' must be a Welding column name.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oSqlParameter.ParameterName)
                End If

                'build a WHERE argument from each item passed in
                If TypeOf oSqlParameter.Value Is String Then
                    ' String values use LIKE with the caller's own wildcards. For example,
                    ' "%Smith%" on @WelderName matches any name containing Smith.
                    slstWhereArguments.Add("[" & oSqlParameter.ParameterName.Trim("@"c) & "]" & " LIKE " & oSqlParameter.ParameterName)
                Else
                    ' Values that are not strings keep exact equality.
                    slstWhereArguments.Add("[" & oSqlParameter.ParameterName.Trim("@"c) & "]" & " = " & oSqlParameter.ParameterName)
                End If

            Next

            'if the List of Where clause arguemnts has data, add each item to the SELECT statement
            If slstWhereArguments.Count > 0 Then
                ' Filters are joined with AND. An empty parameter list returns every row, still
                ' sorted by strOrderBy.
                strSql &= " WHERE " & Join(slstWhereArguments.ToArray, " AND ")
            End If

            'allow only column names, sort directions and separators in the ORDER BY clause
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                ' Same ORDER BY rule as the other sortable loads, checked after the WHERE
                ' arguments so a bad parameter name is reported first.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            If Not String.IsNullOrEmpty(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

            'wrap the SqlCommand in a using statement to properly dispose object
            Using oConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oConnection.Open()
                ' The caller's SqlParameter objects are added here unchanged; new instances are
                ' needed for each call.
                Using oSqlCommand As New SqlClient.SqlCommand(strSql, oConnection)

                    'add the SqlParameter array to the SqlCommand

                    oSqlCommand.Parameters.AddRange(aspParams)
                    Using oAdapter As New SqlClient.SqlDataAdapter(oSqlCommand)
                        ds = New clsDsWelding()
                        oAdapter.Fill(ds, "Welding")
                    End Using
                End Using
                oConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        Return ds

    End Function
#End Region

#Region "GetDataSet by Primary Key - No sort (9)"
    ''' <summary>
    ''' This method loads a strongly-typed <b>DataSet</b> of the <b>Welding</b>
    ''' records.
    ''' </summary>
    ''' <returns>clsDsWelding</returns>
    ''' <remarks>This method is an overloaded version of the <b>GetDataSet</b> function
    ''' that passes just the field's value instead of the entire <b>SqlParameter</b>
    ''' object.  This function can be called from the Presentation layer.
    ''' </remarks>
    Public Overloads Shared Function GetDataSet(ByVal guidWeldingID As System.Guid) As clsDsWelding

        ' The filter is the single bound @WeldingID, so the GUID is sent as a value and never
        ' placed in the SQL text.
        Dim ds As clsDsWelding

        Try
            'setup the sql SELECT
            Dim strSql As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], " & _
                "[IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], " & _
                "[IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], " & _
                "[PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], " & _
                "[WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], " & _
                "[InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], " & _
                "[WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], " & _
                "[SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], " & _
                "[IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] " & _
                "FROM [Welding] " & _
                "WHERE [WeldingID] = @WeldingID"

            'wrap the SqlCommand in a using statement to properly dispose object
            Using oConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oConnection.Open()
                Using oSqlCommand As New SqlClient.SqlCommand(strSql, oConnection)
                    ' AddWithValue infers uniqueidentifier from the Guid type, so the comparison
                    ' needs no conversion.
                    oSqlCommand.Parameters.AddWithValue("@WeldingID", guidWeldingID)
                    Using oAdapter As New SqlClient.SqlDataAdapter(oSqlCommand)
                        ds = New clsDsWelding()
                        oAdapter.Fill(ds, "Welding")
                    End Using
                End Using
                oConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        Return ds

    End Function
#End Region

#Region "GetDataSet by Primary Key - Sortable (10)"
    ''' <summary>
    ''' This method loads a strongly-typed <b>DataSet</b> of the <b>Welding</b>
    ''' records.
    ''' </summary>
    ''' <returns>clsDsWelding</returns>
    ''' <remarks>This method is an overloaded version of the <b>GetDataSet</b> function
    ''' that passes just the field's value instead of the entire <b>SqlParameter</b>
    ''' object.  This function can be called from the Presentation layer.
    ''' </remarks>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidWeldingID As System.Guid) As clsDsWelding

        ' This works like GetDataSet(Guid), with the validated strOrderBy appended after the WHERE
        ' clause.
        Dim ds As clsDsWelding

        Try
            'allow only column names, sort directions and separators in the ORDER BY clause
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                ' Same ORDER BY rule as the other sortable loads; the check runs before the SELECT
                ' text is put together.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            'setup the sql SELECT
            Dim strSql As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], " & _
                "[IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], " & _
                "[IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], " & _
                "[PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], " & _
                "[WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], " & _
                "[InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], " & _
                "[WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], " & _
                "[SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], " & _
                "[IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] " & _
                "FROM [Welding] " & _
                "WHERE [WeldingID] = @WeldingID"
            If Not String.IsNullOrEmpty(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

            'wrap the SqlCommand in a using statement to properly dispose object
            Using oConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oConnection.Open()
                Using oSqlCommand As New SqlClient.SqlCommand(strSql, oConnection)
                    oSqlCommand.Parameters.AddWithValue("@WeldingID", guidWeldingID)
                    Using oAdapter As New SqlClient.SqlDataAdapter(oSqlCommand)
                        ds = New clsDsWelding()
                        oAdapter.Fill(ds, "Welding")
                    End Using
                End Using
                oConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        Return ds

    End Function
#End Region

#Region "GetDataSet Row by Primary Key (11)"
    ''' <summary>
    ''' This method loads a strongly-typed <b>DataSet</b> to a single record
    ''' based on the table's primary key.
    ''' </summary>
    ''' <returns>clsDsWelding</returns>
    ''' <remarks>This method is an overloaded version of the <b>GetDataSet</b> function
    ''' that passes the table's Primary Key value instead of the entire <b>SqlParameter</b>
    ''' object.  This function can be called from the Presentation layer.
    ''' </remarks>
    Public Overloads Shared Function GetRecord(ByVal guidWeldingID As System.Guid) As clsDsWelding

        ' This runs the same query as GetDataSet(Guid). The two differ only in the method name
        ' written into the error message.
        Dim ds As clsDsWelding

        Try
            'setup the sql SELECT
            Dim strSql As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], " & _
                "[IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], " & _
                "[IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], " & _
                "[PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], " & _
                "[WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], " & _
                "[InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], " & _
                "[WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], " & _
                "[SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], " & _
                "[IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] " & _
                "FROM [Welding] " & _
                "WHERE [WeldingID] = @WeldingID"

            'wrap the SqlCommand in a using statement to properly dispose object
            Using oConnection As New SqlClient.SqlConnection(g_strConnectionString)
                oConnection.Open()
                Using oSqlCommand As New SqlClient.SqlCommand(strSql, oConnection)
                    oSqlCommand.Parameters.AddWithValue("@WeldingID", guidWeldingID)
                    Using oAdapter As New SqlClient.SqlDataAdapter(oSqlCommand)
                        ds = New clsDsWelding()
                        oAdapter.Fill(ds, "Welding")
                    End Using
                End Using
                oConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetRecord: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        ' A GUID with no row returns a DataSet whose Welding table is empty, so callers check the
        ' row count rather than testing for Nothing.
        Return ds

    End Function
#End Region

#End Region

#End Region

End Class

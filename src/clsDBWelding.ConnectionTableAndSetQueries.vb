' Reads rows of the [Welding] table through a caller-supplied SqlConnection into either a
' clsDBWelding.clsDtWelding table or a clsDsWelding set. Every query selects the same fixed column
' list. Filtered variants turn each SqlParameter's name into a "[Column] = @Column" condition, or
' into LIKE for string values in the Like variants, and join the conditions with AND. Sorted
' variants pass the caller's sort text through CheckWeldingOrderBy before appending it after ORDER
' BY. A SqlDataAdapter then fills a new result object, and any failure other than a thread abort
' is rethrown as an ApplicationException that wraps the original.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBWelding

  #Region "Public Methods - SELECT, SORT"

#Region "Private Method - CheckWeldingOrderBy()"
    ''' <summary>
    '''  Accepts only a list of column names, each optionally followed by ASC or DESC.
    ''' </summary>
    Private Shared Function CheckWeldingOrderBy(strOrderBy As String) As String

        ' A null or empty sort expression is not matched; it yields "(SELECT NULL)", which
        ' imposes no particular order. Callers append the result directly after " ORDER BY ".
        If String.IsNullOrEmpty(strOrderBy) Then
            ' The check below could not accept "(SELECT NULL)" because of its parentheses and
            ' keyword, so this default has to be returned before the pattern test runs.
            Return "(SELECT NULL)"
        End If

        ' Each comma-separated item is an optional "name." prefix and a column name, with optional
        ' square brackets around either part, followed by an optional ASC or DESC in any case. For
        ' example, "PileNumber DESC, [Welding].[StartDate]" matches. "PileNumber; DELETE" and
        ' "LEN(PileNumber)" fail because ';' and parentheses are outside the pattern. \w covers
        ' only letters, digits and underscore, so a bracketed name containing a space is rejected
        ' too.
        If Not Regex.IsMatch(strOrderBy, "^\s*(\[?\w+\]?\.)?\[?\w+\]?(\s+(ASC|DESC))?\s*(,\s*(\[?\w+\]?\.)?\[?\w+\]?(\s+(ASC|DESC))?\s*)*$", RegexOptions.IgnoreCase) Then
            ' A string made only of spaces gets past IsNullOrEmpty but fails the pattern, because
            ' at least one word character is required, so it ends up here rather than at the
            ' default.
            Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If

        ' The accepted text is returned exactly as given, so its spacing and letter case go into
        ' the SQL unchanged.
        Return strOrderBy

    End Function
#End Region

#Region "Public Method - GetDataTableSort(strOrderBy, scConnection, aspParams)"
    ''' <summary>
    '''  Returns a filled DataTable of table [Welding]. Throws an exception is an error occurs.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDBWelding.clsDtWelding

        Try
            ' The caller's parameters may only narrow this query and the sort may only order it.
            ' The column list and table name are fixed text.
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Holds one SQL condition per parameter, built in the order the parameters were
            ' passed.
            Dim aslParameters As New List(Of String)
            Dim aspParam As SqlParameter
            ' Add the WHERE clause
            For Each aspParam In aspParams

                ' The column name is taken from the parameter name, so a name without '@' cannot
                ' serve as both placeholder and column. This exception is raised inside the Try,
                ' so the caller sees it wrapped by the handler below.
                If (Not aspParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                Else
                    ' For a parameter named "@PileNumber" this adds "[PileNumber] = @PileNumber".
                    ' Trim also removes any trailing '@' characters, not only the leading one.
                    aslParameters.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If

            Next  ' For each parameter

            If (aslParameters.Count > 0) Then
                ' Two parameters, @PileNumber and @LocationID, give " WHERE [PileNumber] =
                ' @PileNumber AND [LocationID] = @LocationID". With no parameters there is no
                ' WHERE clause, so every row is returned.
                strSQL &= " WHERE " & Strings.Join(aslParameters.ToArray, " AND ")
            End If

            ' The sort must come after the WHERE clause for valid SQL, so it is appended only once
            ' all conditions are in place.
            strSQL &= " ORDER BY " & CheckWeldingOrderBy(strOrderBy)

            Using cmSelect As New SqlCommand(strSQL, scConnection)

                ' The placeholders in strSQL are the parameter names themselves, so adding the
                ' same objects binds each value to its condition by name.
                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(cmSelect)

                    ' The function name acts as the return variable. If Fill throws, the handler
                    ' below replaces the result with an exception, so a partly filled table never
                    ' reaches the caller.
                    GetDataTableSort = New clsDBWelding.clsDtWelding

                    ' Fill opens scConnection if it is closed and closes it again afterwards, but
                    ' leaves an already open connection open. The caller keeps ownership of the
                    ' connection, and this method never disposes it.
                    daAdapter.Fill(GetDataTableSort)

                End Using  ' daAdapter

            End Using  ' cmSelect

        Catch ex As Threading.ThreadAbortException
            ' A thread abort is passed on unwrapped so that it is not hidden inside an
            ' ApplicationException.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is appended so the
            ' cause shows in the outer message.
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

    End Function
#End Region

#Region "Public Method - GetDataTableLike()"
    ''' <summary>
    '''  Returns a filled DataTable of table [Welding]. Throws an exception is an error occurs.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDBWelding.clsDtWelding

        Try
            ' Unlike the Sort variants, this query has no ORDER BY, so the database decides the
            ' row order.
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            Dim aslParameters As New List(Of String)
            Dim aspParam As SqlParameter
            ' Add the WHERE clause
            For Each aspParam In aspParams

                ' The same '@' rule applies here, and the check runs before the value's type is
                ' examined.
                If (Not aspParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ElseIf (TypeOf aspParam.Value Is String) Then
                    ' A string value becomes a LIKE pattern, so the caller supplies any wildcards.
                    ' With @WelderName set to "Sm%" the condition "[WelderName] LIKE @WelderName"
                    ' matches names starting with "Sm". Without % or _ it behaves as an equality
                    ' test.
                    aslParameters.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    ' Any non-string value, such as a Guid, number, date or DBNull, uses "=".
                    ' Under the default ANSI_NULLS setting, comparing with a DBNull value matches
                    ' no rows.
                    aslParameters.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If

            Next  ' For each parameter

            If (aslParameters.Count > 0) Then
                strSQL &= " WHERE " & Strings.Join(aslParameters.ToArray, " AND ")
            End If


            ' The WHERE clause, if any, is the last part of the statement because this variant
            ' appends no sort.
            Using cmSelect As New SqlCommand(strSQL, scConnection)

                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(cmSelect)

                    GetDataTableLike = New clsDBWelding.clsDtWelding

                    ' As with the other fills, the result is created fresh on every call, and the
                    ' connection is opened and closed by Fill only when it arrives closed.
                    daAdapter.Fill(GetDataTableLike)

                End Using  ' daAdapter

            End Using  ' cmSelect

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

    End Function
#End Region

#Region "Public Method - GetDataTableLikeSort()"
    ''' <summary>
    '''  Returns a filled DataTable of table [Welding]. Throws an exception is an error occurs.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDBWelding.clsDtWelding

        Try
            ' Combines GetDataTableLike's LIKE-or-equality filtering with the validated sort used
            ' by GetDataTableSort.
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            Dim aslParameters As New List(Of String)
            Dim aspParam As SqlParameter
            ' Add the WHERE clause
            For Each aspParam In aspParams

                ' A bad parameter name throws before the sort text is checked, so a call with both
                ' problems reports the parameter first.
                If (Not aspParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ElseIf (TypeOf aspParam.Value Is String) Then
                    ' String values again become LIKE patterns, for example "@PileNumber" with
                    ' "P1%" adds "[PileNumber] LIKE @PileNumber".
                    aslParameters.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    aslParameters.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If

            Next  ' For each parameter

            If (aslParameters.Count > 0) Then
                ' As in the other filtered methods, the conditions are joined with AND, so a row
                ' must satisfy every one of them.
                strSQL &= " WHERE " & Strings.Join(aslParameters.ToArray, " AND ")
            End If
            'add sort
            strSQL &= " ORDER BY " & CheckWeldingOrderBy(strOrderBy)

            Using cmSelect As New SqlCommand(strSQL, scConnection)

                ' Values reach the server only as parameters. The text in strSQL holds
                ' placeholders, never the values themselves.
                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(cmSelect)

                    GetDataTableLikeSort = New clsDBWelding.clsDtWelding

                    daAdapter.Fill(GetDataTableLikeSort)

                End Using  ' daAdapter

            End Using  ' cmSelect

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors from the parameter check, the sort check, the connection or Fill all leave
            ' through this one wrapper.
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

    End Function
#End Region

#Region "Public Method - GetDataTable(scConnection, guidWeldingID)"
	''' <summary>
	'''  Returns a filled DataTable of table [Welding]. Throws an exception is an error occurs.
	''' </summary>
	''' <param name="guidWeldingID">Criteria for column [WeldingID]</param>
	Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidWeldingID As Guid) As clsDBWelding.clsDtWelding

		Try
			' The filter is fixed to [WeldingID], so this overload needs no parameter-name
			' handling and takes no sort.
			Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] WHERE [WeldingID] = @WeldingID"

			Using cmSelect As New SqlCommand(strSQL, scConnection)

				' AddWithValue infers the parameter's SQL type from the Guid argument.
				cmSelect.Parameters.AddWithValue("@WeldingID", guidWeldingID)

				Using daAdapter As New SqlDataAdapter(cmSelect)

					GetDataTable = New clsDBWelding.clsDtWelding

					' The result holds every row whose [WeldingID] equals the given Guid. When
					' none does, the table comes back empty rather than as Nothing.
					daAdapter.Fill(GetDataTable)

				End Using  ' daAdapter

			End Using  ' cmSelect

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
		End Try

	End Function
#End Region

#Region "Public Method - GetDataTableSort(strOrderBy, scConnection, guidWeldingID)"
	''' <summary>
	'''  Returns a filled DataTable of table [Welding]. Throws an exception is an error occurs.
	''' </summary>
    ''' <param name="guidWeldingID">Criteria for column [WeldingID]</param>
    Public Shared Overloads Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidWeldingID As Guid) As clsDBWelding.clsDtWelding

        Try
            ' CheckWeldingOrderBy runs while this string is built, inside the Try, so an invalid
            ' sort expression reaches the caller wrapped in an ApplicationException like any
            ' database error.
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] WHERE [WeldingID] = @WeldingID ORDER BY " & CheckWeldingOrderBy(strOrderBy)

            Using cmSelect As New SqlCommand(strSQL, scConnection)

                ' The name "@WeldingID" must match the placeholder in the WHERE clause above.
                cmSelect.Parameters.AddWithValue("@WeldingID", guidWeldingID)

                Using daAdapter As New SqlDataAdapter(cmSelect)

                    GetDataTableSort = New clsDBWelding.clsDtWelding

                    daAdapter.Fill(GetDataTableSort)

                End Using  ' daAdapter

            End Using  ' cmSelect

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

    End Function
#End Region

#Region "Public Method - GetDataSet(scConnection)"
    ''' <summary>
    '''  Returns a filled DataSet of table [Welding]. Throws an exception is an error occurs.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsWelding

        Try
            ' With no filter and no sort, every row of the table is read in the order the server
            ' returns it.
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            Using cmSelect As New SqlCommand(strSQL, scConnection)

                Using daAdapter As New SqlDataAdapter(cmSelect)

                    ' A new clsDsWelding is created for each call, so results from earlier calls
                    ' are never merged into it.
                    GetDataSet = New clsDsWelding

                    ' Passing "Welding" as the source table name makes the adapter load rows into
                    ' the set's table of that name, instead of a default table named "Table".
                    daAdapter.Fill(GetDataSet, "Welding")

                End Using  ' daAdapter

            End Using  ' cmSelect

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

    End Function
#End Region

#Region "Public Method - GetDataSetSort(strOrderBy, scConnection)"
    ''' <summary>
    '''  Returns a filled DataSet of table [Welding]. Throws an exception is an error occurs.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsWelding

        Try
            ' The sort is validated and appended directly, with no WHERE clause between the table
            ' name and ORDER BY.
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] ORDER BY " & CheckWeldingOrderBy(strOrderBy)

            Using cmSelect As New SqlCommand(strSQL, scConnection)

                Using daAdapter As New SqlDataAdapter(cmSelect)

                    GetDataSetSort = New clsDsWelding

                    ' As in GetDataSet, the rows are mapped into the "Welding" table of the new
                    ' set.
                    daAdapter.Fill(GetDataSetSort, "Welding")

                End Using  ' daAdapter

            End Using  ' cmSelect

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

    End Function
#End Region

#Region "Public Method - GetDataSet(scConnection, aspParams)"
    ''' <summary>
    '''  Returns a filled DataSet of table [Welding]. Throws an exception is an error occurs.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDsWelding

        Try
            ' Produces a data set from the same equality filtering as GetDataTableSort, without
            ' the sort.
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            Dim aslParameters As New List(Of String)
            Dim aspParam As SqlParameter
            ' Add the WHERE clause
            For Each aspParam In aspParams

                ' The '@' check applies to every parameter before any SQL runs, so one bad name
                ' stops the whole query.
                If (Not aspParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                Else
                    ' Every value here is compared with "=", including strings. Only the Like
                    ' variants switch to LIKE.
                    aslParameters.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If

            Next  ' For each parameter

            If (aslParameters.Count > 0) Then
                ' When aspParams is empty the statement reads the whole table, exactly as
                ' GetDataSet(scConnection) does.
                strSQL &= " WHERE " & Strings.Join(aslParameters.ToArray, " AND ")
            End If

            Using cmSelect As New SqlCommand(strSQL, scConnection)

                ' The same SqlParameter objects the caller passed are placed on this command.
                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(cmSelect)

                    GetDataSet = New clsDsWelding

                    ' Only the mapping to the "Welding" table distinguishes this fill from the
                    ' table-returning variants.
                    daAdapter.Fill(GetDataSet, "Welding")

                End Using  ' daAdapter

            End Using  ' cmSelect

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

    End Function
#End Region

#Region "Public Method - GetDataSetSort(strOrderBy, scConnection, aspParams)"
    ''' <summary>
    '''  Returns a filled DataSet of table [Welding]. Throws an exception is an error occurs.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDsWelding

        Try
            ' Builds the same filter as GetDataSet with parameters and then adds the validated
            ' sort, mirroring GetDataTableSort but returning a data set.
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            Dim aslParameters As New List(Of String)
            Dim aspParam As SqlParameter
            ' Add the WHERE clause
            For Each aspParam In aspParams

                If (Not aspParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                Else
                    ' Example: "@LocationID" becomes "[LocationID] = @LocationID".
                    aslParameters.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If

            Next  ' For each parameter

            If (aslParameters.Count > 0) Then
                strSQL &= " WHERE " & Strings.Join(aslParameters.ToArray, " AND ")
            End If

            ' An empty or missing sort still produces a complete " ORDER BY (SELECT NULL)" clause,
            ' so the SQL is valid whether or not the caller asks for an order.
            strSQL &= " ORDER BY " & CheckWeldingOrderBy(strOrderBy)

            Using cmSelect As New SqlCommand(strSQL, scConnection)

                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(cmSelect)

                    GetDataSetSort = New clsDsWelding

                    ' The rows arrive in the order given by the sort expression.
                    daAdapter.Fill(GetDataSetSort, "Welding")

                End Using  ' daAdapter

            End Using  ' cmSelect

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

    End Function
#End Region
#Region "Public Method - GetDataSetLike(scConnection, aspParams)"
    ''' <summary>
    '''  Returns a filled DataSet of table [Welding]. Throws an exception is an error occurs.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLike(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDsWelding

        Try
            ' The data-set form of GetDataTableLike: strings are matched with LIKE, other values
            ' with "=", and no sort is applied.
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            Dim aslParameters As New List(Of String)
            Dim aspParam As SqlParameter
            ' Add the WHERE clause
            For Each aspParam In aspParams

                If (Not aspParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ElseIf (TypeOf aspParam.Value Is String) Then
                    ' Here too the pattern comes entirely from the caller's value, so a string
                    ' holding "%" alone matches every non-null value in that column.
                    aslParameters.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    ' A typed value such as a Guid for "@WeldingID" keeps an exact equality match
                    ' even in this Like variant.
                    aslParameters.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If

            Next  ' For each parameter

            If (aslParameters.Count > 0) Then
                strSQL &= " WHERE " & Strings.Join(aslParameters.ToArray, " AND ")
            End If


            Using cmSelect As New SqlCommand(strSQL, scConnection)

                ' Parameter names and values are bound exactly as passed, so the caller must not
                ' reuse one name for two parameters in a single call.
                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(cmSelect)

                    GetDataSetLike = New clsDsWelding

                    ' Filled into the "Welding" table of a new clsDsWelding, in the database's own
                    ' row order.
                    daAdapter.Fill(GetDataSetLike, "Welding")

                End Using  ' daAdapter

            End Using  ' cmSelect

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors keep the same wrapping and message form as the other data-set readers, with
            ' the original exception attached as InnerException.
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

    End Function
#End Region

#End Region


  End Class  ' clsDBWelding

' Reads rows of the Welding table, either into the typed dataset clsDsWelding or as a single
' clsDrWelding row. Every method runs a SELECT with the same column list. The parameter-array
' overloads turn each SqlParameter's name into a column condition and join the conditions with
' AND; the Like variants compare string values with LIKE, and the Sort variants append an ORDER BY
' text that must first pass a pattern check. The dataset methods fill a table named Welding on the
' given connection, while the row methods run the command inside the caller's transaction and keep
' only the first row. Thread aborts are rethrown unchanged, and any other failure is wrapped in an
' ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports DigitalPilingSystem.clsDBWelding

Partial Friend NotInheritable Class clsDBWelding

#Region " 'GetDataSetLikeSort' Method "

	Public Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsWelding

		Try
			' Only column names with an optional ASC or DESC, separated by commas, pass, so quotes,
			' semicolons, dashes and parentheses are rejected before strOrderBy is appended to the
			' SQL. An empty string also fails, because the pattern needs at least one column. A
			' Nothing value makes Regex.IsMatch throw, and the catch below wraps that.
			If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then
				' This exception is raised inside the Try, so the general catch below wraps it
				' again: the caller gets an outer ApplicationException whose inner exception
				' carries this message.
				Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
			End If

			' Collects one condition per parameter. The conditions are joined with AND, so a row
			' must satisfy all of them.
			Dim lstrLikeWhere As New List(Of String)

			' Only the listed columns are read, and every query in these methods uses the same
			' list.
			Dim lstrSelect As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

			' Conditions are built in the order the parameters are given, and that order is kept
			' in the WHERE clause.
			For Each pParam As SqlParameter In aspParams

				' A name without '@' would not match the placeholder written into the SQL, so it
				' is rejected before any query runs.
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
				End If

				' BUG #4980
				If TypeOf pParam.Value Is String Then

					' String values are compared with LIKE, so the caller controls matching with
					' wildcards such as % and _. A string with no wildcard matches as equality
					' would, apart from characters that LIKE treats as patterns. Trim removes '@'
					' from both ends of the name to get the column.
					lstrLikeWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else

					' Every value that is not a string, such as a number, Guid, date or Boolean,
					' uses equality. A DBNull value also lands here, and = compared with NULL
					' matches no rows when ANSI_NULLS is on.
					lstrLikeWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' BUG #4809
			If lstrLikeWhere.Count > 0 Then
				' WHERE is added only when there is at least one condition, because a bare WHERE
				' would be invalid SQL.
				lstrSelect &= " WHERE " & Join(lstrLikeWhere.ToArray, " AND ")
			End If

			' SQL requires ORDER BY to follow the WHERE clause, so it is appended last; strOrderBy
			' has already passed the pattern check at the top.
			lstrSelect &= " ORDER BY " & strOrderBy

			' The command and the adapter are disposed when their Using blocks end, after the
			' dataset has been handed back.
			Using scCommand As New SqlCommand(lstrSelect, scConnection)

				' The same parameter objects whose names built the WHERE clause supply the values,
				' so each placeholder in the text has a matching parameter.
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					Dim dsWelding As New clsDsWelding
					' Fill opens the connection if it is closed and closes it again afterwards.
					' The rows go into the typed dataset's table named Welding.
					sdaAdapter.Fill(dsWelding, "Welding")

					Return dsWelding
				End Using

			End Using

		Catch ex As Threading.ThreadAbortException
			' Thread aborts pass through unwrapped so they are not hidden inside an
			' ApplicationException.
			Throw
		Catch ex As Exception
			' Any other failure, including the validation exceptions thrown above, is wrapped with
			' the table name and kept as InnerException.
			Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
		End Try

	End Function

#End Region

	' ****************************************************************************
	'  This object was auto-generated on by Schema-Object Mapper. 
	'  You should customize functionality where required.
	'  * Type Safe Dataset Methods *
	' ****************************************************************************

#Region " 'GetDataSet' Method "

	''' <summary>
	''' Loads the rows whose WeldingID equals the given Guid into a new dataset. When none match,
	''' the Welding table is simply left empty and no error is raised.
	''' </summary>
	Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidWeldingID As Guid) As clsDsWelding

		Try
			' The query text is the same as in GetRecord: equality on WeldingID through the
			' @WeldingID parameter.
			Dim strSQLSelect As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] WHERE [WeldingID] = @WeldingID"

			Using scCommand As New SqlCommand(strSQLSelect, scConnection)

				' The Guid is sent as a parameter value, so it never becomes part of the SQL text.
				' AddWithValue infers the uniqueidentifier type from the Guid.
				scCommand.Parameters.AddWithValue("@WeldingID", guidWeldingID)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					Dim dsWelding As New clsDsWelding
					sdaAdapter.Fill(dsWelding, "Welding")

					Return dsWelding
				End Using

			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region " 'GetDataSetSort' Method "

	''' <summary>
	''' Adds the caller's ORDER BY text after the WeldingID filter; otherwise it matches GetDataSet
	''' with a Guid.
	''' </summary>
	Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidWeldingID As Guid) As clsDsWelding

		Try
			' Uses the same pattern as GetDataSetLikeSort. A list such as "PileNumber DESC, [Weld
			' Batch]" passes, while "LEN(PileNumber)" fails because of the parentheses.
			If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then
				Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
			End If

			' The ORDER BY text is joined directly onto the query, which is why the check above
			' has to run first.
			Dim strSQLSelect As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] WHERE [WeldingID] = @WeldingID ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQLSelect, scConnection)

				scCommand.Parameters.AddWithValue("@WeldingID", guidWeldingID)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					Dim dsWelding As New clsDsWelding
					sdaAdapter.Fill(dsWelding, "Welding")

					Return dsWelding
				End Using

			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
		End Try

	End Function

#End Region

	' ****************************************************************************
	'  This object was auto-generated on by Schema-Object Mapper. 
	'  You should customize functionality where required.
	'  * Type Safe Select Methods *
	' ****************************************************************************



#Region " 'GetRecord' Method "

    ''' <summary>
    ''' Retrieves a specific row from the Welding table.
    ''' </summary>
    ''' <param name="scConnection">A value of type 'SqlConnection' class.</param>
    ''' <param name="guidWeldingID">Represents parameter 'WeldingID'. </param>
    ''' <returns>A 'clsDsWelding' type object which represents a single row.</returns>
    Public Shared Overloads Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidWeldingID As Guid) As clsDsWelding


        Try
            Dim strSQLSelect As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] WHERE [WeldingID] = @WeldingID"

            Using scCommand As New SqlCommand(strSQLSelect, scConnection)

                scCommand.Parameters.AddWithValue("@WeldingID", guidWeldingID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    Dim dsWelding As New clsDsWelding
                    ' Fill adds every row the query returns, so the dataset holds each row with a
                    ' matching WeldingID, and no rows when the Guid is unknown.
                    sdaAdapter.Fill(dsWelding, "Welding")

                    Return dsWelding
                End Using

            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetRecord: Error retrieving data from table ""Welding"": " & ex.Message, ex)

        End Try

    End Function
#End Region


#Region " 'GetRecord' Method - Params"

    Public Shared Overloads Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsWelding

        Try
            Dim lstrLikeWhere As New List(Of String)

            Dim lstrSelect As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            For Each pParam As SqlParameter In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If

                ' Each name becomes an equality test whatever its value type; for example,
                ' @LocationID gives [LocationID] = @LocationID.
                lstrLikeWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

            Next

            ' BUG #4809
            If lstrLikeWhere.Count > 0 Then
                ' Without parameters there is no WHERE clause, and the whole table is loaded.
                lstrSelect &= " WHERE " & Join(lstrLikeWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(lstrSelect, scConnection)

                ' Values reach the server only through these parameters; the SQL text carries just
                ' their names.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    Dim dsWelding As New clsDsWelding
                    sdaAdapter.Fill(dsWelding, "Welding")

                    Return dsWelding
                End Using

            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetRecord: Error retrieving data from table ""Welding"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region " 'GetRecordLike' Method "

	''' <summary>
	''' Builds the filter the same way as GetDataSetLikeSort but adds no ORDER BY, so rows come back
	''' in whatever order the server returns them. No sort text is used here, so there is no pattern
	''' check.
	''' </summary>
	Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsWelding

		Try
			Dim lstrLikeWhere As New List(Of String)

			Dim lstrSelect As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

			For Each pParam As SqlParameter In aspParams

				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
				End If

				' BUG #4980
				If TypeOf pParam.Value Is String Then

					lstrLikeWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else

					lstrLikeWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' BUG #4809
			If lstrLikeWhere.Count > 0 Then
				lstrSelect &= " WHERE " & Join(lstrLikeWhere.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(lstrSelect, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					Dim dsWelding As New clsDsWelding
					sdaAdapter.Fill(dsWelding, "Welding")

					Return dsWelding
				End Using

			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBWelding.GetRecord: Error retrieving data from table ""Welding"": " & ex.Message, ex)
		End Try

	End Function

#End Region

	' ****************************************************************************
	'  This object was auto-generated on by Schema-Object Mapper. 
	'  You should customize functionality where required.
	'  * Data Row Select Methods *
	' ****************************************************************************

#Region " 'GetDataRow' Method "

    ''' <summary>
    ''' Returns the first row of the whole Welding table as a typed row, or Nothing if the table is
    ''' empty. The query has neither WHERE nor ORDER BY, so the server, not this query, decides
    ''' which row comes first.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrWelding
        ' by default return nothing if no record found
        Dim drRecord As clsDrWelding = Nothing

        Try
            Dim strSQLSelect As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' The command runs inside stTransaction, so the read sees changes already made in that
            ' transaction. The transaction must belong to scConnection, which stays open while the
            ' transaction is active.
            Using scCommand As New SqlCommand(strSQLSelect, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtWelding As New clsDtWelding
                        ' Fill without a table name loads straight into this typed table. Every
                        ' result row is loaded, even though only the first is kept.
                        sdaAdapter.Fill(dtWelding)

                        If dtWelding.Rows.Count > 0 Then
                            drRecord = dtWelding(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataRow: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        ' Reached only when no exception was thrown; drRecord is still Nothing if Fill returned no
        ' rows.
        Return drRecord

    End Function
#End Region


#Region " 'GetDataRow' Method - Params"

    ''' <summary>
    ''' Works like the parameter-array GetRecord, with equality matching only, but runs in the
    ''' caller's transaction and keeps just the first matching row, or Nothing when none match. With
    ''' no parameters it behaves like the parameterless GetDataRow.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrWelding
        ' by default return nothing if no record found
        Dim drRecord As clsDrWelding = Nothing

        Try
            Dim lstrLikeWhere As New List(Of String)

            Dim lstrSelect As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            For Each pParam As SqlParameter In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If

                lstrLikeWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

            Next

            ' BUG #4809
            If lstrLikeWhere.Count > 0 Then
                lstrSelect &= " WHERE " & Join(lstrLikeWhere.ToArray, " AND ")
            End If

            ' Both the transaction and the parameters are attached to this one command.
            Using scCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtWelding As New clsDtWelding
                        sdaAdapter.Fill(dtWelding)

                        If dtWelding.Rows.Count > 0 Then
                            drRecord = dtWelding(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataRow: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function
#End Region


#Region " 'GetDataRowLike' Method"

    ''' <summary>
    ''' Works like GetRecordLike but runs in the caller's transaction and keeps only the first
    ''' matching row. A pattern such as "P%" can match several rows, and with no ORDER BY the server
    ''' decides which one is returned.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrWelding
        ' by default return nothing if no record found
        Dim drRecord As clsDrWelding = Nothing

        Try
            Dim lstrLikeWhere As New List(Of String)

            Dim lstrSelect As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            For Each pParam As SqlParameter In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If

                ' BUG #4980
                If TypeOf pParam.Value Is String Then

                    ' As in GetRecordLike, string values use LIKE and all other values use
                    ' equality.
                    lstrLikeWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

                Else

                    lstrLikeWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

                End If

            Next

            ' BUG #4809
            If lstrLikeWhere.Count > 0 Then
                lstrSelect &= " WHERE " & Join(lstrLikeWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtWelding As New clsDtWelding
                        sdaAdapter.Fill(dtWelding)

                        If dtWelding.Rows.Count > 0 Then
                            ' Any rows after the first are dropped; Nothing stays in drRecord when
                            ' the table came back empty.
                            drRecord = dtWelding(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataRow: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        ' Nothing here means no row matched, since any error has already been rethrown above.
        Return drRecord

    End Function
#End Region

End Class

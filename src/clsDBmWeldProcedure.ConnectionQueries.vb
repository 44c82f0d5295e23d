#Region "Imports statements"

Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text.RegularExpressions

#End Region

Partial Friend NotInheritable Class clsDBmWeldProcedure

#Region "Fill Functions (7)"

	''' <summary>
	''' Checks that an ORDER BY expression holds only column names, separators and sort directions.
	''' </summary>
	''' <param name="strOrderBy">A String containing the ORDER BY expression.</param>
	''' <returns>The unchanged ORDER BY expression.</returns>
	Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String

		' Only letters, digits, underscores, square brackets, whitespace, commas and dots are
		' accepted. So "[WeldProcedure] DESC, WeldProcedureID" passes, while any quote,
		' semicolon, parenthesis or hyphen fails. Nothing and the empty string also fail,
		' since the pattern needs at least one character. Column names are not checked here;
		' an unknown name only fails when the server runs the query. Each comma-separated item
		' must be a name, optionally dotted, followed by nothing or by ASC or DESC.
		If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
			Throw New ApplicationException("Invalid ORDER BY expression: " & strOrderBy)
		End If

		' Returned unchanged so callers can append it inline. The exception above is raised
		' inside each caller's Try, so it reaches the caller wrapped in an
		' ApplicationException.
		Return strOrderBy

	End Function 'CheckOrderBy

	''' <summary>
	''' Gets a single data row of table, mWeldProcedure, searching the table using the p_Names or Values provided as parameters. Note that string values will use the LIKE clause, others will test for equality.
	''' </summary>
	''' <param name="scConnection">A SqlClient.SqlConnection.</param>
	''' <param name="aspParams">An array of SqlClient.SqlParameters.</param>
	''' <returns>clsDBmWeldProcedure.clsDrmWeldProcedure</returns>
	''' <remarks>
	''' The difference between calling this and the main GetDataRow function is that this function searches for all or part of the values.
	''' </remarks>
	Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDBmWeldProcedure.clsDrmWeldProcedure

		' Stays Nothing when no row matches. When several rows match, only the first is kept,
		' and with no ORDER BY the server decides which row that is.
		Dim drReturn As clsDBmWeldProcedure.clsDrmWeldProcedure = Nothing

		Try	' Hooked up on 7/18/2006 16:12:14

			Dim lstrParams As New List(Of String)
			Dim sbSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

			' .[p_GetDataRowLike.Creation]

			For Each spParam As SqlParameter In aspParams

				' Each parameter name, minus its '@', is used as the column name, so names
				' must spell columns of mWeldProcedure exactly. A name without '@' throws
				' before any SQL is built.
				If Not (spParam.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

				' Only String values get LIKE, so partial matching needs the caller to put %
				' or _ in the value, e.g. "%A2%". A string without wildcards matches the whole
				' value. A DBNull value falls to "=", which matches no row under the default
				' ANSI_NULLS setting.
				If TypeOf spParam.Value Is String Then
					' Trim removes every leading and trailing '@', so "@WeldProcedure" gives
					' "[WeldProcedure] LIKE @WeldProcedure".
					lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next spParam

			If lstrParams.Count > 0 Then
				' Conditions are joined with AND, so every one must hold. With no parameters
				' there is no WHERE and the whole table is searched. Example: "@WeldProcedure"
				' = "%A%" plus "@WeldProcedureID" = a Guid gives "WHERE [WeldProcedure] LIKE
				' @WeldProcedure AND [WeldProcedureID] = @WeldProcedureID".
				sbSQL &= " WHERE " & Join(lstrParams.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(sbSQL, scConnection)

				' A SqlParameter can belong to only one parameter collection, so a parameter
				' already added to another command raises an error here. Callers pass new
				' parameter objects on each call.
				scCommand.Parameters.AddRange(aspParams)

				Using sqlDA As New SqlDataAdapter(scCommand)
					Using dtData As New clsDBmWeldProcedure.clsDtmWeldProcedure

						' Open the database, fill the data table, close the database.
						sqlDA.Fill(dtData)

						' Check if a record was retrieved.
						If dtData.Rows.Count > 0 Then

							' ... assign the retrieved row, which has index 0 since only 1 row is retrieved. 
							drReturn = CType(dtData.Rows(0), clsDBmWeldProcedure.clsDrmWeldProcedure)
						End If

					End Using 'dtData
				End Using 'sqlDA
			End Using 'scCommand

		Catch exThread As System.Threading.ThreadAbortException
			' Rethrown as is, so a thread abort is not wrapped into an ApplicationException by
			' the next Catch.
			Throw

		Catch ex As Exception
			' Every other failure, including a parameter name without '@', leaves as an
			' ApplicationException with the original exception as InnerException.
			Throw New ApplicationException("clsDBmWeldProcedure.GetDataRow: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
		End Try

		' Nothing here means no row matched.
		Return (drReturn)

	End Function 'GetDataRowLike

	''' <summary>
	''' Gets a single data row of table, mWeldProcedure, using ID as criteria.
	''' </summary>
	''' <param name="scConnection">A SqlClient.SqlConnection.</param>
	''' <param name="guidWeldProcedureID">A Guid.</param>
	''' <returns>clsDBmWeldProcedure.clsDrmWeldProcedure</returns>
	Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidWeldProcedureID As Guid) As clsDBmWeldProcedure.clsDrmWeldProcedure

		' Returns Nothing when no row has this ID; otherwise the first row read.
		Dim drReturn As clsDBmWeldProcedure.clsDrmWeldProcedure = Nothing

		Try	' Hooked up on 7/18/2006 16:12:14

			Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"	' .[p_GetDataRow.Creation]

			Using scCommand As New SqlCommand(strSQL, scConnection)

				' AddWithValue on a Guid types the parameter as uniqueidentifier.
				scCommand.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)

				Using sqlDA As New SqlDataAdapter(scCommand)
					Using dtData As New clsDBmWeldProcedure.clsDtmWeldProcedure

						' Open the database, fill the data table, close the database.
						sqlDA.Fill(dtData)

						' Check if a record was retrieved.
						If dtData.Rows.Count > 0 Then

							' ... assign the retrieved row, which has index 0 since only 1 row is retrieved. 
							drReturn = CType(dtData.Rows(0), clsDBmWeldProcedure.clsDrmWeldProcedure)
						End If

					End Using 'dtData
				End Using 'sqlDA
			End Using 'scCommand

		Catch exThread As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBmWeldProcedure.GetDataRow: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
		End Try

		Return (drReturn)

	End Function 'GetDataRow

	''' <summary>
	''' Gets all data rows from table, mWeldProcedure.
	''' </summary>
	''' <param name="scConnection">A SqlClient.SqlConnection.</param>
	''' <returns>clsDBmWeldProcedure.clsDtmWeldProcedure</returns>
	Public Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDBmWeldProcedure.clsDtmWeldProcedure

		' The table is created before Fill, so a table with no rows comes back empty rather
		' than as Nothing. Every failure throws, so Nothing is never returned.
		Dim dtReturn As clsDBmWeldProcedure.clsDtmWeldProcedure

		Try	' Hooked up on 7/18/2006 16:12:14

			Dim sbSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

			' .[p_GetDataTable.Creation]

			Using scCommand As New SqlCommand(sbSQL, scConnection)

				' Create and fill the data adapter
				Using sqlDA As New SqlDataAdapter(scCommand)

					' Now that parameters have been added, or not, create the data table required.
					dtReturn = New clsDBmWeldProcedure.clsDtmWeldProcedure

					' SqlDataAdapter.Fill opens a closed connection and closes it again
					' afterwards; a connection that was already open is left open.
					sqlDA.Fill(dtReturn)	' Open the database, fill the data table, close the database.

				End Using 'sqlDA
			End Using 'scCommand

		Catch exThread As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
		End Try

		Return (dtReturn)

	End Function 'GetDataTable

	''' <summary>
	''' Gets all data rows from table, mWeldProcedure.
	''' </summary>
	''' <param name="strOrderBy">A String containing the ORDER BY expression.</param>
	''' <param name="scConnection">A SqlClient.SqlConnection.</param>
	''' <returns>clsDBmWeldProcedure.clsDtmWeldProcedure</returns>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDBmWeldProcedure.clsDtmWeldProcedure

		Dim dtReturn As clsDBmWeldProcedure.clsDtmWeldProcedure

		Try	' Hooked up on 7/18/2006 16:12:14

			' The ORDER BY is checked while the SQL string is built, so a rejected expression
			' means no command is created and no query is sent.
			Dim sbSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] ORDER BY " & CheckOrderBy(strOrderBy)

			' .[p_GetDataTableSort.Creation]

			Using scCommand As New SqlCommand(sbSQL, scConnection)

				' Create and fill the data adapter
				Using sqlDA As New SqlDataAdapter(scCommand)

					' Now that parameters have been added, or not, create the data table required.
					dtReturn = New clsDBmWeldProcedure.clsDtmWeldProcedure

					sqlDA.Fill(dtReturn)	' Open the database, fill the data table, close the database.

				End Using 'sqlDA
			End Using 'scCommand

		Catch exThread As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
		End Try

		Return (dtReturn)

	End Function 'GetDataTableSort

	''' <summary>
	''' Gets all data rows from table, mWeldProcedure, searching the table using the p_Names or Values provided as parameters. All values test for equality.
	''' </summary>
	''' <param name="scConnection">A SqlClient.SqlConnection.</param>
	''' <param name="aspParams">An array of SqlClient.SqlParameters.</param>
	''' <returns>clsDBmWeldProcedure.clsDtmWeldProcedure</returns>
	Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDBmWeldProcedure.clsDtmWeldProcedure

		' Same as the LIKE form, except every parameter, strings included, is compared with
		' "=" for an exact match; wildcards in a string value are matched literally as
		' characters.
		Dim dtReturn As clsDBmWeldProcedure.clsDtmWeldProcedure

		Try	' Hooked up on 7/18/2006 16:12:14

			Dim lstrParams As New List(Of String)
			Dim sbSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

			' .[p_GetDataTable.CreationParams]

			For Each spParam As SqlParameter In aspParams

				If Not (spParam.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' For example, "@WeldProcedure" becomes "[WeldProcedure] = @WeldProcedure".
				lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

			Next spParam

			If lstrParams.Count > 0 Then
				sbSQL &= " WHERE " & Join(lstrParams.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(sbSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				' Create and fill the data adapter
				Using sqlDA As New SqlDataAdapter(scCommand)

					' Now that parameters have been added, or not, create the data table required.
					dtReturn = New clsDBmWeldProcedure.clsDtmWeldProcedure

					sqlDA.Fill(dtReturn)	' Open the database, fill the data table, close the database.

				End Using 'sqlDA
			End Using 'scCommand

		Catch exThread As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
		End Try

		Return (dtReturn)

	End Function 'GetDataTable

	''' <summary>
	''' Gets all data rows from table, mWeldProcedure, searching the table using the p_Names or Values provided as parameters. All values test for equality.
	''' </summary>
	''' <param name="strOrderBy">A String containing the ORDER BY expression.</param>
	''' <param name="scConnection">A SqlClient.SqlConnection.</param>
	''' <param name="aspParams">An array of SqlClient.SqlParameters.</param>
	''' <returns>clsDBmWeldProcedure.clsDtmWeldProcedure</returns>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDBmWeldProcedure.clsDtmWeldProcedure

		Dim dtReturn As clsDBmWeldProcedure.clsDtmWeldProcedure

		Try	' Hooked up on 7/18/2006 16:12:14

			Dim lstrParams As New List(Of String)
			Dim sbSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

			' .[p_GetDataTable.CreationParams]

			For Each spParam As SqlParameter In aspParams

				If Not (spParam.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

			Next spParam

			If lstrParams.Count > 0 Then
				sbSQL &= " WHERE " & Join(lstrParams.ToArray, " AND ")
			End If

			' Appended only after the WHERE clause is complete, since SQL requires ORDER BY to
			' follow WHERE.
			sbSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(sbSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				' Create and fill the data adapter
				Using sqlDA As New SqlDataAdapter(scCommand)

					' Now that parameters have been added, or not, create the data table required.
					dtReturn = New clsDBmWeldProcedure.clsDtmWeldProcedure

					sqlDA.Fill(dtReturn)	' Open the database, fill the data table, close the database.

				End Using 'sqlDA
			End Using 'scCommand

		Catch exThread As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
		End Try

		Return (dtReturn)

	End Function 'GetDataTableSort

	''' <summary>
	''' Gets all data rows from table, mWeldProcedure, searching the table using the p_Names or Values provided as parameters. Note that string values will use the LIKE clause, others will test for equality.
	''' </summary>
	''' <param name="scConnection">A SqlClient.SqlConnection.</param>
	''' <param name="aspParams">An array of SqlClient.SqlParameters.</param>
	''' <returns>clsDBmWeldProcedure.clsDtmWeldProcedure</returns>
	Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDBmWeldProcedure.clsDtmWeldProcedure

		' Returns every matching row, or an empty table when nothing matches; only String
		' values use LIKE.
		Dim dtReturn As clsDBmWeldProcedure.clsDtmWeldProcedure

		Try	' Hooked up on 7/18/2006 16:12:14

			Dim lstrParams As New List(Of String)
			Dim sbSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

			' .[p_GetDataTableLike.Creation]

			For Each spParam As SqlParameter In aspParams

				If Not (spParam.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

				If TypeOf spParam.Value Is String Then
					lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next spParam

			If lstrParams.Count > 0 Then
				sbSQL &= " WHERE " & Join(lstrParams.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(sbSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				' Create and fill the data adapter
				Using sqlDA As New SqlDataAdapter(scCommand)

					' Now that parameters have been added, or not, create the data table required.
					dtReturn = New clsDBmWeldProcedure.clsDtmWeldProcedure

					sqlDA.Fill(dtReturn)	' Open the database, fill the data table, close the database.

				End Using 'sqlDA
			End Using 'scCommand

		Catch exThread As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
		End Try

		Return (dtReturn)

	End Function 'GetDataTableLike

	''' <summary>
	''' Gets all data rows from table, mWeldProcedure, searching the table using the p_Names or Values provided as parameters. Note that string values use the LIKE clause, others test for equality.
	''' </summary>
	''' <param name="strOrderBy">A String containing the ORDER BY expression.</param>
	''' <param name="scConnection">A SqlClient.SqlConnection.</param>
	''' <param name="aspParams">An array of SqlClient.SqlParameters.</param>
	''' <returns>clsDBmWeldProcedure.clsDtmWeldProcedure</returns>
	Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDBmWeldProcedure.clsDtmWeldProcedure

		' Combines the LIKE filter with a checked sort. The ORDER BY is added after the WHERE
		' clause, and an empty parameter list sorts the whole table.
		Dim dtReturn As clsDBmWeldProcedure.clsDtmWeldProcedure

		Try	' Hooked up on 7/18/2006 16:12:14

			Dim lstrParams As New List(Of String)
			Dim sbSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

			' .[p_GetDataTableLike.Creation]

			For Each spParam As SqlParameter In aspParams

				If Not (spParam.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

				If TypeOf spParam.Value Is String Then
					lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next spParam

			If lstrParams.Count > 0 Then
				sbSQL &= " WHERE " & Join(lstrParams.ToArray, " AND ")
			End If

			sbSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(sbSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				' Create and fill the data adapter
				Using sqlDA As New SqlDataAdapter(scCommand)

					' Now that parameters have been added, or not, create the data table required.
					dtReturn = New clsDBmWeldProcedure.clsDtmWeldProcedure

					sqlDA.Fill(dtReturn)	' Open the database, fill the data table, close the database.

				End Using 'sqlDA
			End Using 'scCommand

		Catch exThread As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
		End Try

		Return (dtReturn)

	End Function 'GetDataTableLikeSort

	''' <summary>
	''' Gets all data rows from table, mWeldProcedure.
	''' </summary>
	''' <param name="scConnection">A SqlClient.SqlConnection.</param>
	''' <param name="guidWeldProcedureID">A Guid.</param>
	''' <returns>clsDBmWeldProcedure.clsDtmWeldProcedure</returns>
	Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidWeldProcedureID As Guid) As clsDBmWeldProcedure.clsDtmWeldProcedure

		Dim dtReturn As clsDBmWeldProcedure.clsDtmWeldProcedure

		Try	' Hooked up on 7/18/2006 16:12:14

			' Filters on the ID but returns a table, so a miss gives an empty table instead of
			' Nothing.
			Dim sbSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"

			' .[p_GetDataTable.Creation]

			Using scCommand As New SqlCommand(sbSQL, scConnection)

				scCommand.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)

				' Create and fill the data adapter
				Using sqlDA As New SqlDataAdapter(scCommand)

					' Now that parameters have been added, or not, create the data table required.
					dtReturn = New clsDBmWeldProcedure.clsDtmWeldProcedure

					sqlDA.Fill(dtReturn)	' Open the database, fill the data table, close the database.

				End Using 'sqlDA
			End Using 'scCommand

		Catch exThread As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
		End Try

		Return (dtReturn)

	End Function 'GetDataTable

	''' <summary>
	''' Gets all data rows from table, mWeldProcedure.
	''' </summary>
	''' <param name="strOrderBy">A String containing the ORDER BY expression.</param>
	''' <param name="scConnection">A SqlClient.SqlConnection.</param>
	''' <param name="guidWeldProcedureID">A Guid.</param>
	''' <returns>clsDBmWeldProcedure.clsDtmWeldProcedure</returns>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidWeldProcedureID As Guid) As clsDBmWeldProcedure.clsDtmWeldProcedure

		Dim dtReturn As clsDBmWeldProcedure.clsDtmWeldProcedure

		Try	' Hooked up on 7/18/2006 16:12:14

			' The expression is checked and must be valid even though the ID filter narrows
			' the rows before sorting.
			Dim sbSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID ORDER BY " & CheckOrderBy(strOrderBy)

			' .[p_GetDataTable.Creation]

			Using scCommand As New SqlCommand(sbSQL, scConnection)

				scCommand.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)

				' Create and fill the data adapter
				Using sqlDA As New SqlDataAdapter(scCommand)

					' Now that parameters have been added, or not, create the data table required.
					dtReturn = New clsDBmWeldProcedure.clsDtmWeldProcedure

					sqlDA.Fill(dtReturn)	' Open the database, fill the data table, close the database.

				End Using 'sqlDA
			End Using 'scCommand

		Catch exThread As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
		End Try

		Return (dtReturn)

	End Function 'GetDataTableSort

	''' <summary>
	''' Gets all data rows from table, mWeldProcedure.
	''' </summary>
	''' <param name="scConnection">A SqlClient.SqlConnection.</param>
	''' <returns>clsDsmWeldProcedure</returns>
	Public Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsmWeldProcedure

		' Returns the whole table inside the typed data set; every failure throws, so Nothing
		' is never returned.
		Dim dsReturn As clsDsmWeldProcedure

		Try	' Hooked up on 7/18/2006 16:12:14

			Dim sbSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

			' .[p_GetDataSet.Creation]

			Using scCommand As New SqlCommand(sbSQL, scConnection)

				' Create and fill the data adapter
				Using sqlDA As New SqlDataAdapter(scCommand)

					' Now that parameters have been added, or not, create the data set required.
					dsReturn = New clsDsmWeldProcedure

					' Fill with a table name writes into the data set's table called
					' "mWeldProcedure", creating one if the data set has no table by that
					' name.
					sqlDA.Fill(dsReturn, "mWeldProcedure")	' Open the database, fill the data table, close the database.

				End Using 'sqlDA
			End Using 'scCommand

		Catch exThread As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
		End Try

		Return (dsReturn)

	End Function 'GetDataSet

	''' <summary>
	''' Gets all data rows from table, mWeldProcedure.
	''' </summary>
	''' <param name="strOrderBy">A String containing the ORDER BY expression.</param>
	''' <param name="scConnection">A SqlClient.SqlConnection.</param>
	''' <returns>clsDsmWeldProcedure</returns>
	Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsmWeldProcedure

		Dim dsReturn As clsDsmWeldProcedure

		Try	' Hooked up on 7/18/2006 16:12:14

			' As in GetDataSet, but the checked ORDER BY is appended, and a rejected
			' expression stops the call before any query is sent.
			Dim sbSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] ORDER BY " & CheckOrderBy(strOrderBy)

			' .[p_GetDataSet.Creation]

			Using scCommand As New SqlCommand(sbSQL, scConnection)

				' Create and fill the data adapter
				Using sqlDA As New SqlDataAdapter(scCommand)

					' Now that parameters have been added, or not, create the data set required.
					dsReturn = New clsDsmWeldProcedure

					sqlDA.Fill(dsReturn, "mWeldProcedure")	' Open the database, fill the data table, close the database.

				End Using 'sqlDA
			End Using 'scCommand

		Catch exThread As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
		End Try

		Return (dsReturn)

	End Function 'GetDataSetSort

	''' <summary>
	''' Gets all data rows from table, mWeldProcedure, searching the table using the p_Names or Values provided as parameters. All values test for equality.
	''' </summary>
	''' <param name="scConnection">A SqlClient.SqlConnection.</param>
	''' <param name="aspParams">An array of SqlClient.SqlParameters.</param>
	''' <returns>clsDsmWeldProcedure</returns>
	Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure

		' Exact-match filter, as in GetDataTable with parameters, but the rows land in the
		' data set's "mWeldProcedure" table. With no parameters every row is returned.
		Dim dsReturn As clsDsmWeldProcedure

		Try	' Hooked up on 7/18/2006 16:12:14

			Dim lstrParams As New List(Of String)
			Dim sbSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

			' .[p_GetDataSet.CreationParams]

			For Each spParam As SqlParameter In aspParams

				If Not (spParam.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

			Next spParam

			If lstrParams.Count > 0 Then
				sbSQL &= " WHERE " & Join(lstrParams.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(sbSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				' Create and fill the data adapter
				Using sqlDA As New SqlDataAdapter(scCommand)

					' Now that parameters have been added, or not, create the data set required.
					dsReturn = New clsDsmWeldProcedure

					sqlDA.Fill(dsReturn, "mWeldProcedure")	' Open the database, fill the data table, close the database.

				End Using 'sqlDA
			End Using 'scCommand

		Catch exThread As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
		End Try

		Return (dsReturn)

	End Function 'GetDataSet

#End Region

End Class 'clsDBmWeldProcedure

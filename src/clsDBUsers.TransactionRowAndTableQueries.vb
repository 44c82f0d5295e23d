' Reads rows of the Users table through ADO.NET and returns them as the typed clsDsUsers DataSet,
' a clsDtUsers table or a single clsDrUsers row. Every method builds a SELECT over the same ten
' columns. It filters by one UserID, by a WHERE clause built from caller-supplied SqlParameter
' names, or not at all, and it may append a checked ORDER BY. The SqlCommand and SqlDataAdapter
' are created and disposed in each call, while the caller owns the connection and, for the
' GetDataRow and GetDataTable methods, the transaction. Any failure other than a thread abort is
' rethrown as an ApplicationException that wraps the original error.
Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsDBUsers

#Region " GetRecords "

	''' <summary>
	''' Returns a clsDsUsers whose "Users" table holds the rows matching guidUserID, sorted by
	''' strOrderBy. The sort text cannot be passed as a parameter, so it is checked against a
	''' pattern before being concatenated into the SQL.
	''' </summary>
	Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidUserID As System.Guid) As clsDsUsers

		' The pattern accepts one or more comma-separated identifiers, case-insensitively, each
		' optionally dotted or bracketed and followed by ASC or DESC. "LastName DESC, [FirstName]"
		' passes, while an empty string, a semicolon or a parenthesis fails. A Nothing strOrderBy
		' makes Regex.IsMatch throw, and the generic Catch below wraps that error.
		Try
			' Only allow column names, commas and sort directions in the ORDER BY clause
			If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)

			' Create the command string
			Dim strCmd As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID ORDER BY " & strOrderBy
			' No transaction is attached, so ADO.NET will not run this command on a connection
			' that has a pending local SqlTransaction, unlike the GetDataRow and GetDataTable
			' methods.
			Using scCommand As New SqlCommand(strCmd, scConnection)

				' Add the where parameters to command
				scCommand.Parameters.AddWithValue("@UserID", guidUserID)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					' Create the DataSet and add the table
					Dim dsDataSet As New clsDsUsers()
					' Fill opens the connection if it is closed and closes it again afterward, and
					' leaves an already open connection open. Rows go into the DataSet's table
					' named "Users".
					sdaAdapter.Fill(dsDataSet, "Users")
					' Returning inside the Using blocks still disposes the adapter and command,
					' and the DataSet is handed to the caller undisposed.
					Return dsDataSet

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException
			' Rethrown unchanged so a thread abort keeps its own type instead of being wrapped in
			' the ApplicationException below.
			Throw

		Catch excError As Exception
			' The original exception is kept as InnerException, so callers can still inspect a
			' SqlException's number and message.
			Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & excError.Message, excError)

		End Try


	End Function

	''' <summary>
	''' Uses the same UserID lookup as GetDataSetSort but adds no ORDER BY. A UserID with no row
	''' yields an empty "Users" table, not Nothing.
	''' </summary>
	Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidUserID As System.Guid) As clsDsUsers

		Try
			' Create the command string
			Dim strCmd As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID"
			Using scCommand As New SqlCommand(strCmd, scConnection)

				' Add the where parameters to command
				scCommand.Parameters.AddWithValue("@UserID", guidUserID)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					' Create the DataSet and add the table
					Dim dsDataSet As New clsDsUsers()
					sdaAdapter.Fill(dsDataSet, "Users")
					Return dsDataSet

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException
			Throw

		Catch excError As Exception
			Throw New ApplicationException("clsDBUsers.GetRecord: Error retrieving data from table ""Users"": " & excError.Message, excError)

		End Try


	End Function

	''' <summary>
	''' Builds an AND-joined equality filter from the parameters' names, so each name must be "@"
	''' followed by a Users column name. Passing no parameters adds no WHERE clause, and every row
	''' is returned.
	''' </summary>
	Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsUsers

		Try
			' Create the command string
			Dim listConditions As New List(Of String)
			Dim strCmd As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

			' Add the WHERE conditions, if applicable
			For Each spParam As SqlParameter In aspParams
				' Every name is checked before any SQL runs, so one bad name aborts the call with
				' nothing executed. That ApplicationException is caught below and wrapped again.
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' Trim("@"c) strips the @ to get the column, so @UserName becomes "[UserName] =
				' @UserName". The name goes into the SQL text, while the value travels only as a
				' parameter.
				listConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			' Two parameters, @UserName and @IsActive, give "... FROM [Users] WHERE [UserName] =
			' @UserName AND [IsActive] = @IsActive".
			If listConditions.Count > 0 Then strCmd &= " WHERE " & Join(listConditions.ToArray, " AND ")

			' The caller's own SqlParameter objects are added to the command, so each placeholder
			' in the text resolves to one of them by name.
			Using scCommand As New SqlCommand(strCmd, scConnection)

				' Add the where parameters to command
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					' Create the DataSet and add the table
					Dim dsDataSet As New clsDsUsers()
					sdaAdapter.Fill(dsDataSet, "Users")
					Return dsDataSet

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException
			Throw

		Catch excError As Exception
			Throw New ApplicationException("clsDBUsers.GetRecord: Error retrieving data from table ""Users"": " & excError.Message, excError)

		End Try


	End Function

	''' <summary>
	''' Works like the parameter overload of GetRecord, except that string-valued parameters are
	''' compared with LIKE. This lets callers pass SQL Server wildcards such as "Smi%" or "J_n".
	''' </summary>
	Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsUsers

		Try
			' Create the command string
			Dim listConditions As New List(Of String)
			Dim strCmd As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

			' Add the WHERE conditions, if applicable
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' The choice follows the runtime type of Value. A String gives "[LastName] LIKE
				' @LastName", while a Guid, Boolean or DBNull gives "=". Under the default
				' ANSI_NULLS setting, a DBNull compared with = matches no rows.
				If TypeOf spParam.Value Is String Then listConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) Else listConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			' LIKE and = conditions mix freely, because all of them are joined with AND.
			If listConditions.Count > 0 Then strCmd &= " WHERE " & Join(listConditions.ToArray, " AND ")

			Using scCommand As New SqlCommand(strCmd, scConnection)

				' Add the where parameters to command
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					' Create the DataSet and add the table
					Dim dsDataSet As New clsDsUsers()
					sdaAdapter.Fill(dsDataSet, "Users")
					Return dsDataSet

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException
			Throw

		Catch excError As Exception
			Throw New ApplicationException("clsDBUsers.GetRecord: Error retrieving data from table ""Users"": " & excError.Message, excError)

		End Try


	End Function
#End Region

#Region " GetDataRow "

	''' <summary>
	''' Returns the first row of the whole Users table, or Nothing when the table is empty. With no
	''' WHERE or ORDER BY, the server decides which row comes first.
	''' </summary>
	Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBUsers.clsDrUsers

		Dim drSelectedRow As clsDBUsers.clsDrUsers = Nothing

		Try
			' Create the command string
			Dim strCmd As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
			' Passing stTransaction lets this read take part in the caller's open transaction, and
			' Nothing is accepted when none is open.
			Using scCommand As New SqlCommand(strCmd, scConnection, stTransaction)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					Using dtDataTable As New clsDBUsers.clsDtUsers()
						' Fill loads every row of the result, but only Rows(0) is kept. The CType
						' depends on the typed clsDtUsers creating its rows as clsDrUsers.
						sdaAdapter.Fill(dtDataTable)

						' If the record exists, return it
						If dtDataTable.Rows.Count > 0 Then drSelectedRow = CType(dtDataTable.Rows(0), clsDBUsers.clsDrUsers)
					End Using

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException
			Throw

		Catch excError As Exception
			Throw New ApplicationException("clsDBUsers.GetDataRow: Error retrieving data from table ""Users"": " & excError.Message, excError)

		End Try

		' Reached only when no exception occurred, so Nothing here means zero rows matched.
		Return drSelectedRow

	End Function

	''' <summary>
	''' Builds its equality filter from parameter names as in GetRecord and returns the first
	''' matching row, or Nothing. If several rows match, there is no ORDER BY to decide which one is
	''' returned.
	''' </summary>
	Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDBUsers.clsDrUsers

		Dim drSelectedRow As clsDBUsers.clsDrUsers = Nothing

		Try
			' Create the command string
			Dim listConditions As New List(Of String)
			Dim strCmd As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

			' Add the WHERE conditions, if applicable
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				listConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listConditions.Count > 0 Then strCmd &= " WHERE " & Join(listConditions.ToArray, " AND ")

			' The transaction is attached here as well, so the filtered read sees uncommitted
			' changes made earlier in the same transaction.
			Using scCommand As New SqlCommand(strCmd, scConnection, stTransaction)

				' Add the where parameters to command
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					Using dtDataTable As New clsDBUsers.clsDtUsers()
						sdaAdapter.Fill(dtDataTable)

						' If the record exists, return it
						If dtDataTable.Rows.Count > 0 Then drSelectedRow = CType(dtDataTable.Rows(0), clsDBUsers.clsDrUsers)
					End Using

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException
			Throw

		Catch excError As Exception
			Throw New ApplicationException("clsDBUsers.GetDataRow: Error retrieving data from table ""Users"": " & excError.Message, excError)

		End Try

		Return drSelectedRow

	End Function


	''' <summary>
	''' String parameters use LIKE, so a pattern such as "A%" can match many rows. Only the first
	''' row the server returns comes back.
	''' </summary>
	Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDBUsers.clsDrUsers

		Dim drSelectedRow As clsDBUsers.clsDrUsers = Nothing

		Try
			' Create the command string
			Dim listConditions As New List(Of String)
			Dim strCmd As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

			' Add the WHERE conditions, if applicable
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If TypeOf spParam.Value Is String Then listConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) Else listConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listConditions.Count > 0 Then strCmd &= " WHERE " & Join(listConditions.ToArray, " AND ")

			' Parameters are added after the text is final, because each condition refers to its
			' parameter by the same name that the caller supplied.
			Using scCommand As New SqlCommand(strCmd, scConnection, stTransaction)

				' Add the where parameters to command
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					Using dtDataTable As New clsDBUsers.clsDtUsers()
						sdaAdapter.Fill(dtDataTable)

						' If the record exists, return it
						If dtDataTable.Rows.Count > 0 Then drSelectedRow = CType(dtDataTable.Rows(0), clsDBUsers.clsDrUsers)
					End Using

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException
			Throw

		Catch excError As Exception
			Throw New ApplicationException("clsDBUsers.GetDataRow: Error retrieving data from table ""Users"": " & excError.Message, excError)

		End Try

		Return drSelectedRow

	End Function

	''' <summary>
	''' Fetches the row whose UserID equals guidUserID inside the caller's transaction, or returns
	''' Nothing if no such row exists.
	''' </summary>
	Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidUserID As System.Guid) As clsDBUsers.clsDrUsers

		Dim drSelectedRow As clsDBUsers.clsDrUsers = Nothing

		Try
			' Create the command string
			Dim strCmd As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID"
			Using scCommand As New SqlCommand(strCmd, scConnection, stTransaction)

				' Add the where parameters to command
				scCommand.Parameters.AddWithValue("@UserID", guidUserID)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					Using dtDataTable As New clsDBUsers.clsDtUsers()
						sdaAdapter.Fill(dtDataTable)

						' If the record exists, return it
						If dtDataTable.Rows.Count > 0 Then drSelectedRow = CType(dtDataTable.Rows(0), clsDBUsers.clsDrUsers)
					End Using

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException
			Throw

		Catch excError As Exception
			Throw New ApplicationException("clsDBUsers.GetDataRow: Error retrieving data from table ""Users"": " & excError.Message, excError)

		End Try

		Return drSelectedRow

	End Function
#End Region

#Region " GetDataTable "

	''' <summary>
	''' Loads the entire Users table, unfiltered and unsorted, into a new clsDtUsers. An empty table
	''' comes back as a table with zero rows, not as Nothing.
	''' </summary>
	Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBUsers.clsDtUsers

		Try
			' Create the command string
			Dim strCmd As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
			Using scCommand As New SqlCommand(strCmd, scConnection, stTransaction)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					' Create the DataSet and add the table
					Dim dtDataTable As New clsDBUsers.clsDtUsers()
					sdaAdapter.Fill(dtDataTable)
					Return dtDataTable

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException
			Throw

		Catch excError As Exception
			Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & excError.Message, excError)

		End Try


	End Function

	''' <summary>
	''' Returns the whole table sorted by strOrderBy, using the same pattern check as
	''' GetDataSetSort. The check runs before any command is built.
	''' </summary>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBUsers.clsDtUsers

		Try
			' Only allow column names, commas and sort directions in the ORDER BY clause
			If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)

			' Create the command string
			Dim strCmd As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] ORDER BY " & strOrderBy
			Using scCommand As New SqlCommand(strCmd, scConnection, stTransaction)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					' Create the DataSet and add the table
					Dim dtDataTable As New clsDBUsers.clsDtUsers()
					sdaAdapter.Fill(dtDataTable)
					Return dtDataTable

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException
			Throw

		Catch excError As Exception
			Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & excError.Message, excError)

		End Try


	End Function

	Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDBUsers.clsDtUsers

		Try
			' Create the command string
			Dim listConditions As New List(Of String)
			Dim strCmd As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

			' Add the WHERE conditions, if applicable
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				listConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listConditions.Count > 0 Then strCmd &= " WHERE " & Join(listConditions.ToArray, " AND ")

			Using scCommand As New SqlCommand(strCmd, scConnection, stTransaction)

				' Add the where parameters to command
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					' Create the DataSet and add the table
					Dim dtDataTable As New clsDBUsers.clsDtUsers()
					sdaAdapter.Fill(dtDataTable)
					Return dtDataTable

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException
			Throw

		Catch excError As Exception
			Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & excError.Message, excError)

		End Try


	End Function

	''' <summary>
	''' Combines the equality filter with a sort. The WHERE is appended first because SQL needs it
	''' before ORDER BY. Parameter names are checked before the sort text, so a bad name is reported
	''' ahead of a bad sort.
	''' </summary>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDBUsers.clsDtUsers

		Try
			' Create the command string
			Dim listConditions As New List(Of String)
			Dim strCmd As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

			' Add the WHERE conditions, if applicable
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				listConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listConditions.Count > 0 Then strCmd &= " WHERE " & Join(listConditions.ToArray, " AND ")

			' Only allow column names, commas and sort directions in the ORDER BY clause
			If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)

			' Parameter @IsActive with strOrderBy "LastName, FirstName" gives "... WHERE
			' [IsActive] = @IsActive ORDER BY LastName, FirstName".
			strCmd &= " ORDER BY " & strOrderBy
			Using scCommand As New SqlCommand(strCmd, scConnection, stTransaction)

				' Add the where parameters to command
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					' Create the DataSet and add the table
					Dim dtDataTable As New clsDBUsers.clsDtUsers()
					sdaAdapter.Fill(dtDataTable)
					Return dtDataTable

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException
			Throw

		Catch excError As Exception
			Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & excError.Message, excError)

		End Try


	End Function

	''' <summary>
	''' Returns the LIKE search as a table: string parameters become LIKE conditions and all others
	''' become equality conditions, joined with AND. Passing no parameters returns every row.
	''' </summary>
	Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
										ByVal stTransaction As SqlTransaction, _
										ByVal ParamArray aspParams As SqlParameter()) As clsDBUsers.clsDtUsers

		Try
			' Create the command string
			Dim listConditions As New List(Of String)
			Dim strCmd As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

			' Add the WHERE conditions, if applicable
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' With @FirstName = "Ann%" and @IsActive = True, the clause becomes "[FirstName]
				' LIKE @FirstName AND [IsActive] = @IsActive".
				If TypeOf spParam.Value Is String Then listConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) Else listConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listConditions.Count > 0 Then strCmd &= " WHERE " & Join(listConditions.ToArray, " AND ")

			Using scCommand As New SqlCommand(strCmd, scConnection, stTransaction)

				' Add the where parameters to command
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					' Create the DataSet and add the table
					Dim dtDataTable As New clsDBUsers.clsDtUsers()
					' Fill adds every matching row to the new table, and the table is returned
					' undisposed for the caller to own.
					sdaAdapter.Fill(dtDataTable)
					Return dtDataTable

				End Using

			End Using

		Catch excError As System.Threading.ThreadAbortException
			Throw

		Catch excError As Exception
			Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & excError.Message, excError)

		End Try


	End Function
#End Region

End Class

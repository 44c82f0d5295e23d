' Reads rows of the zMenuTabConfig table into typed table or data set objects, over a connection
' and transaction the caller supplies. Every public method builds the same four-column SELECT.
' Some methods add a WHERE clause, either from caller SqlParameters (the parameter name without
' '@' becomes the column) or from a fixed MenuID match. The Sort variants then append an ORDER BY
' that BuildOrderBy checks against the known columns, and each result is filled through a
' SqlDataAdapter. Any failure other than a thread abort reaches the caller as an
' ApplicationException that wraps the original exception.
#Region "Imports"

Imports System
Imports System.Data.SqlClient
Imports System.Collections.Generic

#End Region

Partial Friend NotInheritable Class clsDBzMenuTabConfig

#Region "Methods Public"

	''' <summary>
	'''   clsDBzMenuTabConfig.GetDataTable Method
	''' </summary>
	''' <param name="scConnection"></param>
	''' <param name="stTransaction"></param>
	''' <returns>clsDtzMenuTabConfig</returns>
	''' <remarks></remarks>
	Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtzMenuTabConfig

		' The Try covers building the SQL as well as filling, so errors from BuildOrderBy or
		' parameter-name checks are also wrapped by the Catch below.
		Try
			Dim strSQL As String
			' With no WHERE clause, every row of the table is returned. The column list here must
			' stay the same as in the other methods and in BuildOrderBy's list.
			strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"
			' The command is enlisted in stTransaction because SqlClient refuses to run a command
			' on a connection with a pending local transaction unless the command carries that
			' transaction. Pass Nothing only when no transaction is open.
			Using scmCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				Using daAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
					' Assigning to the function name sets the return value. If Fill then throws,
					' the Catch rethrows, so the caller never receives a partly filled table.
					GetDataTable = New clsDtzMenuTabConfig
					' SqlDataAdapter.Fill opens a closed connection for the call and closes it
					' afterwards, but a connection that carries a transaction must already be
					' open.
					daAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch excError As System.Threading.ThreadAbortException
			' A thread abort is passed out unchanged rather than being wrapped like other errors.
			Throw
		Catch excError As Exception
			' The inner exception is kept, so the SqlException and its details stay reachable
			' through InnerException.
			Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & excError.Message, excError)
		End Try

	End Function

	''' <summary>
	'''   clsDBzMenuTabConfig.GetDataTableSort Method
	''' </summary>
	''' <param name="strOrderBy"></param>
	''' <param name="scConnection"></param>
	''' <param name="stTransaction"></param>
	''' <returns>clsDtzMenuTabConfig</returns>
	''' <remarks></remarks>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtzMenuTabConfig

		Try
			Dim strSQL As String
			' BuildOrderBy runs before the command exists, so a bad sort string fails without
			' touching the database. For example, "menuname desc" yields "... ORDER BY [MenuName]
			' DESC".
			strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]" & " ORDER BY " & BuildOrderBy(strOrderBy)
			Using scmCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				Using daAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
					GetDataTableSort = New clsDtzMenuTabConfig
					daAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch excError As System.Threading.ThreadAbortException
			Throw
		Catch excError As Exception
			Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & excError.Message, excError)
		End Try

	End Function

	''' <summary>
	'''   clsDBzMenuTabConfig.GetDataTable Method
	''' </summary>
	''' <param name="scConnection"></param>
	''' <param name="stTransaction"></param>
	''' <param name="aspParams"></param>
	''' <returns>clsDtzMenuTabConfig</returns>
	''' <remarks></remarks>
	Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtzMenuTabConfig

		Try
			' Collects one predicate per parameter; the predicates are joined with AND below.
			Dim lstWhere As New List(Of String)
			Dim strSQL As String
			strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"
			' Calling with no extra arguments gives an empty ParamArray, so no WHERE clause is
			' added and all rows are returned.
			For Each spParam As SqlParameter In aspParams
				' The same name serves as both the SQL placeholder and the source of the column
				' name, so it must carry the '@' prefix that the SQL text expects.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Trim removes '@' from both ends, so "@MenuName" produces "[MenuName] =
				' @MenuName". Parameter names must therefore match zMenuTabConfig column names. A
				' DBNull value compared with "=" matches no rows under SQL Server's default
				' ANSI_NULLS setting.
				lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If lstWhere.Count > 0 Then
				' With two parameters, for example @MenuName and @IsActive, this appends " WHERE
				' [MenuName] = @MenuName AND [IsActive] = @IsActive", so a row must meet every
				' condition.
				strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
			End If
			Using scmCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				' The caller's own parameter objects are attached. SqlClient rejects a
				' SqlParameter that is already contained in another command's collection, so each
				' call needs parameter objects that no other command holds.
				scmCommand.Parameters.AddRange(aspParams)
				Using daAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
					GetDataTable = New clsDtzMenuTabConfig
					daAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch excError As System.Threading.ThreadAbortException
			Throw
		Catch excError As Exception
			Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & excError.Message, excError)
		End Try

	End Function

	''' <summary>
	'''   clsDBzMenuTabConfig.GetDataTableSort Method
	''' </summary>
	''' <param name="strOrderBy"></param>
	''' <param name="scConnection"></param>
	''' <param name="stTransaction"></param>
	''' <param name="aspParams"></param>
	''' <returns>clsDtzMenuTabConfig</returns>
	''' <remarks></remarks>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtzMenuTabConfig

		Try
			' Same WHERE construction as the unsorted parameter overload, followed by an ORDER BY.
			Dim lstWhere As New List(Of String)
			Dim strSQL As String
			strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
			End If
			' ORDER BY is appended after the WHERE clause, because SQL requires it to come last.
			' An empty sort string is rejected by BuildOrderBy.
			strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)
			Using scmCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				scmCommand.Parameters.AddRange(aspParams)
				Using daAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
					GetDataTableSort = New clsDtzMenuTabConfig
					daAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch excError As System.Threading.ThreadAbortException
			Throw
		Catch excError As Exception
			Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & excError.Message, excError)
		End Try

	End Function

	''' <summary>
	'''   clsDBzMenuTabConfig.GetDataTableLike Method
	''' Uses LIKE comparision for string fields
	''' </summary>
	''' <param name="scConnection"></param>
	''' <param name="stTransaction"></param>
	''' <param name="aspParams"></param>
	''' <returns>clsDtzMenuTabConfig</returns>
	''' <remarks></remarks>
	Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtzMenuTabConfig

		Try
			Dim lstWhere As New List(Of String)
			Dim strSQL As String
			strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The test is on the runtime type of Value, not on SqlDbType, so any string value
				' uses LIKE and the caller supplies the wildcards. For example, "Tab%" matches
				' names starting with "Tab", while a string with no '%' or '_' matches as if by
				' equality. Guid, Boolean and DBNull values fall to "=".
				If TypeOf spParam.Value Is String Then
					lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
			End If
			Using scmCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				' Parameters are added after the SQL text is final; their names must match the
				' placeholders written into the predicates above.
				scmCommand.Parameters.AddRange(aspParams)
				Using daAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
					GetDataTableLike = New clsDtzMenuTabConfig
					daAdapter.Fill(GetDataTableLike)
				End Using
			End Using
		Catch excError As System.Threading.ThreadAbortException
			Throw
		Catch excError As Exception
			Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & excError.Message, excError)
		End Try

	End Function

	''' <summary>
	'''   clsDBzMenuTabConfig.GetDataTableLikeSort Method
	''' Uses LIKE comparision for string fields
	''' </summary>
	''' <param name="strOrderBy"></param>
	''' <param name="scConnection"></param>
	''' <param name="stTransaction"></param>
	''' <param name="aspParams"></param>
	''' <returns>clsDtzMenuTabConfig</returns>
	''' <remarks></remarks>
	Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtzMenuTabConfig

		Try
			Dim lstWhere As New List(Of String)
			Dim strSQL As String
			strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Same LIKE-or-equals choice as GetDataTableLike, per parameter value type.
				If TypeOf spParam.Value Is String Then
					lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
			End If
			' The sort comes after the mixed LIKE and "=" predicates, so a filter such as "Tab%"
			' can be returned ordered, for example by "MenuName".
			strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)
			Using scmCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				scmCommand.Parameters.AddRange(aspParams)
				Using daAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
					GetDataTableLikeSort = New clsDtzMenuTabConfig
					daAdapter.Fill(GetDataTableLikeSort)
				End Using
			End Using
		Catch excError As System.Threading.ThreadAbortException
			Throw
		Catch excError As Exception
			Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & excError.Message, excError)
		End Try

	End Function

	''' <summary>
	'''   clsDBzMenuTabConfig.GetDataTable Method
	''' </summary>
	''' <param name="scConnection"></param>
	''' <param name="stTransaction"></param>
	''' <param name="guidMenuID"></param>
	''' <returns>clsDtzMenuTabConfig</returns>
	''' <remarks></remarks>
	Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMenuID As System.Guid) As clsDtzMenuTabConfig

		Try
			Dim strSQL As String
			' A single fixed predicate on MenuID. If no row has that Guid, the result is an empty
			' table rather than an error.
			strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig] WHERE [MenuID] = @MenuID"
			Using scmCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				' AddWithValue infers the SQL type from the Guid argument, so the comparison is
				' done as uniqueidentifier.
				scmCommand.Parameters.AddWithValue("@MenuID", guidMenuID)
				Using daAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
					GetDataTable = New clsDtzMenuTabConfig
					daAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch excError As System.Threading.ThreadAbortException
			Throw
		Catch excError As Exception
			Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & excError.Message, excError)
		End Try

	End Function

	''' <summary>
	'''   clsDBzMenuTabConfig.GetDataTableSort Method
	''' </summary>
	''' <param name="strOrderBy"></param>
	''' <param name="scConnection"></param>
	''' <param name="stTransaction"></param>
	''' <param name="guidMenuID"></param>
	''' <returns>clsDtzMenuTabConfig</returns>
	''' <remarks></remarks>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMenuID As System.Guid) As clsDtzMenuTabConfig

		Try
			Dim strSQL As String
			' Filters on MenuID, then applies the validated sort. For example, "IsActive DESC"
			' appends " ORDER BY [IsActive] DESC".
			strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig] WHERE [MenuID] = @MenuID" & " ORDER BY " & BuildOrderBy(strOrderBy)
			Using scmCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				scmCommand.Parameters.AddWithValue("@MenuID", guidMenuID)
				Using daAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
					GetDataTableSort = New clsDtzMenuTabConfig
					daAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch excError As System.Threading.ThreadAbortException
			Throw
		Catch excError As Exception
			Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & excError.Message, excError)
		End Try

	End Function

	''' <summary>
	'''   clsDBzMenuTabConfig.GetDataSet Method
	''' </summary>
	''' <param name="scConnection"></param>
	''' <param name="stTransaction"></param>
	''' <returns>clsDszMenuTabConfig</returns>
	''' <remarks></remarks>
	Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDszMenuTabConfig

		Try
			Dim strSQL As String
			strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"
			Using scmCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				Using daAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
					' A new typed data set is created on each call, so results from earlier calls
					' are never mixed in.
					GetDataSet = New clsDszMenuTabConfig
					' The source-table name directs the rows into the data set table named
					' zMenuTabConfig. DataAdapter.Fill creates that table if the data set does not
					' already have it.
					daAdapter.Fill(GetDataSet, "zMenuTabConfig")
				End Using
			End Using
		Catch excError As System.Threading.ThreadAbortException
			Throw
		Catch excError As Exception
			Throw New ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & excError.Message, excError)
		End Try

	End Function

	''' <summary>
	'''   clsDBzMenuTabConfig.GetDataSetSort Method
	''' </summary>
	''' <param name="strOrderBy"></param>
	''' <param name="scConnection"></param>
	''' <param name="stTransaction"></param>
	''' <returns>clsDszMenuTabConfig</returns>
	''' <remarks></remarks>
	Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDszMenuTabConfig

		Try
			Dim strSQL As String
			' The same sort handling as GetDataTableSort, but the rows go into the data set's
			' zMenuTabConfig table.
			strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]" & " ORDER BY " & BuildOrderBy(strOrderBy)
			Using scmCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				Using daAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
					GetDataSetSort = New clsDszMenuTabConfig
					daAdapter.Fill(GetDataSetSort, "zMenuTabConfig")
				End Using
			End Using
		Catch excError As System.Threading.ThreadAbortException
			Throw
		Catch excError As Exception
			Throw New ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & excError.Message, excError)
		End Try

	End Function

	''' <summary>
	'''   clsDBzMenuTabConfig.GetDataSet Method
	''' </summary>
	''' <param name="scConnection"></param>
	''' <param name="stTransaction"></param>
	''' <param name="aspParams"></param>
	''' <returns>clsDszMenuTabConfig</returns>
	''' <remarks></remarks>
	Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDszMenuTabConfig

		Try
			Dim lstWhere As New List(Of String)
			Dim strSQL As String
			strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Builds equality predicates exactly as GetDataTable does, for example
				' "[MenuConfigID] = @MenuConfigID".
				lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
			End If
			Using scmCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				scmCommand.Parameters.AddRange(aspParams)
				Using daAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
					GetDataSet = New clsDszMenuTabConfig
					' Filtered rows land in the same named table as the unfiltered GetDataSet, so
					' callers read them the same way.
					daAdapter.Fill(GetDataSet, "zMenuTabConfig")
				End Using
			End Using
		Catch excError As System.Threading.ThreadAbortException
			Throw
		Catch excError As Exception
			Throw New ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & excError.Message, excError)
		End Try

	End Function

	''' <summary>
	'''   clsDBzMenuTabConfig.GetDataSetSort Method
	''' </summary>
	''' <param name="strOrderBy"></param>
	''' <param name="scConnection"></param>
	''' <param name="stTransaction"></param>
	''' <param name="aspParams"></param>
	''' <returns>clsDszMenuTabConfig</returns>
	''' <remarks></remarks>
	Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDszMenuTabConfig

		Try
			Dim lstWhere As New List(Of String)
			Dim strSQL As String
			strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Equality only; use GetDataSetLike when string values need wildcard matching.
				lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
			End If
			' Sorted and filtered, with clause order SELECT, WHERE, ORDER BY.
			strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)
			Using scmCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				scmCommand.Parameters.AddRange(aspParams)
				Using daAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
					GetDataSetSort = New clsDszMenuTabConfig
					daAdapter.Fill(GetDataSetSort, "zMenuTabConfig")
				End Using
			End Using
		Catch excError As System.Threading.ThreadAbortException
			Throw
		Catch excError As Exception
			Throw New ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & excError.Message, excError)
		End Try

	End Function

	''' <summary>
	'''   clsDBzMenuTabConfig.GetDataSetLike Method
	''' Uses LIKE comparision for string fields
	''' </summary>
	''' <param name="scConnection"></param>
	''' <param name="stTransaction"></param>
	''' <param name="aspParams"></param>
	''' <returns>clsDszMenuTabConfig</returns>
	''' <remarks></remarks>
	Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDszMenuTabConfig

		Try
			Dim lstWhere As New List(Of String)
			Dim strSQL As String
			strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' String values become LIKE and everything else becomes "=", the same as in
				' GetDataTableLike.
				If TypeOf spParam.Value Is String Then
					lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
			End If
			Using scmCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				scmCommand.Parameters.AddRange(aspParams)
				Using daAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
					GetDataSetLike = New clsDszMenuTabConfig
					' The named source table keeps the LIKE results in the same table that the
					' other data set methods use.
					daAdapter.Fill(GetDataSetLike, "zMenuTabConfig")
				End Using
			End Using
		Catch excError As System.Threading.ThreadAbortException
			Throw
		Catch excError As Exception
			Throw New ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & excError.Message, excError)
		End Try

	End Function

#End Region

#Region "Methods Private"

	''' <summary>
	''' Rebuilds a caller's sort string from parts that are checked one by one. Each comma-separated
	''' term must be a known column, optionally bracketed, followed by an optional ASC or DESC. The
	''' output contains only names from the list below and those two keywords. Any other term throws
	''' ApplicationException. A Nothing input throws as soon as Split is called.
	''' </summary>
	Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String

		' Sorting is possible only on these names. A column added to the SELECT lists above must
		' be added here too before callers can sort by it.
		Dim astrColumns As String() = {"MenuID", "MenuConfigID", "MenuName", "IsActive"}
		Dim lstTerms As New List(Of String)
		' For example, "menuname desc, [IsActive]" splits into the terms "menuname desc" and "
		' [IsActive]".
		For Each strTerm As String In strOrderBy.Split(","c)
			' Splitting on spaces and tabs while dropping empty entries lets "MenuName   DESC"
			' still yield two parts.
			Dim astrParts As String() = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
			' An empty string, or a trailing comma as in "MenuName,", gives a term with zero
			' parts. A third word, as in "MenuName DESC x", gives three parts. Both are rejected.
			If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
				Throw New ApplicationException("Invalid ORDER BY term: " & strTerm)
			End If
			Dim strColumn As String = astrParts(0)
			' The length check stops a lone "[" from reaching Substring with a negative length.
			' "[IsActive]" becomes "IsActive", while "[]" becomes empty and fails the column match
			' below.
			If strColumn.Length > 1 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
				strColumn = strColumn.Substring(1, strColumn.Length - 2)
			End If
			' The comparison ignores case, but the output uses the listed spelling. "menuname"
			' becomes "MenuName", and Array.Find returns Nothing when nothing matches.
			Dim strMatch As String = Array.Find(astrColumns, Function(s As String) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
			If strMatch Is Nothing Then
				Throw New ApplicationException("Invalid ORDER BY column: " & strTerm)
			End If
			' With no direction word, the term keeps SQL Server's default ascending order.
			Dim strDirection As String = ""
			If astrParts.Length = 2 Then
				' Direction words are also matched without regard to case, so "desc" and "DESC"
				' both give " DESC".
				If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
					strDirection = " ASC"
				ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
					strDirection = " DESC"
				Else
					Throw New ApplicationException("Invalid ORDER BY direction: " & strTerm)
				End If
			End If
			' Each term is written with brackets around the listed name, for example "[MenuName]
			' DESC".
			lstTerms.Add("[" & strMatch & "]" & strDirection)
		Next
		' For the example input "menuname desc, [IsActive]", the result is "[MenuName] DESC,
		' [IsActive]", and the callers prefix it with " ORDER BY ".
		Return Join(lstTerms.ToArray(), ", ")

	End Function

#End Region

End Class

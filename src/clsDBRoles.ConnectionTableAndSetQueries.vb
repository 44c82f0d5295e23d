' Reads the RoleID, Description and SortOrder columns of the Roles table into a clsDtRoles table
' or a clsDsRoles set, over a connection the caller supplies. Each public method builds one SELECT
' string, may add a WHERE clause built from parameter names and an ORDER BY checked by
' ValidateOrderBy, then fills the result with a SqlDataAdapter. IsSafeName screens every
' identifier that is spliced into the SQL text, while values travel only as parameters. The
' connection is neither opened nor closed here: Fill opens a closed connection and closes it
' again, and leaves an open one open. Any failure except a thread abort comes back as an
' ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient


Partial Friend NotInheritable Class clsDBRoles
	''' <summary>Gets table "Roles" data ordered by strOrderBy.</summary>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDtRoles
		' Everything from building the SQL to filling the table sits inside this Try, so a
		' rejected sort expression is wrapped the same way as a database error.
		Try
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			' A Nothing, empty or all-space strOrderBy adds no ORDER BY, and SQL Server then
			' returns rows in no guaranteed order. A non-empty value is appended exactly as given,
			' once ValidateOrderBy has accepted it or thrown.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dtData As New clsDtRoles
					' Fill runs the query and adds one row to dtData for each row returned, so a
					' table with no rows means no match, not an error.
					sdaAdapter.Fill(dtData)
					' The result is assigned to the function name and returned after both Using
					' blocks dispose the command and the adapter; the table itself is not
					' disposed.
					GetDataTableSort = dtData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			' The abort is rethrown unchanged so callers see the abort itself, not an
			' ApplicationException wrapping it.
			Throw
		Catch ex As Exception
			' The message starts with the database error text and keeps the original exception as
			' InnerException, so its stack trace survives.
			Throw New ApplicationException("clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Gets table "Roles" data.</summary>
	Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtRoles
		Try
			' Collects one condition per parameter; with an empty ParamArray the list stays empty
			' and every row is returned.
			Dim alFilters As New List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			For Each spParam As SqlParameter In aspParams
				' The column name is taken from the parameter name, so the name must carry the
				' leading '@' that the SQL text refers to. A parameter whose name is Nothing fails
				' here and is wrapped by the Catch below.
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' Only the part after '@' is checked, so "@" alone is rejected as empty. A name
				' such as "@Role ID" or "@x]--" fails because it contains a character that is not
				' a letter, digit or underscore.
				If Not IsSafeName(spParam.ParameterName.Substring(1)) Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
				' For "@Description" this adds "[Description] = @Description". Trim removes only
				' the leading '@', because the check above has already ruled out any other '@'.
				alFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			' Two parameters @RoleID and @SortOrder give " WHERE [RoleID] = @RoleID AND
			' [SortOrder] = @SortOrder", so every condition must hold.
			If alFilters.Count > 0 Then strSQL = strSQL & " WHERE " & Join(alFilters.ToArray, " AND ")
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' The same SqlParameter objects the caller passed are attached, which binds their
				' values to the names used in the WHERE text. A parameter that already belongs to
				' another command's collection makes AddRange throw.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dtData As New clsDtRoles
					sdaAdapter.Fill(dtData)
					GetDataTable = dtData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Gets a strongly-typed DataTable of Roles filtered by SQL parameters ordered by strOrderBy.</summary>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtRoles
		Try
			Dim alFilters As New List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If Not IsSafeName(spParam.ParameterName.Substring(1)) Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
				alFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If alFilters.Count > 0 Then strSQL = strSQL & " WHERE " & Join(alFilters.ToArray, " AND ")
			' ORDER BY is appended after WHERE because SQL requires that order. The sort only
			' arranges rows that have already been filtered.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dtData As New clsDtRoles
					sdaAdapter.Fill(dtData)
					GetDataTableSort = dtData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function
	''' <summary>
	''' Gets a strongly-typed DataTable of Roles filtered by SQL parameters.
	''' Use percent signs in parameter values for wildcards.
	''' </summary>
	Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtRoles
		Try
			Dim alFilters As New List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If Not IsSafeName(spParam.ParameterName.Substring(1)) Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
				' The choice depends on the runtime type of Value, not on SqlDbType. A Nothing or
				' DBNull value is not a String, so it takes the equality branch.
				If TypeOf spParam.Value Is String Then
					' With @Description = "Adm%" this adds "[Description] LIKE @Description" and
					' matches every description that starts with "Adm". A string without wildcards
					' acts as an exact match, except that '_' and bracket ranges are LIKE
					' wildcards too.
					alFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					' Numbers, Guids and other non-string values are compared with '=', so "%" has
					' no meaning for them.
					alFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If alFilters.Count > 0 Then strSQL = strSQL & " WHERE " & Join(alFilters.ToArray, " AND ")
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dtData As New clsDtRoles
					sdaAdapter.Fill(dtData)
					GetDataTableLike = dtData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Gets a strongly-typed DataTable of Roles filtered by SQL parameters ordered by strOrderBy.
	''' Use percent signs in parameter values for wildcards.
	''' </summary>
	Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtRoles
		Try
			Dim alFilters As New List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If Not IsSafeName(spParam.ParameterName.Substring(1)) Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
				' Same LIKE or '=' choice as GetDataTableLike, followed by the optional sort.
				If TypeOf spParam.Value Is String Then
					alFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					alFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If alFilters.Count > 0 Then strSQL = strSQL & " WHERE " & Join(alFilters.ToArray, " AND ")
			' The validated sort comes after the LIKE filters, so a wildcard search can be ordered
			' by, for example, "SortOrder ASC".
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dtData As New clsDtRoles
					sdaAdapter.Fill(dtData)
					GetDataTableLikeSort = dtData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Gets a strongly-typed DataTable of Roles filtered by arguments.</summary>
	Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidRoleID As Guid) As clsDtRoles
		Try
			' The filter column is fixed in the SQL text, so nothing supplied by the caller
			' reaches the statement except the Guid value.
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles] WHERE [RoleID] = @RoleID"
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' AddWithValue infers the uniqueidentifier type from the Guid. If no role has this
				' RoleID, the returned table is empty.
				scCommand.Parameters.AddWithValue("@RoleID", guidRoleID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dtData As New clsDtRoles
					sdaAdapter.Fill(dtData)
					GetDataTable = dtData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Gets a strongly-typed DataTable of Roles filtered by arguments ordered by strOrderBy.</summary>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidRoleID As Guid) As clsDtRoles
		Try
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles] WHERE [RoleID] = @RoleID"
			' The ORDER BY follows the fixed RoleID filter, so it only orders the rows that match
			' that RoleID.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddWithValue("@RoleID", guidRoleID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dtData As New clsDtRoles
					sdaAdapter.Fill(dtData)
					GetDataTableSort = dtData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function


	''' <summary>Gets table "Roles" data.</summary>
	Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsRoles
		Try
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsData As New clsDsRoles
					' Naming the source table "Roles" makes the adapter fill the set's table of
					' that name, or create one if the set has none.
					sdaAdapter.Fill(dsData, "Roles")
					GetDataSet = dsData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Gets table "Roles" data ordered by strOrderBy.</summary>
	Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsRoles
		Try
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			' Same sort rule as the table methods: blank means no ORDER BY, and anything else must
			' pass ValidateOrderBy first.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsData As New clsDsRoles
					sdaAdapter.Fill(dsData, "Roles")
					GetDataSetSort = dsData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Gets table "Roles" data.</summary>
	Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRoles
		Try
			Dim alFilters As New List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If Not IsSafeName(spParam.ParameterName.Substring(1)) Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
				' Equality filters only, built exactly as in GetDataTable; the difference is that
				' the rows land in the set's "Roles" table.
				alFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If alFilters.Count > 0 Then strSQL = strSQL & " WHERE " & Join(alFilters.ToArray, " AND ")
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' The parameters must be attached before Fill, or the @names in the WHERE text
				' would have no values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsData As New clsDsRoles
					sdaAdapter.Fill(dsData, "Roles")
					GetDataSet = dsData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Gets a strongly-typed DataSet of Roles filtered by SQL parameters ordered by strOrderBy.</summary>
	Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRoles
		Try
			Dim alFilters As New List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If Not IsSafeName(spParam.ParameterName.Substring(1)) Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
				alFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If alFilters.Count > 0 Then strSQL = strSQL & " WHERE " & Join(alFilters.ToArray, " AND ")
			' The filter is built before the sort, and a bad sort expression throws before any
			' command exists.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsData As New clsDsRoles
					sdaAdapter.Fill(dsData, "Roles")
					GetDataSetSort = dsData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function
	''' <summary>
	''' Gets a strongly-typed DataSet of Roles filtered by SQL parameters.
	''' Use percent signs in parameter values for wildcards.
	''' </summary>
	Public Shared Overloads Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRoles
		Try
			Dim alFilters As New List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If Not IsSafeName(spParam.ParameterName.Substring(1)) Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
				' String values are matched with LIKE and all other values with '=', as in
				' GetDataTableLike.
				If TypeOf spParam.Value Is String Then
					alFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					alFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If alFilters.Count > 0 Then strSQL = strSQL & " WHERE " & Join(alFilters.ToArray, " AND ")
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsData As New clsDsRoles
					sdaAdapter.Fill(dsData, "Roles")
					GetDataSetLike = dsData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Gets a strongly-typed DataSet of Roles filtered by SQL parameters ordered by strOrderBy.
	''' Use percent signs in parameter values for wildcards.
	''' </summary>
	Public Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRoles
		Try
			Dim alFilters As New List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If Not IsSafeName(spParam.ParameterName.Substring(1)) Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
				If TypeOf spParam.Value Is String Then
					alFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					alFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If alFilters.Count > 0 Then strSQL = strSQL & " WHERE " & Join(alFilters.ToArray, " AND ")
			' With "Description DESC" and @Description = "%User%", the rows whose Description
			' contains "User" come back in descending Description order.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsData As New clsDsRoles
					sdaAdapter.Fill(dsData, "Roles")
					GetDataSetLikeSort = dsData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function


	''' <summary>Gets a strongly-typed DataSet of Roles filtered by arguments.</summary>
	Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidRoleID As Guid) As clsDsRoles
		Try
			' Single-key lookup into a DataSet, matching the Guid overload of GetDataTable.
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles] WHERE [RoleID] = @RoleID"
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddWithValue("@RoleID", guidRoleID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dsData As New clsDsRoles
					sdaAdapter.Fill(dsData, "Roles")
					GetDataSet = dsData
				End Using
			End Using

		Catch exAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Accepts only column names, optionally bracketed and followed by ASC or DESC, separated by commas.</summary>
	Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String
		' A Nothing or empty value is returned as it is. The callers skip blank values before
		' calling, so this case never reaches the SQL.
		If String.IsNullOrEmpty(strOrderBy) Then Return strOrderBy
		' Each comma-separated item is checked on its own. A trailing comma gives an empty item
		' with no words, and that item throws.
		For Each strItem As String In strOrderBy.Split(","c)
			' Only spaces separate words; a tab stays inside the word and later fails IsSafeName.
			' For "[SortOrder] DESC" the words are "[SortOrder]" and "DESC".
			Dim astrWords() As String = strItem.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
			' The column may sit inside one pair of brackets, which are removed before the name
			' check. The check does not confirm the column exists, so an unknown name passes here
			' and fails at Fill as the wrapped exception.
			If astrWords.Length < 1 OrElse astrWords.Length > 2 OrElse Not IsSafeName(astrWords(0).TrimStart("["c).TrimEnd("]"c)) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
			' The direction word is compared ignoring case, so "desc" is accepted, but any other
			' second word such as "NULLS" throws.
			If astrWords.Length = 2 AndAlso Not String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) AndAlso Not String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
		Next
		' The original string is returned, not a rebuilt one, so its spacing, brackets and case
		' reach the SQL unchanged.
		Return strOrderBy
	End Function

	''' <summary>True when the name holds only letters, digits and underscores.</summary>
	Private Shared Function IsSafeName(ByVal strName As String) As Boolean
		' An empty name fails, which also rejects a parameter named only "@" and an empty sort
		' item.
		If String.IsNullOrEmpty(strName) Then Return False
		For Each chChar As Char In strName
			' Char.IsLetterOrDigit accepts Unicode letters and digits, not just ASCII, so a name
			' like "Beschreibung_ä" passes. Spaces, brackets, dots, quotes and hyphens all fail.
			If Not (Char.IsLetterOrDigit(chChar) OrElse chChar = "_"c) Then Return False
		Next
		Return True
	End Function


End Class

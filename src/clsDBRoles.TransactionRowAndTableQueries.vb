Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBRoles

#Region "Filling DataSets/DataTables (6/6 Overloads)"
	''' <summary>Returns a strongly typed DataSet containing records from table "Roles".</summary>
	''' <param name="scConnection">Open SqlConnection object.</param>
	''' <returns>Strongly typed DataSet containing the record.</returns>
	''' <remarks>No Transaction.</remarks>
	Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidRoleID As Guid) As clsDsRoles
		' This method takes no transaction. On a connection with a pending local transaction,
		' SqlCommand refuses to run a command that is not enlisted in it.
		Try
			' strOrderBy is pasted into the SQL text rather than sent as a parameter, so it is
			' limited to column names with an optional ASC or DESC, separated by commas. For
			' example "[SortOrder] DESC, [Description]" passes, while any text holding a quote,
			' semicolon, dash or parenthesis is rejected before SQL is built.
			If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)

			' Initialize SQL.
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles] WHERE [RoleID] = @RoleID ORDER BY " & strOrderBy

			' Initialize SqlCommand and SqlDataAdapter.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				' Add Parameters.
				sqlCommand.Parameters.AddWithValue("@RoleID", guidRoleID)

				' Initialize SqlDataAdapter and DataSet.
				Using sdaRoles As New SqlDataAdapter(sqlCommand)
					' Fill opens the connection if it is closed and closes it again afterwards. An
					' open connection is left open. Rows go into the DataSet table named "Roles",
					' and Fill creates an untyped table of that name if none exists.
					Dim dsRoles As New clsDsRoles

					' Retrieve records.
					sdaRoles.Fill(dsRoles, "Roles")
					Return dsRoles
				End Using
			End Using
		Catch exSQL As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Every other failure is wrapped in an ApplicationException that keeps the original as
			' InnerException.
			Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Returns a strongly typed DataSet containing one record from table "Roles".</summary>
	''' <param name="scConnection">Open SqlConnection object.</param>
	''' <returns>Strongly typed DataSet containing the record.</returns>
	''' <remarks>No Transaction.</remarks>
	Public Shared Overloads Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidRoleID As Guid) As clsDsRoles
		' This method takes no transaction, so it cannot run on a connection that has a pending
		' local transaction.
		Try
			' Initialize SQL.
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles] WHERE [RoleID] = @RoleID"

			' Initialize SqlCommand and SqlDataAdapter.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				' Add Parameters.
				sqlCommand.Parameters.AddWithValue("@RoleID", guidRoleID)

				' Initialize SqlDataAdapter and DataSet.
				Using sdaRoles As New SqlDataAdapter(sqlCommand)
					Dim dsRoles As New clsDsRoles

					' Retrieve records.
					sdaRoles.Fill(dsRoles, "Roles")
					Return dsRoles
				End Using
			End Using
		Catch exSQL As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetRecord: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Returns a strongly typed DataSet containing one record from table "Roles".</summary>
	''' <param name="scConnection">Open SqlConnection object.</param>
	''' <returns>Strongly typed DataSet containing the record.</returns>
	''' <remarks>No Transaction.</remarks>
	Public Shared Overloads Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRoles
		' This method takes no transaction, so it cannot run on a connection that has a pending
		' local transaction.
		Try
			' Dynamically build SQL.
			Dim lstrSQLAL As New System.Collections.Generic.List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			Dim spParam As SqlParameter
			' The same parameter objects are later added to the command unchanged, so each
			' placeholder written here has a matching value.
			For Each spParam In aspParams
				' A name without '@' cannot serve both as a column reference and as a placeholder,
				' so it is refused before any SQL runs.
				If (Not spParam.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' The column name is the parameter name with its '@' removed, so each parameter
				' must be named after a column of Roles. For example "@Description" becomes
				' "[Description] = @Description", and two parameters are joined as "... AND ...".
				lstrSQLAL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			' With no parameters there is no WHERE clause, and every row of Roles is returned.
			If (lstrSQLAL.Count > 0) Then strSQL &= " WHERE " & Join(lstrSQLAL.ToArray, " AND ")

			' Initialize SqlCommand and SqlDataAdapter.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				' Add Parameters.
				sqlCommand.Parameters.AddRange(aspParams)

				' Initialize SqlDataAdapter and DataSet.
				Using sdaRoles As New SqlDataAdapter(sqlCommand)
					Dim dsRoles As New clsDsRoles

					' Retrieve records.
					sdaRoles.Fill(dsRoles, "Roles")
					Return dsRoles
				End Using
			End Using
		Catch exSQL As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetRecord: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Returns a strongly typed DataSet containing one record from table "Roles".</summary>
	''' <param name="scConnection">Open SqlConnection object.</param>
	''' <returns>Strongly typed DataSet containing the record.</returns>
	''' <remarks>No Transaction.</remarks>
	Public Shared Overloads Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRoles
		' This method takes no transaction, so it cannot run on a connection that has a pending
		' local transaction.
		Try
			' Dynamically build SQL.
			Dim lstrSQLAL As New System.Collections.Generic.List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' String values are matched with LIKE, so the caller supplies any wildcards. For
				' example "@Description" with value "Site%" yields "[Description] LIKE
				' @Description". Other values, including a Guid or DBNull, take the equality
				' branch.
				If TypeOf spParam.Value Is String Then lstrSQLAL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) _
				Else lstrSQLAL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If (lstrSQLAL.Count > 0) Then strSQL &= " WHERE " & Join(lstrSQLAL.ToArray, " AND ")

			' Initialize SqlCommand and SqlDataAdapter.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				' Add Parameters.
				sqlCommand.Parameters.AddRange(aspParams)

				' Initialize SqlDataAdapter and DataSet.
				Using sdaRoles As New SqlDataAdapter(sqlCommand)
					Dim dsRoles As New clsDsRoles

					' Retrieve records.
					sdaRoles.Fill(dsRoles, "Roles")
					Return dsRoles
				End Using
			End Using
		Catch exSQL As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetRecord: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Returns a strongly typed DataRow containing one record from table "Roles".</summary>
	''' <param name="scConnection">Open SqlConnection object.</param>
	''' <param name="stTransaction">SqlTransaction (or Nothing if a transaction is not required).</param>
	''' <returns>Strongly typed DataRow containing the record.</returns>
	Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrRoles
		' Stays Nothing when no row is found, so callers must test the result before use.
		Dim drData As clsDrRoles = Nothing
		Try
			' Initialize SQL.
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"

			' Initialize SqlCommand and SqlDataAdapter.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Without a filter, the whole table is read only to return its first row.
				Using sdaRoles As New SqlDataAdapter(sqlCommand)
					' Retrieve records.
					Using dtRoles As New clsDtRoles
						' Only the first row is kept. The query has no ORDER BY, so when several
						' rows exist, which one comes first is not fixed.
						sdaRoles.Fill(dtRoles)

						' If a record exists, return it in a DataRow.
						If (dtRoles.Rows.Count > 0) Then drData = DirectCast(dtRoles.Rows(0), clsDrRoles)
					End Using
				End Using
			End Using
		Catch exSQL As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataRow: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
		Return drData
	End Function

	''' <summary>Returns a strongly typed DataRow containing one record from table "Roles".</summary>
	''' <param name="scConnection">Open SqlConnection object.</param>
	''' <param name="stTransaction">SqlTransaction (or Nothing if a transaction is not required).</param>
	''' <returns>Strongly typed DataRow containing the record.</returns>
	Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrRoles
		' Stays Nothing when no row matches, so callers must test the result before use.
		Dim drData As clsDrRoles = Nothing
		Try
			' Dynamically build SQL.
			Dim lstrSQLAL As New System.Collections.Generic.List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				lstrSQLAL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If (lstrSQLAL.Count > 0) Then strSQL &= " WHERE " & Join(lstrSQLAL.ToArray, " AND ")

			' Initialize SqlCommand and SqlDataAdapter.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Add any parameters.
				' Add Parameters.
				sqlCommand.Parameters.AddRange(aspParams)

				' Initialize SqlDataAdapter.
				Using sdaRoles As New SqlDataAdapter(sqlCommand)
					' Retrieve records.
					Using dtRoles As New clsDtRoles
						' Only the first matching row is kept. With no ORDER BY, the choice among
						' several matches is not fixed.
						sdaRoles.Fill(dtRoles)

						' If a record exists, return it in a DataRow.
						If (dtRoles.Rows.Count > 0) Then drData = DirectCast(dtRoles.Rows(0), clsDrRoles)
					End Using
				End Using
			End Using
		Catch exSQL As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataRow: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
		Return drData
	End Function

	''' <summary>Returns a strongly typed DataRow containing one record from table "Roles".</summary>
	''' <param name="scConnection">Open SqlConnection object.</param>
	''' <param name="stTransaction">SqlTransaction (or Nothing if a transaction is not required).</param>
	''' <returns>Strongly typed DataRow containing the record.</returns>
	Public Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrRoles
		' Stays Nothing when no row matches, so callers must test the result before use.
		Dim drData As clsDrRoles = Nothing
		Try
			' Dynamically build SQL.
			Dim lstrSQLAL As New System.Collections.Generic.List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' Same rule as GetRecordLike: strings use LIKE with wildcards supplied by the
				' caller, and all other values use equality.
				If TypeOf spParam.Value Is String Then lstrSQLAL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) _
				Else lstrSQLAL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If (lstrSQLAL.Count > 0) Then strSQL &= " WHERE " & Join(lstrSQLAL.ToArray, " AND ")

			' Initialize SqlCommand and SqlDataAdapter.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Add any parameters.
				' Add Parameters.
				sqlCommand.Parameters.AddRange(aspParams)

				' Initialize SqlDataAdapter.
				Using sdaRoles As New SqlDataAdapter(sqlCommand)
					' Retrieve records.
					Using dtRoles As New clsDtRoles
						' Only the first matching row is kept. With no ORDER BY, the choice among
						' several matches is not fixed.
						sdaRoles.Fill(dtRoles)

						' If a record exists, return it in a DataRow.
						If (dtRoles.Rows.Count > 0) Then drData = DirectCast(dtRoles.Rows(0), clsDrRoles)
					End Using
				End Using
			End Using
		Catch exSQL As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataRow: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
		Return drData
	End Function


	''' <summary>Returns a strongly typed DataRow containing one record from table "Roles".</summary>
	''' <param name="scConnection">Open SqlConnection object.</param>
	''' <param name="stTransaction">SqlTransaction (or Nothing if a transaction is not required).</param>
	''' <returns>Strongly typed DataRow containing the record.</returns>
	Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRoleID As Guid) As clsDrRoles
		' Stays Nothing when no row has this RoleID, so callers must test the result before use.
		Dim drData As clsDrRoles = Nothing
		Try
			' Initialize SQL.
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles] WHERE [RoleID] = @RoleID"

			' Initialize SqlCommand and SqlDataAdapter.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Add Parameters.
				sqlCommand.Parameters.AddWithValue("@RoleID", guidRoleID)

				' Initialize SqlDataAdapter.
				Using sdaRoles As New SqlDataAdapter(sqlCommand)
					' Retrieve records.
					Using dtRoles As New clsDtRoles
						sdaRoles.Fill(dtRoles)

						' If a record exists, return it in a DataRow.
						If (dtRoles.Rows.Count > 0) Then drData = DirectCast(dtRoles.Rows(0), clsDrRoles)
					End Using
				End Using
			End Using
		Catch exSQL As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataRow: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
		Return drData
	End Function

	''' <summary>Returns a strongly typed DataTable containging records from table "Roles".</summary>
	''' <param name="scConnection">Open SqlConnection object.</param>
	''' <param name="stTransaction">SqlTransaction (or Nothing if a transaction is not required).</param>
	''' <returns>Strongly typed DataTable.</returns>
	Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtRoles
		Try
			' Initialize SQL.
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"

			' Initialize SqlCommand and SqlDataAdapter.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaRoles As New SqlDataAdapter(sqlCommand)
					' Retrieve records.
					Dim dtRoles As New clsDtRoles
					' Without a filter, every row of Roles is returned in storage order, not
					' sorted.
					sdaRoles.Fill(dtRoles)
					Return dtRoles
				End Using
			End Using
		Catch exSQL As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Returns a strongly typed DataTable containging records from table "Roles".</summary>
	''' <param name="scConnection">Open SqlConnection object.</param>
	''' <param name="stTransaction">SqlTransaction (or Nothing if a transaction is not required).</param>
	''' <returns>Strongly typed DataTable.</returns>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtRoles
		Try
			' Same ORDER BY character rule as GetDataSetSort. It is checked before the text is
			' joined onto the SQL.
			If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)

			' Initialize SQL.
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles] ORDER BY " & strOrderBy

			' Initialize SqlCommand and SqlDataAdapter.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaRoles As New SqlDataAdapter(sqlCommand)
					' Retrieve records.
					Dim dtRoles As New clsDtRoles
					sdaRoles.Fill(dtRoles)
					Return dtRoles
				End Using
			End Using
		Catch exSQL As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Returns a strongly typed DataTable containging records from table "Roles".</summary>
	''' <param name="scConnection">Open SqlConnection object.</param>
	''' <param name="stTransaction">SqlTransaction (or Nothing if a transaction is not required).</param>
	''' <returns>Strongly typed DataTable.</returns>
	Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtRoles
		Try
			' Dynamically build SQL.
			Dim lstrSQLAL As New System.Collections.Generic.List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			' Equality filter only. For pattern matching on strings, GetDataTableLike is the
			' method to use.
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				lstrSQLAL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If (lstrSQLAL.Count > 0) Then strSQL &= " WHERE " & Join(lstrSQLAL.ToArray, " AND ")

			' Initialize SqlCommand and SqlDataAdapter.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Add Parameters.
				sqlCommand.Parameters.AddRange(aspParams)

				' Initialize SqlDataAdapter and DataSet.
				Using sdaRoles As New SqlDataAdapter(sqlCommand)
					' Retrieve records.
					Dim dtRoles As New clsDtRoles
					sdaRoles.Fill(dtRoles)
					Return dtRoles
				End Using
			End Using
		Catch exSQL As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Returns a strongly typed DataTable containging records from table "Roles".</summary>
	''' <param name="scConnection">Open SqlConnection object.</param>
	''' <param name="stTransaction">SqlTransaction (or Nothing if a transaction is not required).</param>
	''' <returns>Strongly typed DataTable.</returns>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtRoles
		Try
			' Dynamically build SQL.
			Dim lstrSQLAL As New System.Collections.Generic.List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				lstrSQLAL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If (lstrSQLAL.Count > 0) Then strSQL &= " WHERE " & Join(lstrSQLAL.ToArray, " AND ")
			' The sort check runs after the WHERE clause is built but before ORDER BY is appended,
			' because ORDER BY must come last in the statement. It uses the same character rule as
			' the other sort methods.
			If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
			strSQL &= " ORDER BY " & strOrderBy

			' Initialize SqlCommand and SqlDataAdapter.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Add Parameters.
				sqlCommand.Parameters.AddRange(aspParams)

				' Initialize SqlDataAdapter and DataSet.
				Using sdaRoles As New SqlDataAdapter(sqlCommand)
					' Retrieve records.
					Dim dtRoles As New clsDtRoles
					sdaRoles.Fill(dtRoles)
					Return dtRoles
				End Using
			End Using
		Catch exSQL As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Returns a strongly typed DataTable containging records from table "Roles".</summary>
	''' <param name="scConnection">Open SqlConnection object.</param>
	''' <param name="stTransaction">SqlTransaction (or Nothing if a transaction is not required).</param>
	''' <returns>Strongly typed DataTable.</returns>
	Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtRoles
		Try
			' Dynamically build SQL.
			Dim lstrSQLAL As New System.Collections.Generic.List(Of String)
			Dim strSQL As String = "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' Same rule as GetRecordLike: strings use LIKE with wildcards supplied by the
				' caller, and all other values use equality.
				If TypeOf spParam.Value Is String Then lstrSQLAL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) _
				Else lstrSQLAL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If (lstrSQLAL.Count > 0) Then strSQL &= " WHERE " & Join(lstrSQLAL.ToArray, " AND ")

			' Initialize SqlCommand and SqlDataAdapter.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Add Parameters.
				sqlCommand.Parameters.AddRange(aspParams)

				' Initialize SqlDataAdapter and DataSet.
				Using sdaRoles As New SqlDataAdapter(sqlCommand)
					' Retrieve records.
					Dim dtRoles As New clsDtRoles
					sdaRoles.Fill(dtRoles)
					Return dtRoles
				End Using
			End Using
		Catch exSQL As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
		End Try
	End Function

#End Region

End Class

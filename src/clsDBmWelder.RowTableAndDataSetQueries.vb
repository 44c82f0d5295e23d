' Reads rows of the mWelder table (WelderID, WelderName) through SQL Server client connections and
' returns them as one typed row, a typed table or a typed data set. Every query method opens its
' own connection from the shared g_strConnectionString, fills its result through a data adapter
' and disposes the connection, command and adapter before returning, so no state is kept between
' calls. The overloads differ only in how the SQL text is built: a fixed WelderID filter, a WHERE
' clause built from caller parameter names, LIKE matching for string values, or an ORDER BY clause
' produced by GetOrderBy, which checks each sort term against the two known columns. Any failure
' other than a thread abort reaches the caller as an ApplicationException that wraps the original
' error.
Partial Friend NotInheritable Class clsDBmWelder

	#Region " Methods - Public - GetDataRow "


	''' <summary>
	''' Returns the first row whose WelderID equals the given Guid, or Nothing when no row matches.
	''' </summary>
	Public Shared Function GetDataRow(ByVal guidWelderID As Guid) As clsDrmWelder

		Dim sysrowReturn As clsDrmWelder = Nothing

		Try

			Const strSQL As String = _
				"SELECT [WelderID], " & _
					"[WelderName] " & _
				"FROM [mWelder] " & _
				"WHERE [WelderID] = @WelderID"

			Using sysconSqlCe As New SqlClient.SqlConnection(g_strConnectionString)

				sysconSqlCe.Open()

				Using syscmdSqlCe As New SqlClient.SqlCommand(strSQL, sysconSqlCe)

					syscmdSqlCe.Parameters.AddWithValue("@WelderID", guidWelderID)

					Using sysdaData As New SqlClient.SqlDataAdapter(syscmdSqlCe)

						' The cast on row 0 below relies on clsDtmWelder creating its rows as
						' clsDrmWelder, which is why the fill goes into the typed table rather
						' than a plain DataTable.
						Using systblData As New clsDtmWelder

							sysdaData.Fill(systblData)
							' With zero rows sysrowReturn stays Nothing; if several rows shared
							' the ID, only the first one filled would be returned.
							If (systblData.Rows.Count > 0) Then
								sysrowReturn = CType(systblData.Rows(0), clsDrmWelder)
							End If

						End Using

					End Using

				End Using

				sysconSqlCe.Close()

			End Using

		Catch exThread As Threading.ThreadAbortException

			' Rethrown unchanged so that a thread abort is not wrapped by the general handler
			' below; this catch must stay first because Exception would also match it.
			Throw

		Catch exExcept As Exception
			' Connection, SQL and cast failures all end up here, prefixed with the method name,
			' and the original exception is kept as InnerException.
			Throw New ApplicationException("clsDBmWelder.GetDataRow: Error retrieving data from table ""mWelder"": " & exExcept.Message, exExcept)

		End Try
		Return sysrowReturn

	End Function


	#End Region

	#Region " Methods - Public - GetDataTable "

	''' <summary>
	''' Returns every row of mWelder with no ORDER BY, so row order is whatever the server returns.
	''' </summary>
	Public Shared Function GetDataTable() As clsDtmWelder

		Dim systblReturn As clsDtmWelder

		Try

			Const strSQL As String = _
				"SELECT [WelderID], " & _
					"[WelderName] " & _
				"FROM [mWelder]"

			Using sysconSqlCe As New SqlClient.SqlConnection(g_strConnectionString)

				sysconSqlCe.Open()

				Using syscmdSqlCe As New SqlClient.SqlCommand(strSQL, sysconSqlCe)

					Using sysdaData As New SqlClient.SqlDataAdapter(syscmdSqlCe)

						systblReturn = New clsDtmWelder

						sysdaData.Fill(systblReturn)

					End Using

				End Using

				sysconSqlCe.Close()

			End Using

		Catch exThread As Threading.ThreadAbortException

			Throw

		Catch exExcept As Exception
			Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & exExcept.Message, exExcept)

		End Try
		Return systblReturn

	End Function


	''' <summary>
	''' The sort text is rebuilt by GetOrderBy before any connection opens; for example, "welderName
	''' desc" becomes "ORDER BY [WelderName] DESC". An invalid expression throws inside the Try and
	''' is wrapped again by the handler below.
	''' </summary>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtmWelder

		Dim systblReturn As clsDtmWelder

		Try

			Dim strSQL As String = _
				"SELECT [WelderID], " & _
					"[WelderName] " & _
				"FROM [mWelder] " & _
				"ORDER BY " & GetOrderBy(strOrderBy)

			Using sysconSqlCe As New SqlClient.SqlConnection(g_strConnectionString)

				sysconSqlCe.Open()

				Using syscmdSqlCe As New SqlClient.SqlCommand(strSQL, sysconSqlCe)

					Using sysdaData As New SqlClient.SqlDataAdapter(syscmdSqlCe)

						systblReturn = New clsDtmWelder

						sysdaData.Fill(systblReturn)

					End Using

				End Using

				sysconSqlCe.Close()

			End Using

		Catch exThread As Threading.ThreadAbortException

			Throw

		Catch exExcept As Exception
			Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & exExcept.Message, exExcept)

		End Try
		Return systblReturn

	End Function


	Public Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtmWelder

		Dim systblReturn As clsDtmWelder

		Try

			Dim strsWithCriteria As New List(Of String)

			Dim strSQL As String = _
				"SELECT [WelderID], " & _
					"[WelderName] " & _
				"FROM [mWelder]"

			For Each sqlparamItem As SqlClient.SqlParameter In aspParams
				' Names are checked before any SQL runs, so one bad name rejects the whole call;
				' the resulting ApplicationException is wrapped again by the handler below.
				If (Not sqlparamItem.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlparamItem.ParameterName)
				Else
					' Trim removes @ characters from both ends, leaving the column name; the
					' placeholder keeps the full name so it matches the parameter added to the
					' command.
					strsWithCriteria.Add("[" & sqlparamItem.ParameterName.Trim("@"c) & "] = " & sqlparamItem.ParameterName)
				End If
			Next sqlparamItem
			If (strsWithCriteria.Count > 0) Then
				strSQL &= " WHERE " & Join(strsWithCriteria.ToArray, " AND ")
			End If

			Using sysconSqlCe As New SqlClient.SqlConnection(g_strConnectionString)

				sysconSqlCe.Open()

				Using syscmdSqlCe As New SqlClient.SqlCommand(strSQL, sysconSqlCe)

					' The caller's parameter objects are attached as they are, so their names and
					' values supply the placeholders written into the WHERE clause above.
					syscmdSqlCe.Parameters.AddRange(aspParams)

					Using sysdaData As New SqlClient.SqlDataAdapter(syscmdSqlCe)

						systblReturn = New clsDtmWelder

						sysdaData.Fill(systblReturn)

					End Using

				End Using

				sysconSqlCe.Close()

			End Using

		Catch exThread As Threading.ThreadAbortException

			Throw

		Catch exExcept As Exception
			Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & exExcept.Message, exExcept)

		End Try
		Return systblReturn

	End Function


	''' <summary>
	''' Same filter as the parameter-only GetDataTable, followed by a sort clause from GetOrderBy.
	''' </summary>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtmWelder

		Dim systblReturn As clsDtmWelder

		Try

			Dim strsWithCriteria As New List(Of String)

			Dim strSQL As String = _
				"SELECT [WelderID], " & _
					"[WelderName] " & _
				"FROM [mWelder]"

			For Each sqlparamItem As SqlClient.SqlParameter In aspParams
				If (Not sqlparamItem.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlparamItem.ParameterName)
				Else
					strsWithCriteria.Add("[" & sqlparamItem.ParameterName.Trim("@"c) & "] = " & sqlparamItem.ParameterName)
				End If
			Next sqlparamItem
			If (strsWithCriteria.Count > 0) Then
				strSQL &= " WHERE " & Join(strsWithCriteria.ToArray, " AND ")
			End If
			' ORDER BY must come after WHERE in the statement, which is why it is appended only
			' after the criteria.
			strSQL &= " ORDER BY " & GetOrderBy(strOrderBy)

			Using sysconSqlCe As New SqlClient.SqlConnection(g_strConnectionString)

				sysconSqlCe.Open()

				Using syscmdSqlCe As New SqlClient.SqlCommand(strSQL, sysconSqlCe)

					syscmdSqlCe.Parameters.AddRange(aspParams)

					Using sysdaData As New SqlClient.SqlDataAdapter(syscmdSqlCe)

						systblReturn = New clsDtmWelder

						sysdaData.Fill(systblReturn)

					End Using

				End Using

				sysconSqlCe.Close()

			End Using

		Catch exThread As Threading.ThreadAbortException

			Throw

		Catch exExcept As Exception
			Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & exExcept.Message, exExcept)

		End Try
		Return systblReturn

	End Function


	Public Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtmWelder

		Dim systblReturn As clsDtmWelder

		Try

			Dim strsWithCriteria As New List(Of String)

			Dim strSQL As String = _
				"SELECT [WelderID], " & _
					"[WelderName] " & _
				"FROM [mWelder]"

			For Each sqlparamItem As SqlClient.SqlParameter In aspParams
				If (Not sqlparamItem.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlparamItem.ParameterName)
				ElseIf (TypeOf (sqlparamItem.Value) Is String) Then
					strsWithCriteria.Add("[" & sqlparamItem.ParameterName.Trim("@"c) & "] LIKE " & sqlparamItem.ParameterName)
				Else
					strsWithCriteria.Add("[" & sqlparamItem.ParameterName.Trim("@"c) & "] = " & sqlparamItem.ParameterName)
				End If
			Next sqlparamItem
			If (strsWithCriteria.Count > 0) Then
				strSQL &= " WHERE " & Join(strsWithCriteria.ToArray, " AND ")
			End If

			Using sysconSqlCe As New SqlClient.SqlConnection(g_strConnectionString)

				sysconSqlCe.Open()

				Using syscmdSqlCe As New SqlClient.SqlCommand(strSQL, sysconSqlCe)

					syscmdSqlCe.Parameters.AddRange(aspParams)

					Using sysdaData As New SqlClient.SqlDataAdapter(syscmdSqlCe)

						systblReturn = New clsDtmWelder

						sysdaData.Fill(systblReturn)

					End Using

				End Using

				sysconSqlCe.Close()

			End Using

		Catch exThread As Threading.ThreadAbortException

			Throw

		Catch exExcept As Exception
			Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & exExcept.Message, exExcept)

		End Try
		Return systblReturn

	End Function


	''' <summary>
	''' Combines the LIKE or = filter of GetDataTableLike with a validated ORDER BY appended after
	''' it.
	''' </summary>
	Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtmWelder

		Dim systblReturn As clsDtmWelder

		Try

			Dim strsWithCriteria As New List(Of String)

			Dim strSQL As String = _
				"SELECT [WelderID], " & _
					"[WelderName] " & _
				"FROM [mWelder]"

			For Each sqlparamItem As SqlClient.SqlParameter In aspParams
				If (Not sqlparamItem.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlparamItem.ParameterName)
				ElseIf (TypeOf (sqlparamItem.Value) Is String) Then
					strsWithCriteria.Add("[" & sqlparamItem.ParameterName.Trim("@"c) & "] LIKE " & sqlparamItem.ParameterName)
				Else
					strsWithCriteria.Add("[" & sqlparamItem.ParameterName.Trim("@"c) & "] = " & sqlparamItem.ParameterName)
				End If
			Next sqlparamItem
			If (strsWithCriteria.Count > 0) Then
				strSQL &= " WHERE " & Join(strsWithCriteria.ToArray, " AND ")
			End If
			' Appended after the optional WHERE clause, so the sort applies whether or not any
			' criteria were given.
			strSQL &= " ORDER BY " & GetOrderBy(strOrderBy)

			Using sysconSqlCe As New SqlClient.SqlConnection(g_strConnectionString)

				sysconSqlCe.Open()

				Using syscmdSqlCe As New SqlClient.SqlCommand(strSQL, sysconSqlCe)

					syscmdSqlCe.Parameters.AddRange(aspParams)

					Using sysdaData As New SqlClient.SqlDataAdapter(syscmdSqlCe)

						systblReturn = New clsDtmWelder

						sysdaData.Fill(systblReturn)

					End Using

				End Using

				sysconSqlCe.Close()

			End Using

		Catch exThread As Threading.ThreadAbortException

			Throw

		Catch exExcept As Exception
			Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & exExcept.Message, exExcept)

		End Try
		Return systblReturn

	End Function


	''' <summary>
	''' Unlike GetDataRow, this returns the whole filled table, which is empty rather than Nothing
	''' when no row matches.
	''' </summary>
	Public Shared Function GetDataTable(ByVal guidWelderID As Guid) As clsDtmWelder

		Dim systblReturn As clsDtmWelder

		Try

			Const strSQL As String = _
				"SELECT [WelderID], " & _
					"[WelderName] " & _
				"FROM [mWelder] " & _
				"WHERE [WelderID] = @WelderID"

			Using sysconSqlCe As New SqlClient.SqlConnection(g_strConnectionString)

				sysconSqlCe.Open()

				Using syscmdSqlCe As New SqlClient.SqlCommand(strSQL, sysconSqlCe)

					syscmdSqlCe.Parameters.AddWithValue("@WelderID", guidWelderID)

					Using sysdaData As New SqlClient.SqlDataAdapter(syscmdSqlCe)

						systblReturn = New clsDtmWelder

						sysdaData.Fill(systblReturn)

					End Using

				End Using

				sysconSqlCe.Close()

			End Using

		Catch exThread As Threading.ThreadAbortException

			Throw

		Catch exExcept As Exception
			Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & exExcept.Message, exExcept)

		End Try
		Return systblReturn

	End Function


	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidWelderID As Guid) As clsDtmWelder

		Dim systblReturn As clsDtmWelder

		Try

			' This is a variable, not a Const, because the sort part is only known once GetOrderBy
			' has run at call time.
			Dim strSQL As String = _
				"SELECT [WelderID], " & _
					"[WelderName] " & _
				"FROM [mWelder] " & _
				"WHERE [WelderID] = @WelderID " & _
				"ORDER BY " & GetOrderBy(strOrderBy)

			Using sysconSqlCe As New SqlClient.SqlConnection(g_strConnectionString)

				sysconSqlCe.Open()

				Using syscmdSqlCe As New SqlClient.SqlCommand(strSQL, sysconSqlCe)

					syscmdSqlCe.Parameters.AddWithValue("@WelderID", guidWelderID)

					Using sysdaData As New SqlClient.SqlDataAdapter(syscmdSqlCe)

						systblReturn = New clsDtmWelder

						sysdaData.Fill(systblReturn)

					End Using

				End Using

				sysconSqlCe.Close()

			End Using

		Catch exThread As Threading.ThreadAbortException

			Throw

		Catch exExcept As Exception
			Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & exExcept.Message, exExcept)

		End Try
		Return systblReturn

	End Function


	#End Region

	#Region " Methods - Public - GetDataSet "

	''' <summary>
	''' Fills a clsDsmWelder with every row; the source table name "mWelder" tells the adapter to
	''' fill the data set's table of that name, creating it if the set has none.
	''' </summary>
	Public Shared Function GetDataSet() As clsDsmWelder

		Dim sysdsReturn As clsDsmWelder

		Try

			Const strSQL As String = _
				"SELECT [WelderID], " & _
					"[WelderName] " & _
				"FROM [mWelder]"

			Using sysconSqlCe As New SqlClient.SqlConnection(g_strConnectionString)

				sysconSqlCe.Open()

				Using syscmdSqlCe As New SqlClient.SqlCommand(strSQL, sysconSqlCe)

					Using sysdaData As New SqlClient.SqlDataAdapter(syscmdSqlCe)

						sysdsReturn = New clsDsmWelder

						sysdaData.Fill(sysdsReturn, "mWelder")

					End Using

				End Using

				sysconSqlCe.Close()

			End Using

		Catch exThread As Threading.ThreadAbortException

			Throw

		Catch exExcept As Exception
			Throw New ApplicationException("clsDBmWelder.GetDataSet: Error retrieving data from table ""mWelder"": " & exExcept.Message, exExcept)

		End Try
		Return sysdsReturn

	End Function


	''' <summary>
	''' Same as GetDataSet but sorted; the sort expression is validated by GetOrderBy before the
	''' query runs.
	''' </summary>
	Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsmWelder

		Dim sysdsReturn As clsDsmWelder

		Try

			Dim strSQL As String = _
				"SELECT [WelderID], " & _
					"[WelderName] " & _
				"FROM [mWelder] " & _
				"ORDER BY " & GetOrderBy(strOrderBy)

			Using sysconSqlCe As New SqlClient.SqlConnection(g_strConnectionString)

				sysconSqlCe.Open()

				Using syscmdSqlCe As New SqlClient.SqlCommand(strSQL, sysconSqlCe)

					Using sysdaData As New SqlClient.SqlDataAdapter(syscmdSqlCe)

						sysdsReturn = New clsDsmWelder

						sysdaData.Fill(sysdsReturn, "mWelder")

					End Using

				End Using

				sysconSqlCe.Close()

			End Using

		Catch exThread As Threading.ThreadAbortException

			Throw

		Catch exExcept As Exception
			Throw New ApplicationException("clsDBmWelder.GetDataSet: Error retrieving data from table ""mWelder"": " & exExcept.Message, exExcept)

		End Try
		Return sysdsReturn

	End Function


	''' <summary>
	''' Builds the same = criteria as the parameter overload of GetDataTable but returns the rows
	''' inside a data set under the table name "mWelder".
	''' </summary>
	Public Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsmWelder

		Dim sysdsReturn As clsDsmWelder

		Try

			Dim strsWithCriteria As New List(Of String)

			Dim strSQL As String = _
				"SELECT [WelderID], " & _
					"[WelderName] " & _
				"FROM [mWelder]"

			For Each sqlparamItem As SqlClient.SqlParameter In aspParams
				If (Not sqlparamItem.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlparamItem.ParameterName)
				Else
					strsWithCriteria.Add("[" & sqlparamItem.ParameterName.Trim("@"c) & "] = " & sqlparamItem.ParameterName)
				End If
			Next sqlparamItem
			If (strsWithCriteria.Count > 0) Then
				strSQL &= " WHERE " & Join(strsWithCriteria.ToArray, " AND ")
			End If

			Using sysconSqlCe As New SqlClient.SqlConnection(g_strConnectionString)

				sysconSqlCe.Open()

				Using syscmdSqlCe As New SqlClient.SqlCommand(strSQL, sysconSqlCe)

					syscmdSqlCe.Parameters.AddRange(aspParams)

					Using sysdaData As New SqlClient.SqlDataAdapter(syscmdSqlCe)

						sysdsReturn = New clsDsmWelder

						sysdaData.Fill(sysdsReturn, "mWelder")

					End Using

				End Using

				sysconSqlCe.Close()

			End Using

		Catch exThread As Threading.ThreadAbortException

			Throw

		Catch exExcept As Exception
			Throw New ApplicationException("clsDBmWelder.GetDataSet: Error retrieving data from table ""mWelder"": " & exExcept.Message, exExcept)

		End Try
		Return sysdsReturn

	End Function


	''' <summary>
	''' Data-set counterpart of the filtered and sorted GetDataTableSort: WHERE from parameter
	''' names, then ORDER BY from GetOrderBy.
	''' </summary>
	Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsmWelder

		Dim sysdsReturn As clsDsmWelder

		Try

			Dim strsWithCriteria As New List(Of String)

			Dim strSQL As String = _
				"SELECT [WelderID], " & _
					"[WelderName] " & _
				"FROM [mWelder]"

			For Each sqlparamItem As SqlClient.SqlParameter In aspParams
				If (Not sqlparamItem.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlparamItem.ParameterName)
				Else
					strsWithCriteria.Add("[" & sqlparamItem.ParameterName.Trim("@"c) & "] = " & sqlparamItem.ParameterName)
				End If
			Next sqlparamItem
			If (strsWithCriteria.Count > 0) Then
				strSQL &= " WHERE " & Join(strsWithCriteria.ToArray, " AND ")
			End If
			strSQL &= " ORDER BY " & GetOrderBy(strOrderBy)

			Using sysconSqlCe As New SqlClient.SqlConnection(g_strConnectionString)

				sysconSqlCe.Open()

				Using syscmdSqlCe As New SqlClient.SqlCommand(strSQL, sysconSqlCe)

					syscmdSqlCe.Parameters.AddRange(aspParams)

					Using sysdaData As New SqlClient.SqlDataAdapter(syscmdSqlCe)

						sysdsReturn = New clsDsmWelder

						sysdaData.Fill(sysdsReturn, "mWelder")

					End Using

				End Using

				sysconSqlCe.Close()

			End Using

		Catch exThread As Threading.ThreadAbortException

			Throw

		Catch exExcept As Exception
			Throw New ApplicationException("clsDBmWelder.GetDataSet: Error retrieving data from table ""mWelder"": " & exExcept.Message, exExcept)

		End Try
		Return sysdsReturn

	End Function


	#End Region

	''' <summary>
	''' Rebuilds a sort expression from checked parts instead of passing the caller's text into SQL.
	''' Each comma-separated term must be a column name, optionally qualified by mWelder and
	''' bracketed, followed by an optional ASC or DESC. Example: "mWelder.welderid, [WelderName]
	''' desc" returns "[WelderID], [WelderName] DESC".
	''' </summary>
	Private Shared Function GetOrderBy(ByVal strOrderBy As String) As String

		Dim strsColumns() As String = {"WelderID", "WelderName"}
		Dim strsTerms As New List(Of String)

		' Nothing is treated as an empty string. An empty string splits into one empty term with
		' no words, which throws, so a missing sort or a trailing comma such as "WelderID," is
		' rejected.
		For Each strTerm As String In If(strOrderBy, String.Empty).Split(","c)
			' Splitting on spaces, tabs and line breaks with RemoveEmptyEntries tolerates extra
			' whitespace between words; a term with more than two words, such as "WelderName DESC
			' X", fails the length check.
			Dim strsParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
			If (strsParts.Length < 1 OrElse strsParts.Length > 2) Then
				Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
			End If
			Dim strColumn As String = strsParts(0)
			' LastIndexOf splits at the final dot, so in "[mWelder].[WelderID]" the prefix is
			' "[mWelder]". With "dbo.mWelder.WelderID" the prefix is "dbo.mWelder", which does not
			' equal mWelder and throws.
			Dim intDot As Integer = strColumn.LastIndexOf("."c)
			If (intDot >= 0) Then
				If (Not String.Equals(strColumn.Substring(0, intDot).Trim("["c, "]"c), "mWelder", StringComparison.OrdinalIgnoreCase)) Then
					Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
				End If
				strColumn = strColumn.Substring(intDot + 1)
			End If
			' Trim strips every leading and trailing bracket, so "[WelderName]" and "WelderName"
			' are treated the same.
			strColumn = strColumn.Trim("["c, "]"c)
			' Case is ignored when matching, and the matched entry from strsColumns is what goes
			' into the SQL. As a result, only these two names, in their canonical spelling, can
			' reach the query.
			Dim strMatch As String = Array.Find(strsColumns, Function(strItem As String) String.Equals(strItem, strColumn, StringComparison.OrdinalIgnoreCase))
			If (strMatch Is Nothing) Then
				Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
			End If
			Dim strSort As String = "[" & strMatch & "]"
			If (strsParts.Length = 2) Then
				' The direction is accepted in any case and written in upper case; "asc" becomes "
				' ASC".
				If (String.Equals(strsParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(strsParts(1), "DESC", StringComparison.OrdinalIgnoreCase)) Then
					strSort &= " " & strsParts(1).ToUpperInvariant()
				Else
					Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
				End If
			End If
			strsTerms.Add(strSort)
		Next strTerm

		' Terms keep the caller's order and are not de-duplicated, so "WelderID, welderid" gives
		' "[WelderID], [WelderID]".
		Return Join(strsTerms.ToArray, ", ")

	End Function

End Class

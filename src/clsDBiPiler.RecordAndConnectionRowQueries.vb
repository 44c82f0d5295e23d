' Reads rows of the [iPiler] table from SQL Server into typed data containers, and every query
' selects the same list of 21 columns. Callers pass SqlParameter objects whose names, without the
' '@', also serve as column names. The methods that take parameters join them into a WHERE clause
' with AND, using '=' for exact matches, or LIKE for string values in the Like variants, and then
' bind those same objects to the command. GetRecord and GetRecordLike open their own connection
' from the shared g_strConnectionString and fill a clsDsiPiler under the table name "iPiler"; the
' other methods run on a connection the caller supplies and return a whole clsDtiPiler or only its
' first row as a clsDriPiler. Every method rethrows a ThreadAbortException unchanged and wraps any
' other failure in an ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient

Partial Friend Class clsDBiPiler

#Region " FETCH "

	''' <summary>
	''' Returns a data container, filled with the result of select statement made
	''' from parameters submitted to this function (by primary key).
	''' </summary>
	Public Shared Overloads Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsiPiler

		Try
			' Collects one condition per parameter; they are joined with AND below, so a row must
			' satisfy all of them.
			Dim lstrParams As New List(Of String)

			' The same column list is repeated in every method here, so a change to the table's
			' columns has to be made in each copy for all methods to keep returning the same
			' columns.
			Dim strSQL As String = _
			 "SELECT" _
			 & " [iPilerID]" _
			 & ", [JobNumber]" _
			 & ", [JobName]" _
			 & ", [JobPosition]" _
			 & ", [MachineName]" _
			 & ", [HammerWeight]" _
			 & ", [PileNumber]" _
			 & ", [StartTme]" _
			 & ", [PilingTime]" _
			 & ", [Length]" _
			 & ", [Diameter]" _
			 & ", [Manufacturer]" _
			 & ", [BlowXMLData]" _
			 & ", [Comment]" _
			 & ", [BlowNro]" _
			 & ", [PileLevel]" _
			 & ", [LocCoordsX]" _
			 & ", [LocCoordsY]" _
			 & ", [CreatedDate]" _
			 & ", [ModifiedDate]" _
			 & ", [IsActive]" _
			 & " FROM [iPiler]"

			' Each parameter name must be the column name with '@' in front, so @JobNumber becomes
			' the condition [JobNumber] = @JobNumber. A name that is not a column of [iPiler]
			' passes this loop and fails only when the server runs the query.
			For Each spParam As SqlParameter In aspParams
				' This check runs before any connection is opened, so a badly named parameter
				' costs no round trip; the ApplicationException it raises is caught below and
				' wrapped again.
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' Trim removes '@' from both ends of the name. Only the name goes into the SQL
				' text; the value reaches the server through the bound parameter.
				lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next

			' With no parameters, no WHERE is added and every row of the table is returned.
			If lstrParams.Count > 0 Then
				strSQL &= " WHERE " & Join(lstrParams.ToArray(), " AND ")
			End If

			' This method owns its connection: it is opened here from the shared connection string
			' and disposed when the block ends, even when an error is raised.
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' The caller's SqlParameter objects are bound as they are; one that already
					' belongs to another command's parameter collection cannot be added and raises
					' an error, which is wrapped below.
					scCommand.Parameters.AddRange(aspParams)

					Using sdaAdapter As New SqlDataAdapter(scCommand)

						GetRecord = New clsDsiPiler
						' Fill(DataSet, String) puts the rows under the table name "iPiler" inside
						' the returned container, so a query with no matches still returns the
						' container rather than Nothing.
						sdaAdapter.Fill(GetRecord, "iPiler")

					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' A ThreadAbortException is passed on as it is instead of being wrapped like the other
			' errors below.
			Throw
		Catch ex As Exception
			' Any other failure, including the '@' check above, becomes an ApplicationException
			' that copies the original message and keeps the original as InnerException.
			Throw New ApplicationException("clsDBiPiler.GetRecord: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns a data container, filled with the result of select statement made
	''' from parameters submitted to this function (free search).
	''' </summary>
	Public Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsiPiler

		Try
			Dim lstrParams As New List(Of String)

			Dim strSQL As String = _
			 "SELECT" _
			 & " [iPilerID]" _
			 & ", [JobNumber]" _
			 & ", [JobName]" _
			 & ", [JobPosition]" _
			 & ", [MachineName]" _
			 & ", [HammerWeight]" _
			 & ", [PileNumber]" _
			 & ", [StartTme]" _
			 & ", [PilingTime]" _
			 & ", [Length]" _
			 & ", [Diameter]" _
			 & ", [Manufacturer]" _
			 & ", [BlowXMLData]" _
			 & ", [Comment]" _
			 & ", [BlowNro]" _
			 & ", [PileLevel]" _
			 & ", [LocCoordsX]" _
			 & ", [LocCoordsY]" _
			 & ", [CreatedDate]" _
			 & ", [ModifiedDate]" _
			 & ", [IsActive]" _
			 & " FROM [iPiler]"

			' Same naming rule as in GetRecord: each '@Name' parameter must name a column of
			' [iPiler].
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

				' The comparison depends on the runtime type of Value: only a String gets LIKE, so
				' the caller supplies any wildcards. Example: @JobNumber = "A%" and @PileNumber =
				' 5 give WHERE [JobNumber] LIKE @JobNumber AND [PileNumber] = @PileNumber. A
				' string without '%' or '_' behaves like an exact match. DBNull.Value is not a
				' String, so it gets '=', which under SQL's standard NULL comparison matches no
				' row.
				If TypeOf spParam.Value Is String Then
					lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			If lstrParams.Count > 0 Then
				strSQL &= " WHERE " & Join(lstrParams.ToArray(), " AND ")
			End If

			' Like GetRecord, this method opens and disposes its own connection for the single
			' query.
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using sdaAdapter As New SqlDataAdapter(scCommand)

						' A filled container is returned even when nothing matched; only an
						' exception leaves the caller without one.
						GetRecordLike = New clsDsiPiler
						sdaAdapter.Fill(GetRecordLike, "iPiler")

					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetRecord: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try

	End Function

#End Region
#Region " GET DATA ROW "

	''' <summary>
	''' Returns a data row containing the values of the selected row/record (0 or 1).
	''' </summary>
	Public Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDriPiler
		' Starting with Nothing makes Nothing the result whenever the query returns no rows.
		GetDataRow = Nothing

		Try
			' There is no WHERE clause, so the query reads the whole table and only the first row
			' delivered is kept; without ORDER BY, SQL Server does not promise which row that is.
			Dim strSQL As String = _
			 "SELECT" _
			 & " [iPilerID]" _
			 & ", [JobNumber]" _
			 & ", [JobName]" _
			 & ", [JobPosition]" _
			 & ", [MachineName]" _
			 & ", [HammerWeight]" _
			 & ", [PileNumber]" _
			 & ", [StartTme]" _
			 & ", [PilingTime]" _
			 & ", [Length]" _
			 & ", [Diameter]" _
			 & ", [Manufacturer]" _
			 & ", [BlowXMLData]" _
			 & ", [Comment]" _
			 & ", [BlowNro]" _
			 & ", [PileLevel]" _
			 & ", [LocCoordsX]" _
			 & ", [LocCoordsY]" _
			 & ", [CreatedDate]" _
			 & ", [ModifiedDate]" _
			 & ", [IsActive]" _
			 & " FROM [iPiler]"

			' The caller owns scConnection, and this method neither closes nor disposes it.
			' SqlDataAdapter.Fill opens a closed connection for the call and closes it again, and
			' it leaves an open connection open.
			Using scCommand As New SqlCommand(strSQL, scConnection)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					Using dtiPiler As New clsDtiPiler
						' Fill reads every row the query returns into a temporary table, even
						' though at most one row is handed back.
						sdaAdapter.Fill(dtiPiler)

						' The first row of the table created just above is cast to the typed row
						' class.
						If dtiPiler.Rows.Count() > 0 Then GetDataRow = CType(dtiPiler.Rows(0), clsDriPiler)
					End Using
				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataRow: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try

	End Function
	''' <summary>
	''' Returns a data row containing the values of the selected row/record (0 or 1), submitted parameters must comply to a key.
	''' </summary>
	Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDriPiler
		' Nothing stays the result when no row matches the parameters.
		GetDataRow = Nothing

		Try
			Dim lstrParams As New List(Of String)

			Dim strSQL As String = _
			 "SELECT" _
			 & " [iPilerID]" _
			 & ", [JobNumber]" _
			 & ", [JobName]" _
			 & ", [JobPosition]" _
			 & ", [MachineName]" _
			 & ", [HammerWeight]" _
			 & ", [PileNumber]" _
			 & ", [StartTme]" _
			 & ", [PilingTime]" _
			 & ", [Length]" _
			 & ", [Diameter]" _
			 & ", [Manufacturer]" _
			 & ", [BlowXMLData]" _
			 & ", [Comment]" _
			 & ", [BlowNro]" _
			 & ", [PileLevel]" _
			 & ", [LocCoordsX]" _
			 & ", [LocCoordsY]" _
			 & ", [CreatedDate]" _
			 & ", [ModifiedDate]" _
			 & ", [IsActive]" _
			 & " FROM [iPiler]"

			' Only exact-match conditions are used here. If several rows match, the first one
			' delivered is returned, so the parameters need to identify a single record for the
			' result to be predictable.
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next

			' With an empty parameter list, this overload behaves like the one-argument GetDataRow
			' and returns whichever row the table delivers first.
			If lstrParams.Count > 0 Then
				strSQL &= " WHERE " & Join(lstrParams.ToArray(), " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)

				' The names in the WHERE clause always match the bound parameters, because both
				' come from the same objects.
				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					Using dtiPiler As New clsDtiPiler
						sdaAdapter.Fill(dtiPiler)

						If dtiPiler.Rows.Count() > 0 Then GetDataRow = CType(dtiPiler.Rows(0), clsDriPiler)
					End Using
				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataRow: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try

	End Function
	''' <summary>
	''' Returns a data row containing the values of the selected row/record (0 or 1), submitted parameters will be searched for in a free fashion.
	''' </summary>
	Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDriPiler
		' Nothing stays the result when no row matches.
		GetDataRowLike = Nothing

		Try
			Dim lstrParams As New List(Of String)

			Dim strSQL As String = _
			 "SELECT" _
			 & " [iPilerID]" _
			 & ", [JobNumber]" _
			 & ", [JobName]" _
			 & ", [JobPosition]" _
			 & ", [MachineName]" _
			 & ", [HammerWeight]" _
			 & ", [PileNumber]" _
			 & ", [StartTme]" _
			 & ", [PilingTime]" _
			 & ", [Length]" _
			 & ", [Diameter]" _
			 & ", [Manufacturer]" _
			 & ", [BlowXMLData]" _
			 & ", [Comment]" _
			 & ", [BlowNro]" _
			 & ", [PileLevel]" _
			 & ", [LocCoordsX]" _
			 & ", [LocCoordsY]" _
			 & ", [CreatedDate]" _
			 & ", [ModifiedDate]" _
			 & ", [IsActive]" _
			 & " FROM [iPiler]"

			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

				' String values are compared with LIKE and all other values with '=', as in
				' GetRecordLike. A pattern such as "%5" can match many rows, but only the first
				' one delivered is returned.
				If TypeOf spParam.Value Is String Then
					lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			If lstrParams.Count > 0 Then
				strSQL &= " WHERE " & Join(lstrParams.ToArray(), " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					Using dtiPiler As New clsDtiPiler
						sdaAdapter.Fill(dtiPiler)

						' Any further matching rows are dropped without notice.
						If dtiPiler.Rows.Count() > 0 Then GetDataRowLike = CType(dtiPiler.Rows(0), clsDriPiler)
					End Using
				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataRow: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns a data row containing the values of the selected row.
	''' </summary>
	Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidiPilerID As Guid) As clsDriPiler
		' Nothing is returned when no row has this ID.
		GetDataRow = Nothing

		Try
			Dim strSQL As String = _
			 "SELECT" _
			 & " [iPilerID]" _
			 & ", [JobNumber]" _
			 & ", [JobName]" _
			 & ", [JobPosition]" _
			 & ", [MachineName]" _
			 & ", [HammerWeight]" _
			 & ", [PileNumber]" _
			 & ", [StartTme]" _
			 & ", [PilingTime]" _
			 & ", [Length]" _
			 & ", [Diameter]" _
			 & ", [Manufacturer]" _
			 & ", [BlowXMLData]" _
			 & ", [Comment]" _
			 & ", [BlowNro]" _
			 & ", [PileLevel]" _
			 & ", [LocCoordsX]" _
			 & ", [LocCoordsY]" _
			 & ", [CreatedDate]" _
			 & ", [ModifiedDate]" _
			 & ", [IsActive]" _
			 & " FROM [iPiler] WHERE [iPilerID] = @iPilerID"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' AddWithValue infers the SQL type from the Guid, so @iPilerID is sent as a
				' uniqueidentifier.
				scCommand.Parameters.AddWithValue("@iPilerID", guidiPilerID)

				Using sdaAdapter As New SqlDataAdapter(scCommand)

					Using dtiPiler As New clsDtiPiler
						sdaAdapter.Fill(dtiPiler)

						' When more than one row shares this ID, the first row delivered is the
						' one returned.
						If dtiPiler.Rows.Count() > 0 Then GetDataRow = CType(dtiPiler.Rows(0), clsDriPiler)
					End Using
				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataRow: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try

	End Function

#End Region
#Region " GET DATA TABLE "

	''' <summary>
	''' Returns a datatable containing all records of the table.
	''' </summary>
	Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtiPiler

		Try
			' With no filter, every row of [iPiler] is loaded into memory at once.
			Dim strSQL As String = _
			 "SELECT" _
			 & " [iPilerID]" _
			 & ", [JobNumber]" _
			 & ", [JobName]" _
			 & ", [JobPosition]" _
			 & ", [MachineName]" _
			 & ", [HammerWeight]" _
			 & ", [PileNumber]" _
			 & ", [StartTme]" _
			 & ", [PilingTime]" _
			 & ", [Length]" _
			 & ", [Diameter]" _
			 & ", [Manufacturer]" _
			 & ", [BlowXMLData]" _
			 & ", [Comment]" _
			 & ", [BlowNro]" _
			 & ", [PileLevel]" _
			 & ", [LocCoordsX]" _
			 & ", [LocCoordsY]" _
			 & ", [CreatedDate]" _
			 & ", [ModifiedDate]" _
			 & ", [IsActive]" _
			 & " FROM [iPiler]"

			' This runs on the caller's connection, which Fill leaves open or closed as the caller
			' had it.
			Using scCommand As New SqlCommand(strSQL, scConnection)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New clsDtiPiler
					' Each call returns a new clsDtiPiler; an empty table gives a table with no
					' rows, not Nothing.
					sdaAdapter.Fill(GetDataTable)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns a sorted datatable containing all records of the table.
	''' </summary>
	Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDtiPiler

		Try
			' The sort text is appended to the SQL as it is, so only a list of column names with
			' ASC or DESC is let through. "[JobNumber] DESC, PileNumber" passes. Quotes,
			' semicolons, parentheses, hyphens and other words are rejected. An empty string also
			' passes and leaves the rows unsorted.
			If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

			Dim strSQL As String = _
			 "SELECT" _
			 & " [iPilerID]" _
			 & ", [JobNumber]" _
			 & ", [JobName]" _
			 & ", [JobPosition]" _
			 & ", [MachineName]" _
			 & ", [HammerWeight]" _
			 & ", [PileNumber]" _
			 & ", [StartTme]" _
			 & ", [PilingTime]" _
			 & ", [Length]" _
			 & ", [Diameter]" _
			 & ", [Manufacturer]" _
			 & ", [BlowXMLData]" _
			 & ", [Comment]" _
			 & ", [BlowNro]" _
			 & ", [PileLevel]" _
			 & ", [LocCoordsX]" _
			 & ", [LocCoordsY]" _
			 & ", [CreatedDate]" _
			 & ", [ModifiedDate]" _
			 & ", [IsActive]" _
			 & " FROM [iPiler]"
			' A strOrderBy of Nothing never reaches this line, because Regex.IsMatch throws on it
			' and that error is wrapped below. Whitespace-only text passes the pattern but adds no
			' ORDER BY.
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New clsDtiPiler
					sdaAdapter.Fill(GetDataTableSort)
				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try

	End Function
	''' <summary>
	''' Returns a datatable containing records of the table which are matching to the submitted parameters.
	''' </summary>
	Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtiPiler
		Try
			Dim lstrParams As New List(Of String)

			Dim strSQL As String = _
			 "SELECT" _
			 & " [iPilerID]" _
			 & ", [JobNumber]" _
			 & ", [JobName]" _
			 & ", [JobPosition]" _
			 & ", [MachineName]" _
			 & ", [HammerWeight]" _
			 & ", [PileNumber]" _
			 & ", [StartTme]" _
			 & ", [PilingTime]" _
			 & ", [Length]" _
			 & ", [Diameter]" _
			 & ", [Manufacturer]" _
			 & ", [BlowXMLData]" _
			 & ", [Comment]" _
			 & ", [BlowNro]" _
			 & ", [PileLevel]" _
			 & ", [LocCoordsX]" _
			 & ", [LocCoordsY]" _
			 & ", [CreatedDate]" _
			 & ", [ModifiedDate]" _
			 & ", [IsActive]" _
			 & " FROM [iPiler]"

			' These are the same exact-match conditions as in GetDataRow, but every matching row
			' is returned instead of only the first.
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next

			If lstrParams.Count > 0 Then
				strSQL &= " WHERE " & Join(lstrParams.ToArray(), " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New clsDtiPiler
					' An empty parameter list returns the whole table, the same as the
					' one-argument overload.
					sdaAdapter.Fill(GetDataTable)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try

	End Function
	''' <summary>
	''' Returns a sorted datatable containing records of the table which are matching to the submitted parameters.
	''' </summary>
	Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtiPiler
		Try
			Dim lstrParams As New List(Of String)

			Dim strSQL As String = _
			 "SELECT" _
			 & " [iPilerID]" _
			 & ", [JobNumber]" _
			 & ", [JobName]" _
			 & ", [JobPosition]" _
			 & ", [MachineName]" _
			 & ", [HammerWeight]" _
			 & ", [PileNumber]" _
			 & ", [StartTme]" _
			 & ", [PilingTime]" _
			 & ", [Length]" _
			 & ", [Diameter]" _
			 & ", [Manufacturer]" _
			 & ", [BlowXMLData]" _
			 & ", [Comment]" _
			 & ", [BlowNro]" _
			 & ", [PileLevel]" _
			 & ", [LocCoordsX]" _
			 & ", [LocCoordsY]" _
			 & ", [CreatedDate]" _
			 & ", [ModifiedDate]" _
			 & ", [IsActive]" _
			 & " FROM [iPiler]"

			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next

			If lstrParams.Count > 0 Then
				strSQL &= " WHERE " & Join(lstrParams.ToArray(), " AND ")
			End If
			' The sort text is checked with the same pattern as in the unfiltered
			' GetDataTableSort, and only after the WHERE clause is built, so ORDER BY always comes
			' last in the statement.
			If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
			' Example: strOrderBy "PileNumber DESC" with one parameter @JobNumber gives ... FROM
			' [iPiler] WHERE [JobNumber] = @JobNumber ORDER BY PileNumber DESC.
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New clsDtiPiler
					sdaAdapter.Fill(GetDataTableSort)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try

	End Function
	''' <summary>
	''' Returns a datatable containing records of the table which are free-matching to the submitted parameters.
	''' </summary>
	Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtiPiler
		Try
			Dim lstrParams As New List(Of String)

			Dim strSQL As String = _
			 "SELECT" _
			 & " [iPilerID]" _
			 & ", [JobNumber]" _
			 & ", [JobName]" _
			 & ", [JobPosition]" _
			 & ", [MachineName]" _
			 & ", [HammerWeight]" _
			 & ", [PileNumber]" _
			 & ", [StartTme]" _
			 & ", [PilingTime]" _
			 & ", [Length]" _
			 & ", [Diameter]" _
			 & ", [Manufacturer]" _
			 & ", [BlowXMLData]" _
			 & ", [Comment]" _
			 & ", [BlowNro]" _
			 & ", [PileLevel]" _
			 & ", [LocCoordsX]" _
			 & ", [LocCoordsY]" _
			 & ", [CreatedDate]" _
			 & ", [ModifiedDate]" _
			 & ", [IsActive]" _
			 & " FROM [iPiler]"
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

				' String values get LIKE and all other values get '=', exactly as in
				' GetRecordLike, but the query runs on the caller's connection.
				If TypeOf spParam.Value Is String Then
					lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			If lstrParams.Count > 0 Then
				strSQL &= " WHERE " & Join(lstrParams.ToArray(), " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTableLike = New clsDtiPiler
					' Every matching row is returned, in no promised order, since no ORDER BY is
					' added.
					sdaAdapter.Fill(GetDataTableLike)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try

	End Function

#End Region

End Class

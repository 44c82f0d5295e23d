' Reads rows of the iPiler table into typed containers: either a clsDtiPiler table, or a
' clsDsiPiler set filled under the table name "iPiler". Every query selects the same 21 columns.
' Filters come either from a single GUID key or from caller-supplied SqlParameter objects whose
' names, minus the '@', must match one of those columns. GetiPilerColumn and GetiPilerOrderBy
' share the s_astriPilerColumns list, so any column name written into a WHERE or ORDER BY clause
' comes from that list, while filter values travel as parameters. Each public method opens its own
' connection from g_strConnectionString, fills the result and disposes everything. Any failure
' other than a thread abort is wrapped in an ApplicationException.
Partial Friend NotInheritable Class clsDBiPiler

	''' <summary>Retrieves one or more records from the iPiler table in the database.</summary>
	Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtiPiler
		Try
			' One WHERE condition is built per parameter and the conditions are joined with AND;
			' with no parameters the whole table comes back in the requested order.
			Dim lstWhere As New List(Of String)
			Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"
			For Each aspParam As SqlClient.SqlParameter In aspParams
				' Parameter names double as column names, so the leading '@' is required; this
				' ApplicationException is itself caught below and rethrown wrapped in a second
				' ApplicationException.
				If Not aspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				' String values are compared with LIKE, so the caller's value carries any
				' wildcards and the code adds none. Every other value, including Nothing or
				' DBNull, gets an equality test.
				If TypeOf aspParam.Value Is String Then
					' Trim strips '@' from both ends. GetiPilerColumn then maps the rest
					' case-insensitively onto the listed column spelling and throws for anything
					' outside the list, so only known names enter the SQL text.
					lstWhere.Add("[" & GetiPilerColumn(aspParam.ParameterName.Trim("@"c)) & "] LIKE " & aspParam.ParameterName)
				Else
					lstWhere.Add("[" & GetiPilerColumn(aspParam.ParameterName.Trim("@"c)) & "] = " & aspParam.ParameterName)
				End If
			Next
			If lstWhere.Count > 0 Then
				' Example: @JobName = "A%" and @IsActive = True give " WHERE [JobName] LIKE
				' @JobName AND [IsActive] = @IsActive".
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
			' The sort text is never appended raw: GetiPilerOrderBy rebuilds it from listed
			' columns plus ASC or DESC only, and throws on empty or malformed input.
			strSQL &= " ORDER BY " & GetiPilerOrderBy(strOrderBy)

			' The Using blocks dispose the connection, command and adapter even when Open or Fill
			' throws, so no connection outlives the call.
			Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
				cnDB.Open()
				Using cmDB As New SqlClient.SqlCommand(strSQL, cnDB)
					' The caller's own SqlParameter objects are attached to this command, so their
					' names must match the placeholders written into the WHERE clause above.
					cmDB.Parameters.AddRange(aspParams)
					Using adptDB As New SqlClient.SqlDataAdapter(cmDB)
						' Assigning to the function name sets the return value; zero matching rows
						' yields an empty table rather than Nothing.
						GetDataTableLikeSort = New clsDtiPiler
						adptDB.Fill(GetDataTableLikeSort)
					End Using
				End Using
				cnDB.Close()
			End Using
		Catch exThreadAbort As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Any other failure, whether from validation, connection or query, is wrapped with the
			' table name, and the original is kept as InnerException.
			Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Retrieves one or more records from the iPiler table in the database.</summary>
	Public Shared Overloads Function GetDataTable(ByVal guidiPilerID As System.Guid) As clsDtiPiler
		Try
			' Key lookup: the GUID is the only filter and is sent as a parameter, so the result
			' holds the rows with that key or none.
			Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler] WHERE [iPilerID] = @iPilerID"
			Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
				cnDB.Open()
				Using cmDB As New SqlClient.SqlCommand(strSQL, cnDB)
					' AddWithValue infers the SQL type from the Guid value, which maps to
					' uniqueidentifier.
					cmDB.Parameters.AddWithValue("@iPilerID", guidiPilerID)
					Using adptDB As New SqlClient.SqlDataAdapter(cmDB)
						GetDataTable = New clsDtiPiler
						adptDB.Fill(GetDataTable)
					End Using
				End Using
				cnDB.Close()
			End Using
		Catch exThreadAbort As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Retrieves one or more records from the iPiler table in the database.</summary>
	Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidiPilerID As System.Guid) As clsDtiPiler
		Try
			' The sort text is validated while this string is built, so a bad expression throws
			' before any connection is opened.
			Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler] WHERE [iPilerID] = @iPilerID ORDER BY " & GetiPilerOrderBy(strOrderBy)

			Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
				cnDB.Open()
				Using cmDB As New SqlClient.SqlCommand(strSQL, cnDB)
					cmDB.Parameters.AddWithValue("@iPilerID", guidiPilerID)
					Using adptDB As New SqlClient.SqlDataAdapter(cmDB)
						GetDataTableSort = New clsDtiPiler
						adptDB.Fill(GetDataTableSort)
					End Using
				End Using
				cnDB.Close()
			End Using
		Catch exThreadAbort As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Retrieves one or more records from the iPiler table in the database.</summary>
	Public Shared Overloads Function GetDataSet() As clsDsiPiler
		Try
			' No filter and no order: returns every row, in whatever order the server produces.
			Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"
			Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
				cnDB.Open()
				Using cmDB As New SqlClient.SqlCommand(strSQL, cnDB)
					Using adptDB As New SqlClient.SqlDataAdapter(cmDB)
						GetDataSet = New clsDsiPiler
						' Filling with a table name puts the rows in the DataTable named "iPiler"
						' inside the set, and Fill adds that table if the set lacks one.
						adptDB.Fill(GetDataSet, "iPiler")
					End Using
				End Using
				cnDB.Close()
			End Using
		Catch exThreadAbort As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Retrieves one or more records from the iPiler table in the database.</summary>
	Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As clsDsiPiler
		Try
			' Same as the unfiltered GetDataSet but in the caller's order; an empty strOrderBy
			' throws, so a caller that wants no ordering must use GetDataSet().
			Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler] ORDER BY " & GetiPilerOrderBy(strOrderBy)
			Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
				cnDB.Open()
				Using cmDB As New SqlClient.SqlCommand(strSQL, cnDB)
					Using adptDB As New SqlClient.SqlDataAdapter(cmDB)
						GetDataSetSort = New clsDsiPiler
						adptDB.Fill(GetDataSetSort, "iPiler")
					End Using
				End Using
				cnDB.Close()
			End Using
		Catch exThreadAbort As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Retrieves one or more records from the iPiler table in the database.</summary>
	Public Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsiPiler
		Try
			' Unlike the Like variants, every parameter here becomes an equality test, even a
			' string one, so a value such as "A%" matches only that literal text.
			Dim lstWhere As New List(Of String)
			Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"
			For Each aspParam As SqlClient.SqlParameter In aspParams
				If Not aspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				' Example: @PileNumber = 12 gives "[PileNumber] = @PileNumber"; several parameters
				' are joined by AND.
				lstWhere.Add("[" & GetiPilerColumn(aspParam.ParameterName.Trim("@"c)) & "] = " & aspParam.ParameterName)
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
				cnDB.Open()
				Using cmDB As New SqlClient.SqlCommand(strSQL, cnDB)
					cmDB.Parameters.AddRange(aspParams)
					Using adptDB As New SqlClient.SqlDataAdapter(cmDB)
						GetDataSet = New clsDsiPiler
						adptDB.Fill(GetDataSet, "iPiler")
					End Using
				End Using
				cnDB.Close()
			End Using
		Catch exThreadAbort As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Retrieves one or more records from the iPiler table in the database.</summary>
	Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsiPiler
		Try
			' Equality filter followed by the validated ORDER BY; the WHERE clause is completed
			' before ORDER BY is appended, because SQL requires that order.
			Dim lstWhere As New List(Of String)
			Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"
			For Each aspParam As SqlClient.SqlParameter In aspParams
				If Not aspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				lstWhere.Add("[" & GetiPilerColumn(aspParam.ParameterName.Trim("@"c)) & "] = " & aspParam.ParameterName)
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
			strSQL &= " ORDER BY " & GetiPilerOrderBy(strOrderBy)

			Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
				cnDB.Open()
				Using cmDB As New SqlClient.SqlCommand(strSQL, cnDB)
					cmDB.Parameters.AddRange(aspParams)
					' The adapter runs the command on the connection opened above, so Fill leaves
					' that connection open and the Using block closes it.
					Using adptDB As New SqlClient.SqlDataAdapter(cmDB)
						GetDataSetSort = New clsDsiPiler
						adptDB.Fill(GetDataSetSort, "iPiler")
					End Using
				End Using
				cnDB.Close()
			End Using
		Catch exThreadAbort As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Retrieves one or more records from the iPiler table in the database.</summary>
	Public Shared Overloads Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsiPiler
		Try
			' Same rule as GetDataTableLikeSort (LIKE for strings, equality otherwise), but with
			' no sorting, and the result fills a clsDsiPiler under the "iPiler" table name.
			Dim lstWhere As New List(Of String)
			Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"
			For Each aspParam As SqlClient.SqlParameter In aspParams
				If Not aspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				If TypeOf aspParam.Value Is String Then
					lstWhere.Add("[" & GetiPilerColumn(aspParam.ParameterName.Trim("@"c)) & "] LIKE " & aspParam.ParameterName)
				Else
					lstWhere.Add("[" & GetiPilerColumn(aspParam.ParameterName.Trim("@"c)) & "] = " & aspParam.ParameterName)
				End If
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
				cnDB.Open()
				Using cmDB As New SqlClient.SqlCommand(strSQL, cnDB)
					cmDB.Parameters.AddRange(aspParams)
					Using adptDB As New SqlClient.SqlDataAdapter(cmDB)
						GetDataSetLike = New clsDsiPiler
						adptDB.Fill(GetDataSetLike, "iPiler")
					End Using
				End Using
				cnDB.Close()
			End Using
		Catch exThreadAbort As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Retrieves one or more records from the iPiler table in the database.</summary>
	Public Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsiPiler
		Try
			' Combines the LIKE rule for string values with the validated ORDER BY and returns the
			' rows in a clsDsiPiler.
			Dim lstWhere As New List(Of String)
			Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"
			For Each aspParam As SqlClient.SqlParameter In aspParams
				If Not aspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				If TypeOf aspParam.Value Is String Then
					lstWhere.Add("[" & GetiPilerColumn(aspParam.ParameterName.Trim("@"c)) & "] LIKE " & aspParam.ParameterName)
				Else
					lstWhere.Add("[" & GetiPilerColumn(aspParam.ParameterName.Trim("@"c)) & "] = " & aspParam.ParameterName)
				End If
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
			strSQL &= " ORDER BY " & GetiPilerOrderBy(strOrderBy)

			Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
				cnDB.Open()
				Using cmDB As New SqlClient.SqlCommand(strSQL, cnDB)
					cmDB.Parameters.AddRange(aspParams)
					Using adptDB As New SqlClient.SqlDataAdapter(cmDB)
						GetDataSetLikeSort = New clsDsiPiler
						adptDB.Fill(GetDataSetLikeSort, "iPiler")
					End Using
				End Using
				cnDB.Close()
			End Using
		Catch exThreadAbort As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Retrieves one or more records from the iPiler table in the database.</summary>
	Public Shared Overloads Function GetDataSet(ByVal guidiPilerID As System.Guid) As clsDsiPiler
		Try
			' GUID lookup that returns a set rather than a table; the rows land in the set's
			' "iPiler" table.
			Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler] WHERE [iPilerID] = @iPilerID"
			Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
				cnDB.Open()
				Using cmDB As New SqlClient.SqlCommand(strSQL, cnDB)
					cmDB.Parameters.AddWithValue("@iPilerID", guidiPilerID)
					Using adptDB As New SqlClient.SqlDataAdapter(cmDB)
						GetDataSet = New clsDsiPiler
						adptDB.Fill(GetDataSet, "iPiler")
					End Using
				End Using
				cnDB.Close()
			End Using
		Catch exThreadAbort As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Retrieves one or more records from the iPiler table in the database.</summary>
	Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidiPilerID As System.Guid) As clsDsiPiler
		Try
			' The ORDER BY applies only among rows sharing this key; as elsewhere, bad sort text
			' throws before the connection opens.
			Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler] WHERE [iPilerID] = @iPilerID ORDER BY " & GetiPilerOrderBy(strOrderBy)

			Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
				cnDB.Open()
				Using cmDB As New SqlClient.SqlCommand(strSQL, cnDB)
					cmDB.Parameters.AddWithValue("@iPilerID", guidiPilerID)
					Using adptDB As New SqlClient.SqlDataAdapter(cmDB)
						GetDataSetSort = New clsDsiPiler
						adptDB.Fill(GetDataSetSort, "iPiler")
					End Using
				End Using
				cnDB.Close()
			End Using
		Catch exThreadAbort As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Retrieves a specific record from the iPiler table in the database.</summary>
	Public Shared Overloads Function GetRecord(ByVal guidiPilerID As System.Guid) As clsDsiPiler
		Try
			' Runs the same key query as GetDataSet(Guid). An unknown key gives a set whose
			' "iPiler" table has no rows, not an exception.
			Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler] WHERE [iPilerID] = @iPilerID"
			Using cnDB As New SqlClient.SqlConnection(g_strConnectionString)
				cnDB.Open()
				Using cmDB As New SqlClient.SqlCommand(strSQL, cnDB)
					cmDB.Parameters.AddWithValue("@iPilerID", guidiPilerID)
					Using adptDB As New SqlClient.SqlDataAdapter(cmDB)
						GetRecord = New clsDsiPiler
						adptDB.Fill(GetRecord, "iPiler")
					End Using
				End Using
				cnDB.Close()
			End Using
		Catch exThreadAbort As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBiPiler.GetRecord: Error retrieving data from table ""iPiler"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' The 21 column names, in the same order as every SELECT list in this class. WHERE and ORDER
	''' BY names are accepted only if they appear here, so this list must change whenever a column
	''' is added or renamed.
	''' </summary>
	Private Shared ReadOnly s_astriPilerColumns() As String = {"iPilerID", "JobNumber", "JobName", "JobPosition", "MachineName", "HammerWeight", "PileNumber", "StartTme", "PilingTime", "Length", "Diameter", "Manufacturer", "BlowXMLData", "Comment", "BlowNro", "PileLevel", "LocCoordsX", "LocCoordsY", "CreatedDate", "ModifiedDate", "IsActive"}

	Private Shared Function GetiPilerColumn(ByVal strName As String) As String
		' A linear, case-insensitive search that returns the list's own spelling, so a parameter
		' named "@jobname" still writes [JobName] into the SQL.
		For Each strColumn As String In s_astriPilerColumns
			If String.Equals(strColumn, strName, StringComparison.OrdinalIgnoreCase) Then
				Return strColumn
			End If
		Next
		' An unknown name stops the query before any SQL runs; the calling method wraps this in
		' its own ApplicationException.
		Throw New ApplicationException("Unknown column name: " & strName)
	End Function

	Private Shared Function GetiPilerOrderBy(ByVal strOrderBy As String) As String
		Dim lstOrder As New List(Of String)
		' Each comma-separated part is one sort key. An empty string or a trailing comma yields an
		' empty part, which fails the token check below; a Nothing argument fails on Split, and
		' the caller's catch wraps that failure.
		For Each strPart As String In strOrderBy.Split(","c)
			' Any run of spaces, tabs or line breaks separates tokens, so "JobName   desc" gives
			' two tokens.
			Dim astrTokens() As String = strPart.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
			' A part must be a column alone or a column plus one direction; "JobName DESC extra"
			' has three tokens and is rejected.
			If astrTokens.Length < 1 OrElse astrTokens.Length > 2 Then
				Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
			End If
			' Surrounding brackets are stripped so that "[JobName]" and "JobName" both validate;
			' brackets are added back when the part is rebuilt.
			Dim strColumn As String = GetiPilerColumn(astrTokens(0).Trim("["c, "]"c))
			Dim strDirection As String = ""
			If astrTokens.Length = 2 Then
				' Only ASC or DESC, in any case, is accepted and normalized to upper case; with no
				' direction token the server's default ascending order applies.
				If String.Equals(astrTokens(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrTokens(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
					strDirection = " " & astrTokens(1).ToUpperInvariant()
				Else
					Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
				End If
			End If
			lstOrder.Add("[" & strColumn & "]" & strDirection)
		Next
		' Example: "pilenumber desc, [JobName]" becomes "[PileNumber] DESC, [JobName]".
		Return Join(lstOrder.ToArray, ", ")
	End Function

End Class

' Reads rows of the NonConformance table over a caller-supplied SqlConnection and returns them as
' the typed clsDsNonConformance dataset, a clsDtNonConformance table or a single
' clsDrNonConformance row. Every query selects the same fixed column list. Filters come either
' from a Guid bound to @NCRID or from SqlParameter arrays whose names also serve as column names.
' Sort text is checked against the shared mstrOrderByPattern before it is appended. The dataset
' methods take no transaction, the row and table methods attach the one passed in, and all of them
' rethrow failures other than thread aborts as ApplicationException with the inner exception kept.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBNonConformance

#Region "Public Methods"


	''' <summary>
	''' Select records from the database using optional criteria and a sort order
	''' </summary>
	Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsNonConformance
		' Builds the WHERE clause in the same way as GetRecordLike, then adds a checked sort, so
		' the ORDER BY always follows the WHERE.
		Try
			' 	Build the WHERE clause from the params
			Dim strSQL As New List(Of String)
			Dim strSelect As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
			For Each SqlParam As SqlParameter In aspParams
				' The parameter name is used twice, as the placeholder and, stripped of '@', as
				' the column name, so a name without the prefix cannot serve as a placeholder and
				' is rejected before any SQL is built.
				If (SqlParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + SqlParam.ParameterName)
				End If
				' A value whose runtime type is String is compared with LIKE, so the caller can
				' put % or _ wildcards in the value. Values of any other type are compared with
				' equality, for example "@PileNumber" = "P1%" gives "[PileNumber] LIKE
				' @PileNumber", while an Integer value gives "[PileNumber] = @PileNumber".
				If TypeOf SqlParam.Value Is String Then
					' Trim removes '@' from both ends of the name, so "@NCRRefPre" becomes
					' [NCRRefPre]. The parameter name is the only source of the column, so it must
					' spell an existing column exactly or the server rejects the query.
					strSQL.Add("[" + SqlParam.ParameterName.Trim("@"c) + "] LIKE " + SqlParam.ParameterName)
				Else
					strSQL.Add("[" + SqlParam.ParameterName.Trim("@"c) + "] = " + SqlParam.ParameterName)
				End If
			Next SqlParam
			' With no parameters the WHERE clause is left out and every row of the table is
			' returned.
			If strSQL.Count > 0 Then
				' Conditions are all ANDed together: "@NCRBy" (String) and "@LocationID" (Guid)
				' give "WHERE [NCRBy] LIKE @NCRBy AND [LocationID] = @LocationID".
				strSelect &= " WHERE " & Join(strSQL.ToArray, " AND ")
			End If

			' The ORDER BY text is pasted into the SQL, so it must be a comma-separated list of
			' column names, each optionally followed by ASC or DESC. For example,
			' "[PileNumber] DESC, [NCRDate]" passes, while quotes, semicolons, dashes,
			' parentheses and further words throw before any SQL is built. A null argument is
			' checked as an empty string.
			If Not Regex.IsMatch(If(strOrderBy, ""), mstrOrderByPattern) Then
				' This exception is raised inside the Try, so the general Catch below wraps it
				' again, and callers see the retrieval error message with this one as the inner
				' exception.
				Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
			End If
			' Empty or whitespace-only sort text that passes the check adds no ORDER BY, and the
			' server's row order is used.
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then
				strSelect &= " ORDER BY " & strOrderBy
			End If
			' No transaction is attached here, so these dataset methods are meant for a connection
			' that has no pending transaction.
			Using cmdCommand As New SqlCommand(strSelect, scConnection)
				' 	Put the params in array into the command
				cmdCommand.Parameters.AddRange(aspParams)

				' SqlDataAdapter.Fill opens the connection if it is closed and closes it again
				' afterwards, while an already open connection is left open.
				Using daAdapter As New SqlDataAdapter(cmdCommand)
					Dim dsDataSet As New clsDsNonConformance
					' Filling under the name "NonConformance" sends the rows into the dataset
					' table of that name instead of a default table called "Table".
					daAdapter.Fill(dsDataSet, "NonConformance")
					Return dsDataSet
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			' A thread abort is rethrown as it is, so that it is not hidden inside an
			' ApplicationException.
			Throw
		Catch exp As Exception
			' Any other failure, including SQL errors and the validation exceptions above, is
			' wrapped with a method label, and the original is kept as InnerException.
			Throw New ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Select records from the database matching the supplied NCRID
	''' </summary>
	Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidNCRID As Guid) As clsDsNonConformance
		' Filters on one NCRID and does no sorting. The Guid is passed by AddWithValue, which
		' infers a uniqueidentifier parameter from its type.
		Try
			Dim strSelect As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID"

			Using cmdCommand As New SqlCommand(strSelect, scConnection)
				cmdCommand.Parameters.AddWithValue("@NCRID", guidNCRID)
				Using daAdapter As New SqlDataAdapter(cmdCommand)
					Dim dsDataSet As New clsDsNonConformance
					daAdapter.Fill(dsDataSet, "NonConformance")
					Return dsDataSet
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Select records from the database matching the supplied NCRID, using the supplied sort order
	''' </summary>
	Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidNCRID As Guid) As clsDsNonConformance
		' The check runs before the command is created, so invalid sort text never reaches the
		' server. The exception it throws is wrapped by the general Catch in the same way as in
		' GetDataSetLikeSort.
		Try
			' The ORDER BY text is validated before it is concatenated, using the same rule as the
			' pattern-matched overload.
			If Not Regex.IsMatch(If(strOrderBy, ""), mstrOrderByPattern) Then
				Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
			End If
			Dim strSelect As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID"
			' The sort is added after the NCRID filter, giving "... WHERE [NCRID] = @NCRID ORDER
			' BY [NCRDate]" for "[NCRDate]".
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then
				strSelect &= " ORDER BY " + strOrderBy
			End If

			Using cmdCommand As New SqlCommand(strSelect, scConnection)
				cmdCommand.Parameters.AddWithValue("@NCRID", guidNCRID)
				Using daAdapter As New SqlDataAdapter(cmdCommand)
					Dim dsDataSet As New clsDsNonConformance
					daAdapter.Fill(dsDataSet, "NonConformance")
					Return dsDataSet
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Select records from the database based on primary key(s)
	''' </summary>
	Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidNCRID As Guid) As clsDsNonConformance
		' Runs the same query as the Guid overload of GetDataSet. The only difference is the
		' GetRecord label in the wrapped error message.
		Try
			Dim strSelect As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID"

			Using cmdCommand As New SqlCommand(strSelect, scConnection)
				cmdCommand.Parameters.AddWithValue("@NCRID", guidNCRID)
				Using daAdapter As New SqlDataAdapter(cmdCommand)
					Dim dsDataSet As New clsDsNonConformance
					daAdapter.Fill(dsDataSet, "NonConformance")
					Return dsDataSet
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBNonConformance.GetRecord: Error retrieving data from table ""NonConformance"": " & exp.Message, exp)
		End Try
	End Function


	''' <summary>
	''' Select records from the database using the supplied SQL parameters, these are combined with an "AND".
	''' </summary>
	Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsNonConformance
		' Unlike GetRecordLike, every condition here uses equality whatever the value type, so
		' String values must match exactly and % or _ have no wildcard meaning.
		Try
			' 	Build the WHERE clause from the params
			Dim strSQL As New List(Of String)
			Dim strSelect As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
			For Each SqlParam As SqlParameter In aspParams
				If (SqlParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + SqlParam.ParameterName)
				End If
				' "@NCRRefPre" gives "[NCRRefPre] = @NCRRefPre". The caller's parameter objects
				' are added to the command below, so their values are sent as parameters and never
				' pasted into the SQL text.
				strSQL.Add("[" + SqlParam.ParameterName.Trim("@"c) + "] = " + SqlParam.ParameterName)
			Next SqlParam
			If strSQL.Count > 0 Then
				strSelect &= " WHERE " & Join(strSQL.ToArray, " AND ")
			End If

			Using cmdCommand As New SqlCommand(strSelect, scConnection)
				' 	Put the params in array into the command
				cmdCommand.Parameters.AddRange(aspParams)

				Using daAdapter As New SqlDataAdapter(cmdCommand)
					Dim dsDataSet As New clsDsNonConformance
					daAdapter.Fill(dsDataSet, "NonConformance")
					Return dsDataSet
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBNonConformance.GetRecord: Error retrieving data from table ""NonConformance"": " & exp.Message, exp)
		End Try
	End Function


	''' <summary>
	''' Select records from the database based upon parameters supplied
	''' </summary>
	Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsNonConformance
		' Filters exactly as GetDataSetLikeSort does, with LIKE for String values and equality
		' otherwise, but adds no ORDER BY.
		Try
			' 	Build the WHERE clause from the params
			Dim strSQL As New List(Of String)
			Dim strSelect As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
			For Each SqlParam As SqlParameter In aspParams
				If (SqlParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + SqlParam.ParameterName)
				End If
				If TypeOf SqlParam.Value Is String Then
					strSQL.Add("[" + SqlParam.ParameterName.Trim("@"c) + "] LIKE " + SqlParam.ParameterName)
				Else
					strSQL.Add("[" + SqlParam.ParameterName.Trim("@"c) + "] = " + SqlParam.ParameterName)
				End If
			Next SqlParam
			If strSQL.Count > 0 Then
				strSelect &= " WHERE " & Join(strSQL.ToArray, " AND ")
			End If

			Using cmdCommand As New SqlCommand(strSelect, scConnection)
				' 	Put the params in array into the command
				cmdCommand.Parameters.AddRange(aspParams)

				Using daAdapter As New SqlDataAdapter(cmdCommand)
					Dim dsDataSet As New clsDsNonConformance
					daAdapter.Fill(dsDataSet, "NonConformance")
					Return dsDataSet
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBNonConformance.GetRecord: Error retrieving data from table ""NonConformance"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Loads the whole table with no filter or sort, then keeps only the first row, so the row
	''' returned is whichever row the server sends first.
	''' </summary>
	Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction) As clsDrNonConformance
		Dim drDataRow As clsDrNonConformance = Nothing
		Try
			Dim strSelect As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
			' The transaction is attached to the command so that the read can run on a connection
			' that has a pending transaction. SqlClient rejects a command on such a connection
			' unless it carries that transaction.
			Using cmdCommand As New SqlCommand(strSelect, scConnection, stTransaction)
				Using daAdapter As New SqlDataAdapter(cmdCommand)
					Using dtDataTable As New clsDtNonConformance
						' Filling the typed table directly, without a dataset, makes it create
						' rows of its own row type.
						daAdapter.Fill(dtDataTable)
						' When no row comes back, drDataRow keeps its initial Nothing and the
						' caller receives Nothing, not an exception.
						If (dtDataTable.Rows.Count > 0) Then
							Dim drSourceDataRow As DataRow = dtDataTable.Rows(0)
							' The cast depends on the typed table creating clsDrNonConformance
							' rows. If it did not, the InvalidCastException would be wrapped by
							' the Catch below.
							drDataRow = CType(drSourceDataRow, clsDrNonConformance)
						End If
					End Using
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBNonConformance.GetDataRow: Error retrieving data from table ""NonConformance"": " & exp.Message, exp)
		End Try
		Return drDataRow
	End Function

	''' <summary>
	''' Uses equality conditions built from the parameters, as GetRecord does, but returns only the
	''' first matching row, or Nothing when none match.
	''' </summary>
	Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As clsDrNonConformance
		Dim drDataRow As clsDrNonConformance = Nothing
		Try
			' 	Build the WHERE clause from the params
			Dim strSQL As New List(Of String)
			Dim strSelect As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
			For Each SqlParam As SqlParameter In aspParams
				If (SqlParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException( _
						"Parameter name missing leading '@'. Parameter: " & SqlParam.ParameterName)
				End If
				' The column name again comes from the parameter name: "@NCRID" gives "[NCRID] =
				' @NCRID".
				strSQL.Add("[" & SqlParam.ParameterName.Trim("@"c) & "] = " & _
					SqlParam.ParameterName)
			Next SqlParam
			If (strSQL.Count > 0) Then
				strSelect &= " WHERE " & Join(strSQL.ToArray, " AND ")
			End If

			Using cmdCommand As New SqlCommand(strSelect, scConnection, stTransaction)
				' 	Put the params in array into the command
				cmdCommand.Parameters.AddRange(aspParams)

				Using daAdapter As New SqlDataAdapter(cmdCommand)
					Using dtDataTable As New clsDtNonConformance
						daAdapter.Fill(dtDataTable)
						If (dtDataTable.Rows.Count > 0) Then
							Dim drSourceDataRow As DataRow = dtDataTable.Rows(0)
							drDataRow = CType(drSourceDataRow, clsDrNonConformance)
						End If
					End Using
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBNonConformance.GetDataRow: Error retrieving data from table ""NonConformance"": " & exp.Message, exp)
		End Try
		Return drDataRow
	End Function

	''' <summary>
	''' The LIKE counterpart of the parameter overload of GetDataRow. String values match with
	''' wildcards, and only the first matching row is returned.
	''' </summary>
	Public Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As clsDrNonConformance
		Dim drDataRow As clsDrNonConformance = Nothing
		Try
			' 	Build the WHERE clause from the params
			Dim strSQL As New List(Of String)
			Dim strSelect As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
			For Each SqlParam As SqlParameter In aspParams
				If (SqlParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException( _
						"Parameter name missing leading '@'. Parameter: " & SqlParam.ParameterName)
				End If
				' Chooses the operator by the runtime type of each value, so a number passed as
				' text still gets LIKE, because it is a String.
				If TypeOf SqlParam.Value Is String Then
					strSQL.Add("[" & SqlParam.ParameterName.Trim("@"c) & "] LIKE " & _
					SqlParam.ParameterName)
				Else
					strSQL.Add("[" & SqlParam.ParameterName.Trim("@"c) & "] = " & _
					SqlParam.ParameterName)
				End If
			Next SqlParam
			If (strSQL.Count > 0) Then
				strSelect &= " WHERE " & Join(strSQL.ToArray, " AND ")
			End If

			Using cmdCommand As New SqlCommand(strSelect, scConnection, stTransaction)
				' 	Put the params in array into the command
				cmdCommand.Parameters.AddRange(aspParams)

				Using daAdapter As New SqlDataAdapter(cmdCommand)
					Using dtDataTable As New clsDtNonConformance
						daAdapter.Fill(dtDataTable)
						If (dtDataTable.Rows.Count > 0) Then
							Dim drSourceDataRow As DataRow = dtDataTable.Rows(0)
							drDataRow = CType(drSourceDataRow, clsDrNonConformance)
						End If
					End Using
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBNonConformance.GetDataRow: Error retrieving data from table ""NonConformance"": " & exp.Message, exp)
		End Try
		Return drDataRow
	End Function

	''' <summary>
	''' Looks up a single NCRID inside the given transaction and returns its row, or Nothing when
	''' the Guid is not found.
	''' </summary>
	Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal guidNCRID As Guid) As clsDrNonConformance
		Dim drDataRow As clsDrNonConformance = Nothing
		Try
			Dim strSelect As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID"
			Using cmdCommand As New SqlCommand(strSelect, scConnection, stTransaction)
				cmdCommand.Parameters.AddWithValue("@NCRID", guidNCRID)
				Using daAdapter As New SqlDataAdapter(cmdCommand)
					Using dtDataTable As New clsDtNonConformance
						daAdapter.Fill(dtDataTable)
						If (dtDataTable.Rows.Count > 0) Then
							Dim drSourceDataRow As DataRow = dtDataTable.Rows(0)
							drDataRow = CType(drSourceDataRow, clsDrNonConformance)
						End If
					End Using
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBNonConformance.GetDataRow: Error retrieving data from table ""NonConformance"": " & exp.Message, exp)
		End Try
		Return drDataRow
	End Function

	''' <summary>
	''' Returns every row of the table with no filter, inside the given transaction.
	''' </summary>
	Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtNonConformance
		Try
			Dim strSelect As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

			Using comCommand As New SqlCommand(strSelect, scConnection, stTransaction)
				Using daAdapter As New SqlDataAdapter(comCommand)
					' Unlike the GetDataRow overloads, the table is not created in a Using block,
					' because it is handed to the caller, who then owns it.
					Dim dtDataTable As New clsDtNonConformance
					daAdapter.Fill(dtDataTable)
					Return dtDataTable
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Returns the whole table ordered by the checked sort text. Empty sort text returns the rows
	''' in the server's order.
	''' </summary>
	Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtNonConformance
		Try
			' The same rule applies here; the sort text is added after the FROM clause
			' with no filtering.
			If Not Regex.IsMatch(If(strOrderBy, ""), mstrOrderByPattern) Then
				' As in the other sort methods, this exception is caught by the general Catch and
				' rethrown wrapped, with the GetDataTable label.
				Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
			End If
			' The sort is appended directly after the FROM clause, since this query has no WHERE
			' clause.
			Dim strSelect As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then
				strSelect &= " ORDER BY " + strOrderBy
			End If

			Using comCommand As New SqlCommand(strSelect, scConnection, stTransaction)
				Using daAdapter As New SqlDataAdapter(comCommand)
					Dim dtDataTable As New clsDtNonConformance
					daAdapter.Fill(dtDataTable)
					Return dtDataTable
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & exp.Message, exp)
		End Try
	End Function

#End Region 'Public Methods

End Class

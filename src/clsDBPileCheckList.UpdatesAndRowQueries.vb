Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPileCheckList


	''' <summary>
	''' Update one record in table 'PileCheckList'
	''' </summary>
	Public Shared Sub Update( _
		ByVal scConnection As SqlConnection, _
		ByVal guidPileCheckListID As Guid, _
		ByVal ParamArray aspParams() As SqlParameter)

		' Collects one "[Column] = @Column" fragment per parameter; these are joined with commas
		' into the SET clause.
		Dim asMembers As New List(Of String)

		Try

			'Build up a list of member names for the update statement
			Dim spParam As SqlParameter
			' Each parameter name doubles as the column name, so a parameter named "@PileNumber"
			' updates [PileNumber]. A name that does not match a column makes the server reject
			' the statement. With no parameters the SET clause is empty, so the statement also
			' fails and surfaces as the wrapped ApplicationException.
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' TrimStart removes only leading '@' characters. For example, "@HelmetOK" becomes
				' "[HelmetOK] = @HelmetOK".
				asMembers.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next spParam

			'Update record based on primary key
			Dim strSQL As String = "UPDATE [PileCheckList] SET " & String.Join(", ", asMembers.ToArray) & " WHERE [PileCheckListID] = @PileCheckListID"
			' This overload runs outside any transaction on the caller's connection, which must
			' already be open; the method never opens or closes it.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' The key parameter is added separately. A caller parameter also named
				' "@PileCheckListID" would duplicate this name in the collection.
				scCommand.Parameters.Add("@PileCheckListID", SqlDbType.UniqueIdentifier).Value = guidPileCheckListID
				' The caller's parameters are attached as given, so their declared types and
				' values go to the server unchanged.
				scCommand.Parameters.AddRange(aspParams)
				scCommand.ExecuteNonQuery()
			End Using

		Catch Thrd As Threading.ThreadAbortException
			' Rethrown as is so thread aborts are not disguised as data errors by the general
			' handler below.
			Throw
		Catch Ex As Exception
			' The original exception is kept as InnerException, so the server error number and
			' details remain available to callers.
			Throw New ApplicationException("clsDBPileCheckList.Update: Error updating record in table ""PileCheckList"": " & Ex.Message, Ex)
		End Try

	End Sub

	''' <summary>
	''' Writes all fourteen non-key columns in one statement. Any argument passed as Nothing becomes
	''' DBNull, so that column is set to NULL rather than left unchanged. To change only some
	''' columns, use the ParamArray overloads.
	''' </summary>
	Public Shared Sub Update( _
		ByVal scConnection As SqlConnection, _
		ByVal stTransaction As SqlTransaction, _
		ByVal guidPileCheckListID As Guid, _
		ByVal guidPipeRecordID As Nullable(Of Guid), _
		ByVal guidLocationID As Nullable(Of Guid), _
		ByVal strPileNumber As String, _
		ByVal blnIpilerReady As Nullable(Of Boolean), _
		ByVal blnPredrillComplete As Nullable(Of Boolean), _
		ByVal blnOffsetsChecked As Nullable(Of Boolean), _
		ByVal blnVerticalityChecked As Nullable(Of Boolean), _
		ByVal blnCutOffLevelKnown As Nullable(Of Boolean), _
		ByVal blnExclusionZone As Nullable(Of Boolean), _
		ByVal blnClampInPlace As Nullable(Of Boolean), _
		ByVal blnHelmetOK As Nullable(Of Boolean), _
		ByVal blnDepthMarkOK As Nullable(Of Boolean), _
		ByVal dtCreatedDate As Nullable(Of Date), _
		ByVal dtModifiedDate As Nullable(Of Date))

		Try

			Dim strSQL As String = "UPDATE [PileCheckList] SET [PipeRecordID] = @PipeRecordID, [LocationID] = @LocationID, [PileNumber] = @PileNumber, [IpilerReady] = @IpilerReady, [PredrillComplete] = @PredrillComplete, [OffsetsChecked] = @OffsetsChecked, [VerticalityChecked] = @VerticalityChecked, [CutOffLevelKnown] = @CutOffLevelKnown, [ExclusionZone] = @ExclusionZone, [ClampInPlace] = @ClampInPlace, [HelmetOK] = @HelmetOK, [DepthMarkOK] = @DepthMarkOK, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate WHERE [PileCheckListID] = @PileCheckListID"
			' The command is bound to the supplied transaction. SqlClient requires this when the
			' connection has an active transaction, and the update then commits or rolls back with
			' the caller's other work.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Every parameter below is added with an explicit SqlDbType, so a NULL value still
				' reaches the server with the column's type.
				scCommand.Parameters.Add("@PileCheckListID", SqlDbType.UniqueIdentifier).Value = guidPileCheckListID

				' A Nullable(Of Guid) with no value compares as Nothing, so this branch sends
				' NULL. Otherwise the boxed Guid value is used.
				If guidPipeRecordID Is Nothing Then
					scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
				End If

				If guidLocationID Is Nothing Then
					scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
				End If

				' Strings are checked against Nothing only. An empty string is stored as an empty
				' string, not NULL.
				If strPileNumber Is Nothing Then
					scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
				End If

				If blnIpilerReady Is Nothing Then
					scCommand.Parameters.Add("@IpilerReady", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@IpilerReady", SqlDbType.Bit).Value = blnIpilerReady
				End If

				If blnPredrillComplete Is Nothing Then
					scCommand.Parameters.Add("@PredrillComplete", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@PredrillComplete", SqlDbType.Bit).Value = blnPredrillComplete
				End If

				If blnOffsetsChecked Is Nothing Then
					scCommand.Parameters.Add("@OffsetsChecked", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@OffsetsChecked", SqlDbType.Bit).Value = blnOffsetsChecked
				End If

				If blnVerticalityChecked Is Nothing Then
					scCommand.Parameters.Add("@VerticalityChecked", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@VerticalityChecked", SqlDbType.Bit).Value = blnVerticalityChecked
				End If

				If blnCutOffLevelKnown Is Nothing Then
					scCommand.Parameters.Add("@CutOffLevelKnown", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@CutOffLevelKnown", SqlDbType.Bit).Value = blnCutOffLevelKnown
				End If

				If blnExclusionZone Is Nothing Then
					scCommand.Parameters.Add("@ExclusionZone", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@ExclusionZone", SqlDbType.Bit).Value = blnExclusionZone
				End If

				If blnClampInPlace Is Nothing Then
					scCommand.Parameters.Add("@ClampInPlace", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@ClampInPlace", SqlDbType.Bit).Value = blnClampInPlace
				End If

				If blnHelmetOK Is Nothing Then
					scCommand.Parameters.Add("@HelmetOK", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@HelmetOK", SqlDbType.Bit).Value = blnHelmetOK
				End If

				If blnDepthMarkOK Is Nothing Then
					scCommand.Parameters.Add("@DepthMarkOK", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@DepthMarkOK", SqlDbType.Bit).Value = blnDepthMarkOK
				End If

				' Both date columns are written from the arguments as given. This method does not
				' stamp the current time into CreatedDate or ModifiedDate.
				If dtCreatedDate Is Nothing Then
					scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
				End If

				If dtModifiedDate Is Nothing Then
					scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
				End If

				' If the key matches no row, ExecuteNonQuery reports zero affected rows and no
				' error is raised. The count is not returned to the caller.
				scCommand.ExecuteNonQuery()
			End Using

		Catch Thrd As Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New ApplicationException("clsDBPileCheckList.Update: Error updating record in table ""PileCheckList"": " & Ex.Message, Ex)
		End Try

	End Sub

	''' <summary>
	''' Same partial-update logic as the first ParamArray overload, but the command joins the
	''' caller's transaction so it can be committed or rolled back with other statements.
	''' </summary>
	Public Shared Sub Update( _
		ByVal scConnection As SqlConnection, _
		ByVal stTransaction As SqlTransaction, _
		ByVal guidPileCheckListID As Guid, _
		ByVal ParamArray aspParams() As SqlParameter)

		Dim asMembers As New List(Of String)

		Try

			'Build up a list of member names for the update statement
			Dim spParam As SqlParameter
			' Column names come from parameter names with the leading '@' stripped, so callers
			' control which columns are changed by which parameters they pass.
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				asMembers.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next spParam

			'Update record based on primary key
			Dim strSQL As String = "UPDATE [PileCheckList] SET " & String.Join(", ", asMembers.ToArray) & " WHERE [PileCheckListID] = @PileCheckListID"
			' The connection must already be open and be the one the transaction belongs to.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@PileCheckListID", SqlDbType.UniqueIdentifier).Value = guidPileCheckListID
				scCommand.Parameters.AddRange(aspParams)
				scCommand.ExecuteNonQuery()
			End Using

		Catch Thrd As Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New ApplicationException("clsDBPileCheckList.Update: Error updating record in table ""PileCheckList"": " & Ex.Message, Ex)
		End Try

	End Sub


	''' <summary>
	''' Gets one record from table 'PileCheckList' into a strongly-typed DataRow
	''' </summary>
	Public Shared Overloads Function GetDataRow() As clsDrPileCheckList

		' Stays Nothing when the table has no rows, and Nothing is then returned to the caller.
		Dim drPileCheckList As clsDrPileCheckList = Nothing

		Try
			Dim strSQL As String
			' This query has no WHERE and no ORDER BY, so nothing in the query decides which row
			' comes back first.
			strSQL = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

			' Unlike Update, the read methods open and own a fresh connection per call. The Using
			' block closes it even when Fill throws.
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdaptor As New SqlDataAdapter(scCommand)
						Using dtPileCheckList As New clsDtPileCheckList()
							' Fill loads the entire result set into the typed table, even though
							' only the first row is kept.
							sdaAdaptor.Fill(dtPileCheckList)
							' Rows(0) is assigned to the typed row variable, so the row type of
							' clsDtPileCheckList must be compatible with clsDrPileCheckList.
							If dtPileCheckList.Rows.Count > 0 Then drPileCheckList = dtPileCheckList.Rows(0)
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using

		Catch Thrd As Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New ApplicationException("clsDBPileCheckList.GetDataRow: Error retrieving data from table ""PileCheckList"": " & Ex.Message, Ex)
		End Try

		Return drPileCheckList

	End Function

	''' <summary>
	''' Gets one record from table 'PileCheckList' into a strongly-typed DataRow
	''' </summary>
	Public Shared Overloads Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrPileCheckList

		' Remains Nothing if no row satisfies the criteria built below.
		Dim drPileCheckList As clsDrPileCheckList = Nothing

		Try
			'Build up a list of SELECT criteria to apply
			Dim asCriteria As New List(Of String)

			Dim strSQL As String
			strSQL = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

			Dim spParam As SqlParameter
			' Each parameter becomes an equality test on the column of the same name, and tests
			' are ANDed together. For example, "@PileNumber" = "P7" and "@HelmetOK" = True give
			' "WHERE [PileNumber] = @PileNumber AND [HelmetOK] = @HelmetOK".
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' Trim removes '@' from both ends of the name, unlike the TrimStart used in
				' Update.
				asCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next spParam

			' With no parameters no WHERE is added, and the first row of the unfiltered table is
			' returned.
			If asCriteria.Count > 0 Then strSQL += " WHERE " & Join(asCriteria.ToArray(), " AND ")

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Parameters must be added to the command before the adapter runs it, because
					' the SQL text references them by name.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdaptor As New SqlDataAdapter(scCommand)
						Using dtPileCheckList As New clsDtPileCheckList()
							sdaAdaptor.Fill(dtPileCheckList)
							' Only the first match is returned. Any other rows matching the same
							' criteria are dropped without notice.
							If dtPileCheckList.Rows.Count > 0 Then drPileCheckList = dtPileCheckList.Rows(0)
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using

		Catch Thrd As Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New ApplicationException("clsDBPileCheckList.GetDataRow: Error retrieving data from table ""PileCheckList"": " & Ex.Message, Ex)
		End Try

		Return drPileCheckList

	End Function

	''' <summary>
	''' Gets one record from table 'PileCheckList' into a strongly-typed DataRow
	''' </summary>
	Public Shared Overloads Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrPileCheckList

		' Remains Nothing if no row matches the pattern criteria.
		Dim drPileCheckList As clsDrPileCheckList = Nothing

		Try
			'Build up a list of SELECT criteria to apply
			Dim asCriteria As New List(Of String)

			Dim strSQL As String
			strSQL = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' The choice depends on the parameter's runtime value, not its SqlDbType. A String
				' value selects LIKE, and any other value, including DBNull, selects "=".
				If TypeOf spParam.Value Is String Then
					' The caller supplies any wildcards in the value. For example, "@PileNumber" =
					' "P1%" matches P1, P10 and P1A, while "P1" with no wildcard matches only P1,
					' apart from LIKE's own escape characters.
					asCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					' Non-string values such as Guids, Booleans and dates are matched exactly.
					asCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next spParam

			' As in GetDataRow, the criteria are joined with AND, so every pattern and equality
			' must hold for a row to match.
			If asCriteria.Count > 0 Then strSQL += " WHERE " & Join(asCriteria.ToArray(), " AND ")

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The parameter values are bound unchanged, so the pattern text reaches the
					' server as data and is not spliced into the SQL string.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdaptor As New SqlDataAdapter(scCommand)
						Using dtPileCheckList As New clsDtPileCheckList()
							sdaAdaptor.Fill(dtPileCheckList)
							' As with GetDataRow, only the first matching row is kept, in whatever
							' order the server returns them.
							If dtPileCheckList.Rows.Count > 0 Then drPileCheckList = dtPileCheckList.Rows(0)
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using

		Catch Thrd As Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New ApplicationException("clsDBPileCheckList.GetDataRow: Error retrieving data from table ""PileCheckList"": " & Ex.Message, Ex)
		End Try

		Return drPileCheckList

	End Function

	''' <summary>
	''' Gets one record from table 'PileCheckList' into a strongly-typed DataRow
	''' </summary>
	Public Shared Overloads Function GetDataRow(ByVal guidPileCheckListID As Guid) As clsDrPileCheckList

		' Nothing is returned when no row has this key.
		Dim drPileCheckList As clsDrPileCheckList = Nothing

		Try
			Dim strSQL As String
			strSQL = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' AddWithValue infers UniqueIdentifier from the Guid argument, matching the
					' key column's type.
					scCommand.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)
					Using sdaAdaptor As New SqlDataAdapter(scCommand)
						Using dtPileCheckList As New clsDtPileCheckList()
							sdaAdaptor.Fill(dtPileCheckList)
							' The key lookup yields at most one row if PileCheckListID is unique,
							' so Rows(0) is that row.
							If dtPileCheckList.Rows.Count > 0 Then drPileCheckList = dtPileCheckList.Rows(0)
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using

		Catch Thrd As Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New ApplicationException("clsDBPileCheckList.GetDataRow: Error retrieving data from table ""PileCheckList"": " & Ex.Message, Ex)
		End Try

		Return drPileCheckList

	End Function

	''' <summary>
	''' Gets all records from table 'PileCheckList' into a strongly-typed DataTable
	''' </summary>
	Public Shared Overloads Function GetDataTable() As clsDtPileCheckList

		' Assigned inside the Try. If anything fails, the Catch throws, so the Return below is
		' reached only after a successful Fill.
		Dim dtPileCheckList As clsDtPileCheckList

		Try
			Dim strSQL As String
			strSQL = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdaptor As New SqlDataAdapter(scCommand)
						' The table is created here and not inside a Using, because it is handed
						' back to the caller, who then owns it.
						dtPileCheckList = New clsDtPileCheckList()
						sdaAdaptor.Fill(dtPileCheckList)
					End Using
				End Using
				scConnection.Close()
			End Using

		Catch Thrd As Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & Ex.Message, Ex)
		End Try

		' An empty table, not Nothing, is returned when PileCheckList has no rows.
		Return dtPileCheckList

	End Function

	''' <summary>
	''' Gets all records from table 'PileCheckList' into a strongly-typed and sorted DataTable
	''' </summary>
	Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String) As clsDtPileCheckList

		' Owned by the caller once returned, as in GetDataTable.
		Dim dtPileCheckList As clsDtPileCheckList

		' The pattern is case-insensitive and accepts a comma-separated list of column names. Each
		' name may be a bare word or a bracketed name containing letters, digits, underscores or
		' spaces, may be dot-qualified, and may be followed by ASC or DESC. For example,
		' "[PileNumber] DESC, CreatedDate" passes, but "PileNumber + 1" is rejected because '+' is
		' not allowed. A value of Nothing skips the check.
		Try
			'Only column names, brackets, commas and sort directions may be used for sorting
			If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)

			Dim strSQL As String
			' The order text is concatenated into the SQL rather than parameterized, since ORDER
			' BY columns cannot be bound as parameters. That is why the pattern check above runs
			' first.
			strSQL = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdaptor As New SqlDataAdapter(scCommand)
						dtPileCheckList = New clsDtPileCheckList()
						sdaAdaptor.Fill(dtPileCheckList)
					End Using
				End Using
				scConnection.Close()
			End Using

		Catch Thrd As Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & Ex.Message, Ex)
		End Try

		Return dtPileCheckList

	End Function

	''' <summary>
	''' Gets records from table 'PileCheckList' into a strongly-typed DataTable
	''' </summary>
	Public Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtPileCheckList

		' Created only after the criteria are built and the connection opens, and returned to the
		' caller on success.
		Dim dtPileCheckList As clsDtPileCheckList

		Try
			'Build up a list of SELECT criteria to apply
			Dim asCriteria As New List(Of String)

			Dim strSQL As String
			strSQL = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' The column name is taken from the parameter name, so "@LocationID" filters on
				' [LocationID] using equality only. For pattern matching, GetDataRowLike applies
				' LIKE to string values.
				asCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next spParam

			' With no parameters every row is returned, the same as GetDataTable with no
			' arguments.
			If asCriteria.Count > 0 Then strSQL += " WHERE " & Join(asCriteria.ToArray(), " AND ")

			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Each parameter bound here must match a name used in the WHERE clause built
					' above.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdaptor As New SqlDataAdapter(scCommand)
						dtPileCheckList = New clsDtPileCheckList()
						sdaAdaptor.Fill(dtPileCheckList)
					End Using
				End Using
				scConnection.Close()
			End Using

		Catch Thrd As Threading.ThreadAbortException
			Throw
		Catch Ex As Exception
			Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & Ex.Message, Ex)
		End Try

		' An empty typed table is returned when no rows meet the criteria.
		Return dtPileCheckList

	End Function

End Class

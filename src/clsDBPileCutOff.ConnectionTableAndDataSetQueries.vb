' Builds SELECT statements over the full column list of table PileCutOff, optionally narrows and
' sorts them, and fills either a clsDtPileCutOff table or a clsDsPileCutOff data set through a
' SqlDataAdapter on the caller's connection. The parameter-driven methods turn each SqlParameter
' into a condition on the column of the same name, without its '@'. The "Like" methods use LIKE
' for string values and '=' for anything else, while the plain methods use '=' throughout. The
' "Sort" methods first pass their ordering text through CheckOrderByClause and then append it
' verbatim. Every method rethrows ThreadAbortException untouched and wraps any other failure in an
' ApplicationException that keeps the original as InnerException.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPileCutOff

#Region "Public Data Retrieval Methods"

	''' <summary>
	''' Retrieves the data from table "PileCutOff", using the specified query parameters.
	''' </summary>
	Public Shared Function GetDataTableLike(scConnection As SqlConnection, _
			ParamArray aspParams As SqlParameter()) As clsDtPileCutOff

		Try
			' Collects one condition per parameter; they are joined with AND, so every condition
			' must hold for a row to be returned.
			Dim lstWheres As New List(Of String)()

			' The column list is fixed, so the filled table always has these eighteen columns in
			' this order, whatever filter is applied.
			Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], " & _
				 "[CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], " & _
				 "[ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], " & _
				 "[MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], " & _
				 "[ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

			' The parameter name does double duty: stripped of '@' it becomes the bracketed column
			' name, and kept whole it is the placeholder. For example, "@PileNumber" with the
			' String value "P1%" yields "[PileNumber] LIKE @PileNumber".
			For Each spParam As SqlParameter In aspParams
				' Without the leading '@' the placeholder would not be a valid SQL parameter, so
				' the name is rejected here, before any SQL is sent.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Only a value whose runtime type is String gets LIKE, so wildcards such as % and
				' _ work only for strings. Numbers, Guids, dates and a Nothing value all take the
				' '=' branch.
				If TypeOf spParam.Value Is String Then
					lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "]" & " LIKE " & spParam.ParameterName)
				Else
					lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "]" & " = " & spParam.ParameterName)
				End If
			Next
			' With no parameters no WHERE clause is added and the whole table is returned.
			If lstWheres.Count > 0 Then
				' With "@LocationID" (a Guid) and "@PileNumber" (a String), this appends " WHERE
				' [LocationID] = @LocationID AND [PileNumber] LIKE @PileNumber".
				strSQL &= " WHERE " & Join(lstWheres.ToArray(), " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' The caller's own SqlParameter objects are added, not copies. A parameter that
				' already belongs to another command's collection is rejected by the library, so
				' callers need fresh parameter objects for each call.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dt As New clsDtPileCutOff()
					' Fill opens the connection if it is closed and returns it to its earlier
					' state afterwards. A query that matches nothing leaves the table empty rather
					' than failing.
					sdaAdapter.Fill(dt)
					' Returning inside the Using blocks disposes the adapter and command, but the
					' filled table stays usable because it holds its rows itself.
					Return dt
				End Using
			End Using

		Catch exp As Threading.ThreadAbortException
			' Lets thread aborts pass through unwrapped, so they are not turned into an ordinary
			' ApplicationException below.
			Throw
		Catch exp As Exception
			' This also catches the ApplicationException thrown for a bad parameter name, so that
			' message reaches the caller prefixed, with the original kept as InnerException.
			Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Retrieves the data from table "PileCutOff", using the specified query parameters.
	''' </summary>
	Public Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, _
			ParamArray aspParams As SqlParameter()) As clsDtPileCutOff

		Try
			' The ordering text is checked before any SQL is built. Because the check runs inside
			' the Try, a rejected clause surfaces wrapped by the Catch at the end of this method.
			CheckOrderByClause(strOrderBy)

			Dim lstWheres As New List(Of String)()

			Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], " & _
				 "[CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], " & _
				 "[ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], " & _
				 "[MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], " & _
				 "[ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

			' Same translation as in GetDataTableLike: string values become LIKE conditions and
			' all others become equality conditions, on the column named after the parameter.
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If TypeOf spParam.Value Is String Then
					lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "]" & " LIKE " & spParam.ParameterName)
				Else
					lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "]" & " = " & spParam.ParameterName)
				End If
			Next
			If lstWheres.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWheres.ToArray(), " AND ")
			End If
			' Nothing, empty and whitespace-only text all skip the ORDER BY. Otherwise
			' "[CutOffDate] DESC" turns the tail of the statement into "... ORDER BY [CutOffDate]
			' DESC", after any WHERE clause.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dt As New clsDtPileCutOff()
					sdaAdapter.Fill(dt)
					Return dt
				End Using
			End Using

		Catch exp As Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Retrieves the data from table "PileCutOff", using the specified query parameters.
	''' </summary>
	Public Shared Overloads Function GetDataTable(scConnection As SqlConnection, guidPileCutOffID As Guid) As clsDtPileCutOff

		' Fixed single-key lookup, so no column name comes from the caller and no '@' check is
		' needed.
		Try
			Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], " & _
				 "[CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], " & _
				 "[ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], " & _
				 "[MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], " & _
				 "[ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff] WHERE [PileCutOffID] = @PileCutOffID"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' AddWithValue infers the SQL type from the Guid argument, so the value is
				' compared as a uniqueidentifier.
				scCommand.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dt As New clsDtPileCutOff()
					sdaAdapter.Fill(dt)
					Return dt
				End Using
			End Using

		Catch exp As Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Retrieves the data from table "PileCutOff", using the specified query parameters.
	''' </summary>
	Public Shared Overloads Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, guidPileCutOffID As Guid) As clsDtPileCutOff

		Try
			' Validated exactly as in the other Sort methods; whether sorting is useful depends on
			' how many rows share the requested PileCutOffID.
			CheckOrderByClause(strOrderBy)

			Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], " & _
				 "[CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], " & _
				 "[ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], " & _
				 "[MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], " & _
				 "[ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff] WHERE [PileCutOffID] = @PileCutOffID"
			' The ORDER BY goes after the fixed WHERE clause, which is the only position SQL
			' accepts here.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim dt As New clsDtPileCutOff()
					sdaAdapter.Fill(dt)
					Return dt
				End Using
			End Using

		Catch exp As Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Retrieves the data from table "PileCutOff", using the specified query parameters.
	''' </summary>
	Public Shared Function GetDataSet(scConnection As SqlConnection) As clsDsPileCutOff

		Try
			' No WHERE clause, so every row of PileCutOff is loaded into memory at once.
			Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], " & _
				 "[CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], " & _
				 "[ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], " & _
				 "[MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], " & _
				 "[ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim ds As New clsDsPileCutOff()
					' Rows go into the data set's table named "PileCutOff". Fill creates a table
					' with that name if the data set has none, so any other name would leave a
					' typed table of the same data set unfilled.
					sdaAdapter.Fill(ds, "PileCutOff")
					Return ds
				End Using
			End Using

		Catch exp As Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error retrieving data from table ""PileCutOff"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Retrieves the data from table "PileCutOff", using the specified query parameters.
	''' </summary>
	Public Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection) As clsDsPileCutOff

		Try
			' Rejected text is reported through this method's Catch, wrapped in an
			' ApplicationException.
			CheckOrderByClause(strOrderBy)

			Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], " & _
				 "[CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], " & _
				 "[ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], " & _
				 "[MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], " & _
				 "[ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"
			' Only validated text reaches this concatenation; without the earlier check, arbitrary
			' caller text would be pasted into the statement.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim ds As New clsDsPileCutOff()
					sdaAdapter.Fill(ds, "PileCutOff")
					Return ds
				End Using
			End Using

		Catch exp As Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error retrieving data from table ""PileCutOff"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Retrieves the data from table "PileCutOff", using the specified query parameters.
	''' </summary>
	Public Shared Function GetDataSet(scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCutOff

		Try
			' Unlike the "Like" methods, this one always compares with '='.
			Dim lstWheres As New List(Of String)()

			Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], " & _
				 "[CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], " & _
				 "[ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], " & _
				 "[MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], " & _
				 "[ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Strings are compared with '=' as well. A value of "P1%" therefore matches only a
				' PileNumber that literally reads "P1%", not one that starts with "P1".
				lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "]" & " = " & spParam.ParameterName)
			Next
			If lstWheres.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWheres.ToArray(), " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' The same ownership rule as in GetDataTableLike applies: these parameter objects
				' now belong to this command's collection.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim ds As New clsDsPileCutOff()
					sdaAdapter.Fill(ds, "PileCutOff")
					Return ds
				End Using
			End Using

		Catch exp As Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error retrieving data from table ""PileCutOff"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Retrieves the data from table "PileCutOff", using the specified query parameters.
	''' </summary>
	Public Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCutOff

		Try
			' Validation comes first, so a bad ORDER BY is reported even when the parameter names
			' are valid.
			CheckOrderByClause(strOrderBy)

			Dim lstWheres As New List(Of String)()

			Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], " & _
				 "[CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], " & _
				 "[ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], " & _
				 "[MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], " & _
				 "[ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Exact match for every value type, joined with AND by the code below.
				lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "]" & " = " & spParam.ParameterName)
			Next
			If lstWheres.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWheres.ToArray(), " AND ")
			End If
			' Appended after the WHERE clause; with no parameters the statement is just the SELECT
			' followed by the ORDER BY.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim ds As New clsDsPileCutOff()
					sdaAdapter.Fill(ds, "PileCutOff")
					Return ds
				End Using
			End Using

		Catch exp As Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error retrieving data from table ""PileCutOff"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Retrieves the data from table "PileCutOff", using the specified query parameters.
	''' </summary>
	Public Shared Function GetDataSetLike(scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCutOff

		Try
			' Data-set counterpart of GetDataTableLike: the same LIKE/equality choice, but the
			' rows land in the "PileCutOff" table of a new clsDsPileCutOff.
			Dim lstWheres As New List(Of String)()

			Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], " & _
				 "[CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], " & _
				 "[ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], " & _
				 "[MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], " & _
				 "[ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' A DBNull or Nothing value is not a String, so it is compared with '=' rather
				' than LIKE.
				If TypeOf spParam.Value Is String Then
					lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "]" & " LIKE " & spParam.ParameterName)
				Else
					lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "]" & " = " & spParam.ParameterName)
				End If
			Next
			If lstWheres.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWheres.ToArray(), " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Parameters are attached only after the SQL text is complete; the placeholders in
				' the WHERE clause must match these names exactly.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim ds As New clsDsPileCutOff()
					sdaAdapter.Fill(ds, "PileCutOff")
					Return ds
				End Using
			End Using

		Catch exp As Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error retrieving data from table ""PileCutOff"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Retrieves the data from table "PileCutOff", using the specified query parameters.
	''' </summary>
	Public Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCutOff

		Try
			' The ordering check runs before the parameter loop, so an invalid ORDER BY is
			' reported before any bad parameter name.
			CheckOrderByClause(strOrderBy)

			Dim lstWheres As New List(Of String)()

			Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], " & _
				 "[CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], " & _
				 "[ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], " & _
				 "[MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], " & _
				 "[ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Mixed filters are allowed. A string PileNumber pattern plus a Guid LocationID
				' yields one LIKE condition and one '=' condition.
				If TypeOf spParam.Value Is String Then
					lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "]" & " LIKE " & spParam.ParameterName)
				Else
					lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "]" & " = " & spParam.ParameterName)
				End If
			Next
			If lstWheres.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWheres.ToArray(), " AND ")
			End If
			' Sorting applies after filtering; for example, "[PileNumber] ASC, [CutOffDate] DESC"
			' orders the matching rows by pile number, then newest cut-off date first.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim ds As New clsDsPileCutOff()
					sdaAdapter.Fill(ds, "PileCutOff")
					Return ds
				End Using
			End Using

		Catch exp As Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error retrieving data from table ""PileCutOff"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Retrieves the data from table "PileCutOff", using the specified query parameters.
	''' </summary>
	Public Shared Function GetDataSet(scConnection As SqlConnection, guidPileCutOffID As Guid) As clsDsPileCutOff

		Try
			' Same single-key lookup as the GetDataTable overload, but the result is wrapped in a
			' clsDsPileCutOff.
			Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], " & _
				 "[CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], " & _
				 "[ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], " & _
				 "[MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], " & _
				 "[ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff] WHERE [PileCutOffID] = @PileCutOffID"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Only this one fixed placeholder is used, so the caller cannot add further
				' conditions through this overload.
				scCommand.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim ds As New clsDsPileCutOff()
					sdaAdapter.Fill(ds, "PileCutOff")
					Return ds
				End Using
			End Using

		Catch exp As Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error retrieving data from table ""PileCutOff"": " & exp.Message, exp)
		End Try
	End Function

	''' <summary>
	''' Retrieves the data from table "PileCutOff", using the specified query parameters.
	''' </summary>
	Public Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, guidPileCutOffID As Guid) As clsDsPileCutOff

		Try
			' Checked before building the SQL, just as in the other Sort methods.
			CheckOrderByClause(strOrderBy)

			Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], " & _
				 "[CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], " & _
				 "[ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], " & _
				 "[MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], " & _
				 "[ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff] WHERE [PileCutOffID] = @PileCutOffID"
			' Nothing or blank text leaves the statement unsorted; the database then returns rows
			' in no guaranteed order.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Dim ds As New clsDsPileCutOff()
					' The table name "PileCutOff" must stay in step with the name used by the
					' other data-set methods, so every caller finds the rows in the same table.
					sdaAdapter.Fill(ds, "PileCutOff")
					Return ds
				End Using
			End Using

		Catch exp As Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error retrieving data from table ""PileCutOff"": " & exp.Message, exp)
		End Try
	End Function

#End Region

	''' <summary>
	''' Accepts only a comma-separated list of column names, each optionally followed by ASC or DESC, in a sort clause.
	''' </summary>
	Private Shared Sub CheckOrderByClause(strOrderBy As String)
		' Nothing skips the check entirely. An empty string also matches, because the pattern
		' allows zero items. Only column names (plain or bracketed, optionally dotted), each with
		' an optional ASC or DESC, separated by commas are accepted. "[PileNumber] DESC, [CutOffDate]"
		' passes, while any quote, semicolon, hyphen, parenthesis or further word throws. This text
		' is pasted into the SQL as is, so widening the pattern widens what can reach the statement.
		If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "^\s*((\[[\w ]+\]|\w+)(\.(\[[\w ]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w ]+\]|\w+)(\.(\[[\w ]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$", RegexOptions.IgnoreCase) Then
			' Thrown inside each caller's Try, so the caller sees it wrapped in that method's own
			' ApplicationException, with this one as InnerException.
			Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
		End If
	End Sub

End Class

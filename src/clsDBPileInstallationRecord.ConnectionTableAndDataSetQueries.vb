Option Explicit On
Option Strict On

Imports System.Data.SqlTypes
Imports Microsoft.VisualBasic

Imports System.Data.SqlClient
Imports System.Collections.Generic


Partial Friend NotInheritable Class clsDBPileInstallationRecord

#Region "        SELECT methods"

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' 		Returns a Typed DataTable with records from the table PileInstallationRecord
	''' 		Filters on all columns with type LIKE
	''' </summary>
	''' <param name="scConnection">
	''' 		An SqlConnection already pointing to the MDF.
	''' </param>
	''' <param name="aspParams">
	''' 		SqlParameter objects for filtering the selection. The conditions checked are ANDed.
	''' 		Use SqlColumnParameters or create SqlParameter objects.
	''' </param>
	''' <returns>
	''' 		All records and columns from PileInstallationRecord table.
	''' </returns>
	''' -----------------------------------------------------------------------------
	Public Overloads Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
	 ByVal ParamArray aspParams As SqlParameter()) As clsDBPileInstallationRecord.clsDtPileInstallationRecord
		Try
			Dim strSql As New System.Text.StringBuilder
			Dim strWheres As New System.Collections.Generic.List(Of String)
			' Rows are loaded into the typed table by matching column names. The names in this
			' select list and the typed table's columns must therefore stay in step, and a column
			' added to the table is not loaded until it is listed here.
			strSql.Append("SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive]")
			strSql.Append(" FROM [PileInstallationRecord]")

			Dim prmParam As SqlParameter
			' Only a String Value selects LIKE. Nothing, DBNull and every other type compare with
			' =, and = against DBNull matches no rows under the default ANSI_NULLS setting. For
			' example, "12%" for @PipeNumber matches "12" and "120A", while "12" with no wildcard
			' acts as equality.
			For Each prmParam In aspParams
				' The name must start with '@' because it is the SQL placeholder, and with the '@'
				' trimmed it is also the column name. So "@PipeNumber" yields "[PipeNumber] LIKE
				' @PipeNumber", and a name that is not a column of PileInstallationRecord fails at
				' the server.
				If (Not prmParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
				End If
				' Assume that Filter params are for LIKE selection; for = selection, add WHERE and AND clauses by hand.
				If TypeOf prmParam.Value Is String Then
					' Assume that any String column might contain wildcard characters
					strWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] LIKE " & prmParam.ParameterName)
				Else
					' Assume that any non-String column does not contain wildcard characters
					strWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] = " & prmParam.ParameterName)
				End If
			Next

			' With no parameters no WHERE clause is added, and every row in the table is returned.
			If strWheres.Count > 0 Then
				strSql.Append(" WHERE " & String.Join(" AND ", strWheres.ToArray()))
			End If

			' Fill opens scConnection if it is closed and closes it again afterwards. An already
			' open connection is left open, so the caller owns the connection's lifetime.
			Using cmdToExecute As SqlCommand = New SqlCommand(strSql.ToString(), scConnection)
				' AddRange attaches the caller's own SqlParameter objects. A parameter that
				' already belongs to another command's collection makes this call throw, so
				' callers pass fresh parameter objects on each call.
				cmdToExecute.Parameters.AddRange(aspParams)

				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					' The cast picks the DataTable overload of Fill, so rows go straight into the
					' typed table.
					Dim dtReturn As New clsDBPileInstallationRecord.clsDtPileInstallationRecord()
					' Fill the DataSet.
					daToExecute.Fill(dtReturn)
					Return dtReturn
				End Using
			End Using
		Catch exc As System.Threading.ThreadAbortException
			' DO NOT report this
			Throw
		Catch exc As Exception
			' The '@' check above throws inside this Try, so its exception lands here and is
			' wrapped again. Apart from thread aborts, which are rethrown as they are, callers
			' always get an ApplicationException with the original error as InnerException.
			Throw New ApplicationException("clsDBPileInstallationRecord.GetDataTable: Error retrieving data from table ""PileInstallationRecord"": " & exc.Message, exc)
		End Try
	End Function

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' 		Returns a Typed DataTable with records from the table PileInstallationRecord
	''' 		Filters on all columns with type LIKE
	''' </summary>
	''' <param name="strOrderBy">
	''' 		String corresponding to an ORDER clause (such as "LastName ASC, FirstName DESC")
	''' 		to sort the DataTable.
	''' </param>
	''' <param name="scConnection">
	''' 		An SqlConnection already pointing to the MDF.
	''' </param>
	''' <param name="aspParams">
	''' 		SqlParameter objects for filtering the selection. The conditions checked are ANDed.
	''' 		Use SqlColumnParameters or create SqlParameter objects.
	''' </param>
	''' <returns>
	''' 		All records and columns from PileInstallationRecord table.
	''' </returns>
	''' -----------------------------------------------------------------------------
	Public Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
	 ByVal ParamArray aspParams As SqlParameter()) As clsDBPileInstallationRecord.clsDtPileInstallationRecord
		Try
			Dim strSql As New System.Text.StringBuilder
			Dim strWheres As New System.Collections.Generic.List(Of String)
			strSql.Append("SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive]")
			strSql.Append(" FROM [PileInstallationRecord]")

			Dim prmParam As SqlParameter
			' String values use LIKE and all other values use =, exactly as in GetDataTableLike.
			For Each prmParam In aspParams
				' Same naming rule as in GetDataTableLike: the trimmed parameter name must be an
				' existing column.
				If (Not prmParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
				End If
				' Assume that Filter params are for LIKE selection; for = selection, add WHERE and AND clauses by hand.
				If TypeOf prmParam.Value Is String Then
					' Assume that any String column might contain wildcard characters
					strWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] LIKE " & prmParam.ParameterName)
				Else
					' Assume that any non-String column does not contain wildcard characters
					strWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] = " & prmParam.ParameterName)
				End If
			Next

			If strWheres.Count > 0 Then
				strSql.Append(" WHERE " & String.Join(" AND ", strWheres.ToArray()))
			End If

			' strOrderBy is appended verbatim and must come after the WHERE clause. It must be a
			' valid ORDER BY list, such as "PileNumber ASC". An empty string or Nothing leaves a
			' bare ORDER BY that the server rejects, and that surfaces as an ApplicationException.
			strSql.Append(" ORDER BY " & strOrderBy)

			Using cmdToExecute As SqlCommand = New SqlCommand(strSql.ToString(), scConnection)
				cmdToExecute.Parameters.AddRange(aspParams)

				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					Dim dtReturn As New clsDBPileInstallationRecord.clsDtPileInstallationRecord()
					' Fill the DataSet.
					daToExecute.Fill(dtReturn)
					Return dtReturn
				End Using
			End Using
		Catch exc As System.Threading.ThreadAbortException
			' DO NOT report this
			Throw
		Catch exc As Exception
			Throw New ApplicationException("clsDBPileInstallationRecord.GetDataTable: Error retrieving data from table ""PileInstallationRecord"": " & exc.Message, exc)
		End Try
	End Function

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' 		Returns a Typed DataTable with records from the table PileInstallationRecord
	''' </summary>
	''' <param name="scConnection">
	''' 		An SqlConnection already pointing to the MDF.
	''' </param>
	''' <returns>
	''' 		All records and columns from PileInstallationRecord table.
	''' </returns>
	''' -----------------------------------------------------------------------------
	Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidPipeRecordID As Guid) As clsDBPileInstallationRecord.clsDtPileInstallationRecord
		Try
			' The filter is on PipeRecordID only. An ID with no matching row gives an empty typed
			' table, not an error.
			Dim strSql As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord] WHERE [PipeRecordID] = @PipeRecordID"
			Using cmdToExecute As SqlCommand = New SqlCommand(strSql, scConnection)
				' AddWithValue infers uniqueidentifier from the Guid, so this is an exact key
				' match and never a LIKE.
				cmdToExecute.Parameters.AddWithValue("@PipeRecordID", guidPipeRecordID)
				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					Dim dtReturn As New clsDBPileInstallationRecord.clsDtPileInstallationRecord()
					' Fill the DataSet.
					daToExecute.Fill(dtReturn)
					Return dtReturn
				End Using
			End Using
		Catch exc As System.Threading.ThreadAbortException
			' DO NOT report this
			Throw
		Catch exc As Exception
			Throw New ApplicationException("clsDBPileInstallationRecord.GetDataTable: Error retrieving data from table ""PileInstallationRecord"": " & exc.Message, exc)
		End Try
	End Function
	''' -----------------------------------------------------------------------------
	''' <summary>
	''' 		Returns a Typed DataTable with records from the table PileInstallationRecord
	''' </summary>
	''' <param name="strOrderBy">
	''' 		String corresponding to an ORDER clause (such as "LastName ASC, FirstName DESC")
	''' 		to sort the DataTable.
	''' </param>
	''' <param name="scConnection">
	''' 		An SqlConnection already pointing to the MDF.
	''' </param>
	''' <returns>
	''' 		All records and columns from PileInstallationRecord table.
	''' </returns>
	''' -----------------------------------------------------------------------------
	Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidPipeRecordID As Guid) As clsDBPileInstallationRecord.clsDtPileInstallationRecord
		Try
			' strOrderBy is appended after the ID filter, so the same rule applies as for the
			' other sorted methods: it must be a valid ORDER BY list and must not be empty.
			Dim strSql As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord] WHERE [PipeRecordID] = @PipeRecordID ORDER BY " & strOrderBy
			Using cmdToExecute As SqlCommand = New SqlCommand(strSql, scConnection)
				cmdToExecute.Parameters.AddWithValue("@PipeRecordID", guidPipeRecordID)
				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					Dim dtReturn As New clsDBPileInstallationRecord.clsDtPileInstallationRecord()
					' Fill the DataSet.
					daToExecute.Fill(dtReturn)
					Return dtReturn
				End Using
			End Using
		Catch exc As System.Threading.ThreadAbortException
			' DO NOT report this
			Throw
		Catch exc As Exception
			Throw New ApplicationException("clsDBPileInstallationRecord.GetDataTable: Error retrieving data from table ""PileInstallationRecord"": " & exc.Message, exc)
		End Try
	End Function


	''' -----------------------------------------------------------------------------
	''' <summary>
	''' 		Returns a Strongly Typed DataSet with records from the table PileInstallationRecord
	''' </summary>
	''' <param name="scConnection">
	''' 		An SqlConnection already pointing to the MDF.
	''' </param>
	''' <returns>
	''' 		All records and columns from PileInstallationRecord table.
	''' </returns>
	''' -----------------------------------------------------------------------------
	Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsPileInstallationRecord
		Try
			' There is no filter, so every row in the table is read into memory in one Fill.
			Dim strSql As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord]"
			Using cmdToExecute As SqlCommand = New SqlCommand(strSql, scConnection)
				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					' Filling under the name "PileInstallationRecord" targets the typed table of
					' that name inside the DataSet. Any other name would make Fill add a separate
					' untyped table instead.
					Dim dsReturn As New clsDsPileInstallationRecord()
					' Fill the DataSet.
					daToExecute.Fill(dsReturn, "PileInstallationRecord")
					Return dsReturn
				End Using
			End Using
		Catch exc As System.Threading.ThreadAbortException
			' DO NOT report this
			Throw
		Catch exc As Exception
			Throw New ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord"": " & exc.Message, exc)
		End Try
	End Function
	''' -----------------------------------------------------------------------------
	''' <summary>
	''' 		Returns a Strongly Typed DataSet with records from the table PileInstallationRecord
	''' </summary>
	''' <param name="strOrderBy">
	''' 		String corresponding to an ORDER clause (such as "LastName ASC, FirstName DESC")
	''' 		to sort the DataSet.
	''' </param>
	''' <param name="scConnection">
	''' 		An SqlConnection already pointing to the MDF.
	''' </param>
	''' <returns>
	''' 		All records and columns from PileInstallationRecord table.
	''' </returns>
	''' -----------------------------------------------------------------------------
	Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsPileInstallationRecord
		Try
			' There is no WHERE clause, so strOrderBy follows FROM directly. It must be a valid
			' ORDER BY list, because an empty value leaves a bare ORDER BY that the server
			' rejects.
			Dim strSql As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord] ORDER BY " & strOrderBy
			Using cmdToExecute As SqlCommand = New SqlCommand(strSql, scConnection)
				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					Dim dsReturn As New clsDsPileInstallationRecord()
					' Fill the DataSet.
					daToExecute.Fill(dsReturn, "PileInstallationRecord")
					Return dsReturn
				End Using
			End Using
		Catch exc As System.Threading.ThreadAbortException
			' DO NOT report this
			Throw
		Catch exc As Exception
			Throw New ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord"": " & exc.Message, exc)
		End Try
	End Function

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' 		Returns a Strongly Typed DataSet with records from the table PileInstallationRecord
	''' </summary>
	''' <param name="scConnection">
	''' 		An SqlConnection already pointing to the MDF.
	''' </param>
	''' <param name="aspParams">
	''' 		SqlParameter objects for filtering the selection. The conditions checked are ANDed.
	''' 		Use SqlColumnParameters or create SqlParameter objects.
	''' </param>
	''' <returns>
	''' 		All records and columns from PileInstallationRecord table.
	''' </returns>
	''' -----------------------------------------------------------------------------
	Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
	 ByVal ParamArray aspParams As SqlParameter()) As clsDsPileInstallationRecord
		Try
			Dim strSql As New System.Text.StringBuilder
			Dim strWheres As New System.Collections.Generic.List(Of String)
			strSql.Append("SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive]")
			strSql.Append(" FROM [PileInstallationRecord]")

			Dim prmParam As SqlParameter
			' With no parameters no WHERE clause is added, and all rows are returned.
			For Each prmParam In aspParams
				If (Not prmParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
				End If
				' Every condition here uses =, even for String values, so % and _ in a value are
				' compared literally rather than as wildcards.
				strWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] = " & prmParam.ParameterName)
			Next

			If strWheres.Count > 0 Then
				strSql.Append(" WHERE " & String.Join(" AND ", strWheres.ToArray()))
			End If

			Using cmdToExecute As SqlCommand = New SqlCommand(strSql.ToString(), scConnection)
				cmdToExecute.Parameters.AddRange(aspParams)

				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					' The DataSet is filled under the typed table's own name, so the rows land in
					' that table rather than in a new one.
					Dim dsReturn As New clsDsPileInstallationRecord()
					' Fill the DataSet.
					daToExecute.Fill(dsReturn, "PileInstallationRecord")
					Return dsReturn
				End Using
			End Using
		Catch exc As System.Threading.ThreadAbortException
			' DO NOT report this
			Throw
		Catch exc As Exception
			Throw New ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord"": " & exc.Message, exc)
		End Try
	End Function
	''' -----------------------------------------------------------------------------
	''' <summary>
	''' 		Returns a Strongly Typed DataSet with records from the table PileInstallationRecord
	''' </summary>
	''' <param name="strOrderBy">
	''' 		String corresponding to an ORDER clause (such as "LastName ASC, FirstName DESC")
	''' 		to sort the DataSet.
	''' </param>
	''' <param name="scConnection">
	''' 		An SqlConnection already pointing to the MDF.
	''' </param>
	''' <param name="aspParams">
	''' 		SqlParameter objects for filtering the selection. The conditions checked are ANDed.
	''' 		Use SqlColumnParameters or create SqlParameter objects.
	''' </param>
	''' <returns>
	''' 		All records and columns from PileInstallationRecord table.
	''' </returns>
	''' -----------------------------------------------------------------------------
	Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
	 ByVal ParamArray aspParams As SqlParameter()) As clsDsPileInstallationRecord
		Try
			Dim strSql As New System.Text.StringBuilder
			Dim strWheres As New System.Collections.Generic.List(Of String)
			strSql.Append("SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive]")
			strSql.Append(" FROM [PileInstallationRecord]")

			Dim prmParam As SqlParameter
			For Each prmParam In aspParams
				If (Not prmParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
				End If
				' Equality only, so wildcard characters in String values are matched literally.
				strWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] = " & prmParam.ParameterName)
			Next

			If strWheres.Count > 0 Then
				strSql.Append(" WHERE " & String.Join(" AND ", strWheres.ToArray()))
			End If

			' The sort clause is appended after the WHERE clause; strOrderBy must be non-empty
			' valid ORDER BY text.
			strSql.Append(" ORDER BY " & strOrderBy)

			Using cmdToExecute As SqlCommand = New SqlCommand(strSql.ToString(), scConnection)
				cmdToExecute.Parameters.AddRange(aspParams)

				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					Dim dsReturn As New clsDsPileInstallationRecord()
					' Fill the DataSet.
					daToExecute.Fill(dsReturn, "PileInstallationRecord")
					Return dsReturn
				End Using
			End Using
		Catch exc As System.Threading.ThreadAbortException
			' DO NOT report this
			Throw
		Catch exc As Exception
			Throw New ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord"": " & exc.Message, exc)
		End Try
	End Function

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' 		Returns a Strongly Typed DataSet with records from the table PileInstallationRecord
	''' 		Filters on all columns with type LIKE
	''' </summary>
	''' <param name="scConnection">
	''' 		An SqlConnection already pointing to the MDF.
	''' </param>
	''' <param name="aspParams">
	''' 		SqlParameter objects for filtering the selection. The conditions checked are ANDed.
	''' 		Use SqlColumnParameters or create SqlParameter objects.
	''' </param>
	''' <returns>
	''' 		All records and columns from PileInstallationRecord table.
	''' </returns>
	''' -----------------------------------------------------------------------------
	Public Overloads Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
	 ByVal ParamArray aspParams As SqlParameter()) As clsDsPileInstallationRecord
		Try
			Dim strSql As New System.Text.StringBuilder
			Dim strWheres As New System.Collections.Generic.List(Of String)
			strSql.Append("SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive]")
			strSql.Append(" FROM [PileInstallationRecord]")

			Dim prmParam As SqlParameter
			' String values use LIKE and all other values use =; Nothing and DBNull fall into the
			' = branch.
			For Each prmParam In aspParams
				If (Not prmParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
				End If
				' Assume that Filter params are for LIKE selection; for = selection, add WHERE and AND clauses by hand.
				If TypeOf prmParam.Value Is String Then
					' Assume that any String column might contain wildcard characters
					strWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] LIKE " & prmParam.ParameterName)
				Else
					' Assume that any non-String column does not contain wildcard characters
					strWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] = " & prmParam.ParameterName)
				End If
			Next

			If strWheres.Count > 0 Then
				strSql.Append(" WHERE " & String.Join(" AND ", strWheres.ToArray()))
			End If

			Using cmdToExecute As SqlCommand = New SqlCommand(strSql.ToString(), scConnection)
				cmdToExecute.Parameters.AddRange(aspParams)

				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					Dim dsReturn As New clsDsPileInstallationRecord()
					' Fill the DataSet.
					daToExecute.Fill(dsReturn, "PileInstallationRecord")
					Return dsReturn
				End Using
			End Using
		Catch exc As System.Threading.ThreadAbortException
			' DO NOT report this
			Throw
		Catch exc As Exception
			Throw New ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord"": " & exc.Message, exc)
		End Try
	End Function

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' 		Returns a Strongly Typed DataSet with records from the table PileInstallationRecord
	''' 		Filters on all columns with type LIKE
	''' </summary>
	''' <param name="strOrderBy">
	''' 		String corresponding to an ORDER clause (such as "LastName ASC, FirstName DESC")
	''' 		to sort the DataSet.
	''' </param>
	''' <param name="scConnection">
	''' 		An SqlConnection already pointing to the MDF.
	''' </param>
	''' <param name="aspParams">
	''' 		SqlParameter objects for filtering the selection. The conditions checked are ANDed.
	''' 		Use SqlColumnParameters or create SqlParameter objects.
	''' </param>
	''' <returns>
	''' 		All records and columns from PileInstallationRecord table.
	''' </returns>
	''' -----------------------------------------------------------------------------
	Public Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
	 ByVal ParamArray aspParams As SqlParameter()) As clsDsPileInstallationRecord
		Try
			Dim strSql As New System.Text.StringBuilder
			Dim strWheres As New System.Collections.Generic.List(Of String)
			strSql.Append("SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive]")
			strSql.Append(" FROM [PileInstallationRecord]")

			Dim prmParam As SqlParameter
			For Each prmParam In aspParams
				If (Not prmParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
				End If
				' Assume that Filter params are for LIKE selection; for = selection, add WHERE and AND clauses by hand.
				If TypeOf prmParam.Value Is String Then
					' Assume that any String column might contain wildcard characters
					strWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] LIKE " & prmParam.ParameterName)
				Else
					' Assume that any non-String column does not contain wildcard characters
					strWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] = " & prmParam.ParameterName)
				End If
			Next

			If strWheres.Count > 0 Then
				strSql.Append(" WHERE " & String.Join(" AND ", strWheres.ToArray()))
			End If

			' The sort clause must follow the WHERE clause; strOrderBy must be non-empty valid
			' ORDER BY text.
			strSql.Append(" ORDER BY " & strOrderBy)

			Using cmdToExecute As SqlCommand = New SqlCommand(strSql.ToString(), scConnection)
				cmdToExecute.Parameters.AddRange(aspParams)

				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					Dim dsReturn As New clsDsPileInstallationRecord()
					' Fill the DataSet.
					daToExecute.Fill(dsReturn, "PileInstallationRecord")
					Return dsReturn
				End Using
			End Using
		Catch exc As System.Threading.ThreadAbortException
			' DO NOT report this
			Throw
		Catch exc As Exception
			Throw New ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord"": " & exc.Message, exc)
		End Try
	End Function

#End Region

End Class

' Reads and deletes rows of the PipeTransaction table through ADO.NET SqlClient commands, and runs
' lookups that join StoreLocation details or filter by pipe, consignment, type and date. The
' filtered selects build a WHERE clause from caller-supplied SqlParameters, taking each column
' name from the parameter name minus its '@'. They then add those same parameter objects to the
' command, so values are sent as parameters rather than placed in the SQL text. Methods given a
' connection (and transaction) use it as they find it and leave opening, committing and closing to
' the caller. Methods without one open their own connection from g_strConnectionString and dispose
' it before returning. Failures are rethrown as ApplicationException with the original kept as
' InnerException, and the select and delete methods let ThreadAbortException through unchanged.
Partial Friend NotInheritable Class clsDBPipeTransaction

#Region "  Methods  "
#Region "      Select      "
	''' <summary>
	'''  Gets a populated dataset.
	''' </summary>
	''' <returns>clsDsPipeTransaction</returns>
	''' <remarks>
	'''  Select all records from the database corresponding to the table "PipeTransaction".
	'''  Each parameter in 'aspParams' must be of the format: "@ColumnName", Value
	''' </remarks>
	Public Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDsPipeTransaction
		Try
			' One condition string is collected per parameter, and the conditions are joined with
			' AND further down.
			Dim arlParams As New List(Of String)
			Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
			Dim param As SqlClient.SqlParameter
			For Each param In aspParams
				' The '@' is required because the column name comes from trimming it off, so
				' "@PipeNumber" becomes [PipeNumber]. Trim removes '@' from both ends of the name.
				If Not param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				' String values are compared with LIKE so the caller can pass wildcards. For
				' example, "PN%" on "@PipeNumber" gives "[PipeNumber] LIKE @PipeNumber". Values of
				' other types, such as Guid or Date, use equality.
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next	' param
			' With "@ConnoteNo" (a string) and "@UserID" (a Guid), the text becomes "... FROM
			' [PipeTransaction] WHERE [ConnoteNo] LIKE @ConnoteNo AND [UserID] = @UserID". With no
			' parameters, every row is selected.
			If arlParams.Count > 0 Then strSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			' Only column names with an optional ASC or DESC, separated by commas, may appear in the
			' sort text, because it is joined into the SQL rather than passed as a parameter. For
			' example "[TransactionDate] DESC, PipeNumber" passes, while any quote, semicolon,
			' dash or parenthesis is rejected before the query is built.
			If Not Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
			' Nothing is treated as an empty string. A blank sort adds no ORDER BY, which leaves
			' row order to the server.
			If If(strOrderBy, "").Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

			' The connection is neither opened nor closed here. Fill opens a closed connection and
			' closes it again, but a transaction only exists on an open connection, so a caller
			' passing one must have it open.
			Using scmdSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
				' A SqlParameter can belong to only one parameter collection at a time. Each call
				' therefore needs parameter instances that have not already been added to another
				' command.
				scmdSelect.Parameters.AddRange(aspParams)

				Using sdaTableAdapter As New SqlClient.SqlDataAdapter(scmdSelect)
					Dim dsDataSet As New clsDsPipeTransaction
					' Results go into the typed dataset's "PipeTransaction" table. When nothing
					' matches, that table is empty rather than the dataset being Nothing.
					sdaTableAdapter.Fill(dsDataSet, "PipeTransaction")
					Return dsDataSet
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			' A thread abort is rethrown as it is, so it is not turned into an
			' ApplicationException.
			Throw

		Catch ex As System.Exception
        ' The message is prefixed with a method label and the table name, while the original
        ' exception stays available as InnerException.
        Throw New System.ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
		End Try
	End Function
	''' <summary>
	'''  Gets a populated dataset.
	''' </summary>
	''' <returns>clsDsPipeTransaction</returns>
	''' <remarks>
	'''  Selects the record from the table "PipeTransaction" with the given PipeTransactionID.
	''' </remarks>
	Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidPipeTransactionID As Guid) As clsDsPipeTransaction
		Try
			' Only rows whose PipeTransactionID equals the given Guid are returned; when none
			' matches, the table is empty.
			Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"
			Using scmdSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

				' AddWithValue infers the SQL type from the Guid argument, which maps to
				' uniqueidentifier.
				scmdSelect.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)

				Using sdaTableAdapter As New SqlClient.SqlDataAdapter(scmdSelect)
					Dim dsDataSet As New clsDsPipeTransaction
					sdaTableAdapter.Fill(dsDataSet, "PipeTransaction")
					Return dsDataSet
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
        Throw New System.ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	'''  Gets a populated dataset.
	''' </summary>
	''' <returns>clsDsPipeTransaction</returns>
	''' <remarks>
	'''  Selects the record from the table "PipeTransaction" with the given PipeTransactionID.
	''' </remarks>
	Public Overloads Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidPipeTransactionID As Guid) As clsDsPipeTransaction
		Try
			' The query and steps match GetDataSet for a single ID; only the label in the error
			' message differs.
			Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"
			Using scmdSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

				scmdSelect.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)

				Using sdaTableAdapter As New SqlClient.SqlDataAdapter(scmdSelect)
					Dim dsDataSet As New clsDsPipeTransaction
					sdaTableAdapter.Fill(dsDataSet, "PipeTransaction")
					Return dsDataSet
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
        Throw New System.ApplicationException("clsDBPipeTransaction.GetRecord: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
		End Try
	End Function

    ''' <summary>
    '''  Gets a populated dataset.
    ''' </summary>
    ''' <returns>clsDsPipeTransaction</returns>
    ''' <remarks>
    '''  Select all records from the database corresponding to the table "PipeTransaction".
    '''  Each parameter in 'aspParams' must be of the format: "@ColumnName", Value
    ''' </remarks>
    Public Overloads Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDsPipeTransaction
        Try
            Dim arlParams As New List(Of String)
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            Dim param As SqlClient.SqlParameter
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ' Every parameter is matched with equality here, whatever its type. A string such
                ' as "PN%" is therefore compared literally, unlike in GetRecordLike and
                ' GetDataSetLikeSort.
                arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
            Next    ' param
            If arlParams.Count > 0 Then strSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")

            Using scmdSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scmdSelect.Parameters.AddRange(aspParams)

                Using sdaTableAdapter As New SqlClient.SqlDataAdapter(scmdSelect)
                    Dim dsDataSet As New clsDsPipeTransaction
                    sdaTableAdapter.Fill(dsDataSet, "PipeTransaction")
                    Return dsDataSet
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As System.Exception
        Throw New System.ApplicationException("clsDBPipeTransaction.GetRecord: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    '''  Gets a populated dataset.
    ''' </summary>
    ''' <returns>clsDsPipeTransaction</returns>
    ''' <remarks>
    '''  Select all records from the database corresponding to the table "PipeTransaction".
    '''  Each parameter in 'aspParams' must be of the format: "@ColumnName", Value
    ''' </remarks>
    Public Overloads Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDsPipeTransaction
        Try
            Dim arlParams As New List(Of String)
            ' Builds the same filter as GetDataSetLikeSort, but with no ORDER BY step.
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            Dim param As SqlClient.SqlParameter
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ' A string value becomes a LIKE condition and any other value an equality
                ' condition, as in GetDataSetLikeSort.
                If TypeOf param.Value Is String Then
                    arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                Else
                    arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next    ' param
            ' With no parameters the WHERE clause is left off and the whole table is returned.
            If arlParams.Count > 0 Then strSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")

            Using scmdSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scmdSelect.Parameters.AddRange(aspParams)

                Using sdaTableAdapter As New SqlClient.SqlDataAdapter(scmdSelect)
                    Dim dsDataSet As New clsDsPipeTransaction
                    sdaTableAdapter.Fill(dsDataSet, "PipeTransaction")
                    Return dsDataSet
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As System.Exception
        Throw New System.ApplicationException("clsDBPipeTransaction.GetRecord: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "      Delete      "
	''' <summary>
	'''  Deletes a single record from the database.
	''' </summary>
	''' <remarks>
	'''  Deletes a single record from the database, which corresponds to the passed parameters.
	''' </remarks>
	Public Overloads Shared Sub Delete(ByVal guidPipeTransactionID As Guid)
		Try
			Dim cmdCmd As SqlClient.SqlCommand
			Dim strSQL As String = "DELETE FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"
			' This overload uses its own connection and no transaction, so the delete is committed
			' as soon as it runs and is not part of any caller's transaction.
			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
				scConnection.Open()
				cmdCmd = New SqlClient.SqlCommand(strSQL, scConnection)
				Using cmdCmd
					cmdCmd.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
					' The affected-row count is discarded, so deleting an ID that does not exist
					' finishes without error.
					cmdCmd.ExecuteNonQuery()
				End Using
				' Close is called explicitly, and the Using block disposes the connection in any
				' case, including when an exception is thrown.
				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
        Throw New System.ApplicationException("clsDBPipeTransaction.Delete: Error deleting data from table ""PipeTransaction"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	'''  Deletes a single record from the database.
	''' </summary>
	''' <remarks>
	'''  Deletes a single record from the database, which corresponds to the passed parameters.
	''' </remarks>
	Public Overloads Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal guidPipeTransactionID As Guid)
		Try
			Dim strSQL As String = "DELETE FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"
			' The command runs on the caller's connection, which must already be open for
			' ExecuteNonQuery. If a transaction has been begun on that connection, SqlClient
			' refuses a command whose Transaction is not set, and the overload that takes the
			' transaction is needed instead.
			Using cmdCmd As New SqlClient.SqlCommand(strSQL, scConnection)
				cmdCmd.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
				cmdCmd.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
        Throw New System.ApplicationException("clsDBPipeTransaction.Delete: Error deleting data from table ""PipeTransaction"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	'''  Deletes a single record from the database.
	''' </summary>
	''' <remarks>
	'''  Deletes a single record from the database, which corresponds to the passed parameters.
	''' </remarks>
	Public Overloads Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidPipeTransactionID As Guid)
		Try
			Dim strSQL As String = "DELETE FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"
			' The delete joins the caller's transaction. It becomes permanent only when the caller
			' commits, and a rollback restores the row.
			Using cmdCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
				cmdCmd.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
				cmdCmd.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
        Throw New System.ApplicationException("clsDBPipeTransaction.Delete: Error deleting data from table ""PipeTransaction"": " & ex.Message, ex)
		End Try
	End Sub
#End Region
#End Region

#Region "      Retrieving Data      "
	Friend Shared Function GetStoreLocationInfo(ByVal strDeliveryNo As String, ByVal guidSourceLocation As Guid) As DataTable
		Try
			Dim arlParams As New List(Of String)
			' OUTER APPLY keeps the movement when a store location is missing, and
			' the From or To columns then come back as DBNull. One row is returned per matching
			' movement, oldest first.
			Dim strSQL As String = "SELECT SrcLocation.StoreName as [FromLocation], " & _
			 "SrcLocation.Address as [FromAddress], " & _
			 "SrcLocation.State as [FromState], " & _
			 "SrcLocation.PostCode as [FromPostCode], " & _
			 "SrcLocation.Country as [FromCountry], " & _
			 "SrcLocation.Phone as [FromPhone] , " & _
			 "DestLocation.StoreName as [ToLocation], " & _
			 "DestLocation.Address as [ToAddress], " & _
			 "DestLocation.State as [ToState], " & _
			 "DestLocation.PostCode as [ToPostCode], " & _
			 "DestLocation.Country as [ToCountry], " & _
			 "DestLocation.Phone as [ToPhone]  " & _
			 "FROM [PipeTransaction] as pt  " & _
			 "OUTER APPLY (select StoreName, Address, State, PostCode, Country, Phone from StoreLocation where LocationID =pt.SourceLocationID) as SrcLocation  " & _
			 "OUTER APPLY (select StoreName, Address, State, PostCode, Country, Phone from StoreLocation where LocationID =pt.DestinationLocationID) as DestLocation " & _
			 "WHERE pt.SourceLocationID = @SourceLocationID AND pt.[ConnoteNo] = @ConnoteNo " & _
			 "ORDER BY pt.TransactionDate ASC"

			' Opens a private connection for the lookup, independent of any transaction the caller
			' holds.
			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using cmdCmd As New SqlClient.SqlCommand(strSQL, scConnection)
					cmdCmd.Parameters.Add(New SqlClient.SqlParameter("@SourceLocationID", guidSourceLocation))
					' The delivery number is matched by equality against ConnoteNo, together with
					' the source location.
					cmdCmd.Parameters.Add(New SqlClient.SqlParameter("@ConnoteNo", strDeliveryNo))

					Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdCmd)
						Dim dt As New DataTable("PipeTransaction")
						sdaDataAdapter.Fill(dt)
						' Returning inside the Using blocks disposes the adapter, command and
						' connection before the table reaches the caller.
						Return dt
					End Using
				End Using
				scConnection.Close()
			End Using

		Catch ex As System.Exception
        ' This catch wraps every exception, including a thread abort, in an ApplicationException.
        Throw New System.ApplicationException("clsDBPipeTransaction.GetPipeTrackingDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Same lookup as the two-argument overload, with the destination location added as a further
	''' filter.
	''' </summary>
	Friend Shared Function GetStoreLocationInfo(ByVal strDeliveryNo As String, ByVal guidSourceLocation As Guid, ByVal guidDestinationLocation As Guid) As DataTable
		Try
			Dim arlParams As New List(Of String)
			' If two StoreLocation rows share a LocationID, OUTER APPLY yields one output row per
			' combination, so a single movement can appear more than once. A movement with no
			' matching store still appears, with DBNull in the From or To columns.
			Dim strSQL As String = "SELECT SrcLocation.StoreName as [FromLocation], " & _
			 "SrcLocation.Address as [FromAddress], " & _
			 "SrcLocation.State as [FromState], " & _
			 "SrcLocation.PostCode as [FromPostCode], " & _
			 "SrcLocation.Country as [FromCountry], " & _
			 "SrcLocation.Phone as [FromPhone] , " & _
			 "DestLocation.StoreName as [ToLocation], " & _
			 "DestLocation.Address as [ToAddress], " & _
			 "DestLocation.State as [ToState], " & _
			 "DestLocation.PostCode as [ToPostCode], " & _
			 "DestLocation.Country as [ToCountry], " & _
			 "DestLocation.Phone as [ToPhone]  " & _
			 "FROM [PipeTransaction] as pt  " & _
			 "OUTER APPLY (select StoreName, Address, State, PostCode, Country, Phone from StoreLocation where LocationID =pt.SourceLocationID) as SrcLocation  " & _
			 "OUTER APPLY (select StoreName, Address, State, PostCode, Country, Phone from StoreLocation where LocationID =pt.DestinationLocationID) as DestLocation " & _
			 "WHERE pt.SourceLocationID = @SourceLocationID AND pt.DestinationLocationID = @DestinationLocationID AND pt.[ConnoteNo] = @ConnoteNo " & _
			 "ORDER BY pt.TransactionDate ASC"

			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using cmdCmd As New SqlClient.SqlCommand(strSQL, scConnection)
					cmdCmd.Parameters.Add(New SqlClient.SqlParameter("@SourceLocationID", guidSourceLocation))
					' All three filters must match. A movement with the right consignment and
					' source but a different destination is left out.
					cmdCmd.Parameters.Add(New SqlClient.SqlParameter("@DestinationLocationID", guidDestinationLocation))
					cmdCmd.Parameters.Add(New SqlClient.SqlParameter("@ConnoteNo", strDeliveryNo))

					Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdCmd)
						Dim dt As New DataTable("PipeTransaction")
						sdaDataAdapter.Fill(dt)
						Return dt
					End Using
				End Using
				scConnection.Close()
			End Using

		Catch ex As System.Exception
        ' The message includes the method label and table name, and the original exception is kept
        ' as InnerException.
        Throw New System.ApplicationException("clsDBPipeTransaction.GetStoreLocationInfo: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Returns the full movement history of one pipe, oldest first. The aliases contain spaces,
	''' such as [Trans Date] and [From Location], and code reading the table must use these exact
	''' column names.
	''' </summary>
	Friend Shared Function GetPipeTrackingDataTable(ByVal strPipeNumber As String) As DataTable
		Try
			Dim arlParams As New List(Of String)
			Dim strSQL As String = "SELECT pt.TransactionDate as [Trans Date], " & _
			 "pt.[TransactionType] as [Trans Type], " & _
			 "SrcLocation.StoreName as [From Location], " & _
			 "DestLocation.StoreName as [To Location], " & _
			 "pt.[PipeCondition] as [Pipe Condition], " & _
			 "pt.[TransactionDescription] as [Comment], " & _
			 "pt.[ModeOfFailure] as [ModeOfFailure] " & _
			 " FROM [PipeTransaction] as pt  " & _
			 "OUTER APPLY (select StoreName from StoreLocation where LocationID =pt.SourceLocationID) as SrcLocation  " & _
			 "OUTER APPLY (select StoreName from StoreLocation where LocationID =pt.DestinationLocationID) as DestLocation " & _
			 "WHERE pt.PipeNumber = @PipeNumber " & _
			 "ORDER BY pt.TransactionDate ASC"

			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using cmdCmd As New SqlClient.SqlCommand(strSQL, scConnection)
					' The pipe number is matched exactly; wildcard characters in it are not
					' treated as patterns because the comparison is equality.
					cmdCmd.Parameters.Add(New SqlClient.SqlParameter("@PipeNumber", strPipeNumber))

					Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdCmd)
						Dim dt As New DataTable("PipeTransaction")
						sdaDataAdapter.Fill(dt)
						Return dt
					End Using
				End Using
				scConnection.Close()
			End Using

		Catch ex As System.Exception
        Throw New System.ApplicationException("clsDBPipeTransaction.GetPipeTrackingDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' The location argument is compared with DestinationLocationID, so the result lists
	''' transactions of the given type that arrived at that location.
	''' </summary>
	Friend Shared Function GetPipeTrans(ByVal guidLocation As Guid, ByVal transType As String, ByVal startDate As Date, ByVal endDate As Date) As DataTable
		Try
			' The select list leaves out ModeOfFailure, SyncedUTCDate and LocationID, so the
			' returned table has only the eleven columns named here.
			Dim strSQL As String = "SELECT " & _
			"[PipeTransactionID], " & _
			"[ConnoteNo], " & _
			"[PipeNumber], " & _
			"[TransactionType], " & _
			"[SourceLocationID], " & _
			"[DestinationLocationID], " & _
			"[PipeCondition], " & _
			"[TransactionDescription], " & _
			"[UserID], " & _
			"[TransactionDate], " & _
			"[TransactionUTCDate] " & _
			"FROM [PipeTransaction] " & _
			"Where [TransactionType] = @TransactionType AND [DestinationLocationID] = @DestinationLocationID " & _
			"AND [TransactionDate] BETWEEN @StartDate AND @EndDate"

			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using cmdCmd As New SqlClient.SqlCommand(strSQL, scConnection)
					With cmdCmd
						' The transaction type is compared by equality, so it must match the
						' stored text exactly under the column's collation.
						.Parameters.Add(New SqlClient.SqlParameter("@TransactionType", transType))
						.Parameters.Add(New SqlClient.SqlParameter("@DestinationLocationID", guidLocation))
						.Parameters.Add(New SqlClient.SqlParameter("@StartDate", startDate))
						.Parameters.Add(New SqlClient.SqlParameter("@EndDate", endDate))
					End With

					' No ORDER BY is given, so the order of the returned rows is whatever the
					' server produces.
					Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdCmd)
						Dim dt As New DataTable("PipeTransaction")
						sdaDataAdapter.Fill(dt)
						Return dt
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch ex As System.Exception
        ' Any failure, including a thread abort, comes back as an ApplicationException with the
        ' cause kept as InnerException.
        Throw New System.ApplicationException("clsDBPipeTransaction.GetPipeByTransType: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
		End Try
	End Function
#End Region
End Class

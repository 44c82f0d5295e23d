Partial Friend NotInheritable Class clsDBPileReStrike

#Region " Public GetDataRow Methods "

    ''' --------------------------------------------------------------------
    ''' <summary>
	''' Returns data for first DataRow of "PileReStrike" table, returns NTR if table is NTR.
	''' </summary>
    ''' --------------------------------------------------------------------
	Public Shared Function GetDataRow() As clsDrPileReStrike

		Dim drPileReStrike As clsDrPileReStrike = Nothing

		Try

			' Define SQL Statement string with optional parameters.
			Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
			                       "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], " & _
			                       "[IsActive] " & _
                                   "FROM [PileReStrike]"

			' Create new Connection and Command objects.
			Using conPileReStrike As New SqlClient.SqlConnection(g_strConnectionString)

				' Open connection.
				conPileReStrike.Open()

				' Create command object.
				Using cmdPileReStrike As New SqlClient.SqlCommand(strSQL, conPileReStrike)

					' Create DataAdapter & DataTable.
					Using sdaPileReStrike As New SqlClient.SqlDataAdapter(cmdPileReStrike)
					    Using dtPileReStrike As New clsDtPileReStrike

							' Load DataTable.
							sdaPileReStrike.Fill(dtPileReStrike)

							' Check that record exists.
							If dtPileReStrike.Rows.Count > 0 Then
								' Without a WHERE this is an arbitrary row of the whole table,
								' because no ORDER BY fixes which row is first.
								drPileReStrike = DirectCast(dtPileReStrike.Rows(0), clsDrPileReStrike)
							End If

						End Using
					End Using
				End Using

				' Close connection.
				conPileReStrike.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			' The abort is rethrown as is, so it is not reported as a data error wrapped in
			' ApplicationException.
			Throw
		Catch ex As Exception
			' Every other failure is wrapped here, including a failed connection or Fill. The
			' original exception is kept as InnerException.
			Throw New ApplicationException("clsDBPileReStrike.GetDataRow: Error retrieving data " & _
				"from table ""PileReStrike"": " & ex.Message, ex)
		End Try

		' Nothing when the table holds no rows.
		Return drPileReStrike
	End Function

    ''' --------------------------------------------------------------------
    ''' <summary>
    ''' Returns the first matching DataRow of "PileReStrike" table, returns NTR if table is NTR.
    ''' </summary>
    ''' <param name="aspParams">SQL parameters to be used in 
    ''' WHERE clause.</param>
    ''' --------------------------------------------------------------------
    Public Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrPileReStrike

		' The caller's parameter objects are added to this command's collection. ADO.NET rejects a
		' parameter that already belongs to another command's collection, so each call needs new
		' SqlParameter objects.
		Dim drPileReStrike As clsDrPileReStrike = Nothing

		Try

			' Define SQL Statement string with optional parameters.
			Dim liConditions As New List(Of String)
			Dim aspParam As SqlClient.SqlParameter
			Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
			                       "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], " & _
			                       "[IsActive] " & _
                                   "FROM [PileReStrike]"
			For Each aspParam In aspParams
				' This check runs before the connection opens. The Catch below catches the throw
				' and wraps it, so callers see this text after the "Error retrieving data" prefix.
				If aspParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. " _
						& "Parameter: " & aspParam.ParameterName)
				Else
					' The parameter name is also used as the column name, so "@Zone" becomes
					' "[Zone] = @Zone". A name that doesn't match a PileReStrike column makes the
					' query fail on the server.
					liConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & _
						aspParam.ParameterName)
				End If
			Next
			If liConditions.Count > 0 Then
				' With no parameters no WHERE is added and every row qualifies. The conditions are
				' joined with AND, so a row must satisfy all of them.
				strSQL &= " WHERE " & Join(liConditions.ToArray, " AND ")
			End If

			' Create new Connection and Command objects.
			Using conPileReStrike As New SqlClient.SqlConnection(g_strConnectionString)

				' Open connection.
				conPileReStrike.Open()

				' Create command object.
				Using cmdPileReStrike As New SqlClient.SqlCommand(strSQL, conPileReStrike)

					' Add parameters.
					cmdPileReStrike.Parameters.AddRange(aspParams)

					' Create DataAdapter & DataTable.
					Using sdaPileReStrike As New SqlClient.SqlDataAdapter(cmdPileReStrike)

						Using dtPileReStrike As New clsDtPileReStrike

							' Load DataTable.
							sdaPileReStrike.Fill(dtPileReStrike)

							' Check that record exists.
							If dtPileReStrike.Rows.Count > 0 Then
								' There is no ORDER BY, so when several rows match, the server
								' decides which row comes first. The DirectCast works only because
								' clsDtPileReStrike produces clsDrPileReStrike rows.
								drPileReStrike = DirectCast(dtPileReStrike.Rows(0), clsDrPileReStrike)
							End If

						End Using
					End Using
				End Using

				' Close connection.
				conPileReStrike.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBPileReStrike.GetDataRow: Error retrieving data " & _
				"from table ""PileReStrike"": " & ex.Message, ex)
		End Try

		' Nothing when no row meets every condition.
		Return drPileReStrike
	End Function	' GetDataRow(params SqlClient.SqlParameter())

    ''' --------------------------------------------------------------------
    ''' <summary>
    ''' Returns the first matching DataRow of "PileReStrike" table, returns NTR if table is NTR.
    ''' </summary>
    ''' <param name="aspParams">SQL parameters to be used in 
    ''' WHERE clause.</param>
    ''' --------------------------------------------------------------------
    Public Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrPileReStrike

		Dim drPileReStrike As clsDrPileReStrike = Nothing

		Try

			' Define SQL Statement string with optional parameters.
			Dim liConditions As New List(Of String)
			Dim aspParam As SqlClient.SqlParameter
			Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
			                       "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], " & _
			                       "[IsActive] " & _
                                   "FROM [PileReStrike]"
			For Each aspParam In aspParams
				If aspParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. " _
						& "Parameter: " & aspParam.ParameterName)
				ElseIf TypeOf aspParam.Value Is String Then
					' Only String values use LIKE, so the caller puts any T-SQL wildcards (%, _ or
					' [ ]) in the value itself. For example, "A1%" matches every PileNumber
					' starting with A1, while a string with no wildcard matches only that text.
					liConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & _
						aspParam.ParameterName)
				Else
					' Non-string values use "=". This includes DBNull, and under the default
					' ANSI_NULLS setting a comparison with NULL is never true, so that condition
					' selects no rows.
					liConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & _
						aspParam.ParameterName)
				End If
			Next
			If liConditions.Count > 0 Then
				strSQL &= " WHERE " & Join(liConditions.ToArray, " AND ")
			End If

			' Create new Connection and Command objects.
			Using conPileReStrike As New SqlClient.SqlConnection(g_strConnectionString)

				' Open connection.
				conPileReStrike.Open()

				' Create command object.
				Using cmdPileReStrike As New SqlClient.SqlCommand(strSQL, conPileReStrike)

					' Add parameters.
					cmdPileReStrike.Parameters.AddRange(aspParams)

					' Create DataAdapter & DataTable.
					Using sdaPileReStrike As New SqlClient.SqlDataAdapter(cmdPileReStrike)

						Using dtPileReStrike As New clsDtPileReStrike

							' Load DataTable.
							sdaPileReStrike.Fill(dtPileReStrike)

							' Check that record exists.
							If dtPileReStrike.Rows.Count > 0 Then
								drPileReStrike = DirectCast(dtPileReStrike.Rows(0), clsDrPileReStrike)
							End If

						End Using
					End Using
				End Using

				' Close connection.
				conPileReStrike.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBPileReStrike.GetDataRow: Error retrieving data " & _
				"from table ""PileReStrike"": " & ex.Message, ex)
		End Try

		' Nothing when no row meets every condition. The caller must check for Nothing before
		' reading fields.
		Return drPileReStrike
	End Function	' GetDataRowLike(params SqlClient.SqlParameter())

    ''' --------------------------------------------------------------------
    ''' <summary>
    ''' Returns DataRow matching Primary Key for "PileReStrike" table, returns NTR if table is NTR.
    ''' </summary>
    ''' --------------------------------------------------------------------
    Public Shared Function GetDataRow(ByVal guidPileReStrikeID As System.Guid) As clsDrPileReStrike

		' Matches on [PileReStrikeID] only and ignores IsActive.
		Dim drPileReStrike As clsDrPileReStrike = Nothing

		Try

			' Define SQL Statement string with optional parameters.
			Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
			                       "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], " & _
			                       "[IsActive] " & _
                                   "FROM [PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID"

			' Create new Connection and Command objects.
			Using conPileReStrike As New SqlClient.SqlConnection(g_strConnectionString)

				' Open connection.
				conPileReStrike.Open()

				' Create command object.
				Using cmdPileReStrike As New SqlClient.SqlCommand(strSQL, conPileReStrike)

					' Add parameter.
					cmdPileReStrike.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)

					' Create DataAdapter & DataTable.
					Using sdaPileReStrike As New SqlClient.SqlDataAdapter(cmdPileReStrike)
					    Using dtPileReStrike As New clsDtPileReStrike

							' Load DataTable.
							sdaPileReStrike.Fill(dtPileReStrike)

							' Check that record exists.
							If dtPileReStrike.Rows.Count > 0 Then
								drPileReStrike = DirectCast(dtPileReStrike.Rows(0), clsDrPileReStrike)
							End If

						End Using
					End Using
				End Using

				' Close connection.
				conPileReStrike.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBPileReStrike.GetDataRow: Error retrieving data " & _
				"from table ""PileReStrike"": " & ex.Message, ex)
		End Try

		' Nothing when no row has this ID.
		Return drPileReStrike
	End Function	' GetDataRow

#End Region

#Region " Public GetDataTable Methods "

    ''' --------------------------------------------------------------------
    ''' <summary>
    ''' Returns all rows and columns of "PileReStrike" table.
    ''' </summary>
    ''' --------------------------------------------------------------------
    Public Shared Function GetDataTable() As clsDtPileReStrike

		' The whole table is loaded into memory, with no filter and no limit on row count.
		Dim dtPileReStrike As clsDtPileReStrike

		Try

			' Define SQL Statement string with optional parameters.
			Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
			                       "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], " & _
			                       "[IsActive] " & _
                                   "FROM [PileReStrike]"

			' Create new Connection and Command objects.
			Using conPileReStrike As New SqlClient.SqlConnection(g_strConnectionString)

				' Open connection.
				conPileReStrike.Open()

				' Create command object.
				Using cmdPileReStrike As New SqlClient.SqlCommand(strSQL, conPileReStrike)

					' Create DataAdapter & DataTable.
					Using sdaPileReStrike As New SqlClient.SqlDataAdapter(cmdPileReStrike)
						' The new table goes to the caller, who owns it; it is not disposed here.
						dtPileReStrike = New clsDtPileReStrike

						' Load DataTable.
						sdaPileReStrike.Fill(dtPileReStrike)

					End Using
				End Using

				' Close connection.
				conPileReStrike.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data " & _
				"from table ""PileReStrike"": " & ex.Message, ex)
		End Try

		' Returns an empty table, not Nothing, when there are no rows. It cannot be Nothing,
		' because every failure path throws before this line.
		Return dtPileReStrike
	End Function

    ''' --------------------------------------------------------------------
    ''' <summary>
    ''' Returns all rows and columns of "PileReStrike" table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause</param>
    ''' --------------------------------------------------------------------
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtPileReStrike

		' ORDER BY cannot take a SQL parameter, so strOrderBy is passed through CheckOrderBy and
		' then pasted into the SQL text.
		Dim dtPileReStrike As clsDtPileReStrike

		Try

			' Define SQL Statement string with optional parameters.
			Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                   "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], " & _
                                   "[IsActive] " & _
                                   "FROM [PileReStrike] ORDER BY " & CheckOrderBy(strOrderBy)

			' Create new Connection and Command objects.
			Using conPileReStrike As New SqlClient.SqlConnection(g_strConnectionString)

				' Open connection.
				conPileReStrike.Open()

				' Create command object.
				Using cmdPileReStrike As New SqlClient.SqlCommand(strSQL, conPileReStrike)

					' Create DataAdapter & DataTable.
					Using sdaPileReStrike As New SqlClient.SqlDataAdapter(cmdPileReStrike)
						dtPileReStrike = New clsDtPileReStrike

						' Load DataTable.
						sdaPileReStrike.Fill(dtPileReStrike)

					End Using
				End Using

				' Close connection.
				conPileReStrike.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data " & _
				"from table ""PileReStrike"": " & ex.Message, ex)
		End Try

		Return dtPileReStrike
	End Function	' GetDataTableSort

    ''' --------------------------------------------------------------------
    ''' <summary>
    ''' Returns matching rows and columns of "PileReStrike" table.
    ''' </summary>
    ''' <param name="aspParams">SQL parameters to be used in 
    ''' WHERE clause.</param>
    ''' --------------------------------------------------------------------
    Public Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPileReStrike

		' Same filter as the parameter overload of GetDataRow, but returns every matching row. The
		' table is empty when nothing matches.
		Dim dtPileReStrike As clsDtPileReStrike

		Try

			' Define SQL Statement string with optional parameters.
			Dim liConditions As New List(Of String)
			Dim aspParam As SqlClient.SqlParameter
			Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
			                       "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], " & _
			                       "[IsActive] " & _
                                   "FROM [PileReStrike]"
			For Each aspParam In aspParams
				If aspParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. " _
						& "Parameter: " & aspParam.ParameterName)
				Else
					liConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & _
						aspParam.ParameterName)
				End If
			Next
			If liConditions.Count > 0 Then
				strSQL &= " WHERE " & Join(liConditions.ToArray, " AND ")
			End If

			' Create new Connection and Command objects.
			Using conPileReStrike As New SqlClient.SqlConnection(g_strConnectionString)

				' Open connection.
				conPileReStrike.Open()

				' Create command object.
				Using cmdPileReStrike As New SqlClient.SqlCommand(strSQL, conPileReStrike)

					' Add parameters.
					cmdPileReStrike.Parameters.AddRange(aspParams)

					' Create DataAdapter & DataTable.
					Using sdaPileReStrike As New SqlClient.SqlDataAdapter(cmdPileReStrike)
						dtPileReStrike = New clsDtPileReStrike

						' Load DataTable.
						sdaPileReStrike.Fill(dtPileReStrike)

					End Using
				End Using

				' Close connection.
				conPileReStrike.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data " & _
				"from table ""PileReStrike"": " & ex.Message, ex)
		End Try

		Return dtPileReStrike
	End Function	' GetDataTable(params SqlClient.SqlParameter())

    ''' --------------------------------------------------------------------
    ''' <summary>
    ''' Returns matching rows and columns of "PileReStrike" table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause</param>
    ''' <param name="aspParams">SQL parameters to be used in 
    ''' WHERE clause.</param>
    ''' --------------------------------------------------------------------
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPileReStrike

		Dim dtPileReStrike As clsDtPileReStrike

		Try

			' Define SQL Statement string with optional parameters.
			Dim liConditions As New List(Of String)
			Dim aspParam As SqlClient.SqlParameter
			Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                   "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], " & _
                                   "[IsActive] " & _
                                   "FROM [PileReStrike]"
			For Each aspParam In aspParams
				If aspParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. " _
						& "Parameter: " & aspParam.ParameterName)
				Else
					liConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & _
						aspParam.ParameterName)
				End If
			Next
			If liConditions.Count > 0 Then
				strSQL &= " WHERE " & Join(liConditions.ToArray, " AND ")
			End If
			' ORDER BY must follow WHERE in T-SQL, so it is appended only after the conditions.
			strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			' Create new Connection and Command objects.
			Using conPileReStrike As New SqlClient.SqlConnection(g_strConnectionString)

				' Open connection.
				conPileReStrike.Open()

				' Create command object.
				Using cmdPileReStrike As New SqlClient.SqlCommand(strSQL, conPileReStrike)

					' Add parameters.
					cmdPileReStrike.Parameters.AddRange(aspParams)

					' Create DataAdapter & DataTable.
					Using sdaPileReStrike As New SqlClient.SqlDataAdapter(cmdPileReStrike)
						dtPileReStrike = New clsDtPileReStrike

						' Load DataTable.
						sdaPileReStrike.Fill(dtPileReStrike)

					End Using
				End Using

				' Close connection.
				conPileReStrike.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data " & _
				"from table ""PileReStrike"": " & ex.Message, ex)
		End Try

		Return dtPileReStrike
	End Function	' GetDataTableSort(2 params)

    ''' --------------------------------------------------------------------
    ''' <summary>
    ''' Returns matching rows and columns of "PileReStrike" table.
    ''' </summary>
    ''' <param name="aspParams">SQL parameters to be used in 
    ''' WHERE clause.</param>
    ''' --------------------------------------------------------------------
    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPileReStrike

		Dim dtPileReStrike As clsDtPileReStrike

		Try

			' Define SQL Statement string with optional parameters.
			Dim liConditions As New List(Of String)
			Dim aspParam As SqlClient.SqlParameter
			Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
		                           "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], " & _
			                       "[IsActive] " & _
                                   "FROM [PileReStrike]"
			' Mixing types is allowed: a String "@Zone" gives "[Zone] LIKE @Zone" and a Boolean
			' "@IsActive" gives "[IsActive] = @IsActive" in the same WHERE.
			For Each aspParam In aspParams
				If aspParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. " _
						& "Parameter: " & aspParam.ParameterName)
				ElseIf TypeOf aspParam.Value Is String Then
					liConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & _
						aspParam.ParameterName)
				Else
					liConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & _
						aspParam.ParameterName)
				End If
			Next
			If liConditions.Count > 0 Then
				strSQL &= " WHERE " & Join(liConditions.ToArray, " AND ")
			End If

			' Create new Connection and Command objects.
			Using conPileReStrike As New SqlClient.SqlConnection(g_strConnectionString)

				' Open connection.
				conPileReStrike.Open()

				' Create command object.
				Using cmdPileReStrike As New SqlClient.SqlCommand(strSQL, conPileReStrike)

					' Add parameters.
					cmdPileReStrike.Parameters.AddRange(aspParams)

					' Create DataAdapter & DataTable.
					Using sdaPileReStrike As New SqlClient.SqlDataAdapter(cmdPileReStrike)
						dtPileReStrike = New clsDtPileReStrike

						' Load DataTable.
						sdaPileReStrike.Fill(dtPileReStrike)

					End Using
				End Using

				' Close connection.
				conPileReStrike.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data " & _
				"from table ""PileReStrike"": " & ex.Message, ex)
		End Try

		Return dtPileReStrike
	End Function	' GetDataTableLike

    ''' --------------------------------------------------------------------
    ''' <summary>
    ''' Returns matching rows and columns of "PileReStrike" table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause</param>
    ''' <param name="aspParams">SQL parameters to be used in 
    ''' WHERE clause.</param>
    ''' --------------------------------------------------------------------
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPileReStrike

		Dim dtPileReStrike As clsDtPileReStrike

		Try

			' Define SQL Statement string with optional parameters.
			Dim liConditions As New List(Of String)
			Dim aspParam As SqlClient.SqlParameter
			Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                   "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], " & _
                                   "[IsActive] " & _
                                   "FROM [PileReStrike]"
			' This is the same LIKE/= choice as GetDataTableLike; the sort clause is added after
			' the loop.
			For Each aspParam In aspParams
				If aspParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. " _
						& "Parameter: " & aspParam.ParameterName)
				ElseIf TypeOf aspParam.Value Is String Then
					liConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & _
						aspParam.ParameterName)
				Else
					liConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & _
						aspParam.ParameterName)
				End If
			Next
			If liConditions.Count > 0 Then
				strSQL &= " WHERE " & Join(liConditions.ToArray, " AND ")
			End If
			' The sort text is checked here, after the parameter names. A bad name or bad sort
			' text both end up in the Catch.
			strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			' Create new Connection and Command objects.
			Using conPileReStrike As New SqlClient.SqlConnection(g_strConnectionString)

				' Open connection.
				conPileReStrike.Open()

				' Create command object.
				Using cmdPileReStrike As New SqlClient.SqlCommand(strSQL, conPileReStrike)

					' Add parameters.
					cmdPileReStrike.Parameters.AddRange(aspParams)

					' Create DataAdapter & DataTable.
					Using sdaPileReStrike As New SqlClient.SqlDataAdapter(cmdPileReStrike)
						dtPileReStrike = New clsDtPileReStrike

						' Load DataTable.
						sdaPileReStrike.Fill(dtPileReStrike)

					End Using
				End Using

				' Close connection.
				conPileReStrike.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data " & _
				"from table ""PileReStrike"": " & ex.Message, ex)
		End Try

		Return dtPileReStrike
	End Function	' GetDataTableLikeSort

    ''' --------------------------------------------------------------------
    ''' <summary>
    ''' Returns rows matching Primary Key of "PileReStrike" table.
    ''' </summary>
    ''' --------------------------------------------------------------------
    Public Shared Function GetDataTable(ByVal guidPileReStrikeID As System.Guid) As clsDtPileReStrike

		' An ID with no matching row gives an empty table rather than Nothing.
		Dim dtPileReStrike As clsDtPileReStrike

		Try

			' Define SQL Statement string with optional parameters.
			Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
			                       "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], " & _
			                       "[IsActive] " & _
                                   "FROM [PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID"

			' Create new Connection and Command objects.
			Using conPileReStrike As New SqlClient.SqlConnection(g_strConnectionString)

				' Open connection.
				conPileReStrike.Open()

				' Create command object.
				Using cmdPileReStrike As New SqlClient.SqlCommand(strSQL, conPileReStrike)

					' Add parameter.
					cmdPileReStrike.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)

					' Create DataAdapter & DataTable.
					Using sdaPileReStrike As New SqlClient.SqlDataAdapter(cmdPileReStrike)

						dtPileReStrike = New clsDtPileReStrike

						' Load DataTable.
						sdaPileReStrike.Fill(dtPileReStrike)

					End Using
				End Using

				' Close connection.
				conPileReStrike.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data " & _
				"from table ""PileReStrike"": " & ex.Message, ex)
		End Try

		Return dtPileReStrike
	End Function

#End Region

#Region " Private Helper Methods "

    ''' --------------------------------------------------------------------
    ''' <summary>
    ''' Allows only column names, brackets, periods, commas and spaces
    ''' in an ORDER BY clause.
    ''' </summary>
    ''' --------------------------------------------------------------------
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
		' Only column names with an optional ASC or DESC, separated by commas, pass. "[Zone]
		' DESC, PileNumber" passes, but "Zone;" or "Zone-1" throws. Nothing and "" also pass; they
		' leave "ORDER BY " with no column, which the server rejects, and the caller receives that
		' as ApplicationException.
		If strOrderBy IsNot Nothing AndAlso _
			Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
			Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
		End If
		' Returned unchanged; the check neither quotes nor rewrites the column names.
		Return strOrderBy
	End Function

#End Region

End Class

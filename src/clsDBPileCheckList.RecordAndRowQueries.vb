Partial Friend NotInheritable Class clsDBPileCheckList

''' <summary>
''' The column names that may appear in built SQL text. Parameter names and Order By terms are
''' concatenated into the statement rather than bound, so each is checked against this list first.
''' Keep it in step with the SELECT lists below.
''' </summary>
Private Shared ReadOnly s_astrColumnNames() As String = {"PileCheckListID", "PipeRecordID", "LocationID", "PileNumber", "IpilerReady", "PredrillComplete", "OffsetsChecked", "VerticalityChecked", "CutOffLevelKnown", "ExclusionZone", "ClampInPlace", "HelmetOK", "DepthMarkOK", "CreatedDate", "ModifiedDate"}

Private Shared Function IsColumnName(ByVal strName As String) As Boolean
	For Each strColumn As String In s_astrColumnNames
		If String.Equals(strColumn, strName, StringComparison.OrdinalIgnoreCase) Then Return True
	Next
	Return False
End Function

''' <summary>
''' Checks every comma-separated term and returns the input unchanged. Each term must be exactly one
''' listed column, optionally in square brackets, followed optionally by ASC or DESC. For example,
''' "PileNumber DESC, [CreatedDate]" passes, while "PileNumber DESC, 1" and "PileNumber NULLS LAST"
''' throw.
''' </summary>
Private Shared Function GetOrderBy(ByVal strOrderBy As String) As String
	' An empty string or a trailing comma yields an empty term and throws. Nothing throws
	' NullReferenceException on Split, which each caller's Try wraps in an ApplicationException.
	For Each strTerm As String In strOrderBy.Split(","c)
		' Tabs and line breaks count as separators just as spaces do, so multi-line sort text is
		' accepted.
		Dim astrWords() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
		Dim strColumn As String = If(astrWords.Length > 0, astrWords(0), String.Empty)
		' Brackets are stripped only for the check, and the returned text keeps them. "[]" becomes
		' empty and fails the column test.
		If strColumn.Length > 1 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then strColumn = strColumn.Substring(1, strColumn.Length - 2)
		If astrWords.Length = 0 OrElse astrWords.Length > 2 OrElse Not IsColumnName(strColumn) OrElse _
		  (astrWords.Length = 2 AndAlso Not astrWords(1).Equals("ASC", StringComparison.OrdinalIgnoreCase) AndAlso Not astrWords(1).Equals("DESC", StringComparison.OrdinalIgnoreCase)) Then
			Throw New ApplicationException("Invalid ""Order By"" value: " & strOrderBy)
		End If
	Next
	Return strOrderBy
End Function

#Region "GetDataSet Methods"

'--------------------------------------------------------------------------------------------------
' Method:		GetDataSetLikeSort(String, ...)
' Parameters:	A string containing the SQL "Order By" value or values.
'				An array of SqlParameters.
' Returns:		A clsDsPileCheckList object containing records that match the parameters.
' Throws:		A General Exception if an Exception is encountered during the call to the
'					database.  A ThreadAbortException, such as the one raised by Response.End,
'					is re-thrown.
' Description:	Return a strongly typed DataSet containing the Data Table "PileCheckList"
'					The contents of the DataSet are filled with Records from "PileCheckList"
'					that match the Parameters passed to this method.  The returned records are
'					sorted as per strOrderBy.
'--------------------------------------------------------------------------------------------------
Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
  ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileCheckList

	' String values are matched with LIKE, so % and _ act as wildcards, and all other values are
	' matched with "=". All conditions are joined with AND, and with no parameters every row is
	' returned. Names and the Order By are checked before the connection is opened, so a bad value
	' never reaches the server.
	Dim dsPileCheckList As clsDsPileCheckList

	Try
		Dim alstrWhereFields As New List(Of String)

		Dim strSql As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

		For Each spParam As SqlClient.SqlParameter In aspParams
			' Substring(1) below relies on the '@' being present.
			If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
			  "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
			' Once this passes, Trim("@"c) below gives the same text as Substring(1), because no
			' listed column contains '@'.
			If Not IsColumnName(spParam.ParameterName.Substring(1)) Then Throw New ApplicationException( _
			  "Parameter name does not match a column of table ""PileCheckList"". Parameter: " & spParam.ParameterName)
			' A DBNull.Value is not a String and falls to "=". Under the default NULL comparison,
			' "= NULL" matches no row.
			If TypeOf spParam.Value Is String Then
				' Allow wild-carding by way of the "Like" keyword
				alstrWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & _
				  "] LIKE " & spParam.ParameterName)

			Else
				alstrWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & _
				  "] = " & spParam.ParameterName)

			End If

		Next

		If alstrWhereFields.Count > 0 Then strSql &= " WHERE " & Join(alstrWhereFields.ToArray(), " AND ")

		' Sort
		strSql &= " ORDER BY " & GetOrderBy(strOrderBy)

		Using scn As New SqlClient.SqlConnection(g_strConnectionString)

			scn.Open()

			Using scm As New SqlClient.SqlCommand(strSql, scn)

				' A SqlParameter can belong to only one SqlParameterCollection, and adding one
				' that is already in another collection throws. Callers must pass new SqlParameter
				' objects on each call.
				scm.Parameters.AddRange(aspParams)

				Using sda As New SqlClient.SqlDataAdapter(scm)

					' WARNING!!!
					' When using the SqlDataAdapter's Fill() method with a Strongly Typed DataSet
					' Do NOT include the Schema in the TableName argument of the Fill() method.
					' If you do, you will throw away ALL the Primary Key and Relationship Constraint
					' information that was loaded at the Strongly Typed DataSet's construction, and
					' the DataRelation accessor properties will not be present on the returned
					' objects.
					dsPileCheckList = New clsDsPileCheckList()
					' That said, you ARE free to specify the non-Schema-Qualified table name.
					sda.Fill(dsPileCheckList, "PileCheckList")

				End Using

			End Using

            ' End Using would close the connection too. Closing here only releases it before
            ' disposal.
            scn.Close()

		End Using

	Catch taex As Threading.ThreadAbortException
		' Caught ahead of the general handler so it is not wrapped as the inner exception of an
		' ApplicationException. The runtime re-raises it at the end of any catch regardless.
		Throw

	Catch ex As Exception
		' Every other failure is wrapped here, including the ApplicationExceptions raised by the
		' name and Order By checks above, and its message is appended to the new text.
		Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

	End Try

	' This line is reached only after a successful Fill, because every failure path throws.
	Return dsPileCheckList

End Function

'--------------------------------------------------------------------------------------------------
' Method:		GetDataSet(Guid)
' Parameters:	An PileCheckListID.
' Returns:		A clsDsPileCheckList object containing records that match the parameters.
' Throws:		A General Exception if an Exception is encountered during the call to the
'					database.  A ThreadAbortException, such as the one raised by Response.End,
'					is re-thrown.
' Description:	Return a strongly typed DataSet containing the Data Table "PileCheckList"
'					The contents of the DataSet are filled with Records from "PileCheckList"
'					that matches the PileCheckListID.
'--------------------------------------------------------------------------------------------------
Public Overloads Shared Function GetDataSet( _
  ByVal guidPileCheckListID As Guid) As clsDsPileCheckList

	' An identifier that matches nothing gives an empty PileCheckList table, not Nothing.
	Dim dsPileCheckList As clsDsPileCheckList

	Try
		Dim strSql As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

		Using scn As New SqlClient.SqlConnection(g_strConnectionString)

			scn.Open()

			Using scm As New SqlClient.SqlCommand(strSql, scn)

				' AddWithValue infers the type from the Guid, so the key is sent as
				' uniqueidentifier.
				scm.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)

				Using sda As New SqlClient.SqlDataAdapter(scm)

					' WARNING!!!
					' When using the SqlDataAdapter's Fill() method with a Strongly Typed DataSet
					' Do NOT include the Schema in the TableName argument of the Fill() method.
					' If you do, you will throw away ALL the Primary Key and Relationship Constraint
					' information that was loaded at the Strongly Typed DataSet's construction, and
					' the DataRelation accessor properties will not be present on the returned
					' objects.
					dsPileCheckList = New clsDsPileCheckList()
					' That said, you ARE free to specify the non-Schema-Qualified table name.
					sda.Fill(dsPileCheckList, "PileCheckList")

				End Using

			End Using

            scn.Close()

		End Using

	Catch taex As Threading.ThreadAbortException
		Throw

	Catch ex As Exception
		Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

	End Try

	Return dsPileCheckList

End Function

'--------------------------------------------------------------------------------------------------
' Method:		GetDataSetSort(String, Guid)
' Parameters:	A string containing the SQL "Order By" value or values.
'				An PileCheckListID.
' Returns:		A clsDsPileCheckList object containing records that match the parameters.
' Throws:		A General Exception if an Exception is encountered during the call to the
'					database.  A ThreadAbortException, such as the one raised by Response.End,
'					is re-thrown.
' Description:	Return a strongly typed DataSet containing the Data Table "PileCheckList"
'					The contents of the DataSet are filled with Records from "PileCheckList"
'					that matches the PileCheckListID.  The returned records are sorted as per
'					strOrderBy.
'--------------------------------------------------------------------------------------------------
Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, _
  ByVal guidPileCheckListID As Guid) As clsDsPileCheckList

	' The Order By is checked while the SQL string is built inside the Try. An invalid value is
	' therefore wrapped the same way as a database error.
	Dim dsPileCheckList As clsDsPileCheckList

	Try
		Dim strSql As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID ORDER BY " & GetOrderBy(strOrderBy)

		Using scn As New SqlClient.SqlConnection(g_strConnectionString)

			scn.Open()

			Using scm As New SqlClient.SqlCommand(strSql, scn)

				scm.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)

				Using sda As New SqlClient.SqlDataAdapter(scm)

					' WARNING!!!
					' When using the SqlDataAdapter's Fill() method with a Strongly Typed DataSet
					' Do NOT include the Schema in the TableName argument of the Fill() method.
					' If you do, you will throw away ALL the Primary Key and Relationship Constraint
					' information that was loaded at the Strongly Typed DataSet's construction, and
					' the DataRelation accessor properties will not be present on the returned
					' objects.
					dsPileCheckList = New clsDsPileCheckList()
					' That said, you ARE free to specify the non-Schema-Qualified table name.
					sda.Fill(dsPileCheckList, "PileCheckList")

				End Using

			End Using

            scn.Close()

		End Using

	Catch taex As Threading.ThreadAbortException
		Throw

	Catch ex As Exception
		Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

	End Try

	Return dsPileCheckList

End Function

#End Region

#Region "GetRecord Methods"

'--------------------------------------------------------------------------------------------------
' Method:		GetRecord(Guid)
' Parameters:	PileCheckListID.
' Returns:		A clsDsPileCheckList object containing records that match the parameters.
' Throws:		A General Exception if an Exception is encountered during the call to the
'					database.  A ThreadAbortException, such as the one raised by Response.End,
'					is re-thrown.
' Description:	Return a strongly typed DataSet containing the Data Table "PileCheckList"
'					The contents of the DataSet are filled with Records from "PileCheckList" that match
'					the Parameters passed to this method.
'--------------------------------------------------------------------------------------------------
Public Overloads Shared Function GetRecord(ByVal guidPileCheckListID As Guid) As clsDsPileCheckList

	' This runs the same query and gives the same result as GetDataSet(Guid).
	Dim dsPileCheckList As clsDsPileCheckList

	Try
		Dim strSql As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

		Using scn As New SqlClient.SqlConnection(g_strConnectionString)

			scn.Open()

			Using scm As New SqlClient.SqlCommand(strSql, scn)

				scm.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)

				Using sda As New SqlClient.SqlDataAdapter(scm)

					' WARNING!!!
					' When using the SqlDataAdapter's Fill() method with a Strongly Typed DataSet
					' Do NOT include the Schema in the TableName argument of the Fill() method.
					' If you do, you will throw away ALL the Primary Key and Relationship Constraint
					' information that was loaded at the Strongly Typed DataSet's construction, and
					' the DataRelation accessor properties will not be present on the returned
					' objects.
					dsPileCheckList = New clsDsPileCheckList()
					' That said, you ARE free to specify the non-Schema-Qualified table name.
					sda.Fill(dsPileCheckList, "PileCheckList")

				End Using

			End Using

            scn.Close()

		End Using

	Catch taex As Threading.ThreadAbortException
		Throw

	Catch ex As Exception
		Throw New ApplicationException("clsDBPileCheckList.GetRecord: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

	End Try

	Return dsPileCheckList

End Function

'--------------------------------------------------------------------------------------------------
' Method:		GetRecord(SqlClient.SqlParameter())
' Parameters:	An array of SqlClientParameters.
' Returns:		A clsDsPileCheckList object containing records that match the parameters.
' Throws:		A General Exception if an Exception is encountered during the call to the
'					database.  A ThreadAbortException, such as the one raised by Response.End,
'					is re-thrown.
' Description:	Return a strongly typed DataSet containing the Data Table "PileCheckList"
'					The contents of the DataSet are filled with Records from "PileCheckList"
'					that match the Parameters passed to this method.
'--------------------------------------------------------------------------------------------------
Public Overloads Shared Function GetRecord( _
  ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileCheckList

	' Unlike GetRecordLike, every value, strings included, is compared with "=", so % and _ are
	' matched literally. With no parameters every row is returned.
	Dim dsPileCheckList As clsDsPileCheckList

	Try
		Dim alstrWhereFields As New List(Of String)

		Dim strSql As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

		For Each spParam As SqlClient.SqlParameter In aspParams
			If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
			  "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
			If Not IsColumnName(spParam.ParameterName.Substring(1)) Then Throw New ApplicationException( _
			  "Parameter name does not match a column of table ""PileCheckList"". Parameter: " & spParam.ParameterName)
			alstrWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & _
			  "] = " & spParam.ParameterName)

		Next

		If alstrWhereFields.Count > 0 Then strSql &= " WHERE " & Join(alstrWhereFields.ToArray(), " AND ")

		Using scn As New SqlClient.SqlConnection(g_strConnectionString)

			scn.Open()

			Using scm As New SqlClient.SqlCommand(strSql, scn)

				scm.Parameters.AddRange(aspParams)

				Using sda As New SqlClient.SqlDataAdapter(scm)

					' WARNING!!!
					' When using the SqlDataAdapter's Fill() method with a Strongly Typed DataSet
					' Do NOT include the Schema in the TableName argument of the Fill() method.
					' If you do, you will throw away ALL the Primary Key and Relationship Constraint
					' information that was loaded at the Strongly Typed DataSet's construction, and
					' the DataRelation accessor properties will not be present on the returned
					' objects.
					dsPileCheckList = New clsDsPileCheckList()
					' That said, you ARE free to specify the non-Schema-Qualified table name.
					sda.Fill(dsPileCheckList, "PileCheckList")

				End Using

			End Using

            scn.Close()

		End Using

	Catch taex As Threading.ThreadAbortException
		Throw

	Catch ex As Exception
		Throw New ApplicationException("clsDBPileCheckList.GetRecord: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

	End Try

	Return dsPileCheckList

End Function

'--------------------------------------------------------------------------------------------------
' Method:		GetRecordLike(SqlClient.SqlParameter())
' Parameters:	An array of SqlClientParameters.
' Returns:		A clsDsPileCheckList object containing records that match the parameters.
' Throws:		A General Exception if an Exception is encountered during the call to the
'					database.  A ThreadAbortException, such as the one raised by Response.End,
'					is re-thrown.
' Description:	Return a strongly typed DataSet containing the Data Table "PileCheckList"
'					The contents of the DataSet are filled with Records from "PileCheckList"
'					that match the Parameters passed to this method.
'--------------------------------------------------------------------------------------------------
Public Overloads Shared Function GetRecordLike( _
  ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileCheckList

	' This is the same filter as GetDataSetLikeSort but without ORDER BY, so row order is whatever
	' the server returns.
	Dim dsPileCheckList As clsDsPileCheckList

	Try
		Dim alstrWhereFields As New List(Of String)

		Dim strSql As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

		For Each spParam As SqlClient.SqlParameter In aspParams
			If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
			  "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
			If Not IsColumnName(spParam.ParameterName.Substring(1)) Then Throw New ApplicationException( _
			  "Parameter name does not match a column of table ""PileCheckList"". Parameter: " & spParam.ParameterName)
			If TypeOf spParam.Value Is String Then
				' Allow wild-carding by way of the "Like" keyword
				alstrWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & _
				  "] LIKE " & spParam.ParameterName)

			Else
				alstrWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & _
				  "] = " & spParam.ParameterName)

			End If

		Next

		If alstrWhereFields.Count > 0 Then strSql &= " WHERE " & Join(alstrWhereFields.ToArray(), " AND ")

		Using scn As New SqlClient.SqlConnection(g_strConnectionString)

			scn.Open()

			Using scm As New SqlClient.SqlCommand(strSql, scn)

				scm.Parameters.AddRange(aspParams)

				Using sda As New SqlClient.SqlDataAdapter(scm)

					' WARNING!!!
					' When using the SqlDataAdapter's Fill() method with a Strongly Typed DataSet
					' Do NOT include the Schema in the TableName argument of the Fill() method.
					' If you do, you will throw away ALL the Primary Key and Relationship Constraint
					' information that was loaded at the Strongly Typed DataSet's construction, and
					' the DataRelation accessor properties will not be present on the returned
					' objects.
					dsPileCheckList = New clsDsPileCheckList()
					' That said, you ARE free to specify the non-Schema-Qualified table name.
					sda.Fill(dsPileCheckList, "PileCheckList")

				End Using

			End Using

            scn.Close()

		End Using

	Catch taex As Threading.ThreadAbortException
		Throw

	Catch ex As Exception
		Throw New ApplicationException("clsDBPileCheckList.GetRecord: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

	End Try

	Return dsPileCheckList

End Function

#End Region

#Region "GetDataRow and GetDataTable Methods"

'--------------------------------------------------------------------------------------------------
' Method:		GetDataRow(SqlClient.SqlConnection)
' Parameters:	An open SqlConnection.
' Returns:		A clsDBPileCheckList.clsDrPileCheckList object.
' Throws:		A General Exception if an Exception is encountered during the call to the
'					database.  A ThreadAbortException, such as the one raised by Response.End,
'					is re-thrown.
' Description:	Return a strongly typed DataRow object.
'--------------------------------------------------------------------------------------------------
Public Overloads Shared Function GetDataRow( _
  ByVal scConnection As SqlClient.SqlConnection) _
  As clsDBPileCheckList.clsDrPileCheckList

	' Uses the caller's connection and never closes it. If the connection is closed, Fill opens it
	' and closes it again afterwards. There is no WHERE or ORDER BY, so the row returned is
	' whichever the server sends first, and Nothing is returned when the table is empty.
	Dim drPileCheckList As clsDBPileCheckList.clsDrPileCheckList = Nothing

	Try
		Dim strSql As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

		Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection)

			Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

				Using dtPileCheckList As New clsDBPileCheckList.clsDtPileCheckList()
					sdaAdapter.Fill(dtPileCheckList)
					' The cast requires the typed table to create clsDrPileCheckList rows.
					' Otherwise it raises InvalidCastException, which is wrapped below.
					If dtPileCheckList.Rows.Count > 0 Then drPileCheckList = CType(dtPileCheckList.Rows(0), clsDBPileCheckList.clsDrPileCheckList)
				End Using

			End Using

		End Using

	Catch taex As Threading.ThreadAbortException
		Throw

	Catch ex As Exception
		Throw New ApplicationException("clsDBPileCheckList.GetDataRow: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

	End Try

	Return drPileCheckList

End Function

'--------------------------------------------------------------------------------------------------
' Method:		GetDataRow(SqlClient.SqlConnection, params SqlClient.SqlParameter())
' Parameters:	An open SqlConnection.
'				An array of SqlParameters.
' Returns:		A clsDBPileCheckList.clsDrPileCheckList object.
' Throws:		A General Exception if an Exception is encountered during the call to the
'					database.  A ThreadAbortException, such as the one raised by Response.End,
'					is re-thrown.
' Description:	Return a strongly typed DataRow object.
'--------------------------------------------------------------------------------------------------
Public Overloads Shared Function GetDataRow( _
  ByVal scConnection As SqlClient.SqlConnection, _
  ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
  As clsDBPileCheckList.clsDrPileCheckList

	' Exact-match filter on the caller's connection, with strings compared by "=". Only the first
	' matching row is kept, and Nothing is returned when none match. Without ORDER BY, which
	' matching row comes first is not defined.
	Dim drPileCheckList As clsDBPileCheckList.clsDrPileCheckList = Nothing

	Try
		Dim alstrWhereFields As New List(Of String)

		Dim strSql As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

		For Each spParam As SqlClient.SqlParameter In aspParams
			' Names are checked before the command is built, so a bad name fails without a query
			' being sent.
			If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
			  "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
			If Not IsColumnName(spParam.ParameterName.Substring(1)) Then Throw New ApplicationException( _
			  "Parameter name does not match a column of table ""PileCheckList"". Parameter: " & spParam.ParameterName)
			alstrWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & _
			  "] = " & spParam.ParameterName)

		Next

		If alstrWhereFields.Count > 0 Then strSql &= " WHERE " & Join(alstrWhereFields.ToArray(), " AND ")

		Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection)

			' The same SqlParameter objects cannot be added to another command afterwards.
			scmCommand.Parameters.AddRange(aspParams)

			Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

				Using dtPileCheckList As New clsDBPileCheckList.clsDtPileCheckList()
					sdaAdapter.Fill(dtPileCheckList)
					If dtPileCheckList.Rows.Count > 0 Then drPileCheckList = CType(dtPileCheckList.Rows(0), clsDBPileCheckList.clsDrPileCheckList)
				End Using

			End Using

		End Using

	Catch taex As Threading.ThreadAbortException
		Throw

	Catch ex As Exception
		Throw New ApplicationException("clsDBPileCheckList.GetDataRow: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

	End Try

	Return drPileCheckList

End Function

'--------------------------------------------------------------------------------------------------
' Method:		GetDataRowLike(SqlClient.SqlConnection, params SqlClient.SqlParameter())
' Parameters:	An open SqlConnection.
'				An array of SqlParameters.
' Returns:		A clsDBPileCheckList.clsDrPileCheckList object.
' Throws:		A General Exception if an Exception is encountered during the call to the
'					database.  A ThreadAbortException, such as the one raised by Response.End,
'					is re-thrown.
' Description:	Return a strongly typed DataRow object.
'--------------------------------------------------------------------------------------------------
Public Overloads Shared Function GetDataRowLike( _
  ByVal scConnection As SqlClient.SqlConnection, _
  ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
  As clsDBPileCheckList.clsDrPileCheckList

	' String values match with LIKE, so "%" patterns can match several rows. Only the first is
	' returned, in no defined order. Nothing is returned when none match.
	Dim drPileCheckList As clsDBPileCheckList.clsDrPileCheckList = Nothing

	Try
		Dim alstrWhereFields As New List(Of String)

		Dim strSql As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

		For Each spParam As SqlClient.SqlParameter In aspParams
			If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
			  "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
			If Not IsColumnName(spParam.ParameterName.Substring(1)) Then Throw New ApplicationException( _
			  "Parameter name does not match a column of table ""PileCheckList"". Parameter: " & spParam.ParameterName)
			' A DBNull.Value falls to "=" and matches no row.
			If TypeOf spParam.Value Is String Then
				' Allow wild-carding by way of the "Like" keyword
				alstrWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & _
				  "] LIKE " & spParam.ParameterName)

			Else
				alstrWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & _
				  "] = " & spParam.ParameterName)

			End If

		Next

		If alstrWhereFields.Count > 0 Then strSql &= " WHERE " & Join(alstrWhereFields.ToArray(), " AND ")

		Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection)

			scmCommand.Parameters.AddRange(aspParams)

			Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

				Using dtPileCheckList As New clsDBPileCheckList.clsDtPileCheckList()
					sdaAdapter.Fill(dtPileCheckList)
					If dtPileCheckList.Rows.Count > 0 Then drPileCheckList = CType(dtPileCheckList.Rows(0), clsDBPileCheckList.clsDrPileCheckList)
				End Using

			End Using

		End Using

	Catch taex As Threading.ThreadAbortException
		Throw

	Catch ex As Exception
		Throw New ApplicationException("clsDBPileCheckList.GetDataRow: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

	End Try

	Return drPileCheckList

End Function

'--------------------------------------------------------------------------------------------------
' Method:		GetDataRow(SqlClient.SqlConnection, Guid)
' Parameters:	An open SqlConnection.
'				A PileCheckListID.
' Returns:		A clsDBPileCheckList.clsDrPileCheckList object.
' Throws:		A General Exception if an Exception is encountered during the call to the
'					database.  A ThreadAbortException, such as the one raised by Response.End,
'					is re-thrown.
' Description:	Return a strongly typed DataRow object.
'--------------------------------------------------------------------------------------------------
Public Overloads Shared Function GetDataRow( _
  ByVal scConnection As SqlClient.SqlConnection, _
  ByVal guidPileCheckListID As Guid) _
  As clsDBPileCheckList.clsDrPileCheckList

	' Returns the first row with this identifier, or Nothing when there is none. The caller's
	' connection is left as it was found.
	Dim drPileCheckList As clsDBPileCheckList.clsDrPileCheckList = Nothing

	Try
		Dim strSql As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

		Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection)

			scmCommand.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)

			Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

				Using dtPileCheckList As New clsDBPileCheckList.clsDtPileCheckList()
					sdaAdapter.Fill(dtPileCheckList)
					If dtPileCheckList.Rows.Count > 0 Then drPileCheckList = CType(dtPileCheckList.Rows(0), clsDBPileCheckList.clsDrPileCheckList)
				End Using

			End Using

		End Using

	Catch taex As Threading.ThreadAbortException
		Throw

	Catch ex As Exception
		Throw New ApplicationException("clsDBPileCheckList.GetDataRow: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

	End Try

	Return drPileCheckList

End Function

'--------------------------------------------------------------------------------------------------
' Method:		GetDataTable(SqlClient.SqlConnection)
' Parameters:	An open SqlConnection.
' Returns:		A clsDBPileCheckList.clsDtPileCheckList object containing all Pile Check Lists.
' Throws:		A General Exception if an Exception is encountered during the call to the
'					database.  A ThreadAbortException, such as the one raised by Response.End,
'					is re-thrown.
' Description:	Return a strongly typed DataTable object.
'--------------------------------------------------------------------------------------------------
Public Overloads Shared Function GetDataTable( _
  ByVal scConnection As SqlClient.SqlConnection) _
  As clsDBPileCheckList.clsDtPileCheckList

	' Returns every row on the caller's connection. The result is an empty table, never Nothing,
	' when the table has no records.
	Dim dtPileCheckList As clsDBPileCheckList.clsDtPileCheckList

	Try
		Dim strSql As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

		Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection)

			Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

				dtPileCheckList = New clsDBPileCheckList.clsDtPileCheckList()
				sdaAdapter.Fill(dtPileCheckList)

			End Using

		End Using

	Catch taex As Threading.ThreadAbortException
		Throw

	Catch ex As Exception
		Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

	End Try

	Return dtPileCheckList

End Function

'--------------------------------------------------------------------------------------------------
' Method:		GetDataTableSort(String, SqlClient.SqlConnection)
' Parameters:	A string containing the SQL "Order By" value or values.
'				An open SqlConnection.
' Returns:		A clsDBPileCheckList.clsDtPileCheckList object containing all Pile Check Lists.
' Throws:		A General Exception if an Exception is encountered during the call to the
'					database.  A ThreadAbortException, such as the one raised by Response.End,
'					is re-thrown.
' Description:	Return a strongly typed DataTable object.
'--------------------------------------------------------------------------------------------------
Public Overloads Shared Function GetDataTableSort( _
  ByVal strOrderBy As String, _
  ByVal scConnection As SqlClient.SqlConnection) _
  As clsDBPileCheckList.clsDtPileCheckList

	' The Order By is checked before the command runs, so an invalid value throws without a query
	' being sent. On success the result is never Nothing.
	Dim dtPileCheckList As clsDBPileCheckList.clsDtPileCheckList

	Try
		' An empty Order By throws rather than falling back to an unsorted query.
		Dim strSql As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] ORDER BY " & GetOrderBy(strOrderBy)

		Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection)

			Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

				dtPileCheckList = New clsDBPileCheckList.clsDtPileCheckList()
				sdaAdapter.Fill(dtPileCheckList)

			End Using

		End Using

	Catch taex As Threading.ThreadAbortException
		Throw

	Catch ex As Exception
		Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

	End Try

	Return dtPileCheckList

End Function

#End Region

End Class

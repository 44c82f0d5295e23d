Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBStoreLocation

#Region "Methods - Private - Sort Check"

	''' <summary>
	''' Ensures that a sort expression holds only column names, brackets, dots, commas and spaces.
	''' </summary>
	Private Shared Function CheckStoreLocationOrderBy(ByVal strOrderBy As String) As String
		' Only column names with an optional ASC or DESC, separated by commas, are allowed,
		' so "[StoreName] DESC, StoreCode" passes while "StoreName--" or anything containing a
		' quote, semicolon or parenthesis throws. The empty string also matches because the
		' pattern makes the column list optional.
		If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
			Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
		End If
		' The text is returned unchanged and is pasted straight after " ORDER BY " by every Sort
		' method, so any new character allowed in the pattern becomes part of the SQL text.
		Return strOrderBy
	End Function

#End Region

#Region "Methods - Public - GetDataRow"

	''' <summary>
	''' Returns a populated <see cref="clsDrStoreLocation"/> object from the data source
	''' based on the specified criteria.
	''' </summary>
	Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, _
									  ByVal guidLocationID As System.Guid) _
									  As clsDBStoreLocation.clsDrStoreLocation


		'Variables
		Dim strSQL As String								'SQL Statement
		Dim scmdSQL As SqlCommand							'SqlCommand for selecting record
		Dim sdaAdapter As SqlDataAdapter					'Adapter to retrieve data
		Dim dtData As clsDBStoreLocation.clsDtStoreLocation	'Datatable to hold data

		' A Guid is compared with "=", so at most the matching record is expected. The first row
		' is returned, or Nothing when the ID does not exist.
		Try
			strSQL = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country]," _
				& " [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation] WHERE [LocationID] = @LocationID"

			' The connection is used as passed in and is never opened or closed here. Fill opens a
			' closed connection and closes it again afterwards, and it leaves an open one open.
			scmdSQL = New SqlCommand(strSQL, scConnection)
			Using scmdSQL

				With scmdSQL.Parameters
					.AddWithValue("@LocationID", guidLocationID)
				End With

				sdaAdapter = New SqlDataAdapter(scmdSQL)
				Using sdaAdapter

					dtData = New clsDBStoreLocation.clsDtStoreLocation
					Using dtData

						sdaAdapter.Fill(dtData)
						If dtData.Rows.Count > 0 Then
							' The cast works because Fill created the rows through the typed
							' table, so every row is a clsDrStoreLocation.
							Return CType(dtData.Rows(0), clsDBStoreLocation.clsDrStoreLocation)
						Else
							Return Nothing
						End If

					End Using
				End Using
			End Using

		Catch exThread As System.Threading.ThreadAbortException
			'This error is thrown when the thread is closed abruptly
			Throw

		Catch ex As Exception
			' Every failure other than a thread abort is wrapped with the method name and table
			' name. The original exception is kept as InnerException for the caller.
			Throw New ApplicationException("clsDBStoreLocation.GetDataRow: " _
				& "Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)

		End Try

	End Function

#End Region

#Region "Methods - Public - GetDataTable"

	''' <summary>
	''' Returns a populated <see cref="clsDtStoreLocation"/> object from the data source
	''' based on the specified criteria.
	''' </summary>
	Public Shared Function GetDataTable(ByVal scConnection As SqlConnection) _
		As clsDBStoreLocation.clsDtStoreLocation


		'Variables
		Dim strSQL As String						'SQL Statement
		Dim scmdSQL As SqlCommand								'SqlCommand for selecting record
		Dim sdaAdapter As SqlDataAdapter						'Adapter to retrieve data
		Dim dtTable As clsDBStoreLocation.clsDtStoreLocation	'Datatable to hold data


		Try
			strSQL = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country]," _
				& " [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"

			scmdSQL = New SqlCommand(strSQL, scConnection)
			Using scmdSQL

				sdaAdapter = New SqlDataAdapter(scmdSQL)
				Using sdaAdapter

					' The table is not inside a Using block because it is returned, so the caller
					' owns it and disposes of it.
					dtTable = New clsDBStoreLocation.clsDtStoreLocation

					sdaAdapter.Fill(dtTable)

				End Using
			End Using
			' With no filter, every StoreLocation record is returned, in whatever order SQL Server
			' produces.
			Return dtTable

		Catch exThread As System.Threading.ThreadAbortException
			'This error is thrown when the thread is closed abruptly
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBStoreLocation.GetDataTable: " _
				& "Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns a populated <see cref="clsDtStoreLocation"/> object from the data source
	''' based on the specified criteria.
	''' </summary>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection) _
			As clsDBStoreLocation.clsDtStoreLocation


		'Variables
		Dim strSQL As String						'SQL Statement
		Dim scmdSQL As SqlCommand								'SqlCommand for selecting record
		Dim sdaAdapter As SqlDataAdapter						'Adapter to retrieve data
		Dim dtTable As clsDBStoreLocation.clsDtStoreLocation	'Datatable to hold data


		Try
			' The sort text is checked before the SQL is built, so an invalid expression raises
			' ArgumentException. The catch below then wraps it in ApplicationException.
			strSQL = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country]," _
				& " [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & CheckStoreLocationOrderBy(strOrderBy)

			scmdSQL = New SqlCommand(strSQL, scConnection)
			Using scmdSQL

				sdaAdapter = New SqlDataAdapter(scmdSQL)
				Using sdaAdapter

					dtTable = New clsDBStoreLocation.clsDtStoreLocation

					sdaAdapter.Fill(dtTable)

				End Using
			End Using
			Return dtTable

		Catch exThread As System.Threading.ThreadAbortException
			'This error is thrown when the thread is closed abruptly
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBStoreLocation.GetDataTable: " _
				& "Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns a populated <see cref="clsDtStoreLocation"/> object from the data source
	''' based on the specified criteria.
	''' </summary>
	Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
									   ByVal ParamArray aspParams() As SqlParameter) _
									   As clsDBStoreLocation.clsDtStoreLocation


		'Variables
		Dim lstWhere As List(Of String)							'List to hold the where parameters
		Dim pparam As SqlParameter								'Loop parameter
		Dim strSQL As String									'SQL Statment
		Dim scmdSQL As SqlCommand								'SqlCommand for selecting record
		Dim sdaAdapter As SqlDataAdapter						'Adapter to retrieve data
		Dim dtTable As clsDBStoreLocation.clsDtStoreLocation	'Datatable to hold data

		Try
			lstWhere = New List(Of String)
			strSQL = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country]," _
				& " [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"

			For Each pparam In aspParams
				' The parameter name does two jobs: it is the placeholder, and with the '@'
				' trimmed it is the column name. For example, "@StoreCode" becomes "[StoreCode] =
				' @StoreCode", so each name must match a StoreLocation column exactly.
				If Not pparam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pparam.ParameterName)
				End If
				' Trim removes '@' from both ends of the name, and the result is wrapped in
				' brackets as a column name.
				lstWhere.Add("[" & pparam.ParameterName.Trim("@"c) & "] = " & pparam.ParameterName)
			Next

			' Passing no parameters leaves out the WHERE clause, and then every record is
			' returned.
			If lstWhere.Count > 0 Then
				' All conditions are joined with AND, so a record must satisfy every parameter.
				' Two parameters give "[StoreCode] = @StoreCode AND [IsManufactory] =
				' @IsManufactory".
				strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			scmdSQL = New SqlCommand(strSQL, scConnection)
			Using scmdSQL

				' The caller's own SqlParameter objects are attached, so their names must match
				' the placeholders built above.
				scmdSQL.Parameters.AddRange(aspParams)

				sdaAdapter = New SqlDataAdapter(scmdSQL)
				Using sdaAdapter

					dtTable = New clsDBStoreLocation.clsDtStoreLocation

					sdaAdapter.Fill(dtTable)

				End Using
			End Using
			Return dtTable

		Catch exThread As System.Threading.ThreadAbortException
			'This error is thrown when the thread is closed abruptly
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBStoreLocation.GetDataTable: " _
				& "Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns a populated <see cref="clsDtStoreLocation"/> object from the data source
	''' based on the specified criteria.
	''' </summary>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) _
			As clsDBStoreLocation.clsDtStoreLocation


		'Variables
		Dim lstWhere As List(Of String)							'List to hold the where parameters
		Dim pparam As SqlParameter								'Loop parameter
		Dim strSQL As String									'SQL Statment
		Dim scmdSQL As SqlCommand								'SqlCommand for selecting record
		Dim sdaAdapter As SqlDataAdapter						'Adapter to retrieve data
		Dim dtTable As clsDBStoreLocation.clsDtStoreLocation	'Datatable to hold data

		Try
			lstWhere = New List(Of String)
			strSQL = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country]," _
				& " [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"

			For Each pparam In aspParams
				If Not pparam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pparam.ParameterName)
				End If
				lstWhere.Add("[" & pparam.ParameterName.Trim("@"c) & "] = " & pparam.ParameterName)
			Next

			If lstWhere.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' ORDER BY has to come after the WHERE clause, so it is appended only after the filter
			' is complete.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL = strSQL & " ORDER BY " & CheckStoreLocationOrderBy(strOrderBy)

			scmdSQL = New SqlCommand(strSQL, scConnection)
			Using scmdSQL

				scmdSQL.Parameters.AddRange(aspParams)

				sdaAdapter = New SqlDataAdapter(scmdSQL)
				Using sdaAdapter

					dtTable = New clsDBStoreLocation.clsDtStoreLocation

					sdaAdapter.Fill(dtTable)

				End Using
			End Using
			Return dtTable

		Catch exThread As System.Threading.ThreadAbortException
			'This error is thrown when the thread is closed abruptly
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBStoreLocation.GetDataTable: " _
				& "Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns a populated <see cref="clsDtStoreLocation"/> object from the data source
	''' based on the specified criteria.
	''' </summary>
	Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
		   ByVal ParamArray aspParams() As SqlParameter) As clsDBStoreLocation.clsDtStoreLocation


		'Variables
		Dim lstWhere As List(Of String)							'List to hold the where parameters
		Dim pparam As SqlParameter								'Loop parameter
		Dim strSQL As String									'SQL Statment
		Dim scmdSQL As SqlCommand								'SqlCommand for selecting record
		Dim sdaAdapter As SqlDataAdapter						'Adapter to retrieve data
		Dim dtTable As clsDBStoreLocation.clsDtStoreLocation	'Datatable to hold data

		Try
			lstWhere = New List(Of String)

			strSQL = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country]," _
				& " [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"

			For Each pparam In aspParams
				If Not pparam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pparam.ParameterName)
				End If
				' Only String values are compared with LIKE, so the caller supplies any wildcards
				' in the value itself. "Syd%" matches names that start with "Syd", and a value
				' without wildcards matches only the whole text.
				If TypeOf pparam.Value Is String Then
					lstWhere.Add("[" & pparam.ParameterName.Trim("@"c) & "] LIKE " & pparam.ParameterName)
				Else
					' Guid, Boolean, date and DBNull values are not Strings, so they keep an exact
					' "=" comparison here.
					lstWhere.Add("[" & pparam.ParameterName.Trim("@"c) & "] = " & pparam.ParameterName)
				End If
			Next

			If lstWhere.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			scmdSQL = New SqlCommand(strSQL, scConnection)
			Using scmdSQL

				scmdSQL.Parameters.AddRange(aspParams)

				sdaAdapter = New SqlDataAdapter(scmdSQL)
				Using sdaAdapter

					dtTable = New clsDBStoreLocation.clsDtStoreLocation

					sdaAdapter.Fill(dtTable)

				End Using
			End Using
			Return dtTable

		Catch exThread As System.Threading.ThreadAbortException
			'This error is thrown when the thread is closed abruptly
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBStoreLocation.GetDataTable: " _
				& "Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns a populated <see cref="clsDtStoreLocation"/> object from the data source
	''' based on the specified criteria.
	''' </summary>
	Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
		  ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) _
		  As clsDBStoreLocation.clsDtStoreLocation


		'Variables
		Dim lstWhere As List(Of String)							'List to hold the where parameters
		Dim pparam As SqlParameter								'Loop parameter
		Dim strSQL As String									'SQL Statment
		Dim scmdSQL As SqlCommand								'SqlCommand for selecting record
		Dim sdaAdapter As SqlDataAdapter						'Adapter to retrieve data
		Dim dtTable As clsDBStoreLocation.clsDtStoreLocation	'Datatable to hold data

		Try
			lstWhere = New List(Of String)

			strSQL = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country]," _
				& " [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"

			For Each pparam In aspParams
				If Not pparam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pparam.ParameterName)
				End If
				' As in GetDataTableLike, String values get LIKE and all other values get "=".
				If TypeOf pparam.Value Is String Then
					lstWhere.Add("[" & pparam.ParameterName.Trim("@"c) & "] LIKE " & pparam.ParameterName)
				Else
					lstWhere.Add("[" & pparam.ParameterName.Trim("@"c) & "] = " & pparam.ParameterName)
				End If
			Next

			If lstWhere.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' The sort is applied after the mixed LIKE and "=" filter, and the same sort-text
			' rules apply.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL = strSQL & " ORDER BY " & CheckStoreLocationOrderBy(strOrderBy)

			scmdSQL = New SqlCommand(strSQL, scConnection)
			Using scmdSQL

				scmdSQL.Parameters.AddRange(aspParams)

				sdaAdapter = New SqlDataAdapter(scmdSQL)
				Using sdaAdapter

					dtTable = New clsDBStoreLocation.clsDtStoreLocation

					sdaAdapter.Fill(dtTable)

				End Using
			End Using
			Return dtTable

		Catch exThread As System.Threading.ThreadAbortException
			'This error is thrown when the thread is closed abruptly
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBStoreLocation.GetDataTable: " _
				& "Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns a populated <see cref="clsDtStoreLocation"/> object from the data source
	''' based on the specified criteria.
	''' </summary>
	Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
										ByVal guidLocationID As System.Guid) _
										As clsDBStoreLocation.clsDtStoreLocation


		'Variables
		Dim strSQL As String						'SQL Statement
		Dim scmdSQL As SqlCommand									'SqlCommand for selecting record
		Dim sdaAdapter As SqlDataAdapter							'Adapter to retrieve data
		Dim dtTable As clsDBStoreLocation.clsDtStoreLocation		'Datatable to hold data

		Try
			' This returns the single-ID result as a table rather than a row. The table is empty
			' when the ID does not exist.
			strSQL = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country]," _
				& " [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation] WHERE [LocationID] = @LocationID"

			scmdSQL = New SqlCommand(strSQL, scConnection)
			Using scmdSQL

				With scmdSQL.Parameters
					.AddWithValue("@LocationID", guidLocationID)
				End With

				sdaAdapter = New SqlDataAdapter(scmdSQL)
				Using sdaAdapter

					dtTable = New clsDBStoreLocation.clsDtStoreLocation

					sdaAdapter.Fill(dtTable)

				End Using
			End Using
			Return dtTable

		Catch exThread As System.Threading.ThreadAbortException
			'This error is thrown when the thread is closed abruptly
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBStoreLocation.GetDataTable: " _
				& "Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns a populated <see cref="clsDtStoreLocation"/> object from the data source
	''' based on the specified criteria.
	''' </summary>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal guidLocationID As System.Guid) _
			As clsDBStoreLocation.clsDtStoreLocation


		'Variables
		Dim strSQL As String						'SQL Statement
		Dim scmdSQL As SqlCommand									'SqlCommand for selecting record
		Dim sdaAdapter As SqlDataAdapter							'Adapter to retrieve data
		Dim dtTable As clsDBStoreLocation.clsDtStoreLocation		'Datatable to hold data

		Try
			' The ORDER BY is appended after the ID filter, and the sort text passes the same
			' check as the other Sort methods.
			strSQL = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country]," _
				& " [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation] WHERE [LocationID] = @LocationID"
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & CheckStoreLocationOrderBy(strOrderBy)

			scmdSQL = New SqlCommand(strSQL, scConnection)
			Using scmdSQL

				With scmdSQL.Parameters
					.AddWithValue("@LocationID", guidLocationID)
				End With

				sdaAdapter = New SqlDataAdapter(scmdSQL)
				Using sdaAdapter

					dtTable = New clsDBStoreLocation.clsDtStoreLocation

					sdaAdapter.Fill(dtTable)

				End Using
			End Using
			Return dtTable

		Catch exThread As System.Threading.ThreadAbortException
			'This error is thrown when the thread is closed abruptly
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBStoreLocation.GetDataTable: " _
				& "Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)

		End Try

	End Function

#End Region

#Region "Methods - Public - GetDataSet"

	''' <summary>
	''' Returns a populated <see cref="clsDsStoreLocation"/> object from the data source
	''' based on the specified criteria.
	''' </summary>
	Public Shared Function GetDataSet(ByVal scConnection As SqlConnection) _
									  As clsDsStoreLocation

		'Variables
		Dim strSQL As String						'SQL Statement
		Dim scmdSQL As SqlCommand									'SqlCommand for selecting record
		Dim sdaAdapter As SqlDataAdapter							'Adapter to retrieve data
		Dim dsData As clsDsStoreLocation							'DataSet to hold data

		Try
			' The results are loaded into a data set instead of a bare table, for callers that
			' need a clsDsStoreLocation.
			strSQL = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country]," _
				& " [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"

			scmdSQL = New SqlCommand(strSQL, scConnection)
			Using scmdSQL

				sdaAdapter = New SqlDataAdapter(scmdSQL)
				Using sdaAdapter

					dsData = New clsDsStoreLocation

					' The table name maps the result set to the "StoreLocation" table of the data
					' set. If the data set holds no table with that name, the adapter adds one by
					' default.
					sdaAdapter.Fill(dsData, "StoreLocation")

				End Using
			End Using
			Return dsData

		Catch exThread As System.Threading.ThreadAbortException
			'This error is thrown when the thread is closed abruptly
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBStoreLocation.GetDataSet: " _
				& "Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns a populated <see cref="clsDsStoreLocation"/> object from the data source
	''' based on the specified criteria.
	''' </summary>
	Public Shared Function GetDataSetSort(ByVal strOrderBy As String, _
		ByVal scConnection As SqlConnection) _
		As clsDsStoreLocation


		'Variables
		Dim strSQL As String									'SQL Statement
		Dim scmdSQL As SqlCommand								'SqlCommand for selecting record
		Dim sdaAdapter As SqlDataAdapter						'Adapter to retrieve data
		Dim dsData As clsDsStoreLocation						'DataSet to hold data

		Try
			' Same sort-text rules as GetDataTableSort, but the rows go into the "StoreLocation"
			' table of a new data set.
			strSQL = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country]," _
				& " [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & CheckStoreLocationOrderBy(strOrderBy)

			scmdSQL = New SqlCommand(strSQL, scConnection)
			Using scmdSQL

				sdaAdapter = New SqlDataAdapter(scmdSQL)
				Using sdaAdapter

					dsData = New clsDsStoreLocation

					sdaAdapter.Fill(dsData, "StoreLocation")

				End Using
			End Using
			Return dsData

		Catch exThread As System.Threading.ThreadAbortException
			'This error is thrown when the thread is closed abruptly
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBStoreLocation.GetDataSet: " _
				& "Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns a populated <see cref="clsDsStoreLocation"/> object from the data source
	''' based on the specified criteria.
	''' </summary>
	Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
										  ByVal ParamArray aspParams() As SqlParameter) _
										  As clsDsStoreLocation


		'Variables
		Dim lstWhere As List(Of String)								'List to hold the where parameters
		Dim pparam As SqlParameter								'Loop parameter
		Dim strSQL As String									'SQL Statment
		Dim scmdSQL As SqlCommand								'SqlCommand for selecting record
		Dim sdaAdapter As SqlDataAdapter						'Adapter to retrieve data
		Dim dsData As clsDsStoreLocation						'DataSet to hold data

		Try
			' The filter is built the same way as in the parameter version of GetDataTable: each
			' '@'-prefixed name becomes an "=" test on the column of the same name, and the tests
			' are joined with AND.
			lstWhere = New List(Of String)
			strSQL = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country]," _
				& " [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"

			For Each pparam In aspParams
				If Not pparam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pparam.ParameterName)
				End If
				lstWhere.Add("[" & pparam.ParameterName.Trim("@"c) & "] = " & pparam.ParameterName)
			Next

			If lstWhere.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			scmdSQL = New SqlCommand(strSQL, scConnection)
			Using scmdSQL

				scmdSQL.Parameters.AddRange(aspParams)

				sdaAdapter = New SqlDataAdapter(scmdSQL)
				Using sdaAdapter

					dsData = New clsDsStoreLocation

					sdaAdapter.Fill(dsData, "StoreLocation")

				End Using
			End Using
			Return dsData

		Catch exThread As System.Threading.ThreadAbortException
			'This error is thrown when the thread is closed abruptly
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBStoreLocation.GetDataSet: " _
				& "Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns a populated <see cref="clsDsStoreLocation"/> object from the data source
	''' based on the specified criteria.
	''' </summary>
	Public Shared Function GetDataSetSort(ByVal strOrderBy As String, _
						ByVal scConnection As SqlConnection, _
						  ByVal ParamArray aspParams() As SqlParameter) _
						  As clsDsStoreLocation


		'Variables
		Dim lstWhere As List(Of String)						'List to hold the where parameters
		Dim pparam As SqlParameter							'Loop parameter
		Dim strSQL As String								'SQL Statment
		Dim scmdSQL As SqlCommand							'SqlCommand for selecting record
		Dim sdaAdapter As SqlDataAdapter					'Adapter to retrieve data
		Dim dsData As clsDsStoreLocation					'DataSet to hold data

		Try
			' This is the filtered data set with a sort. The WHERE clause is finished before ORDER
			' BY is added.
			lstWhere = New List(Of String)
			strSQL = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country]," _
				& " [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"

			For Each pparam In aspParams
				If Not pparam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pparam.ParameterName)
				End If
				lstWhere.Add("[" & pparam.ParameterName.Trim("@"c) & "] = " & pparam.ParameterName)
			Next

			If lstWhere.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' The sort text is checked here, after the parameter names, so a bad parameter name is
			' reported before a bad sort expression.
			If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL = strSQL & " ORDER BY " & CheckStoreLocationOrderBy(strOrderBy)

			scmdSQL = New SqlCommand(strSQL, scConnection)
			Using scmdSQL

				scmdSQL.Parameters.AddRange(aspParams)

				sdaAdapter = New SqlDataAdapter(scmdSQL)
				Using sdaAdapter

					dsData = New clsDsStoreLocation

					sdaAdapter.Fill(dsData, "StoreLocation")

				End Using
			End Using
			Return dsData

		Catch exThread As System.Threading.ThreadAbortException
			'This error is thrown when the thread is closed abruptly
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsDBStoreLocation.GetDataSet: " _
				& "Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)

		End Try

	End Function

#End Region

End Class

Option Strict On
Option Explicit On
Option Infer On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBzDPSVersion

#Region " Insert Methods "

	''' <summary>
	''' Opens and closes its own connection, so this insert runs in no caller transaction. A Nothing
	''' string or an empty blnIsActive is written as NULL.
	''' </summary>
	Public Shared Sub Insert(ByVal intDPSVersionID As Int32, ByVal strDPSVersionName As String, ByVal strDatabaseVersion As String, ByVal blnIsActive As System.Nullable(Of Boolean))

		' Any failure is rethrown as an ApplicationException that names this method and keeps the
		' original as InnerException. ThreadAbortException is caught first so that it passes
		' through unwrapped.
		Try

			' Create the SQL Insert String for the zDPSVersion table
			Const strInsert As String = "INSERT INTO [zDPSVersion] ([DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive]) VALUES (@DPSVersionID, @DPSVersionName, @DatabaseVersion, @IsActive)"

			' Create a new Connection (so we'll be thread-safe)
			Using scConnection As New SqlConnection(g_strConnectionString)

				' Open our new connection
				scConnection.Open()

				' Create a new Command and set our CommandText and Connection
				Using scCommand As New SqlCommand(strInsert, scConnection)

					scCommand.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
					If (strDPSVersionName Is Nothing) Then
						scCommand.Parameters.Add("@DPSVersionName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@DPSVersionName", SqlDbType.NVarChar).Value = strDPSVersionName
					End If
					If (strDatabaseVersion Is Nothing) Then
						scCommand.Parameters.Add("@DatabaseVersion", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@DatabaseVersion", SqlDbType.NVarChar).Value = strDatabaseVersion
					End If
					' HasValue separates "no value" (stored as NULL) from False (stored as bit 0).
					If (Not blnIsActive.HasValue) Then
						scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
					End If

					' Call the Insert method
					scCommand.ExecuteNonQuery()

				End Using

				' Close our Connection
				scConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException          ' clsDBzDPSVersion.Insert

			' A Threading.ThreadAbortException gets thrown by Reporting when we call .Close.  We want to ignore this Exception as it really isn't an error.

			' Re-throw the exception, this way the finally statement will still get called.
			Throw

		Catch ex As Exception          ' clsDBzDPSVersion.Insert

			' Throw a new exception
			Throw New ApplicationException("clsDBzDPSVersion.Insert: Error inserting record to table ""zDPSVersion"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' The caller owns scConnection: it must already be open, and it is left open. ADO.NET refuses
	''' a command without a transaction on a connection that has a pending one, so use the
	''' transaction overload in that case.
	''' </summary>
	Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal intDPSVersionID As Int32, ByVal strDPSVersionName As String, ByVal strDatabaseVersion As String, ByVal blnIsActive As System.Nullable(Of Boolean))

		Try

			' Create the SQL Insert String for the zDPSVersion table
			Const strInsert As String = "INSERT INTO [zDPSVersion] ([DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive]) VALUES (@DPSVersionID, @DPSVersionName, @DatabaseVersion, @IsActive)"

			' Create a new Command and set our CommandText and Connection
			Using scCommand As New SqlCommand(strInsert, scConnection)

				scCommand.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
				If (strDPSVersionName Is Nothing) Then
					scCommand.Parameters.Add("@DPSVersionName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@DPSVersionName", SqlDbType.NVarChar).Value = strDPSVersionName
				End If
				If (strDatabaseVersion Is Nothing) Then
					scCommand.Parameters.Add("@DatabaseVersion", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@DatabaseVersion", SqlDbType.NVarChar).Value = strDatabaseVersion
				End If
				If (Not blnIsActive.HasValue) Then
					scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
				End If

				' Call the Insert method
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException          ' clsDBzDPSVersion.Insert

			' A Threading.ThreadAbortException gets thrown by Reporting when we call .Close.  We want to ignore this Exception as it really isn't an error.

			' Re-throw the exception, this way the finally statement will still get called.
			Throw

		Catch ex As Exception          ' clsDBzDPSVersion.Insert

			' Throw a new exception
			Throw New ApplicationException("clsDBzDPSVersion.Insert: Error inserting record to table ""zDPSVersion"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' stTransaction must belong to scConnection. The insert commits or rolls back with that
	''' transaction, and neither the connection nor the transaction is closed or committed here.
	''' </summary>
	Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intDPSVersionID As Int32, ByVal strDPSVersionName As String, ByVal strDatabaseVersion As String, ByVal blnIsActive As System.Nullable(Of Boolean))

		Try

			' Create the SQL Insert String for the zDPSVersion table
			Const strInsert As String = "INSERT INTO [zDPSVersion] ([DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive]) VALUES (@DPSVersionID, @DPSVersionName, @DatabaseVersion, @IsActive)"

			' Create a new Command and set our CommandText and Connection
			Using scCommand As New SqlCommand(strInsert, scConnection, stTransaction)

				scCommand.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
				If (strDPSVersionName Is Nothing) Then
					scCommand.Parameters.Add("@DPSVersionName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@DPSVersionName", SqlDbType.NVarChar).Value = strDPSVersionName
				End If
				If (strDatabaseVersion Is Nothing) Then
					scCommand.Parameters.Add("@DatabaseVersion", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@DatabaseVersion", SqlDbType.NVarChar).Value = strDatabaseVersion
				End If
				If (Not blnIsActive.HasValue) Then
					scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
				End If

				' Call the Insert method
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException          ' clsDBzDPSVersion.Insert

			' A Threading.ThreadAbortException gets thrown by Reporting when we call .Close.  We want to ignore this Exception as it really isn't an error.

			' Re-throw the exception, this way the finally statement will still get called.
			Throw

		Catch ex As Exception          ' clsDBzDPSVersion.Insert

			' Throw a new exception
			Throw New ApplicationException("clsDBzDPSVersion.Insert: Error inserting record to table ""zDPSVersion"": " & ex.Message, ex)

		End Try

	End Sub

#End Region

#Region " Update Methods "

	''' <summary>
	''' Full overwrite: all three columns are written, so a Nothing string or an empty blnIsActive
	''' stores NULL rather than keeping the old value. An ID that matches no row changes nothing and
	''' raises no error, because the affected-row count is not checked.
	''' </summary>
	Public Shared Sub Update(ByVal intDPSVersionID As Int32, ByVal strDPSVersionName As String, ByVal strDatabaseVersion As String, ByVal blnIsActive As System.Nullable(Of Boolean))

		Try

			' Create the SQL UpdateString for the zDPSVersion table
			Const strUPDATE As String = "UPDATE [zDPSVersion] SET [DPSVersionName] = @DPSVersionName, [DatabaseVersion] = @DatabaseVersion, [IsActive] = @IsActive WHERE [DPSVersionID] = @DPSVersionID"

			' Create a new ConnectionString (So this will be thread-safe)
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				' Create a new Command and set our CommandText and Connection
				Using scCommand As New SqlCommand(strUPDATE, scConnection)

					scCommand.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
					' Nothing maps to DBNull, but an empty string is sent as an empty string, so
					' "" and Nothing end up as different stored values.
					If (strDPSVersionName Is Nothing) Then
						scCommand.Parameters.Add("@DPSVersionName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@DPSVersionName", SqlDbType.NVarChar).Value = strDPSVersionName
					End If
					If (strDatabaseVersion Is Nothing) Then
						scCommand.Parameters.Add("@DatabaseVersion", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@DatabaseVersion", SqlDbType.NVarChar).Value = strDatabaseVersion
					End If
					If (Not blnIsActive.HasValue) Then
						scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
					End If

					' Execute the Update
					scCommand.ExecuteNonQuery()

				End Using

				' Close our Connection
				scConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException             ' clsDBzDPSVersion.Update

			' A Threading.ThreadAbortException gets thrown by Reporting when we call .Close.  We want to ignore this Exception as it really isn't an error.

			' Re-throw the exception, this way the finally statement will still get called.
			Throw

		Catch ex As Exception                               ' clsDBzDPSVersion.Update

			' Throw a new exception
			Throw New ApplicationException("clsDBzDPSVersion.Update: Error updating record in table ""zDPSVersion"": " & ex.Message, ex)

		End Try

	End Sub

	Public Shared Sub Update(ByVal intDPSVersionID As Int32, ByVal ParamArray aspParams() As SqlParameter)

		Try

			' Define a new SQL parameter list
			Dim sSql As New List(Of String)

			' Loop through the given parameter list
			For Each oParam As SqlParameter In aspParams
				' This check runs before any connection is opened, so a bad name costs no database
				' work. Its exception is also caught below and rewrapped with the
				' "clsDBzDPSVersion.Update" prefix.
				If (Not oParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
				End If
				' The column name is the parameter name without its leading '@'. For example,
				' @DPSVersionName and @IsActive give "UPDATE [zDPSVersion] SET [DPSVersionName] =
				' @DPSVersionName, [IsActive] = @IsActive WHERE [DPSVersionID] = @DPSVersionID".
				' With an empty array the SET list is empty, the statement fails on the server and
				' the failure surfaces as an ApplicationException.
				sSql.Add("[" & oParam.ParameterName.TrimStart("@"c) & "] = " & oParam.ParameterName)
			Next

			' Create the SQL UpdateString for the zDPSVersion table
			Dim strUpdate As String = "UPDATE [zDPSVersion] SET " + String.Join(", ", sSql.ToArray()) + " WHERE [DPSVersionID] = @DPSVersionID"

			' Create a new ConnectionString (So this will be thread-safe)
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				' Create a new Command and set our CommandText and Connection
				Using scCommand As New SqlCommand(strUpdate, scConnection)

					' Add our given parameters to the command list
					scCommand.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
					' The caller's SqlParameter objects become members of this command's
					' collection. An ADO.NET parameter can belong to only one collection at a
					' time, so build new parameter objects for each call.
					scCommand.Parameters.AddRange(aspParams)

					' Execute our new parameterized query
					scCommand.ExecuteNonQuery()

				End Using

				' Close our Connection
				scConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException             ' clsDBzDPSVersion.Update

			' A Threading.ThreadAbortException gets thrown by Reporting when we call .Close.  We want to ignore this Exception as it really isn't an error.

			' Re-throw the exception, this way the finally statement will still get called.
			Throw

		Catch ex As Exception                               ' clsDBzDPSVersion.Update

			' Throw a new exception
			Throw New ApplicationException("clsDBzDPSVersion.Update: Error updating record in table ""zDPSVersion"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Same full overwrite as the first Update, on the caller's open connection, which stays open
	''' afterwards. It cannot be used while that connection has a pending transaction.
	''' </summary>
	Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal intDPSVersionID As Int32, ByVal strDPSVersionName As String, ByVal strDatabaseVersion As String, ByVal blnIsActive As System.Nullable(Of Boolean))

		Try

			' Create the SQL UpdateString for the zDPSVersion table
			Const strUPDATE As String = "UPDATE [zDPSVersion] SET [DPSVersionName] = @DPSVersionName, [DatabaseVersion] = @DatabaseVersion, [IsActive] = @IsActive WHERE [DPSVersionID] = @DPSVersionID"

			' Create a new Command and set our CommandText and Connection
			Using scCommand As New SqlCommand(strUPDATE, scConnection)

				scCommand.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
				If (strDPSVersionName Is Nothing) Then
					scCommand.Parameters.Add("@DPSVersionName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@DPSVersionName", SqlDbType.NVarChar).Value = strDPSVersionName
				End If
				If (strDatabaseVersion Is Nothing) Then
					scCommand.Parameters.Add("@DatabaseVersion", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@DatabaseVersion", SqlDbType.NVarChar).Value = strDatabaseVersion
				End If
				If (Not blnIsActive.HasValue) Then
					scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
				End If

				' Execute the Update
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException             ' clsDBzDPSVersion.Update

			' A Threading.ThreadAbortException gets thrown by Reporting when we call .Close.  We want to ignore this Exception as it really isn't an error.

			' Re-throw the exception, this way the finally statement will still get called.
			Throw

		Catch ex As Exception                               ' clsDBzDPSVersion.Update

			' Throw a new exception
			Throw New ApplicationException("clsDBzDPSVersion.Update: Error updating record in table ""zDPSVersion"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Same partial update as the ParamArray overload above, run on the caller's open connection,
	''' which is not closed here.
	''' </summary>
	Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal intDPSVersionID As Int32, ByVal ParamArray aspParams() As SqlParameter)

		Try

			' Define a new SQL parameter list
			Dim sSql As New List(Of String)

			' Loop through the given parameter list
			For Each oParam As SqlParameter In aspParams
				If (Not oParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
				End If
				sSql.Add("[" & oParam.ParameterName.TrimStart("@"c) & "] = " & oParam.ParameterName)
			Next

			' Create the SQL UpdateString for the zDPSVersion table
			Dim strUpdate As String = "UPDATE [zDPSVersion] SET " + String.Join(", ", sSql.ToArray()) + " WHERE [DPSVersionID] = @DPSVersionID"

			' Create a new Command and set our CommandText and Connection
			Using scCommand As New SqlCommand(strUpdate, scConnection)

				' Add our given parameters to the command list
				scCommand.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
				scCommand.Parameters.AddRange(aspParams)

				' Execute our new parameterized query
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException             ' clsDBzDPSVersion.Update

			' A Threading.ThreadAbortException gets thrown by Reporting when we call .Close.  We want to ignore this Exception as it really isn't an error.

			' Re-throw the exception, this way the finally statement will still get called.
			Throw

		Catch ex As Exception                               ' clsDBzDPSVersion.Update

			' Throw a new exception
			Throw New ApplicationException("clsDBzDPSVersion.Update: Error updating record in table ""zDPSVersion"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Full overwrite run inside stTransaction, which must belong to scConnection. Nothing here
	''' commits, so the change becomes permanent only when the caller commits.
	''' </summary>
	Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intDPSVersionID As Int32, ByVal strDPSVersionName As String, ByVal strDatabaseVersion As String, ByVal blnIsActive As System.Nullable(Of Boolean))

		Try

			' Create the SQL UpdateString for the zDPSVersion table
			Const strUPDATE As String = "UPDATE [zDPSVersion] SET [DPSVersionName] = @DPSVersionName, [DatabaseVersion] = @DatabaseVersion, [IsActive] = @IsActive WHERE [DPSVersionID] = @DPSVersionID"

			' Create a new Command and set our CommandText and Connection
			Using scCommand As New SqlCommand(strUPDATE, scConnection, stTransaction)

				scCommand.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
				If (strDPSVersionName Is Nothing) Then
					scCommand.Parameters.Add("@DPSVersionName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@DPSVersionName", SqlDbType.NVarChar).Value = strDPSVersionName
				End If
				If (strDatabaseVersion Is Nothing) Then
					scCommand.Parameters.Add("@DatabaseVersion", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@DatabaseVersion", SqlDbType.NVarChar).Value = strDatabaseVersion
				End If
				If (Not blnIsActive.HasValue) Then
					scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
				End If

				' Execute the Update
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException             ' clsDBzDPSVersion.Update

			' A Threading.ThreadAbortException gets thrown by Reporting when we call .Close.  We want to ignore this Exception as it really isn't an error.

			' Re-throw the exception, this way the finally statement will still get called.
			Throw

		Catch ex As Exception                               ' clsDBzDPSVersion.Update

			' Throw a new exception
			Throw New ApplicationException("clsDBzDPSVersion.Update: Error updating record in table ""zDPSVersion"": " & ex.Message, ex)

		End Try

	End Sub

	Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intDPSVersionID As Int32, ByVal ParamArray aspParams() As SqlParameter)

		Try

			' Define a new SQL parameter list
			Dim sSql As New List(Of String)

			' Loop through the given parameter list
			For Each oParam As SqlParameter In aspParams
				If (Not oParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
				End If
				sSql.Add("[" & oParam.ParameterName.TrimStart("@"c) & "] = " & oParam.ParameterName)
			Next

			' Create the SQL UpdateString for the zDPSVersion table
			Dim strUpdate As String = "UPDATE [zDPSVersion] SET " + String.Join(", ", sSql.ToArray()) + " WHERE [DPSVersionID] = @DPSVersionID"

			' Create a new Command and set our CommandText and Connection
			Using scCommand As New SqlCommand(strUpdate, scConnection, stTransaction)

				' Add our given parameters to the command list
				scCommand.Parameters.Add("@DPSVersionID", SqlDbType.Int).Value = intDPSVersionID
				scCommand.Parameters.AddRange(aspParams)

				' Execute our new parameterized query
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException             ' clsDBzDPSVersion.Update

			' A Threading.ThreadAbortException gets thrown by Reporting when we call .Close.  We want to ignore this Exception as it really isn't an error.

			' Re-throw the exception, this way the finally statement will still get called.
			Throw

		Catch ex As Exception                               ' clsDBzDPSVersion.Update

			' Throw a new exception
			Throw New ApplicationException("clsDBzDPSVersion.Update: Error updating record in table ""zDPSVersion"": " & ex.Message, ex)

		End Try

	End Sub

#End Region

#Region " GetDataRow Methods "

	''' <summary>
	''' Returns the first row the server sends back, or Nothing if the table is empty. With no ORDER
	''' BY, which row comes first is not fixed when the table holds more than one.
	''' </summary>
	Public Shared Function GetDataRow() As clsDrzDPSVersion

		Dim drData As clsDrzDPSVersion = Nothing

		Try

			' Create our select statement
			Const strSELECT As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

			' Create a new ConnectionString (So this will be thread-safe)
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				' Create our select Command
				Using scCommand As New SqlCommand(strSELECT, scConnection)

					' Create a new Adapter and give it the command.
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create a temporary data table
						Using dtTemp As New clsDtzDPSVersion

							' Call Fill on our Adapter, which returns records into our strongly-typed DataTable
							daAdapter.Fill(dtTemp)

							' Make sure we go a matching record back.
							If (dtTemp.Rows.Count > 0) Then

								' We only really care about the first record.
								drData = DirectCast(dtTemp.Rows(0), clsDrzDPSVersion)

							End If

						End Using  ' dtTemp 

					End Using  ' daAdapter

				End Using  ' scCommand

				' Close our connection
				scConnection.Close()

			End Using  ' scConnection

		Catch ex As Threading.ThreadAbortException             ' clsDBzDPSVersion.GetDataRow

			' A Threading.ThreadAbortException gets thrown by Reporting when we call .Close.  We want to ignore this Exception as it really isn't an error.

			' Re-throw the exception, this way the finally statement will still get called.
			Throw

		Catch ex As Exception          ' clsDBzDPSVersion.GetDataRow

			' Throw a new exception
			Throw New ApplicationException("clsDBzDPSVersion.GetDataRow: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

		End Try

		' Return our found DataRow
		Return drData

	End Function

	Public Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrzDPSVersion

		Dim drData As clsDrzDPSVersion = Nothing

		Try

			' Define a new SQL parameter list
			Dim sSql As New List(Of String)

			' Create our select statement
			Dim strSELECT As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

			' Loop through the given parameter list
			For Each oParam As SqlParameter In aspParams
				If (Not oParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
				End If
				' Trim removes '@' from both ends, so a trailing '@' is also dropped from the
				' column name, unlike the TrimStart used in Update.
				sSql.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
			Next

			' Add the given Where clause to our select statement
			If (sSql.Count > 0) Then
				' For example, @DPSVersionName and @IsActive give "... FROM [zDPSVersion] WHERE
				' [DPSVersionName] = @DPSVersionName AND [IsActive] = @IsActive".
				strSELECT += " WHERE " & Join(sSql.ToArray(), " AND ")
			End If

			' Create a new ConnectionString (So this will be thread-safe)
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				' Create our select Command
				Using scCommand As New SqlCommand(strSELECT, scConnection)

					' Add our given parameters to the command list
					scCommand.Parameters.AddRange(aspParams)

					' Create a new Adapter and give it the command.
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create a temporary data table
						Using dtTemp As New clsDtzDPSVersion

							' Call Fill on our Adapter, which returns records into our strongly-typed DataTable
							daAdapter.Fill(dtTemp)

							' Make sure we go a matching record back.
							If (dtTemp.Rows.Count > 0) Then

								' We only really care about the first record.
								drData = DirectCast(dtTemp.Rows(0), clsDrzDPSVersion)

							End If

						End Using  ' dtTemp 

					End Using  ' daAdapter

				End Using  ' scCommand

				' Close our connection
				scConnection.Close()

			End Using  ' scConnection

		Catch ex As Threading.ThreadAbortException             ' clsDBzDPSVersion.GetDataRow

			' A Threading.ThreadAbortException gets thrown by Reporting when we call .Close.  We want to ignore this Exception as it really isn't an error.

			' Re-throw the exception, this way the finally statement will still get called.
			Throw

		Catch ex As Exception                               ' clsDBzDPSVersion.GetDataRow

			' Throw a new exception
			Throw New ApplicationException("clsDBzDPSVersion.GetDataRow: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

		End Try

		' Return our found DataRow
		Return drData

	End Function

	''' <summary>
	''' Same as the exact-match GetDataRow, except that String values are compared with LIKE. Their
	''' '%' and '_' therefore act as wildcards, and the caller supplies them. Error messages still
	''' carry the GetDataRow name.
	''' </summary>
	Public Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrzDPSVersion

		Dim drData As clsDrzDPSVersion = Nothing

		Try

			' Define a new SQL parameter list
			Dim sSql As New List(Of String)

			' Create our select statement
			Dim strSELECT As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

			' Loop through the given parameter list
			For Each oParam As SqlParameter In aspParams
				If (Not oParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
				End If
				' The choice follows the runtime type of Value. Nothing or DBNull is not a String,
				' so it falls to "=", and so does a string parameter whose Value has not been set
				' yet.
				If (TypeOf oParam.Value Is String) Then
					sSql.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
				Else
					sSql.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
				End If
			Next

			' Add the given Where clause to our select statement
			If (sSql.Count > 0) Then
				strSELECT += " WHERE " & Join(sSql.ToArray(), " AND ")
			End If

			' Create a new ConnectionString (So this will be thread-safe)
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()

				' Create our select Command
				Using scCommand As New SqlCommand(strSELECT, scConnection)

					' Add our given parameters to the command list
					scCommand.Parameters.AddRange(aspParams)

					' Create a new Adapter and give it the command.
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create a temporary data table
						Using dtTemp As New clsDtzDPSVersion

							' Call Fill on our Adapter, which returns records into our strongly-typed DataTable
							daAdapter.Fill(dtTemp)

							' Make sure we go a matching record back.
							If (dtTemp.Rows.Count > 0) Then

								' We only really care about the first record.
								drData = DirectCast(dtTemp.Rows(0), clsDrzDPSVersion)

							End If

						End Using  ' dtTemp 

					End Using  ' daAdapter

				End Using  ' scCommand

				' Close our connection
				scConnection.Close()

			End Using  ' scConnection

		Catch ex As Threading.ThreadAbortException             ' clsDBzDPSVersion.GetDataRow

			' A Threading.ThreadAbortException gets thrown by Reporting when we call .Close.  We want to ignore this Exception as it really isn't an error.

			' Re-throw the exception, this way the finally statement will still get called.
			Throw

		Catch ex As Exception                               ' clsDBzDPSVersion.GetDataRow

			' Throw a new exception
			Throw New ApplicationException("clsDBzDPSVersion.GetDataRow: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

		End Try

		' Return our found DataRow
		Return drData

	End Function

#End Region

End Class

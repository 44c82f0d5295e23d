' Reads rows of the [zMenuPCConfig] table into the typed row, table and dataset classes
' clsDrzMenuPCConfig, clsDtzMenuPCConfig and clsDszMenuPCConfig. Each method builds a SELECT of
' the same four columns, may add a WHERE clause built from a Guid or from caller-supplied
' SqlParameters, and may add an ORDER BY vetted by CheckOrderBy. It then opens its own connection
' from g_strConnectionString, fills a new table or dataset and returns the result. The only shared
' state is that global connection string. Failures are rethrown as ApplicationException with the
' original kept as inner exception, except ThreadAbortException, which passes through unchanged.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBzMenuPCConfig

#Region "Public Shared Functions - retrieve data from [zMenuPCConfig]"

	Public Shared Overloads Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrzMenuPCConfig

		Dim drRow As clsDrzMenuPCConfig = Nothing

		Try

			Dim alParams As New List(Of String)

			Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
			For Each sp As SqlParameter In aspParams
				' A name without the leading '@' would give a mismatched column name and
				' placeholder, so it is refused before any SQL is sent. The outer Catch then
				' rewraps this exception with the table error message.
				If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				' The parameter name, minus '@', is placed in the SQL text as the bracketed column
				' name, so names must match column names exactly. Only the values travel as real
				' parameters.
				alParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			' Conditions are ANDed in argument order, so a row must satisfy all of them.
			If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

			Using db As New SqlConnection(g_strConnectionString)
				db.Open()
				Using cmd As New SqlCommand(strSQL, db)
					cmd.Parameters.AddRange(aspParams)
					Using adp As New SqlDataAdapter(cmd)
						Using dt As New clsDtzMenuPCConfig
							adp.Fill(dt)
							' When several rows match, only the first is kept and the rest are
							' discarded.
							If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
						End Using
					End Using
				End Using
				db.Close()
			End Using

		Catch threadEx As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBzMenuPCConfig.GetDataRow: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
		End Try

		Return drRow

	End Function

	Public Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrzMenuPCConfig

		Dim drRow As clsDrzMenuPCConfig = Nothing

		Try

			Dim alParams As New List(Of String)

			Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
			For Each sp As SqlParameter In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				' The choice depends on the .NET type of Value, not on SqlDbType. Nothing, DBNull
				' or a non-string value therefore falls back to equality.
				If TypeOf sp.Value Is String Then
					alParams.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					alParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

			Using db As New SqlConnection(g_strConnectionString)
				db.Open()
				Using cmd As New SqlCommand(strSQL, db)
					cmd.Parameters.AddRange(aspParams)
					Using adp As New SqlDataAdapter(cmd)
						Using dt As New clsDtzMenuPCConfig
							adp.Fill(dt)
							If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
						End Using
					End Using
				End Using
				db.Close()
			End Using

		Catch threadEx As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBzMenuPCConfig.GetDataRow: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
		End Try

		Return drRow

	End Function

	''' <summary>
	''' Looks up one row by its MenuID and returns Nothing when no row has that value.
	''' </summary>
	Public Shared Overloads Function GetDataRow(ByVal guidMenuID As Guid) As clsDrzMenuPCConfig

		Dim drRow As clsDrzMenuPCConfig = Nothing

		Try
			Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig] " &
									"WHERE [MenuID] = @MenuID"

			Using db As New SqlConnection(g_strConnectionString)
				db.Open()
				Using cmd As New SqlCommand(strSQL, db)
					' AddWithValue infers the parameter type from the Guid argument.
					cmd.Parameters.AddWithValue("@MenuID", guidMenuID)
					Using adp As New SqlDataAdapter(cmd)
						Using dt As New clsDtzMenuPCConfig
							adp.Fill(dt)
							If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
						End Using
					End Using
				End Using
				db.Close()
			End Using

		Catch threadEx As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBzMenuPCConfig.GetDataRow: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
		End Try

		Return drRow

	End Function

	''' <summary>
	''' Returns every row with no ordering; an empty table yields an empty clsDtzMenuPCConfig rather
	''' than Nothing.
	''' </summary>
	Public Shared Function GetDataTable() As clsDtzMenuPCConfig

		' Left unassigned here; any failure before Fill throws, so the Return is never reached
		' with dt unset.
		Dim dt As clsDtzMenuPCConfig

		Try
			Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"

			Using db As New SqlConnection(g_strConnectionString)
				db.Open()
				Using cmd As New SqlCommand(strSQL, db)
					Using adp As New SqlDataAdapter(cmd)
						dt = New clsDtzMenuPCConfig
						adp.Fill(dt)
					End Using
				End Using
				db.Close()
			End Using

		Catch threadEx As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
		End Try

		Return dt

	End Function

	''' <summary>
	''' The sort text is concatenated into the SQL rather than passed as a parameter, which is why
	''' it goes through CheckOrderBy first; for example, "MenuName DESC, MenuID" is accepted.
	''' </summary>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtzMenuPCConfig

		Dim dt As clsDtzMenuPCConfig

		Try
			Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig] ORDER BY " & CheckOrderBy(strOrderBy)

			Using db As New SqlConnection(g_strConnectionString)
				db.Open()
				Using cmd As New SqlCommand(strSQL, db)
					Using adp As New SqlDataAdapter(cmd)
						dt = New clsDtzMenuPCConfig
						adp.Fill(dt)
					End Using
				End Using
				db.Close()
			End Using

		Catch threadEx As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
		End Try

		Return dt

	End Function

	''' <summary>
	''' Returns all rows equal to every supplied parameter, using the same WHERE construction as the
	''' ParamArray GetDataRow.
	''' </summary>
	Public Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuPCConfig

		Dim dt As clsDtzMenuPCConfig

		Try

			Dim alParams As New List(Of String)

			Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
			For Each sp As SqlParameter In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				alParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

			Using db As New SqlConnection(g_strConnectionString)
				db.Open()
				Using cmd As New SqlCommand(strSQL, db)
					cmd.Parameters.AddRange(aspParams)
					Using adp As New SqlDataAdapter(cmd)
						dt = New clsDtzMenuPCConfig
						adp.Fill(dt)
					End Using
				End Using
				db.Close()
			End Using

		Catch threadEx As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
		End Try

		Return dt

	End Function

	''' <summary>
	''' Combines the parameter filter with a vetted sort. ORDER BY is appended after WHERE because
	''' SQL requires that order.
	''' </summary>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuPCConfig

		Dim dt As clsDtzMenuPCConfig

		Try

			Dim alParams As New List(Of String)

			Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
			For Each sp As SqlParameter In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				alParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
			' An invalid sort string throws here, before any connection is opened.
			strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using db As New SqlConnection(g_strConnectionString)
				db.Open()
				Using cmd As New SqlCommand(strSQL, db)
					cmd.Parameters.AddRange(aspParams)
					Using adp As New SqlDataAdapter(cmd)
						dt = New clsDtzMenuPCConfig
						adp.Fill(dt)
					End Using
				End Using
				db.Close()
			End Using

		Catch threadEx As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
		End Try

		Return dt

	End Function

	''' <summary>
	''' Returns all rows matching the parameters, with LIKE for string values and equality for all
	''' others.
	''' </summary>
	Public Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuPCConfig

		Dim dt As clsDtzMenuPCConfig

		Try

			Dim alParams As New List(Of String)

			Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
			For Each sp As SqlParameter In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					alParams.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					alParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

			Using db As New SqlConnection(g_strConnectionString)
				db.Open()
				Using cmd As New SqlCommand(strSQL, db)
					cmd.Parameters.AddRange(aspParams)
					Using adp As New SqlDataAdapter(cmd)
						dt = New clsDtzMenuPCConfig
						adp.Fill(dt)
					End Using
				End Using
				db.Close()
			End Using

		Catch threadEx As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
		End Try

		Return dt

	End Function

	''' <summary>
	''' Same filter as GetDataTableLike, followed by a vetted ORDER BY.
	''' </summary>
	Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuPCConfig

		Dim dt As clsDtzMenuPCConfig

		Try

			Dim alParams As New List(Of String)

			Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
			For Each sp As SqlParameter In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					alParams.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					alParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
			strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using db As New SqlConnection(g_strConnectionString)
				db.Open()
				Using cmd As New SqlCommand(strSQL, db)
					cmd.Parameters.AddRange(aspParams)
					Using adp As New SqlDataAdapter(cmd)
						dt = New clsDtzMenuPCConfig
						adp.Fill(dt)
					End Using
				End Using
				db.Close()
			End Using

		Catch threadEx As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
		End Try

		Return dt

	End Function

	''' <summary>
	''' Returns a table holding the rows whose MenuID equals the argument, which may be zero rows.
	''' </summary>
	Public Shared Function GetDataTable(ByVal guidMenuID As Guid) As clsDtzMenuPCConfig

		Dim dt As clsDtzMenuPCConfig

		Try
			Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig] " &
									"WHERE [MenuID] = @MenuID"

			Using db As New SqlConnection(g_strConnectionString)
				db.Open()
				Using cmd As New SqlCommand(strSQL, db)
					cmd.Parameters.AddWithValue("@MenuID", guidMenuID)
					Using adp As New SqlDataAdapter(cmd)
						dt = New clsDtzMenuPCConfig
						adp.Fill(dt)
					End Using
				End Using
				db.Close()
			End Using

		Catch threadEx As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
		End Try

		Return dt

	End Function

	''' <summary>
	''' The MenuID filter is fixed, and only the sort text comes from the caller, through
	''' CheckOrderBy.
	''' </summary>
	Public Shared Function GetDataTableSort(ByVal strOrderBy As String,
									ByVal guidMenuID As Guid) As clsDtzMenuPCConfig

		Dim dt As clsDtzMenuPCConfig

		Try
			Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig] " &
									"WHERE [MenuID] = @MenuID ORDER BY " & CheckOrderBy(strOrderBy)

			Using db As New SqlConnection(g_strConnectionString)
				db.Open()
				Using cmd As New SqlCommand(strSQL, db)
					cmd.Parameters.AddWithValue("@MenuID", guidMenuID)
					Using adp As New SqlDataAdapter(cmd)
						dt = New clsDtzMenuPCConfig
						adp.Fill(dt)
					End Using
				End Using
				db.Close()
			End Using

		Catch threadEx As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
		End Try

		Return dt

	End Function

	''' <summary>
	''' Loads the whole table into a new clsDszMenuPCConfig.
	''' </summary>
	Public Shared Overloads Function GetDataSet() As clsDszMenuPCConfig

		Dim ds As clsDszMenuPCConfig

		Try
			Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"

			Using db As New SqlConnection(g_strConnectionString)
				db.Open()
				Using cmd As New SqlCommand(strSQL, db)
					Using adp As New SqlDataAdapter(cmd)
						ds = New clsDszMenuPCConfig
						' Fill with a table name loads the results into the DataTable of that name
						' in the dataset, creating it if the dataset lacks one.
						adp.Fill(ds, "zMenuPCConfig")
					End Using
				End Using
				db.Close()
			End Using

		Catch threadEx As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
		End Try

		Return ds

	End Function

#End Region

	' Accepts only a list of column names, each optionally followed by ASC or DESC.
	Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
		' One sort term is either a bracketed name, which may hold any character except ']', or a
		' run of word characters. It may have further dot-separated parts and then an optional ASC
		' or DESC. Because \w includes digits, an ordinal such as "2 DESC" also passes.
		Const strColumn As String = "(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?"
		' If() turns Nothing into an empty string, and the pattern needs at least one term, so
		' Nothing, empty or blank input throws. The ^ and $ anchors force the whole string to
		' match, so "MenuName; x" fails on the semicolon. IgnoreCase lets asc and desc be written
		' in lower case.
		If Not Regex.IsMatch(If(strOrderBy, ""), "^\s*" & strColumn & "(\s*,\s*" & strColumn & ")*\s*$", RegexOptions.IgnoreCase) Then
			Throw New ApplicationException("Invalid sort order: " & strOrderBy)
		End If
		' The input passes through unchanged, including any surrounding whitespace.
		Return strOrderBy
	End Function

End Class

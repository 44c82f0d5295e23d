' Builds and runs SELECT queries against the Users table and returns the rows either as a new
' clsDtUsers table or as a new clsDsUsers data set filled under the table name "Users". Every
' public method follows the same path: it starts from the same ten-column SELECT list, may add a
' WHERE clause built from the caller's SqlParameter names, may append an ORDER BY whose text must
' first pass CheckUsersOrderBy, and then lets a SqlDataAdapter fill a new container. The methods
' share no state; each call creates its own command and adapter and disposes them before
' returning. Any failure other than a thread abort comes back as an ApplicationException whose
' message starts with a clsDBUsers label and whose InnerException holds the original error.
Partial Friend NotInheritable Class clsDBUsers


#Region "GetDataTable Overloads"

	Public Shared Function GetDataTable( _
	ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDtUsers
		Try
			Dim strSQL As New System.Text.StringBuilder("SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]")
			Dim lstrWhere As New System.Collections.Generic.List(Of String)
			For Each spParam As SqlClient.SqlParameter In aspParams
				' A name such as LastName, without the '@', is rejected here. Because the check
				' sits inside the Try, the generic Catch wraps it, so the caller gets an
				' ApplicationException whose InnerException is this one.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Trim('@'c) strips the marker from both ends of the name, so @UserName becomes
				' the column UserName. The untrimmed name stays as the placeholder, which keeps
				' each clause tied to the parameter bound under that name.
				lstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			' Joining with AND means a row must satisfy every condition. Three parameters give
			' three clauses separated by two ANDs.
			If lstrWhere.Count > 0 Then
				strSQL.Append(" WHERE ")
				strSQL.Append(Join(lstrWhere.ToArray, " AND "))
			End If

			Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL.ToString, scConnection)
				' The parameter objects named in the WHERE text are attached here. Their values
				' travel to the server separately from the SQL text instead of being written into
				' it.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
					Dim sdtTable As New clsDtUsers
					sdaAdapter.Fill(sdtTable)
					Return sdtTable
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' A thread abort is rethrown unchanged so the catch below does not turn it into an
			' ApplicationException. This more specific catch has to stay ahead of the general one.
			Throw

		Catch ex As Exception
	   		' Everything else is wrapped here, including the '@' check above and any SQL error
	   		' raised by Fill, and the original is kept as InnerException.
	   		Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & ex.Message, ex)

		End Try
	End Function

    ''' <summary>
    ''' Applies the same equality filtering as GetDataTable, then appends ORDER BY with the caller's
    ''' sort text. That text is concatenated into the SQL, so CheckUsersOrderBy screens it first,
    ''' and an invalid expression throws before any command is created.
    ''' </summary>
    Public Shared Function GetDataTableSort( _
    ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDtUsers
        Try
            Dim strSQL As New System.Text.StringBuilder("SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]")
            Dim lstrWhere As New System.Collections.Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstrWhere.Count > 0 Then
                strSQL.Append(" WHERE ")
                strSQL.Append(Join(lstrWhere.ToArray, " AND "))
            End If
            strSQL.Append(" ORDER BY ")
            ' For example, "LastName DESC, FirstName" produces ... ORDER BY LastName DESC,
            ' FirstName. The checked string is appended exactly as given, keeping its spacing and
            ' letter case.
            strSQL.Append(CheckUsersOrderBy(strOrderBy))

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL.ToString, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    Dim sdtTable As New clsDtUsers
                    sdaAdapter.Fill(sdtTable)
                    Return sdtTable
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try
    End Function

    Public Shared Function GetDataTableLike( _
    ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDtUsers
        Try
            Dim strSQL As New System.Text.StringBuilder("SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]")
            Dim lstrWhere As New System.Collections.Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TypeOf tests the runtime value, not the parameter's SqlDbType. A Nothing value
                ' or DBNull.Value is not a String, so it falls to the = branch.
                If TypeOf spParam.Value Is String Then
                    lstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values such as Guids, Booleans and dates keep the plain equality
                    ' form used by GetDataTable.
                    lstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstrWhere.Count > 0 Then
                strSQL.Append(" WHERE ")
                strSQL.Append(Join(lstrWhere.ToArray, " AND "))
            End If

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL.ToString, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    Dim sdtTable As New clsDtUsers
                    sdaAdapter.Fill(sdtTable)
                    Return sdtTable
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Combines the LIKE filtering of GetDataTableLike with the checked ORDER BY of
    ''' GetDataTableSort. The sort text is checked after the WHERE clause is built but before the
    ''' command exists.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort( _
    ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDtUsers
        Try
            Dim strSQL As New System.Text.StringBuilder("SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]")
            Dim lstrWhere As New System.Collections.Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice is made clause by clause: @LastName = "Sm%" together with @IsActive =
                ' True gives [LastName] LIKE @LastName AND [IsActive] = @IsActive.
                If TypeOf spParam.Value Is String Then
                    lstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstrWhere.Count > 0 Then
                strSQL.Append(" WHERE ")
                strSQL.Append(Join(lstrWhere.ToArray, " AND "))
            End If
            strSQL.Append(" ORDER BY ")
            strSQL.Append(CheckUsersOrderBy(strOrderBy))

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL.ToString, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    Dim sdtTable As New clsDtUsers
                    sdaAdapter.Fill(sdtTable)
                    Return sdtTable
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try
    End Function

	''' <summary>
	''' Reads the rows whose UserID equals the given Guid using a fixed statement, so no name checks
	''' are needed. The returned table is empty when no row matches. Passing a Guid selects this
	''' overload instead of the ParamArray one.
	''' </summary>
	Public Shared Function GetDataTable( _
	ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal guidUserID As System.Guid) As clsDtUsers
		Try
			Dim strSQL As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID"
			Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
				' AddWithValue infers the SQL type from the Guid argument, so @UserID is sent as a
				' uniqueidentifier.
				scCommand.Parameters.AddWithValue("@UserID", guidUserID)
				Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
					Dim sdtTable As New clsDtUsers
					sdaAdapter.Fill(sdtTable)
					Return sdtTable
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
	   		Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & ex.Message, ex)

		End Try
	End Function

    ''' <summary>
    ''' Runs the same UserID lookup with a checked ORDER BY. CheckUsersOrderBy runs while the SQL
    ''' string is being assembled, so a bad sort expression throws before the command is built.
    ''' </summary>
    Public Shared Function GetDataTableSort( _
    ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal guidUserID As System.Guid) As clsDtUsers
        Try
            Dim strSQL As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID ORDER BY " & CheckUsersOrderBy(strOrderBy)
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@UserID", guidUserID)
                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    Dim sdtTable As New clsDtUsers
                    sdaAdapter.Fill(sdtTable)
                    Return sdtTable
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try
    End Function

#End Region

#Region "GetDataSet Overloads"

	''' <summary>
	''' Returns every row of Users, unfiltered and unordered, inside a new clsDsUsers.
	''' </summary>
	Public Shared Function GetDataSet( _
	ByVal scConnection As System.Data.SqlClient.SqlConnection) As clsDsUsers
		Try
			Dim strSQL As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
			Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
					Dim sdsDataSet As New clsDsUsers
					' The name "Users" decides which table in the data set receives the rows. The
					' adapter adds a table with that name if the data set does not already have
					' one.
					sdaAdapter.Fill(sdsDataSet, "Users")
					Return sdsDataSet
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
	   		Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & ex.Message, ex)

		End Try
	End Function

    ''' <summary>
    ''' Unfiltered read with checked ordering. For example, "createddate desc" is accepted because
    ''' the check ignores case.
    ''' </summary>
    Public Shared Function GetDataSetSort( _
    ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection) As clsDsUsers
        Try
            Dim strSQL As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] ORDER BY " & CheckUsersOrderBy(strOrderBy)
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    Dim sdsDataSet As New clsDsUsers
                    sdaAdapter.Fill(sdsDataSet, "Users")
                    Return sdsDataSet
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try
    End Function

	''' <summary>
	''' Data-set counterpart of the equality GetDataTable. It uses the same WHERE construction and
	''' the same '@' rule, but loads the rows into the "Users" table of a new clsDsUsers.
	''' </summary>
	Public Shared Function GetDataSet( _
	ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDsUsers
		Try
			Dim strSQL As New System.Text.StringBuilder("SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]")
			Dim lstrWhere As New System.Collections.Generic.List(Of String)
			For Each spParam As SqlClient.SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The column name here comes from the parameter name, as in the table overloads,
				' so a parameter's name must match a Users column for the query to run.
				lstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If lstrWhere.Count > 0 Then
				strSQL.Append(" WHERE ")
				strSQL.Append(Join(lstrWhere.ToArray, " AND "))
			End If

			Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL.ToString, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
					Dim sdsDataSet As New clsDsUsers
					sdaAdapter.Fill(sdsDataSet, "Users")
					Return sdsDataSet
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
	   		Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & ex.Message, ex)

		End Try
	End Function

    ''' <summary>
    ''' Data-set counterpart of GetDataTableSort. Filtering is by equality, and the ORDER BY text
    ''' must pass CheckUsersOrderBy.
    ''' </summary>
    Public Shared Function GetDataSetSort( _
    ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDsUsers
        Try
            Dim strSQL As New System.Text.StringBuilder("SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]")
            Dim lstrWhere As New System.Collections.Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstrWhere.Count > 0 Then
                strSQL.Append(" WHERE ")
                strSQL.Append(Join(lstrWhere.ToArray, " AND "))
            End If
            strSQL.Append(" ORDER BY ")
            ' A rejected sort expression throws here, after the WHERE text is built but before any
            ' command or adapter is created.
            strSQL.Append(CheckUsersOrderBy(strOrderBy))

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL.ToString, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    Dim sdsDataSet As New clsDsUsers
                    sdaAdapter.Fill(sdsDataSet, "Users")
                    Return sdsDataSet
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Data-set counterpart of GetDataTableLike. String values give LIKE clauses and all other
    ''' values give = clauses.
    ''' </summary>
    Public Shared Function GetDataSetLike( _
    ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDsUsers
        Try
            Dim strSQL As New System.Text.StringBuilder("SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]")
            Dim lstrWhere As New System.Collections.Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The same per-value choice as in GetDataTableLike: only a value that is a String
                ' at run time produces LIKE.
                If TypeOf spParam.Value Is String Then
                    lstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstrWhere.Count > 0 Then
                strSQL.Append(" WHERE ")
                strSQL.Append(Join(lstrWhere.ToArray, " AND "))
            End If

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL.ToString, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    Dim sdsDataSet As New clsDsUsers
                    sdaAdapter.Fill(sdsDataSet, "Users")
                    Return sdsDataSet
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Data-set counterpart of GetDataTableLikeSort. It combines LIKE filtering with a checked
    ''' ORDER BY and loads the rows into the "Users" table of a new data set.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort( _
    ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDsUsers
        Try
            Dim strSQL As New System.Text.StringBuilder("SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]")
            Dim lstrWhere As New System.Collections.Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstrWhere.Count > 0 Then
                strSQL.Append(" WHERE ")
                strSQL.Append(Join(lstrWhere.ToArray, " AND "))
            End If
            strSQL.Append(" ORDER BY ")
            ' The sort text is appended only after CheckUsersOrderBy has accepted it, and it is
            ' appended exactly as the caller wrote it.
            strSQL.Append(CheckUsersOrderBy(strOrderBy))

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL.ToString, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    Dim sdsDataSet As New clsDsUsers
                    sdaAdapter.Fill(sdsDataSet, "Users")
                    Return sdsDataSet
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & ex.Message, ex)

        End Try
    End Function

	''' <summary>
	''' Reads the rows for one UserID into a new clsDsUsers. The "Users" table is left empty when no
	''' row has that id.
	''' </summary>
	Public Shared Function GetDataSet( _
	ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal guidUserID As System.Guid) As clsDsUsers
		Try
			Dim strSQL As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID"
			Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
				' The Guid fixes the parameter type, so no SqlParameter needs to be built by hand.
				scCommand.Parameters.AddWithValue("@UserID", guidUserID)
				Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
					Dim sdsDataSet As New clsDsUsers
					sdaAdapter.Fill(sdsDataSet, "Users")
					Return sdsDataSet
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
	   		Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & ex.Message, ex)

		End Try
	End Function

#End Region

    ' Accepts only a list of the table's columns, each optionally bracketed and followed by ASC or DESC.
    Private Shared Function CheckUsersOrderBy(ByVal strOrderBy As String) As String
        ' One sort term: optional spaces, one of the same ten column names as the SELECT list with
        ' optional brackets, an optional ASC or DESC after at least one space, then optional
        ' spaces. A column added to the SELECT cannot be sorted on until it is added to this
        ' alternation too.
        Dim strTerm As String = "\s*\[?(UserID|UserName|FirstName|LastName|Password|LocationID|PositionDescription|IsActive|CreatedDate|ModifiedDate)\]?(\s+(ASC|DESC))?\s*"
        ' The pattern is anchored at both ends and repeats the term after each comma, so the whole
        ' string must be made of terms. "[LastName] ASC , UserID" passes, while an empty string, a
        ' trailing comma or any unlisted word fails. Nothing is rejected by the first test,
        ' because OrElse short-circuits before Regex.IsMatch is called.
        If strOrderBy Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^" & strTerm & "(," & strTerm & ")*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
            ' Called from inside each method's Try, so this exception reaches callers wrapped in
            ' that method's ApplicationException.
            Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If
        ' Returns the input unchanged, not rebuilt from the matched parts, so callers append
        ' exactly what was supplied.
        Return strOrderBy
    End Function


End Class

#Region " Imports "

Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports DigitalPilingSystem.mdlDeclaration


#End Region

Partial Friend NotInheritable Class clsDBUserPrivilages

#Region " Methods "

    ''' <summary>
    ''' Retrieves a single record from the table "UserPrivilages"
    ''' using the specified parameters, which will be bound to the sql command for execution.
    ''' </summary>
    ''' <param name="aspParams">The parameter array used to find the record in the database.</param>
    Public Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsUserPrivilages
        ' This returns every matching row in the data set, not just one, and the whole table when
        ' no parameters are given. It opens and closes its own connection from
        ' g_strConnectionString instead of using one from the caller.
        Try
            Dim dsDataSet As clsDsUserPrivilages = Nothing
            Dim slstParamList As New List(Of String)

            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"

            'Build parameter portions of sql query, and bind parameters to sql command
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    ' The parameter name with its '@' removed becomes the column name, so each
                    ' name must match a column of UserPrivilages exactly. For example, "@RoleID"
                    ' yields "[RoleID] = @RoleID". Trim also strips any trailing '@', so
                    ' "@RoleID@" yields the same column.
                    slstParamList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            ' Conditions are joined with AND, so "@UserID" and "@RoleID" give "WHERE [UserID] =
            ' @UserID AND [RoleID] = @RoleID". With no parameters no WHERE is added and every row
            ' is returned.
            If slstParamList.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(slstParamList.ToArray, " AND ")

            'Retrieve data set, fill, dispose, and return results
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                ' A SqlParameter can belong to only one parameter collection at a time, and
                ' disposing the command does not release it. The objects passed in therefore
                ' cannot be reused in a later call, so the caller must build new ones each time.
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    'Bind parameters to sql command
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        ' The data set is created only after the connection has opened. If opening
                        ' or filling fails, nothing is returned and the error is wrapped below.
                        dsDataSet = New clsDsUserPrivilages
                        ' The name selects which table of the data set receives the rows. A name
                        ' not already present in clsDsUserPrivilages would make the adapter add a
                        ' new untyped table instead.
                        sdaDataAdapter.Fill(dsDataSet, "UserPrivilages")
                    End Using
                End Using  'scCommand

                scConnection.Close()
            End Using

            Return dsDataSet

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' The original exception is kept as InnerException. Only its message is copied into
            ' the new text.
            Throw New ApplicationException("clsDBUserPrivilages.GetRecord: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieves a set of records from the table "UserPrivilages" using Like
    ''' on all text columns with the specified parameters,
    ''' which will be bound to the sql command for execution.
    ''' </summary>
    ''' <param name="aspParams">The parameter array used to find the records in the database.</param>
    Public Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsUserPrivilages
        ' Like GetRecord, this returns all matching rows on its own connection, but string values
        ' are matched with LIKE.
        Try
            Dim dsDataSet As clsDsUserPrivilages = Nothing
            Dim slstParamList As New List(Of String)
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"

            'Build parameter portions of sql query, and bind parameters to sql command
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    ' Only String values get LIKE. Guid, date and other values, including DBNull,
                    ' fall through to an exact match. No wildcards are added, so the caller puts
                    ' '%' or '_' into the value itself: "Adm%" matches text starting with "Adm",
                    ' while "Adm" matches only that text.
                    If TypeOf p.Value Is String Then
                        slstParamList.Add("[" & p.ParameterName.Trim("@"c) & "] " & "LIKE " & p.ParameterName)
                    Else
                        slstParamList.Add("[" & p.ParameterName.Trim("@"c) & "] " & "= " & p.ParameterName)
                    End If

                End If
            Next p

            If slstParamList.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(slstParamList.ToArray, " AND ")

            'Retrieve data set, fill, dispose, and return results
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    'Bind parameters to sql command
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsUserPrivilages
                        sdaDataAdapter.Fill(dsDataSet, "UserPrivilages")
                    End Using
                End Using  'scCommand

                scConnection.Close()
            End Using

            Return dsDataSet

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetRecord: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try
    End Function


    ''' <summary>
    ''' Retrieves a single datarow from the specifed SqlConnection.
    ''' </summary>
    ''' <param name="scConnection">The connection to be used when interacting with the database.</param>
    Public Overloads Shared Function GetDataRow( _
            ByVal scConnection As SqlConnection _
        ) As clsDrUserPrivilages

        ' Without a WHERE clause this returns the first row of the whole table, and with no ORDER
        ' BY which row that is is not fixed. It returns Nothing when the table is empty.
        Try
            Dim drRow As clsDrUserPrivilages = Nothing
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"

            ' The connection belongs to the caller and is never closed or disposed here. The
            ' adapter opens it for the fill if it is closed and closes it again afterwards; an
            ' already open connection is left open.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtUserPrivilages
                        sdaDataAdapter.Fill(dtDataTable)

                        If dtDataTable.Rows.Count > 0 Then _
                            drRow = dtDataTable.Rows(0)
                    End Using
                End Using
            End Using

            Return drRow

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataRow: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieves a single datarow using the specified parameters,
    ''' which will be bound to the sql command for execution.
    ''' </summary>
    ''' <param name="scConnection">The connection to be used when interacting with the database.</param>
    ''' <param name="aspParams">The parameter array used to find the record in the database.</param>
    Public Overloads Shared Function GetDataRow( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
        ) As clsDrUserPrivilages

        ' Only the first matching row is kept, and the rest are discarded.
        Try
            Dim drRow As clsDrUserPrivilages = Nothing
            Dim slstParamList As New List(Of String)
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"

            'Build parameter portions of sql query, and bind parameters to sql command
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    slstParamList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            If slstParamList.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(slstParamList.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtUserPrivilages
                        sdaDataAdapter.Fill(dtDataTable)

                        ' Nothing means no row matched. When several match, the one returned is
                        ' not fixed because there is no ORDER BY.
                        If dtDataTable.Rows.Count > 0 Then _
                            drRow = dtDataTable.Rows(0)
                    End Using
                End Using
            End Using

            Return drRow

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataRow: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieves a single datarow using the specified parameters using Like
    ''' on all string columns, which will be bound to the sql command for execution.
    ''' </summary>
    ''' <param name="scConnection">The connection to be used when interacting with the database.</param>
    ''' <param name="aspParams">The parameter array used to find the record in the database.</param>
    Public Overloads Shared Function GetDataRowLike( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
        ) As clsDrUserPrivilages

        ' This works like the parameter overload of GetDataRow, except that string values are
        ' compared with LIKE, so a wildcard pattern can match several rows of which only the first
        ' is kept.
        Try
            Dim drRow As clsDrUserPrivilages = Nothing
            Dim slstParamList As New List(Of String)
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"

            'Build parameter portions of sql query, and bind parameters to sql command
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    If TypeOf p.Value Is String Then
                        slstParamList.Add("[" & p.ParameterName.Trim("@"c) & "] " & "LIKE " & p.ParameterName)
                    Else
                        slstParamList.Add("[" & p.ParameterName.Trim("@"c) & "] " & "= " & p.ParameterName)
                    End If

                End If
            Next p

            If slstParamList.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(slstParamList.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtUserPrivilages
                        sdaDataAdapter.Fill(dtDataTable)

                        ' Nothing means no row matched the patterns or values given.
                        If dtDataTable.Rows.Count > 0 Then _
                            drRow = dtDataTable.Rows(0)
                    End Using
                End Using
            End Using

            Return drRow

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataRow: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieves a single datarow using the specified parameters.
    ''' </summary>
    ''' <param name="scConnection">The connection to be used when interacting with the database.</param>
    ''' <param name="guidUserPrivilagesID">The identifier of the record to retrieve.</param>
    Public Overloads Shared Function GetDataRow( _
            ByVal scConnection As SqlConnection, _
            ByVal guidUserPrivilagesID As Guid _
        ) As clsDrUserPrivilages

        Try
            Dim drRow As clsDrUserPrivilages = Nothing
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Guid, so the comparison is made
                ' against a uniqueidentifier value.
                scCommand.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtUserPrivilages
                        sdaDataAdapter.Fill(dtDataTable)

                        ' Nothing means no record has this identifier.
                        If dtDataTable.Rows.Count > 0 Then _
                            drRow = dtDataTable.Rows(0)
                    End Using
                End Using
            End Using

            Return drRow

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataRow: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieves a set of records from the table "UserPrivilages"
    ''' using the specifed SqlConnection.
    ''' </summary>
    ''' <param name="scConnection">The connection to be used when interacting with the database.</param>
    Public Overloads Shared Function GetDataTable( _
            ByVal scConnection As SqlConnection _
        ) As clsDtUserPrivilages

        ' This returns every row of UserPrivilages in no fixed order. An empty table gives an
        ' empty result, never Nothing.
        Try
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dtDataTable As New clsDtUserPrivilages
                    sdaDataAdapter.Fill(dtDataTable)
                    ' The table is created outside any Using block, so it survives the disposal of
                    ' the adapter and command on return, and the caller owns it.
                    Return dtDataTable
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieves a set of records from the table "UserPrivilages"
    ''' ordered by the specifed sort using the specifed SqlConnection.
    ''' </summary>
    ''' <param name="strOrderBy">The desired sort order.</param>
    ''' <param name="scConnection">The connection to be used when interacting with the database.</param>
    Public Overloads Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection _
        ) As clsDtUserPrivilages

        Try
            ' The pattern admits only column names with an optional ASC or DESC, separated by
            ' commas. So "[CreateDate] DESC, UserID" passes, while text with a quote, semicolon,
            ' hyphen or parenthesis is rejected before the database is reached. Nothing skips the
            ' check, and both Nothing and an empty string leave "ORDER BY" with no column list,
            ' which SQL Server rejects; that error comes back wrapped in the ApplicationException
            ' below.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then _
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)

            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dtDataTable As New clsDtUserPrivilages
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieves a set of records from the table "UserPrivilages"
    ''' using the specifed parameters,
    ''' which will be bound to the sql command for execution.
    ''' </summary>
    ''' <param name="scConnection">The connection to be used when interacting with the database.</param>
    ''' <param name="aspParams">The parameter array used to find the records in the database.</param>
    Public Overloads Shared Function GetDataTable( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
        ) As clsDtUserPrivilages

        ' Every parameter becomes an exact "=" match. A DBNull value therefore compares as "=
        ' NULL", which SQL Server by default never treats as true, so it cannot select rows
        ' holding NULL in that column.
        Try
            Dim slstParamList As New List(Of String)
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"

            'Build parameter portions of sql query, and bind parameters to sql command
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    slstParamList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            If slstParamList.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(slstParamList.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dtDataTable As New clsDtUserPrivilages
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieves a set of records from the table "UserPrivilages"
    ''' using the specifed parameters,
    ''' which will be bound to the sql command for execution,
    ''' and sorted in specifed order.
    ''' </summary>
    ''' <param name="strOrderBy">The desired sort order.</param>
    ''' <param name="scConnection">The connection to be used when interacting with the database.</param>
    ''' <param name="aspParams">The parameter array used to find the records in the database.</param>
    Public Overloads Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
        ) As clsDtUserPrivilages

        ' The WHERE clause is built before the sort text is checked and appended, because ORDER BY
        ' must come last in the statement.
        Try
            Dim slstParamList As New List(Of String)
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"

            'Build parameter portions of sql query, and bind parameters to sql command
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    slstParamList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            If slstParamList.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(slstParamList.ToArray, " AND ")
            ' This check runs after the WHERE clause is built but before any command is created,
            ' so an invalid sort throws without touching the database. The same Nothing and
            ' empty-string behaviour applies as in the unfiltered sort.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then _
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            ' ORDER BY is appended last because SQL requires it after the WHERE clause.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dtDataTable As New clsDtUserPrivilages
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves a set of records from the table "UserPrivilages"
    ''' using Like on all text columns with the specifed parameters,
    ''' which will be bound to the sql command for execution.
    ''' </summary>
    ''' <param name="scConnection">The connection to be used when interacting with the database.</param>
    ''' <param name="aspParams">The parameter array used to find the records in the database.</param>
    Public Overloads Shared Function GetDataTableLike( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
        ) As clsDtUserPrivilages

        ' This is the same as the filtered GetDataTable, except that string values use LIKE with
        ' caller-supplied wildcards.
        Try
            Dim slstParamList As New List(Of String)
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"

            'Build parameter portions of sql query, and bind parameters to sql command
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    If TypeOf p.Value Is String Then
                        slstParamList.Add("[" & p.ParameterName.Trim("@"c) & "] " & "LIKE " & p.ParameterName)
                    Else
                        slstParamList.Add("[" & p.ParameterName.Trim("@"c) & "] " & "= " & p.ParameterName)
                    End If

                End If
            Next p

            If slstParamList.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(slstParamList.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dtDataTable As New clsDtUserPrivilages
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try
    End Function


    ''' <summary>
    ''' Retrieves a set of records from the table "UserPrivilages"
    ''' using Like on all text columns with the specifed parameters,
    ''' which will be bound to the sql command for execution,
    ''' and sorted in specified order.
    ''' </summary>
    ''' <param name="strOrderBy">The desired sort order.</param>
    ''' <param name="scConnection">The connection to be used when interacting with the database.</param>
    ''' <param name="aspParams">The parameter array used to find the records in the database.</param>
    Public Overloads Shared Function GetDataTableLikeSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
        ) As clsDtUserPrivilages

        ' LIKE filtering and the checked sort are combined here. WHERE is built first, then the
        ' sort text is validated, then ORDER BY is appended.
        Try
            Dim slstParamList As New List(Of String)
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"

            'Build parameter portions of sql query, and bind parameters to sql command
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    If TypeOf p.Value Is String Then
                        slstParamList.Add("[" & p.ParameterName.Trim("@"c) & "] " & "LIKE " & p.ParameterName)
                    Else
                        slstParamList.Add("[" & p.ParameterName.Trim("@"c) & "] " & "= " & p.ParameterName)
                    End If

                End If
            Next p

            If slstParamList.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(slstParamList.ToArray, " AND ")
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then _
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dtDataTable As New clsDtUserPrivilages
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)

        End Try
    End Function


#End Region

End Class

Option Strict Off
Option Explicit On

Imports System
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Partial Friend NotInheritable Class clsDBzDPSVersion

    ' The sort check of every Sort overload: a comma-separated list of column names, each plain
    ' or in square brackets, optionally dotted and followed by ASC or DESC, so
    ' "[DPSVersionName] DESC, zDPSVersion.DPSVersionID" passes while an empty text or any quote,
    ' semicolon, dash, parenthesis or further word fails it.
    Private Const c_strOrderByPattern As String = "^\s*(\[\w+\]|\w+)(\.(\[\w+\]|\w+))*(\s+(ASC|DESC))?\s*(,\s*(\[\w+\]|\w+)(\.(\[\w+\]|\w+))*(\s+(ASC|DESC))?\s*)*$"

#Region " Methods "

#Region " Retrieve "

#Region " GetDataTable "

    ''' <summary>
    '''   Returns a strongly-typed <see cref="clsDtzDPSVersion"/> containing records from 
    '''   the database table <c>zDPSVersion</c>.
    ''' </summary>
    ''' <param name="scConnection">
    '''   An open <see cref="SqlConnection"/> to the database.
    ''' </param>
    ''' <returns>
    '''   A strongly-typed <see cref="clsDtzDPSVersion"/> containing records from the 
    '''   <c>zDPSVersion</c> table.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    '''   An error occured attempting to retrieve the requested data.  See the 
    '''   <i>InnerException</i> for the original error.
    ''' </exception>
    ''' <remarks>
    '''   This function retrieves a set of recrods from the <c>zDPSVersion</c> based on
    '''   the provided parameters.
    ''' </remarks>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtzDPSVersion

        Dim sbSql As String
        Dim dsTable As clsDtzDPSVersion

        Try
            sbSql = _
                    "SELECT " & _
                        "[DPSVersionID], " & _
                        "[DPSVersionName], " & _
                        "[DatabaseVersion], " & _
                        "[IsActive] " & _
                    "FROM [zDPSVersion]"

            Using scCommand As New SqlCommand(sbSql, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New clsDtzDPSVersion()
                    ' Fill opens a closed connection and closes it again afterwards, and
                    ' leaves an open one open. The rows go straight into the typed table.
                    daAdapter.Fill(dsTable)
                End Using
            End Using
        Catch PEx As Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so the general handler below does not
            ' wrap it; the runtime raises it again at the end of any catch block regardless.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped with the table name, including the bad parameter
            ' name or sort expression rejected above. The original error stays in
            ' InnerException.
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try

        ' Every failure inside Try throws, so dsTable is always assigned when this line is
        ' reached.
        Return dsTable

    End Function

    ''' <summary>
    ''' Same query as GetDataTable(scConnection) with the caller's ORDER BY text appended.
    ''' strOrderBy is the first argument in every Sort overload.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDtzDPSVersion

        Dim sbSql As String
        Dim dsTable As clsDtzDPSVersion

        Try
            ' The text must match c_strOrderByPattern. Nothing skips the check and is appended
            ' as is.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            sbSql = _
                "SELECT " & _
                    "[DPSVersionID], " & _
                    "[DPSVersionName], " & _
                    "[DatabaseVersion], " & _
                    "[IsActive] " & _
                "FROM [zDPSVersion]"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then sbSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(sbSql, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New clsDtzDPSVersion()
                    daAdapter.Fill(dsTable)
                End Using
            End Using
        Catch PEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message is the same as in the unsorted overload, so it does not tell the two
            ' apart.
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    '''   Returns a strongly-typed <see cref="clsDtzDPSVersion"/> containing records from 
    '''   the database table <c>zDPSVersion</c> using the criteria provided in the
    '''   <paramref name="aspParams"/> array of <see cref="SqlParameter"/> objects.
    ''' </summary>
    ''' <param name="aspParams">
    '''   And array of <see cref="SqlParameter"/> objects, each containing a column name and
    '''   the value to be used for the selection criteria of the query.
    ''' </param>
    ''' <param name="scConnection">
    '''   An open <see cref="SqlConnection"/> to the database.
    ''' </param>
    ''' <returns>
    '''   A strongly-typed <see cref="clsDtzDPSVersion"/> containing records from the
    '''   <c>zDPSVersion</c> table.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    '''   An error occured attempting to retrieve the requested data.  See the 
    '''   <i>InnerException</i> for the original error.
    ''' </exception>
    ''' <remarks>
    '''   This function retrieves a set of records from the <c>zDPSVersion</c> based on
    '''   the provided parameters.
    ''' </remarks>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtzDPSVersion

        ' Called with only a connection, GetDataTable binds to the overload without
        ' parameters. An Integer second argument binds to the key lookup rather than to this
        ' overload.
        Dim asWhere As New List(Of String)
        Dim sbSql As String
        Dim dsTable As clsDtzDPSVersion

        Try
            sbSql = _
                    "SELECT " & _
                        "[DPSVersionID], " & _
                        "[DPSVersionName], " & _
                        "[DatabaseVersion], " & _
                        "[IsActive] " & _
                    "FROM [zDPSVersion]"

            ' ParamArray yields an empty array when only the connection is passed. An explicit
            ' Nothing makes this loop throw, which surfaces as ApplicationException.
            For Each spParam As SqlParameter In aspParams
                ' A name without the leading '@' is rejected before any SQL is built, because
                ' the same name serves both as the column and as the placeholder.
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is taken from the parameter name, so "@IsActive" becomes
                ' "[IsActive] = @IsActive"; every parameter must be named after a column of
                ' zDPSVersion. Trim removes '@' from both ends of the name.
                asWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters the WHERE clause is left out and every row is returned.
            ' Several parameters are joined with AND, so a row must match all of them.
            If asWhere.Count > 0 Then
                sbSql = sbSql & " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(sbSql, scConnection)
                ' A SqlParameter can belong to only one parameter collection at a time, so
                ' objects already added to another command are refused here and the call fails
                ' with ApplicationException.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New clsDtzDPSVersion()
                    daAdapter.Fill(dsTable)
                End Using
            End Using
        Catch PEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Equality filter built from aspParams as in GetDataTable, followed by the caller's ORDER
    ''' BY text.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtzDPSVersion

        Dim asWhere As New List(Of String)
        Dim sbSql As String
        Dim dsTable As clsDtzDPSVersion

        Try
            sbSql = _
                    "SELECT " & _
                        "[DPSVersionID], " & _
                        "[DPSVersionName], " & _
                        "[DatabaseVersion], " & _
                        "[IsActive] " & _
                    "FROM [zDPSVersion]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                asWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If asWhere.Count > 0 Then
                sbSql = sbSql & " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If

            ' The sort text is checked after the WHERE clause is built but before the command
            ' is created, so a rejected expression never reaches the server.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' ORDER BY comes after WHERE, as SQL requires, so the filter has to be finished
            ' before this line.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then sbSql = sbSql & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(sbSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New clsDtzDPSVersion()
                    daAdapter.Fill(dsTable)
                End Using
            End Using
        Catch PEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    '''   Returns a strongly-typed <see cref="clsDtzDPSVersion"/> containing records from 
    '''   the database table <c>zDPSVersion</c> using the criteria provided in the
    '''   <paramref name="aspParams"/> array of <see cref="SqlParameter"/> objects.
    ''' </summary>
    ''' <param name="aspParams">
    '''   And array of <see cref="SqlParameter"/> objects, each containing a column name and
    '''   the value to be used for the selection criteria of the query.
    ''' </param>
    ''' <param name="scConnection">
    '''   An open <see cref="SqlConnection"/> to the database.
    ''' </param>
    ''' <returns>
    '''   A strongly-typed <see cref="clsDtzDPSVersion"/> containing records from the
    '''   <c>zDPSVersion</c> table.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    '''   An error occured attempting to retrieve the requested data.  See the 
    '''   <i>InnerException</i> for the original error.
    ''' </exception>
    ''' <remarks>
    '''   This function retrieves a set of records from the <c>zDPSVersion</c> based on
    '''   the provided parameters.
    ''' </remarks>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtzDPSVersion

        Dim asWhere As New List(Of String)
        Dim sbSql As String
        Dim dsTable As clsDtzDPSVersion

        Try
            sbSql = _
                "SELECT " & _
                    "[DPSVersionID], " & _
                    "[DPSVersionName], " & _
                    "[DatabaseVersion], " & _
                    "[IsActive] " & _
                "FROM [zDPSVersion]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only values whose runtime type is String are compared with LIKE, so "%" and
                ' "_" in them act as wildcards, and "A%" matches every value starting with
                ' "A". Values such as SqlString, Integer, Boolean or DBNull.Value are not
                ' String and fall to "=".
                If TypeOf spParam.Value Is String Then
                    asWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' A DBNull.Value compared with "=" matches no row, since a comparison with
                    ' NULL is never true in SQL Server.
                    asWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If asWhere.Count > 0 Then
                sbSql = sbSql & " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(sbSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New clsDtzDPSVersion()
                    daAdapter.Fill(dsTable)
                End Using
            End Using
        Catch PEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' LIKE filter as in GetDataTableLike, followed by the caller's ORDER BY text. The same
    ''' String-only rule decides between LIKE and "=".
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtzDPSVersion

        Dim asWhere As New List(Of String)
        Dim sbSql As String
        Dim dsTable As clsDtzDPSVersion

        Try
            sbSql = _
                "SELECT " & _
                    "[DPSVersionID], " & _
                    "[DPSVersionName], " & _
                    "[DatabaseVersion], " & _
                    "[IsActive] " & _
                "FROM [zDPSVersion]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    asWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If asWhere.Count > 0 Then
                sbSql = sbSql & " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If

            ' As in the other Sort overloads, a failed check throws before the command is
            ' created.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then sbSql = sbSql & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(sbSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New clsDtzDPSVersion()
                    daAdapter.Fill(dsTable)
                End Using
            End Using
        Catch PEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    '''   Returns a strongly-typed <see cref="clsDtzDPSVersion"/> containing the
    '''   record from the database table <c>zDPSVersion</c> whose primary key is equal to
    '''   <paramref name="intDPSVersionID"/>.
    ''' </summary>
    ''' <param name="intDPSVersionID">
    '''   An <see cref="Integer"/> containing the primary key of the record to be selected.
    ''' </param>
    ''' <param name="scConnection">
    '''   An open <see cref="SqlConnection"/> to the database.
    ''' </param>
    ''' <returns>
    '''   A strongly-typed <see cref="clsDtzDPSVersion"/> containing the selected record.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    '''   An error occured attempting to retrieve the requested data.  See the 
    '''   <i>InnerException</i> for the original error.
    ''' </exception>
    ''' <remarks>
    '''   This function retrieves a single from the <c>zDPSVersion</c> based on
    '''   the provided primary key field.
    ''' </remarks>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal intDPSVersionID As Integer) As clsDtzDPSVersion

        Dim sbSql As String
        Dim dsTable As clsDtzDPSVersion

        Try
            sbSql = _
                "SELECT " & _
                    "[DPSVersionID], " & _
                    "[DPSVersionName], " & _
                    "[DatabaseVersion], " & _
                    "[IsActive] " & _
                "FROM [zDPSVersion] " & _
                "WHERE " & _
                    "[DPSVersionID] = @DPSVersionID"

            Using scCommand As New SqlCommand(sbSql, scConnection)
                ' AddWithValue infers SqlDbType.Int from the Integer argument. A key that
                ' matches no record yields an empty table rather than an error.
                scCommand.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New clsDtzDPSVersion()
                    daAdapter.Fill(dsTable)
                End Using
            End Using
        Catch PEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Key lookup as in GetDataTable(scConnection, intDPSVersionID) with the caller's ORDER BY
    ''' appended. The sort only orders the rows that carry this ID.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intDPSVersionID As Integer) As clsDtzDPSVersion

        Dim sbSql As String
        Dim dsTable As clsDtzDPSVersion

        Try
            ' The sort text is checked before the SQL string is built, so a rejected
            ' expression never reaches the server.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            sbSql = _
                "SELECT " & _
                    "[DPSVersionID], " & _
                    "[DPSVersionName], " & _
                    "[DatabaseVersion], " & _
                    "[IsActive] " & _
                "FROM [zDPSVersion] " & _
                "WHERE " & _
                    "[DPSVersionID] = @DPSVersionID"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then sbSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(sbSql, scConnection)
                scCommand.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New clsDtzDPSVersion()
                    daAdapter.Fill(dsTable)
                End Using
            End Using
        Catch PEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

#End Region

#Region " GetDataSet "

    ''' <summary>
    '''   Returns a strongly-typed <see cref="clsDszDPSVersion"/> containing records from 
    '''   the database table <c>zDPSVersion</c>.
    ''' </summary>
    ''' <param name="scConnection">
    '''   An open <see cref="SqlConnection"/> to the database.
    ''' </param>
    ''' <returns>
    '''   A strongly-typed <see cref="clsDszDPSVersion"/> containing records from the 
    '''   <c>zDPSVersion</c> table.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    '''   An error occured attempting to retrieve the requested data.  See the 
    '''   <i>InnerException</i> for the original error.
    ''' </exception>
    ''' <remarks>
    '''   This function retrieves a set of recrods from the <c>zDPSVersion</c> based on
    '''   the provided parameters.
    ''' </remarks>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDszDPSVersion

        Dim sbSql As String
        Dim dsTable As clsDszDPSVersion

        Try
            sbSql = _
                    "SELECT " & _
                        "[DPSVersionID], " & _
                        "[DPSVersionName], " & _
                        "[DatabaseVersion], " & _
                        "[IsActive] " & _
                    "FROM [zDPSVersion]"

            Using scCommand As New SqlCommand(sbSql, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New clsDszDPSVersion()
                    ' Rows go into the data set's table named "zDPSVersion". If the typed data
                    ' set holds no table by that name, Fill adds a new untyped one, so this
                    ' name must match the typed table's name.
                    daAdapter.Fill(dsTable, "zDPSVersion")
                End Using
            End Using
        Catch PEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Same query as GetDataSet(scConnection) with the caller's ORDER BY text appended.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDszDPSVersion

        Dim sbSql As String
        Dim dsTable As clsDszDPSVersion

        Try
            ' The same pattern as in GetDataTableSort applies.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            sbSql = _
                "SELECT " & _
                    "[DPSVersionID], " & _
                    "[DPSVersionName], " & _
                    "[DatabaseVersion], " & _
                    "[IsActive] " & _
                "FROM [zDPSVersion]"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then sbSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(sbSql, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New clsDszDPSVersion()
                    ' As in GetDataSet, the table name must match the typed data set's table
                    ' for the rows to land in it.
                    daAdapter.Fill(dsTable, "zDPSVersion")
                End Using
            End Using
        Catch PEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    '''   Returns a strongly-typed <see cref="clsDszDPSVersion"/> containing records from 
    '''   the database table <c>zDPSVersion</c> using the criteria provided in the
    '''   <paramref name="aspParams"/> array of <see cref="SqlParameter"/> objects.
    ''' </summary>
    ''' <param name="aspParams">
    '''   And array of <see cref="SqlParameter"/> objects, each containing a column name and
    '''   the value to be used for the selection criteria of the query.
    ''' </param>
    ''' <param name="scConnection">
    '''   An open <see cref="SqlConnection"/> to the database.
    ''' </param>
    ''' <returns>
    '''   A strongly-typed <see cref="clsDszDPSVersion"/> containing records from the
    '''   <c>zDPSVersion</c> table.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    '''   An error occured attempting to retrieve the requested data.  See the 
    '''   <i>InnerException</i> for the original error.
    ''' </exception>
    ''' <remarks>
    '''   This function retrieves a set of records from the <c>zDPSVersion</c> based on
    '''   the provided parameters.
    ''' </remarks>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDszDPSVersion

        Dim asWhere As New List(Of String)
        Dim sbSql As String
        Dim dsTable As clsDszDPSVersion

        Try
            sbSql = _
                    "SELECT " & _
                        "[DPSVersionID], " & _
                        "[DPSVersionName], " & _
                        "[DatabaseVersion], " & _
                        "[IsActive] " & _
                    "FROM [zDPSVersion]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                asWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If asWhere.Count > 0 Then
                sbSql = sbSql & " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(sbSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New clsDszDPSVersion()
                    daAdapter.Fill(dsTable, "zDPSVersion")
                End Using
            End Using
        Catch PEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Equality filter built from aspParams as in GetDataSet, followed by the caller's ORDER BY
    ''' text.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDszDPSVersion

        Dim asWhere As New List(Of String)
        Dim sbSql As String
        Dim dsTable As clsDszDPSVersion

        Try
            sbSql = _
                    "SELECT " & _
                        "[DPSVersionID], " & _
                        "[DPSVersionName], " & _
                        "[DatabaseVersion], " & _
                        "[IsActive] " & _
                    "FROM [zDPSVersion]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                asWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If asWhere.Count > 0 Then
                sbSql = sbSql & " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If

            ' Checked after the WHERE clause is built and before the command exists; Nothing
            ' is not checked and is appended as is.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then sbSql = sbSql & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(sbSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New clsDszDPSVersion()
                    daAdapter.Fill(dsTable, "zDPSVersion")
                End Using
            End Using
        Catch PEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    '''   Returns a strongly-typed <see cref="clsDszDPSVersion"/> containing records from 
    '''   the database table <c>zDPSVersion</c> using the criteria provided in the
    '''   <paramref name="aspParams"/> array of <see cref="SqlParameter"/> objects.
    ''' </summary>
    ''' <param name="aspParams">
    '''   And array of <see cref="SqlParameter"/> objects, each containing a column name and
    '''   the value to be used for the selection criteria of the query.
    ''' </param>
    ''' <param name="scConnection">
    '''   An open <see cref="SqlConnection"/> to the database.
    ''' </param>
    ''' <returns>
    '''   A strongly-typed <see cref="clsDszDPSVersion"/> containing records from the
    '''   <c>zDPSVersion</c> table.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    '''   An error occured attempting to retrieve the requested data.  See the 
    '''   <i>InnerException</i> for the original error.
    ''' </exception>
    ''' <remarks>
    '''   This function retrieves a set of records from the <c>zDPSVersion</c> based on
    '''   the provided parameters.
    ''' </remarks>
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDszDPSVersion

        Dim asWhere As New List(Of String)
        Dim sbSql As String
        Dim dsTable As clsDszDPSVersion

        Try
            sbSql = _
                "SELECT " & _
                    "[DPSVersionID], " & _
                    "[DPSVersionName], " & _
                    "[DatabaseVersion], " & _
                    "[IsActive] " & _
                "FROM [zDPSVersion]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Same rule as GetDataTableLike: String values use LIKE with wildcards, and
                ' all other values use "=".
                If TypeOf spParam.Value Is String Then
                    asWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If asWhere.Count > 0 Then
                sbSql = sbSql & " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(sbSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New clsDszDPSVersion()
                    ' The filtered rows land in the data set's "zDPSVersion" table, as in the
                    ' unfiltered GetDataSet.
                    daAdapter.Fill(dsTable, "zDPSVersion")
                End Using
            End Using
        Catch PEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

#End Region

#End Region

#End Region

End Class

' Reads rows (WelderName and SortOrder) from the mWelderName table, either into a clsDtmWelderName
' table or into a clsDsmWelderName data set under the table name "mWelderName". Each method builds
' a SELECT statement, may add a WHERE clause and an ORDER BY clause, runs it through a
' SqlDataAdapter on the caller's connection, and returns the filled object. The parameter-array
' methods turn each SqlParameter name, with its '@' removed, into a column condition. The "Like"
' variants compare string values with LIKE and other values with '='; all other variants always
' use '='. The methods share no state, so they can be called in any order.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBmWelderName

#Region " Get Records "
    Public Shared Overloads Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                            ByVal ParamArray aspParams() As SqlParameter) As clsDtmWelderName
        Try
            ' Holds one condition per parameter. They are later joined with AND, so every
            ' condition must hold for a row to be returned.
            Dim astrSqlWhere As New List(Of String)
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            For Each spParam As SqlParameter In aspParams
                ' The name serves both as the placeholder in the SQL text and, once trimmed, as
                ' the column name. Without the leading '@', the placeholder would be read as a
                ' column name instead of a parameter reference.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only a String value selects LIKE, which makes % and _ in the value act as
                ' wildcards. Any other value goes through '='. A Nothing value is not a String, so
                ' it takes '=' as well.
                If TypeOf spParam.Value Is String Then
                    ' Trim removes every leading and trailing '@', so both "@WelderName" and
                    ' "@@WelderName@" become the column [WelderName].
                    astrSqlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    astrSqlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' With an empty parameter array, no WHERE clause is added and every row of mWelderName
            ' is returned.
            If astrSqlWhere.Count > 0 Then strSql &= " WHERE " & Join(astrSqlWhere.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSql, scConnection)
                ' The caller's parameter objects are added as they are, so their names must match
                ' the placeholders built above. A SqlParameter can belong to only one parameter
                ' collection at a time, and AddRange throws if one already belongs to another
                ' command.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtmWelderName As New clsDtmWelderName
                    ' If the connection is closed, Fill opens it and closes it again afterwards.
                    ' If the connection is already open, Fill leaves it open.
                    sdaAdapter.Fill(dtmWelderName)
                    Return dtmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so that callers see the abort itself, not an
            ' ApplicationException wrapping it.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped, including the missing-'@' ApplicationException
            ' thrown inside this Try. In that case the caller gets a nested message, with the
            ' original exception kept as InnerException.
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Works like GetDataTableLike, but ends the statement with an ORDER BY clause built from the
    ''' caller's text.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal ParamArray aspParams() As SqlParameter) As clsDtmWelderName
        Try
            Dim astrSqlWhere As New List(Of String)
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    astrSqlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    astrSqlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If astrSqlWhere.Count > 0 Then strSql &= " WHERE " & Join(astrSqlWhere.ToArray, " AND ")
            ' strOrderBy is appended verbatim after any WHERE clause, so it must be a valid ORDER
            ' BY list such as "[SortOrder], [WelderName]". An empty string leaves a bare "ORDER
            ' BY", which the server rejects; that error reaches the caller wrapped as an
            ' ApplicationException.
            strSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtmWelderName As New clsDtmWelderName
                    sdaAdapter.Fill(dtmWelderName)
                    Return dtmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows whose WelderName equals the given name exactly, with no wildcard matching.
    ''' The table is empty when no name matches.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal strWelderName As String) As clsDtmWelderName
        Try
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]" & _
                                   " WHERE [WelderName] = @WelderName"

            Using scCommand As New SqlCommand(strSql, scConnection)
                ' AddWithValue infers the parameter's SQL type from the .NET String value.
                scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtmWelderName As New clsDtmWelderName
                    sdaAdapter.Fill(dtmWelderName)
                    Return dtmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same exact-name lookup as GetDataTable, with the caller's ORDER BY text appended after the
    ''' WHERE clause.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal strWelderName As String) As clsDtmWelderName
        Try
            ' The ORDER BY follows the WHERE clause directly, so strOrderBy must not contain its
            ' own ORDER BY keyword.
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]" & _
                                   " WHERE [WelderName] = @WelderName" & _
                                   " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtmWelderName As New clsDtmWelderName
                    sdaAdapter.Fill(dtmWelderName)
                    Return dtmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of mWelderName, unfiltered and unsorted, inside a data set.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsmWelderName
        Try
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            Using scCommand As New SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsmWelderName As New clsDsmWelderName
                    ' Filling with the source name "mWelderName" puts the rows into the data set
                    ' table of that name. The adapter creates that table if the data set does not
                    ' already have one.
                    sdaAdapter.Fill(dsmWelderName, "mWelderName")
                    Return dsmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of mWelderName, ordered by the caller's text, inside a data set.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection) As clsDsmWelderName
        Try
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]" & _
                                   " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsmWelderName As New clsDsmWelderName
                    sdaAdapter.Fill(dsmWelderName, "mWelderName")
                    Return dsmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Unlike the "Like" variants, this version compares every parameter with '=' even when its
    ''' value is a String. A value of "Sm%" therefore matches only a name that is literally "Sm%".
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelderName
        Try
            Dim astrSqlWhere As New List(Of String)
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            For Each spParam As SqlParameter In aspParams
                ' The same '@' requirement as in the table methods applies, because each name is
                ' used both as the placeholder and as the column.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each parameter becomes "[Column] = @Column". For example, "@SortOrder" yields
                ' "[SortOrder] = @SortOrder".
                astrSqlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' No parameters means no WHERE clause, so the whole table is returned.
            If astrSqlWhere.Count > 0 Then strSql &= " WHERE " & Join(astrSqlWhere.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsmWelderName As New clsDsmWelderName
                    ' The rows go into the data set table named "mWelderName", as in the
                    ' unfiltered GetDataSet.
                    sdaAdapter.Fill(dsmWelderName, "mWelderName")
                    Return dsmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filtering as in GetDataSet with parameters, followed by the caller's ORDER BY text.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelderName
        Try
            Dim astrSqlWhere As New List(Of String)
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                astrSqlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If astrSqlWhere.Count > 0 Then strSql &= " WHERE " & Join(astrSqlWhere.ToArray, " AND ")
            ' ORDER BY is added after the WHERE clause is complete, because SQL requires it to
            ' come last.
            strSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSql, scConnection)
                ' Parameters are added only after the SQL text is final. The adapter executes the
                ' command with these values bound to the placeholders.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsmWelderName As New clsDsmWelderName
                    sdaAdapter.Fill(dsmWelderName, "mWelderName")
                    Return dsmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Data-set counterpart of GetDataTableLike. String values use LIKE, other values use '=', and
    ''' the conditions are joined with AND.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLike(ByVal scConnection As SqlConnection, _
                                          ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelderName
        Try
            Dim astrSqlWhere As New List(Of String)
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A String value such as "A%" matches every name starting with A. A value without
                ' wildcards still goes through LIKE and behaves much like an equality test.
                If TypeOf spParam.Value Is String Then
                    astrSqlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    astrSqlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' The conditions are joined with " AND ". For example, two parameters give "WHERE
            ' [WelderName] LIKE @WelderName AND [SortOrder] = @SortOrder".
            If astrSqlWhere.Count > 0 Then strSql &= " WHERE " & Join(astrSqlWhere.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsmWelderName As New clsDsmWelderName
                    sdaAdapter.Fill(dsmWelderName, "mWelderName")
                    Return dsmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Data-set counterpart of GetDataTableLikeSort: LIKE for strings, '=' for other values, then
    ''' the caller's ORDER BY text.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelderName
        Try
            Dim astrSqlWhere As New List(Of String)
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    astrSqlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    astrSqlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If astrSqlWhere.Count > 0 Then strSql &= " WHERE " & Join(astrSqlWhere.ToArray, " AND ")
            ' The ORDER BY text is appended whether or not a WHERE clause was built, so sorting
            ' also applies when no parameters are given.
            strSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsmWelderName As New clsDsmWelderName
                    ' The filled data set is returned inside the Using blocks. Disposing the
                    ' command and adapter afterwards does not affect rows already loaded.
                    sdaAdapter.Fill(dsmWelderName, "mWelderName")
                    Return dsmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-name lookup returning a data set. The data set holds an empty "mWelderName" table when
    ''' no row has that name.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal strWelderName As String) As clsDsmWelderName
        Try
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]" & _
                                   " WHERE [WelderName] = @WelderName"

            Using scCommand As New SqlCommand(strSql, scConnection)
                ' The placeholder name passed here must match "@WelderName" in the SQL text above,
                ' or the server reports an undeclared variable.
                scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsmWelderName As New clsDsmWelderName
                    sdaAdapter.Fill(dsmWelderName, "mWelderName")
                    Return dsmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-name lookup returning a data set, sorted by the caller's ORDER BY text.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal strWelderName As String) As clsDsmWelderName
        Try
            ' WHERE and ORDER BY are fixed in a single expression, so this statement always
            ' filters on WelderName before sorting.
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]" & _
                                   " WHERE [WelderName] = @WelderName" & _
                                   " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsmWelderName As New clsDsmWelderName
                    sdaAdapter.Fill(dsmWelderName, "mWelderName")
                    Return dsmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same exact-name query as GetDataSet with a name. The result is still a data set,
    ''' not a single row, and can hold zero rows or as many rows as share that name.
    ''' </summary>
    Public Shared Overloads Function GetRecord(ByVal scConnection As SqlConnection, _
                                     ByVal strWelderName As String) As clsDsmWelderName
        Try
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]" & _
                                   " WHERE [WelderName] = @WelderName"

            Using scCommand As New SqlCommand(strSql, scConnection)
                ' The name is bound as a parameter value rather than concatenated into the SQL
                ' text.
                scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsmWelderName As New clsDsmWelderName
                    sdaAdapter.Fill(dsmWelderName, "mWelderName")
                    Return dsmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetRecord: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality-only filter over the given parameters, returned as a data set. With an empty array
    ''' it returns every row, just like the unfiltered GetDataSet.
    ''' </summary>
    Public Shared Overloads Function GetRecord(ByVal scConnection As SqlConnection, _
                                     ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelderName
        Try
            Dim astrSqlWhere As New List(Of String)
            Dim strSql As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Every parameter is compared with '=', so wildcard characters in string values
                ' are matched literally.
                astrSqlWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If astrSqlWhere.Count > 0 Then strSql &= " WHERE " & Join(astrSqlWhere.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSql, scConnection)
                ' The caller's parameter objects are bound here, after the WHERE text that refers
                ' to them by name has been built.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsmWelderName As New clsDsmWelderName
                    sdaAdapter.Fill(dsmWelderName, "mWelderName")
                    Return dsmWelderName
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures are reported under the GetRecord label, with the underlying exception kept
            ' as InnerException for diagnosis.
            Throw New ApplicationException("clsDBmWelderName.GetRecord: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

#End Region

End Class

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBzMenuTabConfig
#Region " Public Shared Methods "
#Region " Get DataSet "
    ''' <summary>
    ''' Retrieves a data set with all records in table.
    ''' </summary>
    ''' <returns>"zMenuTabConfig" DataSet.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when an error occurs retrieving data.</exception>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDSzMenuTabConfig
        ' The sort clause is validated inside the Try before the connection opens, so a bad sort
        ' string never reaches the server.
        Try
            'create SQL statement
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" _
                                 & " FROM [zMenuTabConfig]" _
                                 & " ORDER BY " & BuildOrderByClause(strOrderBy)
            'create connection (dispose automatically on exit)
            Using scConnection As New SqlConnection(g_strConnectionString)
                'open connection
                scConnection.Open()
                'create command (dispose automatically on exit)
                Using scCommand As New SqlCommand(strSql, scConnection)
                    'create adapter (dispose automatically on exit)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'create dataset and fill with data
                        Dim dstTemp As New clsDSzMenuTabConfig
                        ' Passing the table name makes Fill load rows into the typed data set's
                        ' "zMenuTabConfig" table. Without it, Fill would create a new table named
                        ' "Table".
                        sdaAdapter.Fill(dstTemp, "zMenuTabConfig")
                        GetDataSetSort = dstTemp
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch thrEx As System.Threading.ThreadAbortException
            ' A thread abort is rethrown as it is, so it is not disguised as an
            ' ApplicationException by the handler below.
            Throw
        Catch ex As Exception
            'throw new exception
            Throw New System.ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try
    End Function
    Public Shared Function GetDataSet(ByVal ParamArray aspParams As SqlParameter()) As clsDSzMenuTabConfig
        Try
            'create param-list array list
            Dim asParams As New List(Of String)
            'create SQL statement
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" _
                                 & " FROM [zMenuTabConfig]"
            'add paramaters, if any
            For Each spParam As SqlParameter In aspParams
                ' The parameter name doubles as the column name. After the '@' characters are
                ' trimmed from both ends, "@MenuName" produces "[MenuName] = @MenuName", so the
                ' name must match a table column or SQL Server rejects the statement.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters there is no WHERE clause, and every row in the table is returned.
            ' The conditions are ANDed, so each extra parameter narrows the result.
            If asParams.Count > 0 Then
                strSql &= " WHERE " & Join(asParams.ToArray(), " AND ")
            End If
            'create connection (dispose automatically on exit)
            Using scConnection As New SqlConnection(g_strConnectionString)
                'open connection
                scConnection.Open()
                'create command (dispose automatically on exit)
                Using scCommand As New SqlCommand(strSql, scConnection)
                    ' The same SqlParameter objects are attached to this command. ADO.NET rejects
                    ' an instance that already belongs to another command's collection, so callers
                    ' should pass fresh instances.
                    scCommand.Parameters.AddRange(aspParams)
                    'create adapter (dispose automatically on exit)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'create dataset and fill with data
                        Dim dstTemp As New clsDSzMenuTabConfig
                        sdaAdapter.Fill(dstTemp, "zMenuTabConfig")
                        GetDataSet = dstTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch thrEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            'throw new exception
            Throw New System.ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' The filter parameters must use column names, the same as in GetDataSet. Sorting is validated
    ''' through the same whitelist as the other Sort methods.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDSzMenuTabConfig
        Try
            'create param-list array list
            Dim asParams As New List(Of String)
            'create SQL statement
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" _
                                 & " FROM [zMenuTabConfig]"
            'add paramaters, if any
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asParams.Count > 0 Then
                strSql &= " WHERE " & Join(asParams.ToArray(), " AND ")
            End If
            ' ORDER BY must follow the WHERE clause, so it is appended only after the filter has
            ' been built.
            strSql &= " ORDER BY " & BuildOrderByClause(strOrderBy)
            'create connection (dispose automatically on exit)
            Using scConnection As New SqlConnection(g_strConnectionString)
                'open connection
                scConnection.Open()
                'create command (dispose automatically on exit)
                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    'create adapter (dispose automatically on exit)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'create dataset and fill with data
                        Dim dstTemp As New clsDSzMenuTabConfig
                        sdaAdapter.Fill(dstTemp, "zMenuTabConfig")
                        GetDataSetSort = dstTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch thrEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            'throw new exception
            Throw New System.ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Filters by LIKE for string parameters and by '=' for all others, returning every matching
    ''' row.
    ''' </summary>
    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams As SqlParameter()) As clsDSzMenuTabConfig
        Try
            'create param-list array list
            Dim asParams As New List(Of String)
            'create SQL statement
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" _
                                 & " FROM [zMenuTabConfig]"
            'add paramaters, if any
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values are compared with LIKE, so the caller supplies any '%' or '_'
                ' wildcards; without them the test acts much like equality. Other values,
                ' including Nothing and DBNull, fall back to '='. Under default ANSI_NULLS
                ' settings, '=' against DBNull matches no rows.
                If TypeOf (spParam.Value) Is String Then
                    asParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asParams.Count > 0 Then
                strSql &= " WHERE " & Join(asParams.ToArray(), " AND ")
            End If
            'create connection (dispose automatically on exit)
            Using scConnection As New SqlConnection(g_strConnectionString)
                'open connection
                scConnection.Open()
                'create command (dispose automatically on exit)
                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    'create adapter (dispose automatically on exit)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'create dataset and fill with data
                        Dim dstTemp As New clsDSzMenuTabConfig
                        sdaAdapter.Fill(dstTemp, "zMenuTabConfig")
                        GetDataSetLike = dstTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch thrEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            'throw new exception
            Throw New System.ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try
    End Function
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDSzMenuTabConfig
        Try
            'create param-list array list
            Dim asParams As New List(Of String)
            'create SQL statement
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" _
                                 & " FROM [zMenuTabConfig]"
            'add paramaters, if any
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Same rule as the unsorted LIKE search: strings use LIKE with caller-supplied
                ' wildcards, and everything else uses '='.
                If TypeOf (spParam.Value) Is String Then
                    asParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asParams.Count > 0 Then
                strSql &= " WHERE " & Join(asParams.ToArray(), " AND ")
            End If
            ' The sort is appended after the WHERE clause for the same reason as in
            ' GetDataSetSort.
            strSql &= " ORDER BY " & BuildOrderByClause(strOrderBy)
            'create connection (dispose automatically on exit)
            Using scConnection As New SqlConnection(g_strConnectionString)
                'open connection
                scConnection.Open()
                'create command (dispose automatically on exit)
                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    'create adapter (dispose automatically on exit)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'create dataset and fill with data
                        Dim dstTemp As New clsDSzMenuTabConfig
                        sdaAdapter.Fill(dstTemp, "zMenuTabConfig")
                        GetDataSetLikeSort = dstTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch thrEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            'throw new exception
            Throw New System.ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns an empty table, not Nothing, when no row has this MenuID.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal guidMenuID As Guid) As clsDSzMenuTabConfig
        Try
            'create SQL statement
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" _
                                 & " FROM [zMenuTabConfig]" _
                                 & " WHERE [MenuID] = @MenuID"
            'create connection (dispose automatically on exit)
            Using scConnection As New SqlConnection(g_strConnectionString)
                'open connection
                scConnection.Open()
                'create command (dispose automatically on exit)
                Using scCommand As New SqlCommand(strSql, scConnection)
                    ' A Guid value makes ADO.NET send this parameter as uniqueidentifier, which
                    ' matches the MenuID comparison.
                    scCommand.Parameters.AddWithValue("@MenuID", guidMenuID)
                    'create adapter (dispose automatically on exit)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'create dataset and fill with data
                        Dim dstTemp As New clsDSzMenuTabConfig
                        sdaAdapter.Fill(dstTemp, "zMenuTabConfig")
                        GetDataSet = dstTemp
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch thrEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            'throw new exception
            Throw New System.ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Filters to one MenuID and then sorts. The sort mostly matters if MenuID is not unique in the
    ''' table.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidMenuID As Guid) As clsDSzMenuTabConfig
        Try
            'create SQL statement
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" _
                                 & " FROM [zMenuTabConfig]" _
                                 & " WHERE [MenuID] = @MenuID ORDER BY " & BuildOrderByClause(strOrderBy)
            'create connection (dispose automatically on exit)
            Using scConnection As New SqlConnection(g_strConnectionString)
                'open connection
                scConnection.Open()
                'create command (dispose automatically on exit)
                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddWithValue("@MenuID", guidMenuID)
                    'create adapter (dispose automatically on exit)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'create dataset and fill with data
                        Dim dstTemp As New clsDSzMenuTabConfig
                        sdaAdapter.Fill(dstTemp, "zMenuTabConfig")
                        GetDataSetSort = dstTemp
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch thrEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            'throw new exception
            Throw New System.ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

    End Function
#End Region
#Region " Get Records "
    ''' <summary>
    ''' This runs the same query as GetDataSet(Guid) and returns the whole data set. Callers read
    ''' the row from the table themselves, and a missing ID gives an empty table.
    ''' </summary>
    Public Shared Function GetRecord(ByVal guidMenuID As Guid) As clsDSzMenuTabConfig
        Try
            'create SQL statement
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" _
                                 & " FROM [zMenuTabConfig]" _
                                 & " WHERE [MenuID] = @MenuID"
            'create connection (dispose automatically on exit)
            Using scConnection As New SqlConnection(g_strConnectionString)
                'open connection
                scConnection.Open()
                'create command (dispose automatically on exit)
                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddWithValue("@MenuID", guidMenuID)
                    'create adapter (dispose automatically on exit)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'create dataset and fill with data
                        Dim dstTemp As New clsDSzMenuTabConfig
                        sdaAdapter.Fill(dstTemp, "zMenuTabConfig")
                        GetRecord = dstTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch thrEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            'throw new exception
            Throw New System.ApplicationException("clsDBzMenuTabConfig.GetRecord: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' This runs the same query as GetDataSet with parameters. The caller picks the row, and no
    ''' match gives an empty table.
    ''' </summary>
    Public Shared Function GetRecord(ByVal ParamArray aspParams As SqlParameter()) As clsDSzMenuTabConfig
        Try
            'create param-list array list
            Dim asParams As New List(Of String)
            'create SQL statement
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" _
                                 & " FROM [zMenuTabConfig]"
            'add paramaters, if any
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asParams.Count > 0 Then
                strSql &= " WHERE " & Join(asParams.ToArray(), " AND ")
            End If
            'create connection (dispose automatically on exit)
            Using scConnection As New SqlConnection(g_strConnectionString)
                'open connection
                scConnection.Open()
                'create command (dispose automatically on exit)
                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    'create adapter (dispose automatically on exit)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'create dataset and fill with data
                        Dim dstTemp As New clsDSzMenuTabConfig
                        sdaAdapter.Fill(dstTemp, "zMenuTabConfig")
                        GetRecord = dstTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch thrEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            'throw new exception
            Throw New System.ApplicationException("clsDBzMenuTabConfig.GetRecord: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try
    End Function
    Public Shared Function GetRecordLike(ByVal ParamArray aspParams As SqlParameter()) As clsDSzMenuTabConfig
        Try
            'create param-list array list
            Dim asParams As New List(Of String)
            'create SQL statement
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" _
                                 & " FROM [zMenuTabConfig]"
            'add paramaters, if any
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Same LIKE-or-equals rule as GetDataSetLike. The result can therefore hold
                ' several rows even though the method is named for a single record.
                If TypeOf (spParam.Value) Is String Then
                    asParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asParams.Count > 0 Then
                strSql &= " WHERE " & Join(asParams.ToArray(), " AND ")
            End If
            'create connection (dispose automatically on exit)
            Using scConnection As New SqlConnection(g_strConnectionString)
                'open connection
                scConnection.Open()
                'create command (dispose automatically on exit)
                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    'create adapter (dispose automatically on exit)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'create dataset and fill with data
                        Dim dstTemp As New clsDSzMenuTabConfig
                        sdaAdapter.Fill(dstTemp, "zMenuTabConfig")
                        GetRecordLike = dstTemp
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch thrEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            'throw new exception
            Throw New System.ApplicationException("clsDBzMenuTabConfig.GetRecord: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#Region " Get Data Row "

    ''' <summary>
    ''' Gets a single record in the data table,
    ''' using the specified connection object.
    ''' Returns Nothing if record not found.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDBzMenuTabConfig.clsDrzMenuTabConfig
        'initialize return object
        Dim drTemp As clsDBzMenuTabConfig.clsDrzMenuTabConfig = Nothing

        ' The connection is owned by the caller and is not opened or closed here. Fill opens a
        ' closed connection for the call and then restores its state. There is no WHERE clause or
        ' ORDER BY, so the row returned is whichever one the server sends first.
        Try
            'create SQL statement
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" _
                                 & " FROM [zMenuTabConfig]"
            'create command (dispose automatically on exit)
            Using scCommand As New SqlCommand(strSql, scConnection)
                'create adapter (dispose automatically on exit)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    'create temp data-table object
                    Using dtTemp As New clsDBzMenuTabConfig.clsDtzMenuTabConfig
                        'fill data-table object with records
                        sdaAdapter.Fill(dtTemp)
                        'check if record found
                        If dtTemp.Rows.Count > 0 Then
                            'set return object to record (row) in data table
                            drTemp = CType(dtTemp.Rows(0), clsDBzMenuTabConfig.clsDrzMenuTabConfig)
                        End If
                    End Using
                End Using
            End Using

        Catch thrEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors are wrapped with the same message shape as the other methods, so callers can
            ' catch a single exception type.
            Throw New System.ApplicationException("clsDBzMenuTabConfig.GetDataRow: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

        'return value
        Return drTemp

    End Function

    ''' <summary>
    ''' Gets a single record in the data table,
    ''' using the specified connection object.
    ''' Returns Nothing if record not found.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
           ByVal ParamArray aspParams As SqlParameter()) _
           As clsDBzMenuTabConfig.clsDrzMenuTabConfig
        'initialize return object
        Dim drTemp As clsDBzMenuTabConfig.clsDrzMenuTabConfig = Nothing

        ' The connection remains owned by the caller. Only the first matching row is returned, and
        ' Nothing is returned when the table comes back empty.
        Try
            'create param-list array list
            Dim asParams As New List(Of String)
            'create SQL statement
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" _
                                 & " FROM [zMenuTabConfig]"
            'add paramaters, if any
            For Each spParam As SqlParameter In aspParams
                ' The parameter-name rule is the same as in GetDataSet, since the name after '@'
                ' becomes the column in the WHERE clause.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asParams.Count > 0 Then
                strSql &= " WHERE " & Join(asParams.ToArray(), " AND ")
            End If
            'create command (dispose automatically on exit)
            Using scCommand As New SqlCommand(strSql, scConnection)
                'set parameter(s) for sql statement
                scCommand.Parameters.AddRange(aspParams)
                'create adapter (dispose automatically on exit)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    'create temp data-table object
                    Using dtTemp As New clsDBzMenuTabConfig.clsDtzMenuTabConfig
                        'fill data-table object with records
                        sdaAdapter.Fill(dtTemp)
                        'check if record found
                        If dtTemp.Rows.Count > 0 Then
                            'set return object to record (row) in data table
                            drTemp = CType(dtTemp.Rows(0), clsDBzMenuTabConfig.clsDrzMenuTabConfig)
                        End If
                    End Using
                End Using
            End Using

        Catch thrEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBzMenuTabConfig.GetDataRow: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)
        End Try

        'return value
        Return drTemp

    End Function

#End Region
#End Region
    ''' <summary>
    ''' Turns a caller's sort text into an ORDER BY list built only from the four known column
    ''' names, because the result is concatenated into the SQL rather than passed as a parameter.
    ''' Each comma-separated term must be one column, optionally prefixed by the table name and
    ''' optionally followed by ASC or DESC, in any letter case. For example "menuname desc,
    ''' [zMenuTabConfig].IsActive" becomes "[MenuName] DESC, [IsActive]".
    ''' </summary>
    Private Shared Function BuildOrderByClause(ByVal strOrderBy As String) As String
        Dim astrColumns As String() = {"MenuID", "MenuConfigID", "MenuName", "IsActive"}
        Dim asTerms As New List(Of String)
        ' Nothing is treated as an empty string. An empty string still yields one empty term, and
        ' that term fails the pattern, so every Sort method needs at least one column. A trailing
        ' comma also produces an empty term and fails the same way.
        For Each strTerm As String In If(strOrderBy, String.Empty).Split(","c)
            ' Group 1 holds a bracketed name, group 2 a bare name, and group 3 the direction. The
            ' anchors make the term fail as a whole if anything else is present, such as a second
            ' word, a function call or a quote.
            Dim mtTerm As Match = Regex.Match(strTerm, "^\s*(?:\[?zMenuTabConfig\]?\s*\.\s*)?(?:\[(\w+)\]|(\w+))(?:\s+(ASC|DESC))?\s*$", RegexOptions.IgnoreCase)
            Dim strColumn As String = Nothing
            If mtTerm.Success Then
                Dim strName As String = If(mtTerm.Groups(1).Success, mtTerm.Groups(1).Value, mtTerm.Groups(2).Value)
                ' The match ignores case but returns the spelling from the list, so the emitted
                ' SQL always uses the canonical column name. An unknown name leaves the result
                ' Nothing.
                strColumn = Array.Find(astrColumns, Function(s As String) String.Equals(s, strName, StringComparison.OrdinalIgnoreCase))
            End If
            ' This is thrown before any connection is opened. The calling method catches it and
            ' wraps it in a second ApplicationException, so the sort message appears as the inner
            ' exception.
            If strColumn Is Nothing Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            ' This is only reached when the match succeeded, so group 3 is safe to read here. The
            ' direction is upper-cased and the column is re-bracketed.
            asTerms.Add("[" & strColumn & "]" & If(mtTerm.Groups(3).Success, " " & mtTerm.Groups(3).Value.ToUpperInvariant(), ""))
        Next
        ' Terms are joined in the order the caller gave them, so the first term is the primary
        ' sort key.
        Return Join(asTerms.ToArray(), ", ")
    End Function
End Class

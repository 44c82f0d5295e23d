' Reads rows of the zConfiguration table into the typed table clsDtzConfiguration, returning
' either the first row or the whole filled table. Each query method builds a SELECT of the same
' twelve columns, may add a WHERE clause and an ORDER BY, and runs it through a SqlDataAdapter on
' the caller's connection. Filters come from a Guid key or from SqlParameter objects whose names,
' minus the leading '@', double as column names; the Like variants match string values with LIKE.
' Sort text is concatenated into the SQL only after IsValidOrderBy accepts it, and query failures
' other than a thread abort are rethrown as ApplicationException with the original kept as the
' inner exception.
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
Imports Microsoft.VisualBasic

Imports System
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBzConfiguration

#Region "3 Retrieve"

#Region "Single Row By PrimaryKey"

    ''' <summary>
    ''' Returns the first row of an unfiltered, unordered SELECT, so with several configuration rows
    ''' which one comes back is up to the server; with an empty table the result is Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrzConfiguration
        Dim drReturn As clsDrzConfiguration = Nothing

        Try
            ' Fill opens the connection if it is closed and closes it again afterwards; an already
            ' open connection is left open, so the caller owns its lifetime.
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    Using dtTable As clsDtzConfiguration = New clsDtzConfiguration()
                        sdaAdapter.Fill(dtTable)

                        ' Only the first row is kept; the check avoids an index error on an empty
                        ' result, which leaves drReturn as Nothing.
                        If dtTable.Rows.Count > 0 Then
                            ' The row is converted to clsDrzConfiguration here, so the rows the
                            ' typed table produces must be of that type or this line throws.
                            drReturn = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is passed on unchanged so that it is not wrapped like the other
            ' exceptions below.
            Throw
        Catch ex As Exception
            ' Wraps every other failure, including the ApplicationException thrown inside the Try,
            ' so callers see the table name in the message and the cause in InnerException.
            Throw New ApplicationException("clsDBzConfiguration.GetDataRow: Error retrieving data from table ""zConfiguration"": " + ex.Message, ex)
        End Try

        Return drReturn
    End Function

    ''' <summary>
    ''' Filters by equality on one column per parameter, joined with AND; with no parameters it
    ''' behaves like the unfiltered overload and returns the first row or Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrzConfiguration
        Dim drReturn As clsDrzConfiguration = Nothing

        Try
            Dim lstWhere As List(Of String) = New List(Of String)()

            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            For Each spParameter As SqlParameter In aspParams
                ' The name must start with '@' because it is used both as the SQL placeholder and,
                ' trimmed, as the column name; a failure here is caught below and wrapped again.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParameter.ParameterName)
                End If

                ' Trim removes '@' from both ends of the name. For example "@MenuConfigID" yields
                ' "[MenuConfigID] = @MenuConfigID"; a name that is not a column makes the server
                ' reject the query.
                lstWhere.Add("[" + spParameter.ParameterName.Trim("@"c) + "] = " + spParameter.ParameterName)
            Next

            ' Two parameters "@ConfigID" and "@LogoPath" give " WHERE [ConfigID] = @ConfigID AND
            ' [LogoPath] = @LogoPath"; an empty list adds nothing, so all rows are read.
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " + Join(lstWhere.ToArray(), " AND ")
            End If

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                ' The caller's parameter objects are attached directly, so each must not already
                ' belong to another command's parameter collection, or AddRange throws.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    Using dtTable As clsDtzConfiguration = New clsDtzConfiguration()
                        sdaAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drReturn = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataRow: Error retrieving data from table ""zConfiguration"": " + ex.Message, ex)
        End Try

        Return drReturn
    End Function

    ''' <summary>
    ''' Same as the parameter overload of GetDataRow, except that string values are compared with
    ''' LIKE, so the caller puts any wildcards such as '%' into the value itself.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrzConfiguration
        Dim drReturn As clsDrzConfiguration = Nothing

        Try
            Dim lstWhere As List(Of String) = New List(Of String)()

            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParameter.ParameterName)
                End If

                ' Only a value whose runtime type is String gets LIKE; Nothing, DBNull and
                ' non-string values fall through to '='. A value of "Sync%" for "@SyncScopeName"
                ' gives "[SyncScopeName] LIKE @SyncScopeName".
                If TypeOf spParameter.Value Is String Then
                    lstWhere.Add("[" + spParameter.ParameterName.Trim("@"c) + "] LIKE " + spParameter.ParameterName)
                Else
                    lstWhere.Add("[" + spParameter.ParameterName.Trim("@"c) + "] = " + spParameter.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " + Join(lstWhere.ToArray(), " AND ")
            End If

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    Using dtTable As clsDtzConfiguration = New clsDtzConfiguration()
                        sdaAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drReturn = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataRow: Error retrieving data from table ""zConfiguration"": " + ex.Message, ex)
        End Try

        Return drReturn
    End Function

    ''' <summary>
    ''' Looks up one row by its ConfigID key and returns Nothing when no row has that Guid.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidConfigID As System.Guid) As clsDrzConfiguration
        Dim drReturn As clsDrzConfiguration = Nothing

        Try
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration] WHERE [ConfigID] = @ConfigID"

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Guid, so the value is sent as a
                ' parameter rather than written into the SQL text.
                scCommand.Parameters.AddWithValue("@ConfigID", guidConfigID)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    Using dtTable As clsDtzConfiguration = New clsDtzConfiguration()
                        sdaAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drReturn = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataRow: Error retrieving data from table ""zConfiguration"": " + ex.Message, ex)
        End Try

        Return drReturn
    End Function


#End Region

#Region "Table"
    ''' <summary>
    ''' Returns a new table holding every row of zConfiguration; an empty table, not Nothing, means
    ''' there are no rows.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtzConfiguration
        Try
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    Dim dtReturn As clsDtzConfiguration = New clsDtzConfiguration()
                    sdaAdapter.Fill(dtReturn)

                    ' Returning inside the Using blocks disposes the adapter and command but not
                    ' the table, which passes to the caller.
                    Return dtReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Sorting overload of the unfiltered read; the sort text is checked before any SQL is built,
    ''' so an invalid value never reaches the server.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDtzConfiguration
        Try
            ' The rejection is thrown inside the Try, so the caller receives it wrapped in a
            ' second ApplicationException whose inner exception holds this message.
            If Not IsValidOrderBy(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' The sort text is appended verbatim, which is why it has to pass IsValidOrderBy
            ' first; column names in it are resolved by the server, so a well-formed but unknown
            ' name fails at Fill.
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration] ORDER BY " & strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    Dim dtReturn As clsDtzConfiguration = New clsDtzConfiguration()
                    sdaAdapter.Fill(dtReturn)

                    Return dtReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " + ex.Message, ex)
        End Try
    End Function

    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtzConfiguration
        Try
            Dim lstWhere As List(Of String) = New List(Of String)()

            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParameter.ParameterName)
                End If

                lstWhere.Add("[" + spParameter.ParameterName.Trim("@"c) + "] = " + spParameter.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " + Join(lstWhere.ToArray(), " AND ")
            End If

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    Dim dtReturn As clsDtzConfiguration = New clsDtzConfiguration()
                    sdaAdapter.Fill(dtReturn)

                    Return dtReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the equality filter with a validated sort; validation runs before the WHERE clause
    ''' is built.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtzConfiguration
        Try
            If Not IsValidOrderBy(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            Dim lstWhere As List(Of String) = New List(Of String)()

            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParameter.ParameterName)
                End If

                lstWhere.Add("[" + spParameter.ParameterName.Trim("@"c) + "] = " + spParameter.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " + Join(lstWhere.ToArray(), " AND ")
            End If

            ' ORDER BY must follow the WHERE clause, so it is appended only after the filter text
            ' is complete.
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    Dim dtReturn As clsDtzConfiguration = New clsDtzConfiguration()
                    sdaAdapter.Fill(dtReturn)

                    Return dtReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Table form of the LIKE filter: string values use LIKE, all other values use '=', and the
    ''' conditions are joined with AND.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtzConfiguration
        Try
            Dim lstWhere As List(Of String) = New List(Of String)()

            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    lstWhere.Add("[" + spParameter.ParameterName.Trim("@"c) + "] LIKE " + spParameter.ParameterName)
                Else
                    lstWhere.Add("[" + spParameter.ParameterName.Trim("@"c) + "] = " + spParameter.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " + Join(lstWhere.ToArray(), " AND ")
            End If

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    Dim dtReturn As clsDtzConfiguration = New clsDtzConfiguration()
                    sdaAdapter.Fill(dtReturn)

                    Return dtReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter plus a validated sort, with the ORDER BY appended after the WHERE clause as in
    ''' GetDataTableSort.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtzConfiguration
        Try
            If Not IsValidOrderBy(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            Dim lstWhere As List(Of String) = New List(Of String)()

            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    lstWhere.Add("[" + spParameter.ParameterName.Trim("@"c) + "] LIKE " + spParameter.ParameterName)
                Else
                    lstWhere.Add("[" + spParameter.ParameterName.Trim("@"c) + "] = " + spParameter.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " + Join(lstWhere.ToArray(), " AND ")
            End If

            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    Dim dtReturn As clsDtzConfiguration = New clsDtzConfiguration()
                    sdaAdapter.Fill(dtReturn)

                    Return dtReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " + ex.Message, ex)
        End Try
    End Function
#End Region
    
#Region "Typed"
    ''' <summary>
    ''' Returns a table with the row whose ConfigID matches, which is empty when no row matches.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidConfigID As System.Guid) As clsDtzConfiguration
        Try
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration] WHERE [ConfigID] = @ConfigID"

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@ConfigID", guidConfigID)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    Dim dtReturn As clsDtzConfiguration = New clsDtzConfiguration()
                    sdaAdapter.Fill(dtReturn)

                    Return dtReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with a validated sort appended after the fixed WHERE clause.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidConfigID As System.Guid) As clsDtzConfiguration
        Try
            If Not IsValidOrderBy(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' The ORDER BY here follows the fixed WHERE text directly, so strOrderBy supplies only
            ' the sort list without the keywords.
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration] WHERE [ConfigID] = @ConfigID ORDER BY " & strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@ConfigID", guidConfigID)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    Dim dtReturn As clsDtzConfiguration = New clsDtzConfiguration()
                    sdaAdapter.Fill(dtReturn)

                    Return dtReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " + ex.Message, ex)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Accepts only a comma-separated list of column references, each one or more plain or
    ''' bracketed word identifiers joined by dots, optionally followed by ASC or DESC in any case.
    ''' </summary>
    Private Shared Function IsValidOrderBy(ByVal strOrderBy As String) As Boolean
        ' Nothing or an empty string is rejected, which also stops "ORDER BY " from being emitted
        ' with nothing after it.
        If String.IsNullOrEmpty(strOrderBy) Then
            Return False
        End If

        ' Each comma-separated item is checked on its own; a trailing comma such as "ConfigID,"
        ' leaves an empty item that fails, because the pattern needs at least one identifier.
        For Each strItem As String In strOrderBy.Split(","c)
            ' For example "LogoPath desc, [dbo].[zConfiguration].ConfigID" passes, while "ConfigID
            ' DESC ASC", "Config ID" and anything containing ';', quotes or parentheses fail,
            ' since only word characters, brackets, dots, whitespace and one trailing direction
            ' keyword are allowed.
            If Not Regex.IsMatch(strItem, "^\s*(\[\w+\]|\w+)(\s*\.\s*(\[\w+\]|\w+))*(\s+(ASC|DESC))?\s*$", RegexOptions.IgnoreCase) Then
                Return False
            End If
        Next

        ' Reached only when every item matched, so the whole string can be appended after ORDER
        ' BY.
        Return True
    End Function

#End Region

End Class

' Runs read-only queries against the Roles table and returns the RoleID, Description and SortOrder
' columns as a single typed row, a typed table or a typed data set. Each method builds its SELECT
' text and may add a WHERE clause built from the caller's SqlParameter names, or a fixed RoleID
' test. It may then add an ORDER BY clause that GetOrderByClause checks against a fixed column
' list. Each call then opens its own connection from g_strConnectionString and fills a new result
' object through a SqlDataAdapter. Methods share no state beyond that connection string, and every
' failure except ThreadAbortException comes back wrapped in an ApplicationException carrying the
' original as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBRoles

#Region "Class Methods"

    ''' <summary>
    ''' Returns the first row whose columns match every parameter, using LIKE for string values and
    ''' equality for the rest, or Nothing when no row matches; an empty parameter list puts no
    ''' filter on the query.
    ''' </summary>
    Public Shared Overloads Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrRoles
        ' Stays Nothing unless the fill below yields at least one row, which is how callers tell
        ' "not found" from a match.
        Dim drResults As clsDrRoles = Nothing

        ' Holds the parameter List for the WHERE clause.
        Dim strParamList As List(Of String)
        Dim sprmParam As SqlParameter

        ' ThreadAbortException is caught before the general handler so that it is rethrown as is
        ' rather than wrapped like every other error.
        Try
            ' Create our list of SQL statement conditions
            ' (i.e. "[Param1] LIKE @Param1 AND [Param2] = @Param2").
            strParamList = New List(Of String)
            ' Each parameter name is used twice in a condition: once without its '@' as the column
            ' name and once as the placeholder, so a parameter must be named after a Roles column.
            For Each sprmParam In aspParams
                ' This exception is raised inside the Try, so the general handler below catches it
                ' and wraps it in a second ApplicationException.
                If Not sprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmParam.ParameterName)
                End If
                ' A parameter named "@Description" with value "Adm%" becomes "[Description] LIKE
                ' @Description", so the caller supplies any wildcards. A Guid or an Integer value,
                ' or a value of Nothing, gets "=" instead.
                If TypeOf (sprmParam.Value) Is String Then
                    ' Trim removes '@' from both ends, so "@SortOrder" gives the column name
                    ' [SortOrder].
                    strParamList.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] LIKE " & sprmParam.ParameterName)
                Else
                    strParamList.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] = " & sprmParam.ParameterName)
                End If
            Next
            Dim strSQL As String = _
                "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
            ' With no parameters the WHERE keyword is left out entirely, because an empty
            ' condition list would leave invalid SQL.
            If strParamList.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strParamList.ToArray, " AND ")
            End If

            ' Each method opens and releases its own connection, so no connection or transaction
            ' carries over between calls.
            Using sconConnection As New SqlConnection( _
                    g_strConnectionString)
                sconConnection.Open()
                Using scmdCommand As New SqlCommand(strSQL, sconConnection)
                    ' The same parameter objects that produced the condition text are attached, so
                    ' every placeholder in the WHERE clause has a matching value.
                    scmdCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                        Using dtResults As New clsDtRoles
                            ' Fill leaves the connection open after it runs, because the
                            ' connection was already open when Fill was called.
                            sdaAdapter.Fill(dtResults)
                            ' Only the first row is kept when several match; the order of rows is
                            ' not fixed here because the query has no ORDER BY.
                            If dtResults.Rows.Count > 0 Then
                                drResults = dtResults.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' The End Using below would also close the connection, so this explicit Close is
                ' not the only release.
                sconConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrow ThreadAbortExceptions unchanged.
            Throw
        Catch ex As Exception
            ' Keeps the database error text in the message and the original exception as the inner
            ' exception.
            Throw New ApplicationException("clsDBRoles.GetDataRow: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try

        Return drResults
    End Function

    ''' <summary>
    ''' Looks up one role by its RoleID and returns that row, or Nothing when no row has that ID.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal guidRoleID As System.Guid) As clsDrRoles
        Dim drResults As clsDrRoles = Nothing

        Try
            Dim strSQL As String = _
                "SELECT [RoleID], [Description], [SortOrder] FROM [Roles] WHERE [RoleID] = @RoleID"
            Using sconConnection As New SqlConnection( _
                    g_strConnectionString)
                sconConnection.Open()
                Using scmdCommand As New SqlCommand(strSQL, sconConnection)
                    ' AddWithValue infers the SQL type from the Guid argument, so the comparison
                    ' is made against a uniqueidentifier value.
                    scmdCommand.Parameters.AddWithValue("@RoleID", guidRoleID)
                    Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                        Using dtResults As New clsDtRoles
                            sdaAdapter.Fill(dtResults)
                            ' If more than one row came back, only the first is returned.
                            If dtResults.Rows.Count > 0 Then
                                drResults = dtResults.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                sconConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrow ThreadAbortExceptions unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRoles.GetDataRow: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try

        Return drResults
    End Function


    ''' <summary>
    ''' Returns every row of Roles in a new typed table; when the table is empty the caller receives
    ''' an empty table, not Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataTable() As clsDtRoles

        Try
            Dim dtResults As clsDtRoles

            Dim strSQL As String = _
                "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
            Using sconConnection As New SqlConnection( _
                g_strConnectionString)
                sconConnection.Open()
                Using scmdCommand As New SqlCommand(strSQL, sconConnection)
                    Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                        ' A fresh table is created on every call, so results from one call never
                        ' mix with those of another.
                        dtResults = New clsDtRoles
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                sconConnection.Close()
            End Using

            Return dtResults
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrow ThreadAbortExceptions unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all roles ordered by a caller-given ORDER BY list, which GetOrderByClause checks and
    ''' rewrites before it reaches the SQL text.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtRoles

        Try
            Dim dtResults As clsDtRoles

            ' If strOrderBy names an unknown column or direction, GetOrderByClause throws before a
            ' connection is opened, and the handler below wraps that error.
            Dim strSQL As String = _
                "SELECT [RoleID], [Description], [SortOrder] FROM [Roles] ORDER BY " & GetOrderByClause(strOrderBy)
            Using sconConnection As New SqlConnection( _
                g_strConnectionString)
                sconConnection.Open()
                Using scmdCommand As New SqlCommand(strSQL, sconConnection)
                    Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                        dtResults = New clsDtRoles
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                sconConnection.Close()
            End Using

            Return dtResults
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrow ThreadAbortExceptions unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Like GetDataRowLike's filter but returns all matching rows in a table, and every condition
    ''' uses "=" whatever the value type.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtRoles

        Dim dtResults As clsDtRoles

        ' Holds the parameter List for the WHERE clause.
        Dim strParamList As List(Of String)
        Dim sprmParam As SqlParameter

        Try
            ' Create our list of SQL statement conditions
            ' (i.e. "[Param1] = @Param1 AND [Param2] = @Param2").
            strParamList = New List(Of String)
            For Each sprmParam In aspParams
                If Not sprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmParam.ParameterName)
                End If
                ' String values are compared with "=" here too, so a '%' in the value is matched
                ' as a literal character, not as a wildcard.
                strParamList.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] = " & sprmParam.ParameterName)
            Next
            Dim strSQL As String = _
                "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
            ' An empty parameter list gives the plain unfiltered SELECT, returning all roles.
            If strParamList.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strParamList.ToArray, " AND ")
            End If

            Using sconConnection As New SqlConnection( _
                    g_strConnectionString)
                sconConnection.Open()
                Using scmdCommand As New SqlCommand(strSQL, sconConnection)
                    scmdCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                        dtResults = New clsDtRoles
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                sconConnection.Close()
            End Using

            Return dtResults
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrow ThreadAbortExceptions unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the equality filter of the parameter overload with a checked ORDER BY list.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtRoles

        Dim dtResults As clsDtRoles

        ' Holds the parameter list for the WHERE clause.
        Dim strParamList As List(Of String)
        Dim sprmParam As SqlParameter

        Try
            ' Create our list of SQL statement conditions
            ' (i.e. "[Param1] = @Param1 AND [Param2] = @Param2").
            strParamList = New List(Of String)
            For Each sprmParam In aspParams
                If Not sprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmParam.ParameterName)
                End If
                strParamList.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] = " & sprmParam.ParameterName)
            Next
            Dim strSQL As String = _
                "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
            If strParamList.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strParamList.ToArray, " AND ")
            End If
            ' ORDER BY is appended after any WHERE clause, as SQL requires; with no parameters it
            ' follows the FROM clause directly.
            strSQL = strSQL & " ORDER BY " & GetOrderByClause(strOrderBy)

            Using sconConnection As New SqlConnection( _
                    g_strConnectionString)
                sconConnection.Open()
                Using scmdCommand As New SqlCommand(strSQL, sconConnection)
                    scmdCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                        dtResults = New clsDtRoles
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                sconConnection.Close()
            End Using

            Return dtResults
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrow ThreadAbortExceptions unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows matching the parameters, using LIKE for string values and "=" for all
    ''' others, in a new typed table.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtRoles

        Dim dtResults As clsDtRoles

        ' Holds the parameter List for the WHERE clause.
        Dim strParamList As List(Of String)
        Dim sprmParam As SqlParameter

        Try
            ' Create our list of SQL statement conditions
            ' (i.e. "[Param1] LIKE @Param1 AND [Param2] = @Param2").
            strParamList = New List(Of String)
            For Each sprmParam In aspParams
                If Not sprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmParam.ParameterName)
                End If
                ' Only the runtime type of Value decides between LIKE and "="; the parameter's
                ' declared SqlDbType plays no part.
                If TypeOf (sprmParam.Value) Is String Then
                    strParamList.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] LIKE " & sprmParam.ParameterName)
                Else
                    strParamList.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] = " & sprmParam.ParameterName)
                End If
            Next
            Dim strSQL As String = _
                "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
            If strParamList.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strParamList.ToArray, " AND ")
            End If

            Using sconConnection As New SqlConnection( _
                g_strConnectionString)
                sconConnection.Open()
                Using scmdCommand As New SqlCommand(strSQL, sconConnection)
                    scmdCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                        dtResults = New clsDtRoles
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                sconConnection.Close()
            End Using

            Return dtResults
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrow ThreadAbortExceptions unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same filtering as GetDataTableLike, followed by the checked ORDER BY list.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtRoles

        Dim dtResults As clsDtRoles

        ' Holds the parameter List for the WHERE clause.
        Dim strParamList As List(Of String)
        Dim sprmParam As SqlParameter

        Try
            ' Create our list of SQL statement conditions
            ' (i.e. "[Param1] LIKE @Param1 AND [Param2] = @Param2").
            strParamList = New List(Of String)
            For Each sprmParam In aspParams
                If Not sprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmParam.ParameterName)
                End If
                If TypeOf (sprmParam.Value) Is String Then
                    strParamList.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] LIKE " & sprmParam.ParameterName)
                Else
                    strParamList.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] = " & sprmParam.ParameterName)
                End If
            Next
            Dim strSQL As String = _
                "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
            If strParamList.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strParamList.ToArray, " AND ")
            End If
            ' For example, parameter "@Description" = "A%" with strOrderBy "sortorder desc" gives
            ' "... WHERE [Description] LIKE @Description ORDER BY [SortOrder] DESC".
            strSQL = strSQL & " ORDER BY " & GetOrderByClause(strOrderBy)

            Using sconConnection As New SqlConnection( _
                g_strConnectionString)
                sconConnection.Open()
                Using scmdCommand As New SqlCommand(strSQL, sconConnection)
                    scmdCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                        dtResults = New clsDtRoles
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                sconConnection.Close()
            End Using

            Return dtResults
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrow ThreadAbortExceptions unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the role with the given RoleID as a table, which is empty rather than Nothing when
    ''' no row has that ID.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal guidRoleID As System.Guid) As clsDtRoles

        Try
            Dim dtResults As clsDtRoles

            Dim strSQL As String = _
                "SELECT [RoleID], [Description], [SortOrder] FROM [Roles] WHERE [RoleID] = @RoleID"
            Using sconConnection As New SqlConnection( _
                g_strConnectionString)
                sconConnection.Open()
                Using scmdCommand As New SqlCommand(strSQL, sconConnection)
                    scmdCommand.Parameters.AddWithValue("@RoleID", guidRoleID)
                    Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                        dtResults = New clsDtRoles
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                sconConnection.Close()
            End Using

            Return dtResults
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrow ThreadAbortExceptions unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filters on RoleID like the overload above and adds the checked ORDER BY list.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidRoleID As System.Guid) As clsDtRoles

        Try
            Dim dtResults As clsDtRoles

            ' The ORDER BY text is built before the connection opens, so an invalid sort list
            ' fails without touching the database.
            Dim strSQL As String = _
                "SELECT [RoleID], [Description], [SortOrder] FROM [Roles] WHERE [RoleID] = @RoleID ORDER BY " & GetOrderByClause(strOrderBy)
            Using sconConnection As New SqlConnection( _
                g_strConnectionString)
                sconConnection.Open()
                Using scmdCommand As New SqlCommand(strSQL, sconConnection)
                    scmdCommand.Parameters.AddWithValue("@RoleID", guidRoleID)
                    Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                        dtResults = New clsDtRoles
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                sconConnection.Close()
            End Using

            Return dtResults
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrow ThreadAbortExceptions unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBRoles.GetDataTable: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of Roles inside a new typed data set rather than as a stand-alone table.
    ''' </summary>
    Public Shared Overloads Function GetDataSet() As clsDsRoles

        Try
            Dim dsResults As clsDsRoles

            Dim strSQL As String = _
                "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
            Using sconConnection As New SqlConnection( _
                g_strConnectionString)
                sconConnection.Open()
                Using scmdCommand As New SqlCommand(strSQL, sconConnection)
                    Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                        dsResults = New clsDsRoles
                        ' The table name "Roles" tells Fill which DataTable in the set receives
                        ' the rows; Fill creates a table by that name if the set has none.
                        sdaAdapter.Fill(dsResults, "Roles")
                    End Using
                End Using
                sconConnection.Close()
            End Using

            Return dsResults
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrow ThreadAbortExceptions unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Data-set form of GetDataTableSort: all roles, in the order given by the checked ORDER BY
    ''' list.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As clsDsRoles

        Try
            Dim dsResults As clsDsRoles

            Dim strSQL As String = _
                "SELECT [RoleID], [Description], [SortOrder] FROM [Roles] ORDER BY " & GetOrderByClause(strOrderBy)
            Using sconConnection As New SqlConnection( _
                g_strConnectionString)
                sconConnection.Open()
                Using scmdCommand As New SqlCommand(strSQL, sconConnection)
                    Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                        dsResults = New clsDsRoles
                        ' Rows are loaded in the ORDER BY sequence, so the Roles table in the set
                        ' keeps that order.
                        sdaAdapter.Fill(dsResults, "Roles")
                    End Using
                End Using
                sconConnection.Close()
            End Using

            Return dsResults
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrow ThreadAbortExceptions unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Data-set form of the parameter filter, with "=" for every condition, as in GetDataTable with
    ''' parameters.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsRoles

        Dim dsResults As clsDsRoles

        ' Holds the parameter List for the WHERE clause.
        Dim strParamList As List(Of String)
        Dim sprmParam As SqlParameter

        Try
            ' Create our list of SQL statement conditions
            ' (i.e. "[Param1] = @Param1 AND [Param2] = @Param2").
            strParamList = New List(Of String)
            For Each sprmParam In aspParams
                If Not sprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmParam.ParameterName)
                End If
                strParamList.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] = " & sprmParam.ParameterName)
            Next
            Dim strSQL As String = _
                "SELECT [RoleID], [Description], [SortOrder] FROM [Roles]"
            If strParamList.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strParamList.ToArray, " AND ")
            End If

            Using sconConnection As New SqlConnection( _
                    g_strConnectionString)
                sconConnection.Open()
                Using scmdCommand As New SqlCommand(strSQL, sconConnection)
                    scmdCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                        dsResults = New clsDsRoles
                        ' With no parameters this fills the set with every role, as GetDataSet
                        ' without arguments does.
                        sdaAdapter.Fill(dsResults, "Roles")
                    End Using
                End Using
                sconConnection.Close()
            End Using

            Return dsResults
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Rethrow ThreadAbortExceptions unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRoles.GetDataSet: Error retrieving data from table ""Roles"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Turns a caller's sort text into ORDER BY terms built only from the known column names and
    ''' ASC or DESC, and throws ArgumentException for anything else.
    ''' </summary>
    Private Shared Function GetOrderByClause(ByVal strOrderBy As String) As String
        ' The whitelist of sortable columns; any column that is not listed here is rejected.
        Dim astrColumns() As String = {"RoleID", "Description", "SortOrder"}
        Dim strTerms As New List(Of String)
        ' Each comma-separated item is one sort term, so an empty string or a trailing comma
        ' leaves an empty item, and that item throws below.
        For Each strItem As String In strOrderBy.Split(","c)
            ' Spaces, tabs and line breaks all separate the column from the direction, and runs of
            ' them count as one.
            Dim astrParts() As String = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' A term must be a column alone or a column plus one direction word; "RoleID ASC
            ' extra" has three parts and is rejected.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ArgumentException("Invalid ORDER BY term: " & strItem)
            End If
            Dim strColumn As String = astrParts(0)
            ' Brackets are stripped only when something lies between them, so "[]" is left as it
            ' is and then fails the column lookup.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If
            ' The comparison ignores case, and the whitelist entry is kept, so "sortorder"
            ' resolves to the spelling "SortOrder".
            Dim strMatch As String = Array.Find(astrColumns, Function(s As String) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            If strMatch Is Nothing Then
                Throw New ArgumentException("Invalid ORDER BY column: " & astrParts(0))
            End If
            ' The term is rebuilt from the whitelist entry, never from the caller's text, so only
            ' the listed names appear in the SQL.
            Dim strTerm As String = "[" & strMatch & "]"
            If astrParts.Length = 2 Then
                ' With no direction word the term is emitted bare, so SQL Server applies its
                ' default ascending order.
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse _
                        String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strTerm = strTerm & " " & astrParts(1).ToUpperInvariant()
                Else
                    Throw New ArgumentException("Invalid ORDER BY direction: " & astrParts(1))
                End If
            End If
            strTerms.Add(strTerm)
        Next
        ' For example, " description desc,[RoleID]" yields "[Description] DESC, [RoleID]".
        Return Join(strTerms.ToArray, ", ")
    End Function

#End Region

End Class

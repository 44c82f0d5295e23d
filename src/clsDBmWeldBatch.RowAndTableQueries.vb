#Region " Imports "

Option Strict On
Option Explicit On
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Xml.XPath

#End Region

Partial Friend NotInheritable Class clsDBmWeldBatch

    ' This partial class contains common data access methods
    ' for accessing rows in the database.

    ' Comma separated column names, each optionally bracketed or dot qualified and followed by ASC or DESC,
    ' or no text at all, which leaves the rows unsorted.
    Private Const c_strOrderByPattern As String = "^\s*((\[[\w ]+\]|\w+)(\.(\[[\w ]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w ]+\]|\w+)(\.(\[[\w ]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$"

#Region " Row Methods "


    ' GetDataRowLike: Returns a query according to search criteria specified
    ' in aspParams. Returns data in the row object of a mWeldBatch
    ' database table.

    Public Shared Overloads Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrmWeldBatch

        ' GetDataRowLike returns Nothing when no row matches, so callers must test the result
        ' before using it. Only the first row of the result is kept. There is no ORDER BY, so when
        ' several rows match, the server decides which one comes first.
        Dim drmData As clsDrmWeldBatch = Nothing
        Dim lstrCriteria As List(Of String)
        Dim lspParameter As SqlParameter
        Dim strSQL As String

        Try
            ' Create list of criteria strings that will form the WHERE clause
            lstrCriteria = New List(Of String)

            ' SELECT statement: Modify to suit the named/ordered columns to
            ' appear in the returned table. Be sure to modify FillDb to set
            ' the table columns in the same order, as strings.

            strSQL = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            ' Each parameter name, with its '@' removed, becomes the bracketed column name, so the
            ' name must equal a column of mWeldBatch. For example, @WeldBatchName with the value
            ' "W1%" adds "[WeldBatchName] LIKE @WeldBatchName". Trim removes '@' from both ends of
            ' the name.
            For Each lspParameter In aspParams
                ' Check the lspParam is well named.
                If Not lspParameter.ParameterName.StartsWith("@") Then
                    ' This throw is inside the Try, so the caller receives it wrapped in the
                    ' ApplicationException further down, with this exception as InnerException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                     & lspParameter.ParameterName)
                End If
                ' This is one of the parameters passed through the method call.
                If TypeOf lspParameter.Value Is String Then

                    ' String values are compared with LIKE, so the caller's value carries any % or
                    ' _ wildcards. A value with no wildcard matches like an exact comparison.
                    lstrCriteria.Add("[" _
                     & lspParameter.ParameterName.Trim("@"c) _
                     & "] LIKE " _
                     & lspParameter.ParameterName)
                Else
                    ' Values of any other type, such as a Guid, are compared with "=". Several
                    ' criteria are joined with AND, so a row must satisfy all of them.
                    lstrCriteria.Add("[" _
                     & lspParameter.ParameterName.Trim("@"c) _
                     & "] = " _
                     & lspParameter.ParameterName)
                End If
            Next lspParameter

            ' Should there be a WHERE clause
            If lstrCriteria.Count > 0 Then
                ' Add the generated criteria to the SELECT statement's WHERE clause
                ' to actually return that matching rows.
                strSQL &= " WHERE " _
                 & Join(lstrCriteria.ToArray, " AND ")
            End If

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    ' AddRange attaches the caller's own SqlParameter objects to this command. A
                    ' SqlParameter can belong to only one parameter collection at a time, so
                    ' callers pass new parameter objects on each call instead of reusing ones
                    ' given before.
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        Using dtmData As New clsDtmWeldBatch()
                            ' for clarification of FillDb and FillRow, refer to the 
                            ' DataAdapter.fill method (datatable) and DataAdapter.FillRow method
                            sdaDataAdapter.Fill(dtmData)
                            If dtmData.Rows.Count > 0 Then
                                ' DirectCast requires the typed table to produce clsDrmWeldBatch
                                ' rows. Any other row type raises InvalidCastException here, which
                                ' the Catch below wraps.
                                drmData = DirectCast(dtmData.Rows(0), clsDrmWeldBatch)
                            End If
                        End Using
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so that an aborted thread is not reported
            ' as a data error by the wrapper below.
            Throw

        Catch ex As Exception
            ' Every other failure becomes an ApplicationException naming the table, with the
            ' original kept as InnerException. This includes the parameter-name check above,
            ' connection failures, and SQL errors such as an unknown column name.
            Throw New ApplicationException("clsDBmWeldBatch.GetDataRow: Error retrieving data" _
             & " from table ""mWeldBatch"": " _
             & ex.Message, ex)

        End Try

        Return drmData

    End Function


    ' GetDataRow: Returns a single row with matching keys. The row is returned
    ' within an object from the Data Row class (clsDrmWeldBatch).

    Public Shared Overloads Function GetDataRow(ByVal guidWeldBatchID As Guid) As clsDrmWeldBatch

        ' GetDataRow returns Nothing when no row has this WeldBatchID.
        Dim drmData As clsDrmWeldBatch = Nothing
        Dim strSQL As String

        Try
            ' SELECT statement: Modify to suit the named/ordered columns to
            ' appear in the returned table. Be sure to modify FillDb to set
            ' the table columns in the same order, as strings.

            strSQL = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]" _
             & " WHERE [WeldBatchID] = @WeldBatchID"

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    ' AddWithValue takes its SQL type from the Guid value, giving a
                    ' uniqueidentifier parameter.
                    sqlCommand.Parameters.AddWithValue("@WeldBatchID", guidWeldBatchID)
                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        Using dtmData As New clsDtmWeldBatch()
                            ' for clarification of FillDb and FillRow, refer to the 
                            ' DataAdapter.fill method (datatable) and DataAdapter.FillRow method
                            sdaDataAdapter.Fill(dtmData)
                            If dtmData.Rows.Count > 0 Then
                                drmData = DirectCast(dtmData.Rows(0), clsDrmWeldBatch)
                            End If
                        End Using
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataRow: Error retrieving data" _
             & " from table ""mWeldBatch"": " _
             & ex.Message, ex)

        End Try

        Return drmData

    End Function

#End Region

#Region " Table Methods "

    ' GetDataTable: Returns the contents of the table in the form of a data table
    ' object from the Data Table class (clsDtm).

    Public Shared Overloads Function GetDataTable() As clsDtmWeldBatch

        ' dtmData is always assigned before a normal return, because any failure leaves through
        ' the throw in the Catch. When no rows exist, the result is an empty table, not Nothing.
        Dim dtmData As clsDtmWeldBatch
        Dim strSQL As String

        Try
            ' SELECT statement: Modify to suit the named/ordered columns to
            ' appear in the returned table. Be sure to modify FillDb to set
            ' the table columns in the same order, as strings.

            strSQL = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        dtmData = New clsDtmWeldBatch()
                        ' for clarification of FillDb and FillRow, refer to the 
                        ' DataAdapter.fill method (datatable) and DataAdapter.FillRow method
                        sdaDataAdapter.Fill(dtmData)
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataTable: Error retrieving data" _
             & " from table ""mWeldBatch"": " _
             & ex.Message, ex)

        End Try

        Return dtmData

    End Function


    ' GetDataTableSort: Returns the contents of the table in the form of a data table
    ' object from the Data Table class (clsDtm), where the rows are sorted according
    ' to the one or more column names/directions passed in the string.

    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String) As clsDtmWeldBatch

        ' strOrderBy is checked before any SQL is built. The pattern accepts only column names
        ' with ASC or DESC, so "[WeldBatchName] DESC, WeldBatchID" passes. Quotes, semicolons,
        ' parentheses, dashes and other words are rejected. The text is
        ' concatenated into the SQL because ORDER BY column names cannot be passed as
        ' SqlParameters.
        Dim dtmData As clsDtmWeldBatch
        Dim strSQL As String

        Try
            ' Only column names, brackets, commas and sort directions are allowed
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then
                ' Like the other errors, this ArgumentException is wrapped by the Catch below, so
                ' callers see an ApplicationException with this one as InnerException.
                Throw New ArgumentException("Invalid ORDER BY expression.")
            End If

            ' SELECT statement: Modify to suit the named/ordered columns to
            ' appear in the returned table. Be sure to modify FillDb to set
            ' the table columns in the same order, as strings.

            strSQL = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        ' The dtmData table is created only after the connection has opened. A
                        ' failure before that point always ends in the throw, never in a return of
                        ' an unassigned table.
                        dtmData = New clsDtmWeldBatch()
                        ' for clarification of FillDb and FillRow, refer to the 
                        ' DataAdapter.fill method (datatable) and DataAdapter.FillRow method
                        sdaDataAdapter.Fill(dtmData)
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataTable: Error retrieving data" _
             & " from table ""mWeldBatch"": " _
             & ex.Message, ex)

        End Try

        Return dtmData

    End Function


    ''' <summary>
    ''' GetDataTable with parameters returns the rows that match every supplied parameter. All
    ''' criteria use "=" whatever the value type, so string values here get no wildcard matching.
    ''' Called with no parameters, it returns every row.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtmWeldBatch

        Dim dtmData As clsDtmWeldBatch
        Dim lstrCriteria As List(Of String)
        Dim lspParameter As SqlParameter
        Dim strSQL As String

        Try
            ' Create list of criteria strings that will form the WHERE clause
            lstrCriteria = New List(Of String)

            ' SELECT statement: Modify to suit the named/ordered columns to
            ' appear in the returned table. Be sure to modify FillDb to set
            ' the table columns in the same order, as strings.

            strSQL = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            ' The same naming rule applies here: the parameter name without its '@' is used as the
            ' column name. For example, @WeldBatchID yields "[WeldBatchID] = @WeldBatchID".
            For Each lspParameter In aspParams
                ' Check the lspParam is well named.
                If Not lspParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                     & lspParameter.ParameterName)
                End If
                ' This is one of the parameters passed through the method call.
                lstrCriteria.Add("[" _
                 & lspParameter.ParameterName.Trim("@"c) _
                 & "] = " _
                 & lspParameter.ParameterName)
            Next lspParameter

            ' Should there be a WHERE clause
            If lstrCriteria.Count > 0 Then
                ' Add the generated criteria to the SELECT statement's WHERE clause
                ' to actually return that matching rows.
                strSQL &= " WHERE " _
                 & Join(lstrCriteria.ToArray, " AND ")
            End If

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                ' The caller's parameter objects become owned by this command's collection, so
                ' each call needs fresh SqlParameter instances.
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    ' Add all the parameters passed through the method call to the
                    ' SqlCommand's parameter list.
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        dtmData = New clsDtmWeldBatch()
                        ' for clarification of FillDb and FillRow, refer to the 
                        ' DataAdapter.fill method (datatable) and DataAdapter.FillRow method
                        sdaDataAdapter.Fill(dtmData)
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataTable: Error retrieving data" _
             & " from table ""mWeldBatch"": " _
             & ex.Message, ex)

        End Try

        Return dtmData

    End Function


    ''' <summary>
    ''' GetDataTableSort with parameters builds exact "=" criteria joined by AND, then adds an ORDER
    ''' BY taken from strOrderBy.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtmWeldBatch

        Dim dtmData As clsDtmWeldBatch
        Dim lstrCriteria As List(Of String)
        Dim lspParameter As SqlParameter
        Dim strSQL As String

        Try
            ' Create list of criteria strings that will form the WHERE clause
            lstrCriteria = New List(Of String)

            ' SELECT statement: Modify to suit the named/ordered columns to
            ' appear in the returned table. Be sure to modify FillDb to set
            ' the table columns in the same order, as strings.

            strSQL = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            ' Parameters are checked and turned into criteria before strOrderBy is checked. A bad
            ' parameter name is therefore reported first, even when the sort text is also invalid.
            For Each lspParameter In aspParams
                ' Check the lspParam is well named.
                If Not lspParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                     & lspParameter.ParameterName)
                End If
                ' This is one of the parameters passed through the method call.
                lstrCriteria.Add("[" _
                 & lspParameter.ParameterName.Trim("@"c) _
                 & "] = " _
                 & lspParameter.ParameterName)
            Next lspParameter

            ' Should there be a WHERE clause
            If lstrCriteria.Count > 0 Then
                ' Add the generated criteria to the SELECT statement's WHERE clause
                ' to actually return that matching rows.
                strSQL &= " WHERE " _
                 & Join(lstrCriteria.ToArray, " AND ")
            End If

            ' Only column names, brackets, commas and sort directions are allowed
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then
                ' This check runs before any connection is opened, so a rejected sort string never
                ' reaches the database.
                Throw New ArgumentException("Invalid ORDER BY expression.")
            End If

            ' Format an ORDER BY clause
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " _
             & strOrderBy


            ' For example, with @WeldBatchName and strOrderBy "WeldBatchID" the final text is
            ' "SELECT ... WHERE [WeldBatchName] = @WeldBatchName ORDER BY WeldBatchID".
            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    ' Add all the parameters passed through the method call to the
                    ' SqlCommand's parameter list.
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        dtmData = New clsDtmWeldBatch()
                        ' for clarification of FillDb and FillRow, refer to the 
                        ' DataAdapter.fill method (datatable) and DataAdapter.FillRow method
                        sdaDataAdapter.Fill(dtmData)
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataTable: Error retrieving data" _
             & " from table ""mWeldBatch"": " _
             & ex.Message, ex)

        End Try

        Return dtmData

    End Function


    ''' <summary>
    ''' GetDataTableLike works like GetDataTable with parameters, except that string values are
    ''' compared with LIKE and non-string values with "=". With no parameters it returns every row.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtmWeldBatch

        Dim dtmData As clsDtmWeldBatch
        Dim lstrCriteria As List(Of String)
        Dim lspParameter As SqlParameter
        Dim strSQL As String

        Try
            ' Create list of criteria strings that will form the WHERE clause
            lstrCriteria = New List(Of String)

            ' SELECT statement: Modify to suit the named/ordered columns to
            ' appear in the returned table. Be sure to modify FillDb to set
            ' the table columns in the same order, as strings.

            strSQL = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            For Each lspParameter In aspParams
                ' Check the lspParam is well named.
                If Not lspParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                     & lspParameter.ParameterName)
                End If
                ' This is one of the parameters passed through the method call.
                If TypeOf lspParameter.Value Is String Then
                    ' A string value without % or _ still matches only equal names, so callers
                    ' wanting a pattern must add the wildcards themselves.
                    lstrCriteria.Add("[" _
                     & lspParameter.ParameterName.Trim("@"c) _
                     & "] LIKE " _
                     & lspParameter.ParameterName)
                Else
                    lstrCriteria.Add("[" _
                     & lspParameter.ParameterName.Trim("@"c) _
                     & "] = " _
                     & lspParameter.ParameterName)
                End If
            Next lspParameter

            ' Should there be a WHERE clause
            If lstrCriteria.Count > 0 Then
                ' Add the generated criteria to the SELECT statement's WHERE clause
                ' to actually return that matching rows.
                strSQL &= " WHERE " _
                 & Join(lstrCriteria.ToArray, " AND ")
            End If

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    ' Add all the parameters passed through the method call to the
                    ' SqlCommand's parameter list.
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        dtmData = New clsDtmWeldBatch()
                        ' for clarification of FillDb and FillRow, refer to the 
                        ' DataAdapter.fill method (datatable) and DataAdapter.FillRow method
                        sdaDataAdapter.Fill(dtmData)
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataTable: Error retrieving data" _
             & " from table ""mWeldBatch"": " _
             & ex.Message, ex)

        End Try

        Return dtmData

    End Function


    ''' <summary>
    ''' GetDataTableLikeSort combines the LIKE and "=" criteria of GetDataTableLike with the checked
    ''' ORDER BY of GetDataTableSort.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtmWeldBatch

        Dim dtmData As clsDtmWeldBatch
        Dim lstrCriteria As List(Of String)
        Dim lspParameter As SqlParameter
        Dim strSQL As String

        Try
            ' Create list of criteria strings that will form the WHERE clause
            lstrCriteria = New List(Of String)

            ' SELECT statement: Modify to suit the named/ordered columns to
            ' appear in the returned table. Be sure to modify FillDb to set
            ' the table columns in the same order, as strings.

            strSQL = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            For Each lspParameter In aspParams
                ' Check the lspParam is well named.
                If Not lspParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                     & lspParameter.ParameterName)
                End If
                ' This is one of the parameters passed through the method call.
                If TypeOf lspParameter.Value Is String Then
                    ' For example, @WeldBatchName = "W1%" with strOrderBy "WeldBatchName" returns
                    ' the names starting with W1, sorted by name.
                    lstrCriteria.Add("[" _
                     & lspParameter.ParameterName.Trim("@"c) _
                     & "] LIKE " _
                     & lspParameter.ParameterName)
                Else
                    lstrCriteria.Add("[" _
                     & lspParameter.ParameterName.Trim("@"c) _
                     & "] = " _
                     & lspParameter.ParameterName)
                End If
            Next lspParameter

            ' Should there be a WHERE clause
            If lstrCriteria.Count > 0 Then
                ' Add the generated criteria to the SELECT statement's WHERE clause
                ' to actually return that matching rows.
                strSQL &= " WHERE " _
                 & Join(lstrCriteria.ToArray, " AND ")
            End If

            ' Only column names, brackets, commas and sort directions are allowed
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then
                ' The sort text is checked only after the WHERE clause is built, but still before
                ' any connection is opened.
                Throw New ArgumentException("Invalid ORDER BY expression.")
            End If

            ' Format an ORDER BY clause
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " _
             & strOrderBy


            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    ' Add all the parameters passed through the method call to the
                    ' SqlCommand's parameter list.
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        dtmData = New clsDtmWeldBatch()
                        ' for clarification of FillDb and FillRow, refer to the 
                        ' DataAdapter.fill method (datatable) and DataAdapter.FillRow method
                        sdaDataAdapter.Fill(dtmData)
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataTable: Error retrieving data" _
             & " from table ""mWeldBatch"": " _
             & ex.Message, ex)

        End Try

        Return dtmData

    End Function
    ' GetDataTable: Returns the contents of the table in the form of a data table
    ' object from the Data Table class (clsDtm), where the rows are limited by
    ' their primary key against a supplied parameter.

    Public Shared Overloads Function GetDataTable(ByVal guidWeldBatchID As Guid) As clsDtmWeldBatch

        ' GetDataTable with a Guid returns the row with this WeldBatchID as a table. The table is
        ' empty, not Nothing, when the ID is absent.
        Dim dtmData As clsDtmWeldBatch
        Dim strSQL As String

        Try
            ' SELECT statement: Modify to suit the named/ordered columns to
            ' appear in the returned table. Be sure to modify FillDb to set
            ' the table columns in the same order, as strings.

            strSQL = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]" _
             & " WHERE [WeldBatchID] = @WeldBatchID"

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    sqlCommand.Parameters.AddWithValue("@WeldBatchID", guidWeldBatchID)
                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        dtmData = New clsDtmWeldBatch()
                        ' for clarification of FillDb and FillRow, refer to the 
                        ' DataAdapter.fill method (datatable) and DataAdapter.FillRow method
                        sdaDataAdapter.Fill(dtmData)
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataTable: Error retrieving data" _
             & " from table ""mWeldBatch"": " _
             & ex.Message, ex)

        End Try

        Return dtmData

    End Function


    ' GetDataTableSort: Returns the contents of the table in the form of a data table
    ' object from the Data Table class (clsDtm), where the rows are limited by
    ' their primary key against a supplied parameter. The rows are sorted according
    ' to the one or more column names/directions passed in the string.

    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidWeldBatchID As Guid) As clsDtmWeldBatch

        ' The sort text is checked first, so an invalid strOrderBy fails before the WeldBatchID
        ' parameter is created.
        Dim dtmData As clsDtmWeldBatch
        Dim strSQL As String

        Try
            ' Only column names, brackets, commas and sort directions are allowed
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then
                Throw New ArgumentException("Invalid ORDER BY expression.")
            End If

            ' SELECT statement: Modify to suit the named/ordered columns to
            ' appear in the returned table. Be sure to modify FillDb to set
            ' the table columns in the same order, as strings.

            strSQL = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]" _
             & " WHERE [WeldBatchID] = @WeldBatchID"
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    ' The key parameter is created here rather than passed in, so this overload
                    ' has no parameter-reuse restriction.
                    sqlCommand.Parameters.AddWithValue("@WeldBatchID", guidWeldBatchID)
                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        dtmData = New clsDtmWeldBatch()
                        ' for clarification of FillDb and FillRow, refer to the 
                        ' DataAdapter.fill method (datatable) and DataAdapter.FillRow method
                        sdaDataAdapter.Fill(dtmData)
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataTable: Error retrieving data" _
             & " from table ""mWeldBatch"": " _
             & ex.Message, ex)

        End Try

        Return dtmData

    End Function

#End Region

#Region " Dataset Methods "

    ' GetDataSet: Returns the contents of the table in a dataset object,
    ' within a table named, "mWeldBatch".

    Public Shared Overloads Function GetDataSet() As clsDsmWeldBatch

        ' GetDataSet returns the whole table inside a dataset. No filtering is applied.
        Dim dsmData As clsDsmWeldBatch
        Dim strSQL As String

        Try
            ' SELECT statement: Modify to suit the named/ordered columns to
            ' appear in the returned table. Be sure to modify FillDb to set
            ' the table columns in the same order, as strings.

            strSQL = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        ' Fill with the name "mWeldBatch" loads the rows into the dataset table of
                        ' that name, adding the table if the dataset lacks it. Callers read the
                        ' rows from dsmData.Tables("mWeldBatch").
                        dsmData = New clsDsmWeldBatch()
                        ' for clarification of FillDb and FillRow, refer to the 
                        ' DataAdapter.fill method (datatable) and DataAdapter.FillRow method
                        sdaDataAdapter.Fill(dsmData, "mWeldBatch")
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataSet: Error retrieving data" _
             & " from table ""mWeldBatch"": " _
             & ex.Message, ex)

        End Try

        Return dsmData

    End Function


    ' GetDataSetSort: Returns the contents of the table in a dataset object, where
    ' the rows are sorted according to the one or more column names/directions
    ' passed in the string, within a table named, "mWeldBatch".

    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As clsDsmWeldBatch

        ' GetDataSetSort applies the same ORDER BY pattern check as the table methods before any
        ' SQL is built.
        Dim dsmData As clsDsmWeldBatch
        Dim strSQL As String

        Try
            ' Only column names, brackets, commas and sort directions are allowed
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then
                Throw New ArgumentException("Invalid ORDER BY expression.")
            End If

            ' SELECT statement: Modify to suit the named/ordered columns to
            ' appear in the returned table. Be sure to modify FillDb to set
            ' the table columns in the same order, as strings.

            strSQL = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        ' The rows keep the server's ORDER BY order in the "mWeldBatch" table of
                        ' the dataset.
                        dsmData = New clsDsmWeldBatch()
                        ' for clarification of FillDb and FillRow, refer to the 
                        ' DataAdapter.fill method (datatable) and DataAdapter.FillRow method
                        sdaDataAdapter.Fill(dsmData, "mWeldBatch")
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataSet: Error retrieving data" _
             & " from table ""mWeldBatch"": " _
             & ex.Message, ex)

        End Try

        Return dsmData

    End Function

#End Region


End Class

' Reads rows of the mWelderName table, with its WelderName and SortOrder columns, through shared
' query methods of this partial class. GetDataSet, GetDataSetSort, GetRecord and GetRecordLike
' open and close their own connection from g_strConnectionString and fill a clsDsmWelderName under
' the table name mWelderName. The GetDataRow and GetDataTable families run on a connection the
' caller passes in and leave its lifetime to the caller. Filters come either from one welder name
' bound as @WelderName or from a ParamArray of SqlParameter, whose names double as column names
' and are joined with AND. Sort text cannot be a parameter, so every Sort method checks it against
' one regular expression before appending ORDER BY.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBmWelderName

#Region " Methods "

    ' Public Methods 
    ' Get Dataset
    Public Shared Overloads Function GetDataSet(ByVal strWelderName As String) As clsDsmWelderName
        ' Declared outside the Try so it can be returned after it; the Return is reached only when
        ' the Fill below has run, because any failure leaves through the Catch blocks.
        Dim dsDataSet As clsDsmWelderName
        ' The ThreadAbortException clause sits before the general Exception clause because the
        ' first matching Catch wins; in the other order, aborts would be wrapped like any other
        ' error.
        Try
            ' Filters on one exact welder name; a name with no match still gives back a dataset,
            ' just one with no rows, so callers check the row count rather than Nothing.
            Dim _Sql As String = "SELECT [WelderName], " & _
                                        "[SortOrder] " & _
                                        "FROM [mWelderName] " & _
                                        "WHERE [WelderName] = @WelderName"
            ' This method owns the connection: it is created from the shared
            ' g_strConnectionString, opened here and disposed at End Using, so callers never see
            ' it.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(_Sql, scConnection)
                    ' The name is bound as a parameter rather than pasted into the SQL, so a name
                    ' containing an apostrophe cannot break the statement.
                    scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsmWelderName
                        ' Rows go into the dataset's table named mWelderName, the name callers use
                        ' to read them back.
                        sdaAdapter.Fill(dsDataSet, "mWelderName")
                    End Using ' sdaAdapter
                End Using ' scCommand
                ' Hands the connection back before the Using block ends; disposal at End Using
                ' would close it as well, so the result does not depend on this line.
                scConnection.Close()
            End Using ' scConnection
        Catch _saEx As System.Threading.ThreadAbortException
            ' This is thrown when application execution is completed before the Try-Catch statement.
            ' Do not print / log this exception.
            Throw
        Catch ex As Exception
            ' Any other failure while opening, running or filling is rewrapped with the method and
            ' table in the message and the original kept as InnerException, so callers need only
            ' catch ApplicationException.
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dsDataSet
    End Function

    ' Get Dataset
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal strWelderName As String) As clsDsmWelderName
        ' Same query as GetDataSet, but the rows come back in the order given by strOrderBy.
        Dim dsDataSet As clsDsmWelderName
        Try
            ' ORDER BY cannot take a parameter, so the sort text is pasted into the SQL and must
            ' first match this pattern. It allows a comma-separated list of column names, each plain
            ' or in square brackets, optionally dot-qualified and followed by ASC or DESC. For
            ' example "[SortOrder] DESC, WelderName" passes,
            ' while "SortOrder;" or an empty string fails. The ArgumentException is thrown inside
            ' the Try, so callers receive it wrapped in an ApplicationException.
            If strOrderBy Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\w+|\[[\w\s]+\])(?:\.(?:\w+|\[[\w\s]+\]))*(?:\s+(?:ASC|DESC))?)(?:\s*,\s*(?:\w+|\[[\w\s]+\])(?:\.(?:\w+|\[[\w\s]+\]))*(?:\s+(?:ASC|DESC))?)*\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                ' Thrown before any SQL is built, so no connection is opened for a rejected sort
                ' string; "SortOrder DESC --" fails at the dashes, while "1" passes and sorts by
                ' the first selected column.
                Throw New ArgumentException("Invalid sort expression.")
            End If
            ' ORDER BY follows the WHERE clause, so sorting only arranges the rows that carry this
            ' exact name.
            Dim _Sql As String = "SELECT [WelderName], " & _
                                        "[SortOrder] " & _
                                        "FROM [mWelderName] " & _
                                        "WHERE [WelderName] = @WelderName ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(_Sql, scConnection)
                    ' Only the name is a parameter; the already validated sort text is part of the
                    ' SQL string itself.
                    scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsmWelderName
                        sdaAdapter.Fill(dsDataSet, "mWelderName")
                    End Using ' sdaAdapter
                End Using ' scCommand
                scConnection.Close()
            End Using ' scConnection
        Catch _saEx As System.Threading.ThreadAbortException
            ' This is thrown when application execution is completed before the Try-Catch statement.
            ' Do not print / log this exception.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dsDataSet
    End Function

    ' Get record
    Public Shared Overloads Function GetRecord(ByVal strWelderName As String) As clsDsmWelderName
        Dim dsDataSet As clsDsmWelderName
        Try
            ' Runs the same statement as GetDataSet(String) and returns a whole dataset, not a
            ' single row; a caller wanting one record reads the first row of its mWelderName
            ' table.
            Dim _Sql As String = "SELECT [WelderName], " & _
                                        "[SortOrder] " & _
                                        "FROM [mWelderName] " & _
                                        "WHERE [WelderName] = @WelderName"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(_Sql, scConnection)
                    scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsmWelderName
                        sdaAdapter.Fill(dsDataSet, "mWelderName")
                    End Using ' sdaAdapter
                End Using ' scCommand
                scConnection.Close()
            End Using ' scConnection
        Catch _saEx As System.Threading.ThreadAbortException
            ' This is thrown when application execution is completed before the Try-Catch statement.
            ' Do not print / log this exception.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetRecord: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dsDataSet
    End Function

    Public Shared Overloads Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelderName
        Dim dsDataSet As clsDsmWelderName
        Try
            ' Collects one condition per caller parameter; they are combined with AND, so every
            ' condition must hold for a row to be returned.
            Dim _List As New List(Of String)
            ' With an empty ParamArray no WHERE is appended and every row of mWelderName comes
            ' back.
            Dim _Sql As String = "SELECT [WelderName], " & _
                                        "[SortOrder] " & _
                                        "FROM [mWelderName]"
            ' Each parameter name without its '@' becomes a bracketed column name; @SortOrder with
            ' value 3 yields "[SortOrder] = @SortOrder", and the value itself never enters the SQL
            ' text.
            For Each param As SqlParameter In aspParams
                ' The name is about to serve as both column and placeholder, so it must start with
                ' '@'; "SortOrder" throws here, and because the throw is inside the Try it reaches
                ' the caller wrapped again by the general Catch.
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' Define the search criteria
                _List.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
            Next
            ' Append search criteria if defined
            If _List.Count > 0 Then _Sql &= " WHERE " & Join(_List.ToArray(), " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(_Sql, scConnection)
                    ' Attaches the caller's own SqlParameter objects, so their names must match
                    ' the placeholders built above exactly.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsmWelderName
                        sdaAdapter.Fill(dsDataSet, "mWelderName")
                    End Using ' sdaAdapter
                End Using ' scCommand
                scConnection.Close()
            End Using ' scConnection
        Catch _saEx As System.Threading.ThreadAbortException
            ' This is thrown when application execution is completed before the Try-Catch statement.
            ' Do not print / log this exception.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetRecord: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dsDataSet
    End Function

    Public Shared Overloads Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelderName
        Dim dsDataSet As clsDsmWelderName
        Try
            Dim _List As New List(Of String)
            Dim _Sql As String = "SELECT [WelderName], " & _
                                        "[SortOrder] " & _
                                        "FROM [mWelderName]"
            ' Same name-to-column mapping as GetRecord, but the comparison chosen below depends on
            ' each value's type.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' Define the search criteria
                If TypeOf param.Value Is String Then
                    ' String values are compared with LIKE, so the caller supplies any wildcards:
                    ' @WelderName = "A%" matches every name starting with A, while a value with no
                    ' % or _ matches that literal text.
                    _List.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                Else
                    ' Values that are not strings, such as a number for SortOrder, keep the plain
                    ' = comparison.
                    _List.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next
            ' Append search criteria if defined
            If _List.Count > 0 Then _Sql &= " WHERE " & Join(_List.ToArray(), " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(_Sql, scConnection)
                    ' The LIKE patterns travel as parameter values, so wildcard characters in them
                    ' are read by SQL Server, not by this code.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsmWelderName
                        sdaAdapter.Fill(dsDataSet, "mWelderName")
                    End Using ' sdaAdapter
                End Using ' scCommand
                scConnection.Close()
            End Using ' scConnection
        Catch _saEx As System.Threading.ThreadAbortException
            ' This is thrown when application execution is completed before the Try-Catch statement.
            ' Do not print / log this exception.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetRecord: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dsDataSet
    End Function

    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrmWelderName
        ' Stays Nothing when the query yields no rows, which is how callers tell "not found" apart
        ' from a found row.
        Dim _Row As clsDrmWelderName = Nothing
        Try
            Dim strSql As String = "SELECT [WelderName], " & _
                                        "[SortOrder] " & _
                                        "FROM [mWelderName]"
            ' Runs on the caller's connection, which is neither opened nor closed here;
            ' SqlDataAdapter.Fill opens a closed connection and closes it afterwards, and leaves
            ' an open one open, so either state works.
            Using scCommand As New SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The CType below relies on this typed table producing clsDrmWelderName rows
                    ' when it is filled.
                    Using dtTable As New clsDtmWelderName
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' The statement has no WHERE or ORDER BY, so only the first of all
                            ' rows is returned and SQL Server does not guarantee which row that
                            ' is.
                            _Row = CType(dtTable.Rows(0), clsDrmWelderName)
                        End If
                    End Using
                End Using ' sdaAdapter
            End Using ' scCommand
        Catch _saEx As System.Threading.ThreadAbortException
            ' This is thrown when application execution is completed before the Try-Catch statement.
            ' Do not print / log this exception.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataRow: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return _Row
    End Function

    ' - Retrieve single row
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrmWelderName
        Dim _Row As clsDrmWelderName = Nothing
        Try
            Dim _List As New List(Of String)
            Dim _Sql As String = "SELECT [WelderName], " & _
                                        "[SortOrder] " & _
                                        "FROM [mWelderName]"
            ' Conditions are built as in GetRecord; an empty ParamArray leaves the query
            ' unfiltered, and the method then returns the first row of the whole table.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' Define the search criteria
                _List.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
            Next
            ' Append search criteria if defined
            If _List.Count > 0 Then _Sql &= " WHERE " & Join(_List.ToArray(), " AND ")

            Using scCommand As New SqlCommand(_Sql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtmWelderName
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' Several matching rows still yield only the first one; no match
                            ' leaves _Row as Nothing.
                            _Row = CType(dtTable.Rows(0), clsDrmWelderName)
                        End If
                    End Using
                End Using ' sdaAdapter
            End Using ' scCommand
        Catch _saEx As System.Threading.ThreadAbortException
            ' This is thrown when application execution is completed before the Try-Catch statement.
            ' Do not print / log this exception.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataRow: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return _Row
    End Function

    ' - Retrieve single row
    Public Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrmWelderName
        Dim _Row As clsDrmWelderName = Nothing
        Try
            Dim _List As New List(Of String)
            Dim _Sql As String = "SELECT [WelderName], " & _
                                        "[SortOrder] " & _
                                        "FROM [mWelderName]"
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' Define the search criteria
                If TypeOf param.Value Is String Then
                    _List.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                Else
                    _List.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next
            ' Append search criteria if defined
            If _List.Count > 0 Then _Sql &= " WHERE " & Join(_List.ToArray(), " AND ")

            Using scCommand As New SqlCommand(_Sql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtmWelderName
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            _Row = CType(dtTable.Rows(0), clsDrmWelderName)
                        End If
                    End Using
                End Using ' sdaAdapter
            End Using ' scCommand
        Catch _saEx As System.Threading.ThreadAbortException
            ' This is thrown when application execution is completed before the Try-Catch statement.
            ' Do not print / log this exception.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataRow: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return _Row
    End Function

    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal strWelderName As String) As clsDrmWelderName
        Dim _Row As clsDrmWelderName = Nothing
        Try
            Dim strSql As String = "SELECT [WelderName], " & _
                                        "[SortOrder] " & _
                                        "FROM [mWelderName] " & _
                                        "WHERE [WelderName] = @WelderName"
            Using scCommand As New SqlCommand(strSql, scConnection)
                ' Exact match on the name: if the name is unique in the table this is that row,
                ' otherwise the first of the matches.
                scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtmWelderName
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            _Row = CType(dtTable.Rows(0), clsDrmWelderName)
                        End If
                    End Using
                End Using ' sdaAdapter
            End Using ' scCommand
        Catch _saEx As System.Threading.ThreadAbortException
            ' This is thrown when application execution is completed before the Try-Catch statement.
            ' Do not print / log this exception.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataRow: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return _Row
    End Function

    ' - Retrieve table
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtmWelderName
        Dim dtTable As clsDtmWelderName
        Try
            Dim strSql As String = "SELECT [WelderName], " & _
                                        "[SortOrder] " & _
                                        "FROM [mWelderName]"
            ' Reads the whole table, unfiltered and unsorted, on the caller's connection; an empty
            ' table gives an empty clsDtmWelderName rather than Nothing.
            Using scCommand As New SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is created only after the command and adapter exist; if Fill
                    ' throws, the general Catch wraps the error and no partly filled table is
                    ' returned.
                    dtTable = New clsDtmWelderName
                    sdaAdapter.Fill(dtTable)
                End Using ' sdaAdapter
            End Using ' scCommand
        Catch _saEx As System.Threading.ThreadAbortException
            ' This is thrown when application execution is completed before the Try-Catch statement.
            ' Do not print / log this exception.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ' - Retrieve table
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDtmWelderName
        Dim dtTable As clsDtmWelderName
        Try
            ' Checked before the SQL is built; "SortOrder DESC, [WelderName]" passes and orders
            ' the highest SortOrder first, with ties ordered by name ascending.
            If strOrderBy Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\w+|\[[\w\s]+\])(?:\.(?:\w+|\[[\w\s]+\]))*(?:\s+(?:ASC|DESC))?)(?:\s*,\s*(?:\w+|\[[\w\s]+\])(?:\.(?:\w+|\[[\w\s]+\]))*(?:\s+(?:ASC|DESC))?)*\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                Throw New ArgumentException("Invalid sort expression.")
            End If
            ' No WHERE clause here, so the whole table is returned in the requested order.
            Dim strSql As String = "SELECT [WelderName], " & _
                                        "[SortOrder] " & _
                                        "FROM [mWelderName] ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New clsDtmWelderName
                    sdaAdapter.Fill(dtTable)
                End Using ' sdaAdapter
            End Using ' scCommand
        Catch _saEx As System.Threading.ThreadAbortException
            ' This is thrown when application execution is completed before the Try-Catch statement.
            ' Do not print / log this exception.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function 'GetDataTableSort

    ' - Retrieve table
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtmWelderName
        Dim dtTable As clsDtmWelderName
        Try
            Dim _List As New List(Of String)
            Dim _Sql As String = "SELECT [WelderName], " & _
                                        "[SortOrder] " & _
                                        "FROM [mWelderName]"
            ' Same mapping as GetRecord, so each parameter name must equal a column of mWelderName
            ' once its '@' is removed, or SQL Server rejects the statement.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' Define the search criteria
                _List.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
            Next
            ' Append search criteria if defined
            If _List.Count > 0 Then _Sql &= " WHERE " & Join(_List.ToArray(), " AND ")

            Using scCommand As New SqlCommand(_Sql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New clsDtmWelderName
                    ' Rows matching every condition fill a new typed table; none matching gives an
                    ' empty table, not Nothing.
                    sdaAdapter.Fill(dtTable)
                End Using ' sdaAdapter
            End Using ' scCommand
        Catch _saEx As System.Threading.ThreadAbortException
            ' This is thrown when application execution is completed before the Try-Catch statement.
            ' Do not print / log this exception.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ' - Retrieve data table
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtmWelderName
        Dim dtTable As clsDtmWelderName
        Try
            Dim _List As New List(Of String)
            Dim _Sql As String = "SELECT [WelderName], " & _
                                        "[SortOrder] " & _
                                        "FROM [mWelderName]"
            ' The filter is built first, so a parameter missing its '@' is reported before a bad
            ' sort string would be.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' Define the search criteria
                _List.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
            Next
            ' Append search criteria if defined
            If _List.Count > 0 Then _Sql &= " WHERE " & Join(_List.ToArray(), " AND ")

            ' Validation runs only after the filter exists, but still before the ORDER BY text is
            ' appended or any command is created.
            If strOrderBy Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\w+|\[[\w\s]+\])(?:\.(?:\w+|\[[\w\s]+\]))*(?:\s+(?:ASC|DESC))?)(?:\s*,\s*(?:\w+|\[[\w\s]+\])(?:\.(?:\w+|\[[\w\s]+\]))*(?:\s+(?:ASC|DESC))?)*\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                Throw New ArgumentException("Invalid sort expression.")
            End If
            ' ORDER BY must follow WHERE in SQL, so it is appended last; @WelderName with
            ' "SortOrder" gives "... WHERE [WelderName] = @WelderName ORDER BY SortOrder".
            _Sql = _Sql & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(_Sql, scConnection)
                ' Only the filter values are parameters; the sort text is already part of _Sql,
                ' which is why it had to pass the pattern check above.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New clsDtmWelderName
                    sdaAdapter.Fill(dtTable)
                End Using ' sdaAdapter
            End Using ' scCommand
        Catch _saEx As System.Threading.ThreadAbortException
            ' This is thrown when application execution is completed before the Try-Catch statement.
            ' Do not print / log this exception.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function 'GetDataTableSort 
#End Region

End Class

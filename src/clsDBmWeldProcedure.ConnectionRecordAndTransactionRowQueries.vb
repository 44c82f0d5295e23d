' Runs read-only SELECT queries against the mWeldProcedure table and returns the results as a
' typed data set, a typed data table or a single typed row. The overloads that take parameters
' build their WHERE clause from the SqlParameter names: each name, stripped of '@', becomes a
' bracketed column, and the conditions are joined with AND. The Like variants use LIKE for string
' values and equality for everything else. The Sort variants append ORDER BY only after
' CheckUnqualifiedOrderBy accepts the text. The data set methods run without a transaction, while
' the row and table methods attach the caller's transaction, and each query method wraps failures
' other than thread aborts in an ApplicationException.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions


Partial Friend NotInheritable Class clsDBmWeldProcedure


    ''' <summary>
    ''' Accepts only bare column names, each optionally in brackets and optionally followed by ASC
    ''' or DESC, separated by commas, with surrounding whitespace allowed. For example
    ''' "WeldProcedure DESC, [WeldProcedureID]" passes. "t.WeldProcedure" fails because \w+ does not
    ''' match a dot. Text with parentheses, semicolons or quotes fails, and Nothing, an empty string
    ''' or whitespace alone fails because at least one word character is required.
    ''' </summary>
    Private Shared Sub CheckUnqualifiedOrderBy(ByVal strOrderBy As String)
        'Allow only column names with an optional sort direction, separated by commas
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*\[?\w+\]?(\s+(ASC|DESC))?(\s*,\s*\[?\w+\]?(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
            ' Inside the query methods this throw happens within their Try blocks, so the caller
            ' receives it as the InnerException of the method's own wrapping ApplicationException.
            Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        End If
    End Sub


    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, _
  ByVal scConnection As SqlConnection, _
  ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure


        Try
            Dim slstSqlCriteria As New System.Collections.Generic.List(Of String)
            Dim strSqlStatement As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                ' The parameter name has two jobs: it is the placeholder in the SQL and the source
                ' of the column name. Without the leading '@' it would not be a valid placeholder,
                ' so such a parameter is rejected before any SQL is sent.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so "@WeldProcedureID" becomes the
                ' condition "[WeldProcedureID] = @WeldProcedureID". The column must exist in
                ' mWeldProcedure, or the server reports an error when the query runs.
                slstSqlCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' The WHERE clause is added only when at least one condition was built; otherwise the
            ' statement stays an unfiltered SELECT.
            If slstSqlCriteria.Count > 0 Then strSqlStatement &= (" WHERE " & Join((slstSqlCriteria.ToArray), " AND "))

            ' The order text is checked only after the filter has been built and before anything
            ' is executed. A rejected value throws before the command is created.
            CheckUnqualifiedOrderBy(strOrderBy)
            strSqlStatement &= (" ORDER BY " & strOrderBy)

            Using scmdCommand As New SqlCommand(strSqlStatement, scConnection)
                ' The caller's SqlParameter objects themselves are attached to this command, so
                ' their values are sent exactly as given.
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dtsTable As New clsDsmWeldProcedure
                    ' Fill opens the connection if it is closed and closes it again afterwards.
                    ' The rows go into the data set's table named "mWeldProcedure", so the typed
                    ' data set's table of that name receives them.
                    sdaAdapter.Fill(dtsTable, "mWeldProcedure")
                    Return dtsTable
                End Using
            End Using


        Catch exThreadAbort As System.Threading.ThreadAbortException
            'Exclude thread abort exception
            Throw
        Catch exError As Exception
            ' The original exception is kept as InnerException, and its message is also copied
            ' into the new message, so callers see the database error text without unwrapping.
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & exError.Message, exError)
        End Try

    End Function


    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
  ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure


        Try
            Dim slstSqlCriteria As New System.Collections.Generic.List(Of String)
            Dim strSqlStatement As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The check looks at the runtime type of Value. A parameter whose Value is Nothing
                ' or DBNull is not a String, so it gets "=". A string without % or _ behaves much
                ' like an equality match under LIKE.
                If TypeOf spParam.Value Is String Then
                    slstSqlCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slstSqlCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slstSqlCriteria.Count > 0 Then strSqlStatement &= (" WHERE " & Join((slstSqlCriteria.ToArray), " AND "))


            Using scmdCommand As New SqlCommand(strSqlStatement, scConnection)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dtsTable As New clsDsmWeldProcedure
                    sdaAdapter.Fill(dtsTable, "mWeldProcedure")
                    Return dtsTable
                End Using
            End Using


        Catch exThreadAbort As System.Threading.ThreadAbortException
            'Exclude thread abort exception
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & exError.Message, exError)
        End Try

    End Function


    ''' <summary>
    ''' Combines the LIKE-or-equality filter of GetDataSetLike with the validated ORDER BY of
    ''' GetDataSetSort. The filter is built first and the order text is appended last, so the
    ''' clauses come out in the order SQL requires.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
  ByVal scConnection As SqlConnection, _
  ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure


        Try
            Dim slstSqlCriteria As New System.Collections.Generic.List(Of String)
            Dim strSqlStatement As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    slstSqlCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slstSqlCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slstSqlCriteria.Count > 0 Then strSqlStatement &= (" WHERE " & Join((slstSqlCriteria.ToArray), " AND "))

            ' Validation happens after the WHERE clause is assembled. A bad sort value therefore
            ' throws even when the parameters themselves were valid.
            CheckUnqualifiedOrderBy(strOrderBy)
            strSqlStatement &= (" ORDER BY " & strOrderBy)

            Using scmdCommand As New SqlCommand(strSqlStatement, scConnection)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dtsTable As New clsDsmWeldProcedure
                    sdaAdapter.Fill(dtsTable, "mWeldProcedure")
                    Return dtsTable
                End Using
            End Using


        Catch exThreadAbort As System.Threading.ThreadAbortException
            'Exclude thread abort exception
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & exError.Message, exError)
        End Try

    End Function


    ''' <summary>
    ''' Fixed statement with a single placeholder. If no row has this ID, the returned data set
    ''' contains an empty mWeldProcedure table rather than Nothing.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidWeldProcedureID As System.Guid) As clsDsmWeldProcedure


        Try
            Dim strSqlStatement As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"

            Using scmdCommand As New SqlCommand(strSqlStatement, scConnection)
                ' AddWithValue infers the parameter type from the Guid, so the value is sent as a
                ' uniqueidentifier.
                scmdCommand.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dtsTable As New clsDsmWeldProcedure
                    sdaAdapter.Fill(dtsTable, "mWeldProcedure")
                    Return dtsTable
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            'Exclude thread abort exception
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & exError.Message, exError)
        End Try

    End Function


    ''' <summary>
    ''' Unlike the parameter-array overloads, this one validates the order text before building the
    ''' statement, because the statement is created in a single expression that already includes the
    ''' ORDER BY.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, _
  ByVal scConnection As SqlConnection, _
  ByVal guidWeldProcedureID As System.Guid) As clsDsmWeldProcedure


        Try
            CheckUnqualifiedOrderBy(strOrderBy)
            Dim strSqlStatement As String = _
   "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID" & " ORDER BY " & strOrderBy

            Using scmdCommand As New SqlCommand(strSqlStatement, scConnection)
                scmdCommand.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dtsTable As New clsDsmWeldProcedure
                    sdaAdapter.Fill(dtsTable, "mWeldProcedure")
                    Return dtsTable
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            'Exclude thread abort exception
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & exError.Message, exError)
        End Try

    End Function


    ''' <summary>
    ''' Runs the same query as the Guid overload of GetDataSet and also returns a whole data set,
    ''' not a single row. Only the method name in its error message differs.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidWeldProcedureID As System.Guid) As clsDsmWeldProcedure


        Try
            Dim strSqlStatement As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"

            Using scmdCommand As New SqlCommand(strSqlStatement, scConnection)
                scmdCommand.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dtsTable As New clsDsmWeldProcedure
                    sdaAdapter.Fill(dtsTable, "mWeldProcedure")
                    Return dtsTable
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            'Exclude thread abort exception
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetRecord: Error retrieving data from table ""mWeldProcedure"": " & exError.Message, exError)
        End Try

    End Function


    ''' <summary>
    ''' Builds its filter the same way as GetDataSetSort but adds no ORDER BY, so row order is
    ''' whatever the server returns.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, _
  ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure


        Try
            Dim slstSqlCriteria As New System.Collections.Generic.List(Of String)
            Dim strSqlStatement As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                slstSqlCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slstSqlCriteria.Count > 0 Then strSqlStatement &= (" WHERE " & Join((slstSqlCriteria.ToArray), " AND "))

            Using scmdCommand As New SqlCommand(strSqlStatement, scConnection)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dtsTable As New clsDsmWeldProcedure
                    sdaAdapter.Fill(dtsTable, "mWeldProcedure")
                    Return dtsTable
                End Using
            End Using


        Catch exThreadAbort As System.Threading.ThreadAbortException
            'Exclude thread abort exception
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetRecord: Error retrieving data from table ""mWeldProcedure"": " & exError.Message, exError)
        End Try

    End Function


    ''' <summary>
    ''' Same LIKE-for-strings filter as GetDataSetLike. Each string parameter is matched by pattern,
    ''' and parameters of any other type are matched by equality.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
  ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure


        Try
            Dim slstSqlCriteria As New System.Collections.Generic.List(Of String)
            Dim strSqlStatement As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    slstSqlCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slstSqlCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slstSqlCriteria.Count > 0 Then strSqlStatement &= (" WHERE " & Join((slstSqlCriteria.ToArray), " AND "))


            Using scmdCommand As New SqlCommand(strSqlStatement, scConnection)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dtsTable As New clsDsmWeldProcedure
                    sdaAdapter.Fill(dtsTable, "mWeldProcedure")
                    Return dtsTable
                End Using
            End Using


        Catch exThreadAbort As System.Threading.ThreadAbortException
            'Exclude thread abort exception
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetRecord: Error retrieving data from table ""mWeldProcedure"": " & exError.Message, exError)
        End Try

    End Function


    ''' <summary>
    ''' Returns the first row of an unfiltered, unordered SELECT, so which row comes back is not
    ''' determined by this query. The command is given the caller's transaction, which SqlCommand
    ''' needs when the connection has a pending local transaction.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
  ByVal stTransaction As SqlTransaction) As clsDrmWeldProcedure
        ' Stays Nothing when the query returns no rows, and that Nothing is what the caller
        ' receives.
        Dim drmTable As clsDrmWeldProcedure = Nothing


        Try
            Dim strSqlStatement As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"
            Using scmdCommand As New SqlCommand(strSqlStatement, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                    Using dtbTable As New clsDtmWeldProcedure
                        ' Fills the typed table directly rather than a data set, so no table-name
                        ' mapping is needed here.
                        sdaAdapter.Fill(dtbTable)
                        If dtbTable.Rows.Count > 0 Then
                            ' The DirectCast relies on clsDtmWeldProcedure producing rows of type
                            ' clsDrmWeldProcedure. Any other row type raises InvalidCastException,
                            ' which the catch below wraps.
                            drmTable = DirectCast(dtbTable.Rows(0), clsDrmWeldProcedure)
                        End If
                    End Using
                End Using
            End Using


        Catch exThreadAbort As System.Threading.ThreadAbortException
            'Exclude thread abort exception
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataRow: Error retrieving data from table ""mWeldProcedure"": " & exError.Message, exError)
        End Try

        ' The return sits after the Try block, so both the found-row path and the no-rows path
        ' exit here.
        Return drmTable
    End Function


    ''' <summary>
    ''' Equality-filtered lookup inside the caller's transaction. If several rows match, only the
    ''' first row returned is kept and the rest are discarded. With no parameters it behaves like
    ''' the unfiltered overload above.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
  ByVal stTransaction As SqlTransaction, _
  ByVal ParamArray aspParams() As SqlParameter) As clsDrmWeldProcedure
        Dim drmTable As clsDrmWeldProcedure = Nothing


        Try
            Dim slstSqlCriteria As New System.Collections.Generic.List(Of String)
            Dim strSqlStatement As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                slstSqlCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slstSqlCriteria.Count > 0 Then strSqlStatement &= (" WHERE " & Join((slstSqlCriteria.ToArray), " AND "))

            Using scmdCommand As New SqlCommand(strSqlStatement, scConnection, stTransaction)
                ' Parameters are attached after the command has been created with the transaction,
                ' so the filter values and the transaction apply together when Fill executes the
                ' command.
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                    Using dtbTable As New clsDtmWeldProcedure
                        sdaAdapter.Fill(dtbTable)
                        If dtbTable.Rows.Count > 0 Then
                            drmTable = DirectCast(dtbTable.Rows(0), clsDrmWeldProcedure)
                        End If
                    End Using
                End Using
            End Using


        Catch exThreadAbort As System.Threading.ThreadAbortException
            'Exclude thread abort exception
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataRow: Error retrieving data from table ""mWeldProcedure"": " & exError.Message, exError)
        End Try

        Return drmTable
    End Function


    ''' <summary>
    ''' Pattern-matching version of the row lookup. Because only the first matching row is returned,
    ''' a broad pattern such as "%" on a string column returns one arbitrary row rather than
    ''' failing.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
  ByVal stTransaction As SqlTransaction, _
  ByVal ParamArray aspParams() As SqlParameter) As clsDrmWeldProcedure
        Dim drmTable As clsDrmWeldProcedure = Nothing


        Try
            Dim slstSqlCriteria As New System.Collections.Generic.List(Of String)
            Dim strSqlStatement As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' As in the data set variants, only a runtime String value switches the condition
                ' to LIKE, and every other value type compares with "=".
                If TypeOf spParam.Value Is String Then
                    slstSqlCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slstSqlCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slstSqlCriteria.Count > 0 Then strSqlStatement &= (" WHERE " & Join((slstSqlCriteria.ToArray), " AND "))

            Using scmdCommand As New SqlCommand(strSqlStatement, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                    Using dtbTable As New clsDtmWeldProcedure
                        sdaAdapter.Fill(dtbTable)
                        If dtbTable.Rows.Count > 0 Then
                            drmTable = DirectCast(dtbTable.Rows(0), clsDrmWeldProcedure)
                        End If
                    End Using
                End Using
            End Using


        Catch exThreadAbort As System.Threading.ThreadAbortException
            'Exclude thread abort exception
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataRow: Error retrieving data from table ""mWeldProcedure"": " & exError.Message, exError)
        End Try

        Return drmTable
    End Function


    ''' <summary>
    ''' Looks up one row by its WeldProcedureID inside the caller's transaction. It returns Nothing
    ''' when the ID is not present, so callers must check for Nothing before using the row.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
  ByVal stTransaction As SqlTransaction, _
  ByVal guidWeldProcedureID As System.Guid) As clsDrmWeldProcedure
        Dim drmTable As clsDrmWeldProcedure = Nothing


        Try
            Dim strSqlStatement As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"

            Using scmdCommand As New SqlCommand(strSqlStatement, scConnection, stTransaction)
                ' The Guid is bound as a typed parameter, so no conversion to text takes place
                ' when the ID is matched.
                scmdCommand.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                    Using dtbTable As New clsDtmWeldProcedure
                        sdaAdapter.Fill(dtbTable)
                        If dtbTable.Rows.Count > 0 Then
                            drmTable = DirectCast(dtbTable.Rows(0), clsDrmWeldProcedure)
                        End If
                    End Using
                End Using
            End Using


        Catch exThreadAbort As System.Threading.ThreadAbortException
            'Exclude thread abort exception
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataRow: Error retrieving data from table ""mWeldProcedure"": " & exError.Message, exError)
        End Try

        Return drmTable
    End Function


    ''' <summary>
    ''' Loads the whole mWeldProcedure table into a typed table within the caller's transaction. The
    ''' result is never Nothing and holds zero rows when the table is empty.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtmWeldProcedure


        Try
            Dim strSqlStatement As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            Using scmdCommand As New SqlCommand(strSqlStatement, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dtsTable As New clsDtmWeldProcedure
                    ' Fill with a transaction requires the connection to be already open. Fill
                    ' opens a closed connection on its own, but a transaction cannot exist on a
                    ' closed connection, so callers passing a transaction must have opened it
                    ' themselves.
                    sdaAdapter.Fill(dtsTable)
                    Return dtsTable
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            'Exclude thread abort exception
            Throw
        Catch exError As Exception
            ' Errors are wrapped with this method's name, while thread aborts are rethrown
            ' unchanged by the catch above.
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & exError.Message, exError)
        End Try

    End Function


End Class
